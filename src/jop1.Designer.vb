<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class jop1
    Inherits depart1

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'jop1
        '
        Me.Name = "jop1"
        Me.Text = "بيانات الوظائف"
        Me.ResumeLayout(False)

    End Sub
End Class

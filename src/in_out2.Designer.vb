<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class in_out2
    Inherits in_out

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Text = "ميعاد الانصراف"
        '
        'in_out2
        '
        Me.Name = "in_out2"
        Me.Text = "تسجيل الانصراف"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

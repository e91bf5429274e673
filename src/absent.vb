''' <summary>
''' Registers absences, with permission ('B') or without ('X'), as in_out registers check-ins.
''' </summary>
Public Class absent

    Public Sub New()
        InitializeComponent()
        xtypes = {"B", "X"}
    End Sub

    Protected Overrides Function xtype() As String
        Return IIf(RadioButton1.Checked, "B", "X")
    End Function
End Class

''' <summary>Registers check-outs ('O'), as in_out registers check-ins.</summary>
Public Class in_out2

    Public Sub New()
        InitializeComponent()
        xtypes = {"O"}
    End Sub
End Class

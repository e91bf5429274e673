''' <summary>The job titles, in the table jop, kept as depart1 keeps the departments.</summary>
Public Class jop1

    Public Sub New()
        InitializeComponent()
        xtable = "jop"
    End Sub
End Class

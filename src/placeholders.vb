Public Class over1
    Inherits Form
    Public xtype As Integer
    Public Sub put_d()
    End Sub
End Class
Public Class loan1
    Inherits Form
    Public Sub put_d2()
    End Sub
End Class
Public Class prd_add
    Inherits Form
End Class
Partial Public Class export
    Dim task_table As New DataTable
    Dim yyy, mmm As Integer
    Sub put_prd()
    End Sub
End Class

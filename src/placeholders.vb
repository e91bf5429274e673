Public Class prd_add
    Inherits Form
End Class
Partial Public Class export
    Dim task_table As New DataTable
    Dim yyy, mmm As Integer
    Sub put_prd()
    End Sub
End Class

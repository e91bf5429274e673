Imports ADODB
''' <summary>The loans (loan, with their payments in loan_d): list, add and edit through loan2, delete.</summary>
Public Class loan1
    ''' <summary>
    ''' Column 0 holds lo_code. It is hidden in the grid but read back by edit and delete.
    ''' </summary>
    Dim table As New DataTable

    Private Sub loan1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        table.Columns.Add("م", GetType(String))
        table.Columns.Add("كود", GetType(String))
        table.Columns.Add("اسم العامل", GetType(String))
        table.Columns.Add("التاريخ", GetType(DateTime))
        table.Columns.Add("القيمه", GetType(String))
        table.Columns.Add("السداد", GetType(String))
        DG1.DataSource = table
        DG1.Columns(0).Visible = False
        DG1.Columns(2).Width = 220
        DG1.Columns(3).DefaultCellStyle.Format = "yyyy/MM/dd"
        put_d2()
    End Sub

    Public Sub put_d2()
        Dim rs As New Recordset
        table.Clear()
        ' The outer join keeps loans whose employee code has no emp_data row; their name is empty.
        rs.Open("select loan.*, emp_data.em_name from loan left outer join emp_data on loan.emp_code = emp_data.em_code order by lo_code", db)
        Do While Not rs.EOF
            ' A lo_type of 0 is shown as one payment, and any other value is shown as instalments.
            table.Rows.Add(rs.Fields("lo_code").Value, rs.Fields("emp_code").Value, rs.Fields("em_name").Value, rs.Fields("date").Value, rs.Fields("aml").Value, IIf(rs.Fields("lo_type").Value = 0, "دفعه واحده", "اقساط"))
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New loan2
        ' A true xnew_ tells loan2 to create a loan rather than load one.
        f.xnew_ = True
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New loan2
        If DG1.SelectedRows.Count = 0 Then Exit Sub
        f.xnew_ = False
        ' The hidden column 0 gives the loan code that loan2 loads.
        f.xcode = Val(DG1.SelectedRows(0).Cells(0).Value)
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If DG1.SelectedRows.Count = 0 Then Exit Sub
        If MsgBox("سوف يتم حذف السلفه و دفعاتها هل تريد الاستمرار ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, xapp) = MsgBoxResult.Yes Then
            ' The loan's payments in loan_d are removed first, then the loan row; both deletes use
            ' the same code.
            CreateCommand("delete from loan_d where lo_code = ?", CDbl(Val(DG1.SelectedRows(0).Cells(0).Value))).Execute()
            CreateCommand("delete from loan where lo_code = ?", CDbl(Val(DG1.SelectedRows(0).Cells(0).Value))).Execute()
            put_d2()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

Imports ADODB
''' <summary>
''' The departments: a code and a name each, in the table depart. List, add, rename, delete; an
''' empty name is refused. jop1 keeps the job titles the same way in the table jop.
''' </summary>
Public Class depart1
    ''' <summary>
    ''' Every query joins this name into its SQL text, so a derived form only sets it to use another
    ''' table with the same code and name columns.
    ''' </summary>
    Protected xtable As String = "depart"
    Dim table As New DataTable

    Private Sub depart1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        table.Columns.Add("الكود", GetType(String))
        table.Columns.Add("الاسم", GetType(String))
        DG1.DataSource = table
        DG1.Columns(0).Width = 80
        DG1.Columns(1).Width = 350
        put_d()
    End Sub

    Sub put_d()
        Dim rs As New Recordset
        table.Clear()
        rs.Open("select * from " & xtable & " order by code", db)
        Do While Not rs.EOF
            table.Rows.Add(rs.Fields("code").Value, rs.Fields("name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        ' The name box is emptied after each reload, so the next add starts blank.
        TextBox1.Text = ""
    End Sub

    ''' <summary>Refuses an empty name.</summary>
    Private Function bad_name() As Boolean
        ' A blank or spaces-only name shows the message and returns True, and callers then stop.
        If Trim(TextBox1.Text) = "" Then MsgBox("يجب كتابة الاسم", , xapp)
        Return Trim(TextBox1.Text) = ""
    End Function

    Private Function sel_code() As Integer
        ' 0 stands for no selection. Codes made by Button1 start at 1.
        If DG1.SelectedRows.Count = 0 Then Return 0
        Return Val(DG1.SelectedRows(0).Cells(0).Value)
    End Function

    Private Sub DG1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellClick
        ' Copies the clicked row's name into the box so it can be changed and saved with Button2.
        If e.RowIndex >= 0 Then TextBox1.Text = DG1.Rows(e.RowIndex).Cells(1).Value
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rs As New Recordset
        Dim xcode As Integer
        If bad_name() Then Exit Sub
        rs.Open("select max(code) as last_ from " & xtable, db)
        ' The new code is the highest plus one, and an empty table gives 1.
        xcode = IIf(IsDBNull(rs.Fields("last_").Value), 0, rs.Fields("last_").Value) + 1
        rs.Close()
        ' The whole table is opened with an updatable cursor only to append the new row.
        rs.Open("select * from " & xtable, db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Fields("code").Value = xcode
        rs.Fields("name").Value = Trim(TextBox1.Text)
        rs.Update()
        rs.Close()
        put_d()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim rs As New Recordset
        Dim xcode As Integer = sel_code()
        ' The selection is checked before the name, so with nothing selected no message appears.
        If xcode = 0 Then Exit Sub
        If bad_name() Then Exit Sub
        ' Only the name is written, and the selected row keeps its code.
        rs.Open(CreateCommand("select * from " & xtable & " where code = ?", CDbl(xcode)), , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        rs.Fields("name").Value = Trim(TextBox1.Text)
        rs.Update()
        rs.Close()
        put_d()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim xcode As Integer = sel_code()
        If xcode = 0 Then Exit Sub
        If MsgBox("سوف يتم الحذف هل تريد الاستمرار ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, xapp) = MsgBoxResult.Yes Then
            ' Runs only after Yes, and the list is then reloaded.
            CreateCommand("delete from " & xtable & " where code = ?", CDbl(xcode)).Execute()
            put_d()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

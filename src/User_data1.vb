Imports ADODB
''' <summary>
''' The users that form66 logs in (users): list, add, change, delete. Login finds a user by his
''' password alone, so a password that another user has is refused. One tick gives all the
''' permissions: perm all '1' and all_ = 1.
''' </summary>
Public Class User_data1
    ''' <summary>
    ''' Rows of code and name shown in DG1. put_d empties and refills it from users after every save
    ''' or delete.
    ''' </summary>
    Dim table As New DataTable
    ''' <summary>
    ''' True while the boxes hold a user not yet in the table. Button2 then adds a row and Button3
    ''' does nothing. A grid click that finds the user, or a save, sets it False.
    ''' </summary>
    Dim xnew As Boolean = True

    Private Sub User_data1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        table.Columns.Add("الكود", GetType(String))
        table.Columns.Add("اسم المستخدم", GetType(String))
        DG1.DataSource = table
        DG1.Columns(0).Width = 80
        DG1.Columns(1).Width = 350
        ' The grid is filled first, then new_user puts the next free code in the boxes, so the
        ' form opens ready to add.
        put_d()
        new_user()
    End Sub

    Sub put_d()
        Dim rs As New Recordset
        table.Clear()
        rs.Open("select code, Name from users order by code", db)
        Do While Not rs.EOF
            table.Rows.Add(rs.Fields("code").Value, rs.Fields("Name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Sub new_user()
        Dim rs As New Recordset
        xnew = True
        rs.Open("select max(code) as last_ from users", db)
        ' The next code is the highest one plus one, e.g. codes 1, 2 and 5 give 6. An empty table
        ' gives a null max, taken as 0, so the first user gets 1.
        TextBox1.Text = IIf(IsDBNull(rs.Fields("last_").Value), 0, rs.Fields("last_").Value) + 1
        rs.Close()
        TextBox2.Text = ""
        TextBox3.Text = ""
        CheckBox1.Checked = False
    End Sub

    Private Sub DG1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellClick
        Dim rs As New Recordset
        ' A click on the column header row has index -1 and loads nothing.
        If e.RowIndex < 0 Then Exit Sub
        rs.Open(CreateCommand("select * from users where code = ?", CDbl(Val(DG1.Rows(e.RowIndex).Cells(0).Value))))
        ' When no row has that code, the boxes and xnew stay as they were.
        If rs.RecordCount > 0 Then
            xnew = False
            TextBox1.Text = rs.Fields("code").Value
            TextBox2.Text = IIf(IsDBNull(rs.Fields("Name").Value), "", rs.Fields("Name").Value)
            TextBox3.Text = IIf(IsDBNull(rs.Fields("pass").Value), "", rs.Fields("pass").Value)
            ' A null all_ counts as 0, so the box is left unticked.
            CheckBox1.Checked = IIf(IsDBNull(rs.Fields("all_").Value), 0, rs.Fields("all_").Value) = 1
        End If
        rs.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        new_user()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim rs As New Recordset
        If Trim(TextBox2.Text) = "" Then
            MsgBox("يجب كتابة اسم المستخدم", , xapp)
            Exit Sub
        End If
        If Trim(TextBox3.Text) = "" Then
            MsgBox("يجب كتابة كلمة المرور", , xapp)
            Exit Sub
        End If
        ' The current code is excluded, so saving a user with his own unchanged password passes.
        rs.Open(CreateCommand("select * from users where pass = ? and code <> ?", Trim(TextBox3.Text), CDbl(Val(TextBox1.Text))))
        If rs.RecordCount > 0 Then
            rs.Close()
            MsgBox("كلمة المرور مستخدمه لمستخدم اخر", , xapp)
            Exit Sub
        End If
        rs.Close()
        ' For a new user this finds no row and AddNew creates one; otherwise the found row is
        ' edited in place.
        rs.Open(CreateCommand("select * from users where code = ?", CDbl(Val(TextBox1.Text))), , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If xnew Then
            rs.AddNew()
            rs.Fields("code").Value = Val(TextBox1.Text)
        End If
        rs.Fields("Name").Value = Trim(TextBox2.Text)
        rs.Fields("pass").Value = Trim(TextBox3.Text)
        rs.Fields("perm").Value = New String(IIf(CheckBox1.Checked, "1"c, "0"c), 254)
        rs.Fields("all_").Value = IIf(CheckBox1.Checked, 1, 0)
        rs.Update()
        rs.Close()
        ' Later saves of the same boxes edit this row instead of adding another.
        xnew = False
        put_d()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If xnew Then Exit Sub
        If MsgBox("سوف يتم حذف المستخدم هل تريد الاستمرار ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, xapp) = MsgBoxResult.Yes Then
            CreateCommand("delete from users where code = ?", CDbl(Val(TextBox1.Text))).Execute()
            put_d()
            new_user()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

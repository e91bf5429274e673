Imports ADODB
''' <summary>
''' The employees (emp_data) and their shifts (period): list, load, save a new one or the changes,
''' delete one with its shifts; add and delete the selected employee's shifts.
''' </summary>
Public Class emp_data1
    ''' <summary>
    ''' Employee codes and names shown in DG1, refilled by put_d after each save or delete.
    ''' </summary>
    Dim table As New DataTable
    ''' <summary>
    ''' Shifts of the employee whose code is in TextBox1. Its first column holds p_code.
    ''' </summary>
    Dim table2 As New DataTable
    ''' <summary>
    ''' True while the boxes hold an employee not yet saved. Saving then adds a row, the licence
    ''' count applies and the code box stays editable, while adding shifts and deleting are refused.
    ''' </summary>
    Dim xnew As Boolean = True

    Private Sub emp_data1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        table.Columns.Add("كود", GetType(String))
        table.Columns.Add("اسم العامل", GetType(String))
        DG1.DataSource = table
        table2.Columns.Add("كود", GetType(String))
        table2.Columns.Add("الورديه", GetType(String))
        table2.Columns.Add("من", GetType(DateTime))
        table2.Columns.Add("الي", GetType(DateTime))
        DG2.DataSource = table2
        DG1.Columns(0).Width = 60
        DG1.Columns(1).Width = 320
        ' p_code stays hidden, but Button5 still reads it from this column to delete a shift.
        DG2.Columns(0).Visible = False
        DG2.Columns(1).Width = 180
        ' Only the time of day is shown, since shift times are stored on 1900-01-01.
        DG2.Columns(2).DefaultCellStyle.Format = "hh:mm tt"
        DG2.Columns(3).DefaultCellStyle.Format = "hh:mm tt"
        put_d()
        new_emp()
    End Sub

    Sub put_d()
        Dim rs As New Recordset
        table.Clear()
        rs.Open("select em_code, em_name from emp_data order by em_code", db)
        Do While Not rs.EOF
            table.Rows.Add(rs.Fields("em_code").Value, rs.Fields("em_name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Sub put_prd()
        Dim rs As New Recordset
        table2.Clear()
        ' The shifts are found by the code in TextBox1, so that box must be filled before this is
        ' called.
        rs.Open(CreateCommand("select * from period where emp_code = ? order by p_code", CDbl(Val(TextBox1.Text))))
        Do While Not rs.EOF
            table2.Rows.Add(rs.Fields("p_code").Value, rs.Fields("p_name").Value, rs.Fields("p_from").Value, rs.Fields("p_to").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Sub new_emp()
        Dim rs As New Recordset
        xnew = True
        rs.Open("select max(em_code) as last_ from emp_data", db)
        ' The suggested code is the highest plus one, or 1 for an empty table. The user may still
        ' change it.
        TextBox1.Text = IIf(IsDBNull(rs.Fields("last_").Value), 0, rs.Fields("last_").Value) + 1
        rs.Close()
        TextBox1.ReadOnly = False
        ' These defaults match the values get_emp uses for null fields: salary, period and
        ' allowance 0, dcount 30, lat_fact 1, ins_val 0.
        TextBox2.Text = "" : TextBox3.Text = "0" : TextBox4.Text = "0" : TextBox5.Text = "30" : TextBox6.Text = "0"
        TextBox7.Text = "1" : TextBox8.Text = "0" : TextBox10.Text = ""
        CheckBox1.Checked = False
        ' Only the hour and minute are used. The date is the fixed 1900-01-01 that save writes
        ' too.
        D1.Value = New Date(1900, 1, 1, 8, 0, 0)
        ComboBox1.SelectedIndex = 0 : ComboBox2.SelectedIndex = 0 : ComboBox3.SelectedIndex = 0
        ' A new employee has no shifts yet.
        table2.Clear()
    End Sub

    Sub get_emp(ByVal xcode As Integer)
        Dim rs As New Recordset
        rs.Open(CreateCommand("select * from emp_data where em_code = ?", CDbl(xcode)))
        ' When no row matches, the boxes keep their old values, but the shift list is still
        ' reloaded for the code in TextBox1.
        If rs.RecordCount > 0 Then
            xnew = False
            TextBox1.ReadOnly = True
            TextBox1.Text = rs.Fields("em_code").Value
            TextBox2.Text = IIf(IsDBNull(rs.Fields("em_name").Value), "", rs.Fields("em_name").Value)
            TextBox3.Text = IIf(IsDBNull(rs.Fields("em_salary").Value), 0, rs.Fields("em_salary").Value)
            ' Hour 1 ticks the box, and a null or any other value leaves it clear.
            CheckBox1.Checked = IIf(IsDBNull(rs.Fields("Hour").Value), 0, rs.Fields("Hour").Value) = 1
            TextBox4.Text = IIf(IsDBNull(rs.Fields("period").Value), 0, rs.Fields("period").Value)
            D1.Value = IIf(IsDBNull(rs.Fields("hpday").Value), New Date(1900, 1, 1, 8, 0, 0), rs.Fields("hpday").Value)
            TextBox5.Text = IIf(IsDBNull(rs.Fields("dcount").Value), 30, rs.Fields("dcount").Value)
            TextBox6.Text = IIf(IsDBNull(rs.Fields("allowP_h").Value), 0, rs.Fields("allowP_h").Value)
            ' vac_day holds the combo index as text, written by CStr on save and turned back by
            ' Val, e.g. "3" selects the fourth entry.
            ComboBox1.SelectedIndex = Val(IIf(IsDBNull(rs.Fields("vac_day").Value), 0, rs.Fields("vac_day").Value))
            ComboBox2.SelectedIndex = Val(IIf(IsDBNull(rs.Fields("vac_day2").Value), 0, rs.Fields("vac_day2").Value))
            ComboBox3.SelectedIndex = Val(IIf(IsDBNull(rs.Fields("vac_day3").Value), 0, rs.Fields("vac_day3").Value))
            TextBox7.Text = IIf(IsDBNull(rs.Fields("lat_fact").Value), 1, rs.Fields("lat_fact").Value)
            TextBox8.Text = IIf(IsDBNull(rs.Fields("ins_val").Value), 0, rs.Fields("ins_val").Value)
        End If
        rs.Close()
        ' Runs after TextBox1 is filled, since put_prd reads the code from it.
        put_prd()
    End Sub

    Private Sub DG1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        get_emp(Val(DG1.Rows(e.RowIndex).Cells(0).Value))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        new_emp()
        TextBox2.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim rs As New Recordset
        ' Val gives 0 for a blank or non-numeric code, which is refused.
        If Val(TextBox1.Text) = 0 Then
            MsgBox("يجب كتابة كود العامل", , xapp)
            Exit Sub
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("يجب كتابة اسم العامل", , xapp)
            Exit Sub
        End If
        If xnew Then
            rs.Open("select count(*) as cnt from emp_data", db)
            ' Applies only to new employees and counts every row, e.g. with a limit of 50 and 50
            ' rows saved, the 51st is refused. Edits are never blocked.
            If rs.Fields("cnt").Value >= xEmp_count Then
                rs.Close()
                MsgBox("الترخيص لا يسمح باضافة اكثر من " & xEmp_count & " عامل", , xapp)
                Exit Sub
            End If
            rs.Close()
        End If
        rs.Open(CreateCommand("select * from emp_data where em_code = ?", CDbl(Val(TextBox1.Text))), , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If xnew Then
            ' The code box is editable for a new employee, so a code already taken is refused
            ' instead of overwriting that row.
            If rs.RecordCount > 0 Then
                rs.Close()
                MsgBox("هذا الكود مستخدم لعامل اخر", , xapp)
                Exit Sub
            End If
            rs.AddNew()
            rs.Fields("em_code").Value = Val(TextBox1.Text)
        End If
        rs.Fields("em_name").Value = Trim(TextBox2.Text)
        rs.Fields("em_salary").Value = Val(TextBox3.Text)
        rs.Fields("Hour").Value = IIf(CheckBox1.Checked, 1, 0)
        rs.Fields("period").Value = Val(TextBox4.Text)
        rs.Fields("hpday").Value = New Date(1900, 1, 1, D1.Value.Hour, D1.Value.Minute, 0)
        ' A blank or 0 day count is stored as 30.
        rs.Fields("dcount").Value = IIf(Val(TextBox5.Text) = 0, 30, Val(TextBox5.Text))
        rs.Fields("allowP_h").Value = Val(TextBox6.Text)
        rs.Fields("vac_day").Value = CStr(ComboBox1.SelectedIndex)
        rs.Fields("vac_day2").Value = CStr(ComboBox2.SelectedIndex)
        rs.Fields("vac_day3").Value = CStr(ComboBox3.SelectedIndex)
        rs.Fields("lat_fact").Value = Val(TextBox7.Text)
        rs.Fields("ins_val").Value = Val(TextBox8.Text)
        rs.Update()
        rs.Close()
        xnew = False
        ' From now on the code is the key of a saved row and can't be edited.
        TextBox1.ReadOnly = True
        put_d()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If xnew Then Exit Sub
        If MsgBox("سوف يتم حذف العامل و وردياته هل تريد الاستمرار ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, xapp) = MsgBoxResult.Yes Then
            ' The shifts go first, by emp_code, and then the employee row.
            CreateCommand("delete from period where emp_code = ?", CDbl(Val(TextBox1.Text))).Execute()
            CreateCommand("delete from emp_data where em_code = ?", CDbl(Val(TextBox1.Text))).Execute()
            put_d()
            new_emp()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim rs As New Recordset
        Dim xcode As Integer
        ' A shift needs a saved employee, since it is stored under that employee's code.
        If xnew Then
            MsgBox("يجب حفظ بيانات العامل اولا", , xapp)
            Exit Sub
        End If
        If Trim(TextBox10.Text) = "" Then
            MsgBox("يجب كتابة اسم الورديه", , xapp)
            Exit Sub
        End If
        ' p_code is unique over all employees: the punches find their shift by it alone.
        rs.Open("select max(p_code) as last_ from period", db)
        ' The next p_code is the highest in the whole table plus one, e.g. if the table holds
        ' shifts 1 to 7, the new shift gets 8.
        xcode = IIf(IsDBNull(rs.Fields("last_").Value), 0, rs.Fields("last_").Value) + 1
        rs.Close()
        rs.Open("select * from period", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Fields("emp_code").Value = Val(TextBox1.Text)
        rs.Fields("p_code").Value = xcode
        rs.Fields("p_name").Value = Trim(TextBox10.Text)
        ' Shift times keep only hour and minute, on 1900-01-01, like hpday.
        rs.Fields("p_from").Value = New Date(1900, 1, 1, D2.Value.Hour, D2.Value.Minute, 0)
        rs.Fields("p_to").Value = New Date(1900, 1, 1, D3.Value.Hour, D3.Value.Minute, 0)
        rs.Update()
        rs.Close()
        ' The name box is cleared for the next shift, then the list is reloaded.
        TextBox10.Text = ""
        put_prd()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Needs a selected shift row. The hidden first column gives its p_code.
        If DG2.SelectedRows.Count = 0 Then Exit Sub
        CreateCommand("delete from period where p_code = ?", CDbl(Val(DG2.SelectedRows(0).Cells(0).Value))).Execute()
        put_prd()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

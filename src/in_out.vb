Imports ADODB
''' <summary>
''' Registers one punch of its type (xtypes: 'I' here, 'O' in in_out2, 'B' or 'X' in absent) for
''' an employee at a date and time into tmpcheck, with the shift matched as in_out3 matches it;
''' lists that day's punches of the type and deletes one.
''' </summary>
Public Class in_out
    ''' <summary>
    ''' The first element is the type that xtype() writes; put_d lists the first and the last
    ''' element, so a one-element array lists only that type and a two-element array lists both.
    ''' </summary>
    Protected xtypes As String() = {"I"}
    ''' <summary>
    ''' Holds the rows shown in DG1; the column order (code, name, time, shift, type) is what
    ''' Button2_Click relies on when it reads Cells(0), Cells(2) and Cells(4).
    ''' </summary>
    Dim table As New DataTable

    Private Sub in_out_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        table.Columns.Add("كود", GetType(String))
        table.Columns.Add("اسم العامل", GetType(String))
        table.Columns.Add("الوقت", GetType(DateTime))
        table.Columns.Add("الورديه", GetType(String))
        table.Columns.Add("النوع", GetType(String))
        DG1.DataSource = table
        DG1.Columns(1).Width = 250
        DG1.Columns(2).DefaultCellStyle.Format = "hh:mm tt"
        DG1.Columns(3).Width = 150
        ' The type column is useful only when the form lists more than one type.
        DG1.Columns(4).Visible = xtypes.Length > 1
        put_d()
    End Sub

    ''' <summary>The type of the punch to register.</summary>
    Protected Overridable Function xtype() As String
        ' Derived forms can override this to choose the type per punch instead of always taking
        ' the first listed one.
        Return xtypes(0)
    End Function

    Sub put_d()
        Dim rs As New Recordset
        table.Clear()
        ' Only the date part of tCHECKTIME is compared with d3's date. The outer joins keep
        ' punches that have no matching shift or employee, and those rows show empty name or
        ' shift.
        rs.Open(CreateCommand("SELECT tmpcheck.*, emp_data.em_name, Period.p_name FROM tmpcheck LEFT OUTER JOIN Period ON tmpcheck.tpcode = Period.p_code LEFT OUTER JOIN emp_data ON tmpcheck.tuserid = emp_data.em_code WHERE (tchecktype = ? or tchecktype = ?) and convert(date,[tCHECKTIME]) = ? ORDER BY tmpcheck.tchecktime", xtypes(0), xtypes(xtypes.Length - 1), d3.Value.Date))
        Do While Not rs.EOF
            table.Rows.Add(rs.Fields("tuserid").Value, rs.Fields("em_name").Value, rs.Fields("tchecktime").Value, rs.Fields("p_name").Value, rs.Fields("tchecktype").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>The employee's name, or "" with the message when the code is wrong.</summary>
    Private Function emp_name() As String
        Dim rs As New Recordset
        emp_name = ""
        ' Val gives 0 for non-numeric text, so such text is looked up as code 0.
        rs.Open(CreateCommand("select * from emp_data where em_code = ?", CDbl(Val(TextBox1.Text))))
        If rs.RecordCount = 0 Then
            MsgBox("كود الموظف غير صحيح", , xapp)
        Else
            emp_name = rs.Fields("em_name").Value
        End If
        rs.Close()
    End Function

    Private Sub TextBox1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        ' A blank box is not looked up, so clearing it shows no error message.
        If TextBox1.Text = "" Then Exit Sub
        TextBox2.Text = emp_name()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rs As New Recordset
        Dim t1 As Date
        If TextBox1.Text = "" Then
            MsgBox("يجب اختيار عامل")
            TextBox1.Focus()
            Exit Sub
        End If
        ' The name is looked up again on save, so a wrong code stops the insert even if the
        ' Validated event did not run.
        TextBox2.Text = emp_name()
        If TextBox2.Text = "" Then Exit Sub
        ' The date comes from d3 and the time from D1, with seconds set to 0; for example, 5 Mar
        ' with 14:37:22 is stored as 14:37:00 on 5 Mar.
        t1 = New Date(d3.Value.Year, d3.Value.Month, d3.Value.Day, D1.Value.Hour, D1.Value.Minute, 0)
        rs.Open("select * from tmpcheck", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Fields("tuserid").Value = Val(TextBox1.Text)
        rs.Fields("tchecktype").Value = xtype()
        rs.Fields("tchecktime").Value = t1
        ' The shift code is looked up from the employee code and the same composed time that is
        ' stored.
        rs.Fields("tpcode").Value = get_pcode(Val(TextBox1.Text), t1)
        rs.Update()
        rs.Close()
        TextBox1.Text = ""
        TextBox2.Text = ""
        put_d()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If DG1.SelectedRows.Count = 0 Then Exit Sub
        With DG1.SelectedRows(0)
            ' Every tmpcheck row with this user, type and exact time is deleted, so identical
            ' duplicates go together.
            CreateCommand("delete from tmpcheck where tuserid = ? and tchecktype = ? and tchecktime = ?", CDbl(Val(.Cells(0).Value)), .Cells(4).Value, .Cells(2).Value).Execute()
        End With
        put_d()
    End Sub

    Private Sub d3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles d3.ValueChanged
        ' Picking another date reloads the list for that day.
        put_d()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

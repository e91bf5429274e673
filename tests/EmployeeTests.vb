' Employees and their shifts (emp_data1), and their readers.
Public Class EmployeeTests
    ''' <summary>
    ''' Shows the default emp_data1 only when it is hidden, and lets Button1 clear it for a new
    ''' employee. It then saves the name and salary with Button2 and returns the form.
    ''' </summary>
    Private Shared Function NewEmployee(ByVal name As String, ByVal salary As String) As emp_data1
        Dim f = Forms.emp_data1
        If Not f.Visible Then f.Show()
        Press(f.Button1)
        f.TextBox2.Text = name
        f.TextBox3.Text = salary
        Press(f.Button2)
        Return f
    End Function

    ''' <summary>
    ''' Times sit on 1900-01-01. A shift that ends before it starts, such as 20 to 4, is stored as
    ''' given.
    ''' </summary>
    Private Shared Sub AddShift(ByVal f As emp_data1, ByVal name As String, ByVal from As Integer, ByVal [to] As Integer)
        f.TextBox10.Text = name
        f.D2.Value = New Date(1900, 1, 1, from, 0, 0)
        f.D3.Value = New Date(1900, 1, 1, [to], 0, 0)
        Press(f.Button4)
    End Sub

    <Test>
    Public Shared Sub Employee_with_two_shifts_added_edited_and_deleted()
        ' xEmp_count is the licence's employee limit; 10 leaves room for the two employees saved
        ' here.
        xEmp_count = 10
        Dim f = Forms.emp_data1
        f.Show()
        f.TextBox2.Text = "أحمد علي"
        f.TextBox3.Text = "3000"
        f.D1.Value = New Date(1900, 1, 1, 8, 0, 0)
        ' Index 6 is expected back as vac_day 6, and hour 0 and dcount 30 are expected as
        ' defaults.
        f.ComboBox1.SelectedIndex = 6
        Press(f.Button2)
        AddShift(f, "صباحي", 8, 16)
        AddShift(f, "مسائي", 20, 4)
        Check.Lines({"1|أحمد علي|3000|0|1900-01-01 08:00|30|6|0|0"}, Rows("select em_code, em_name, em_salary, hour, hpday, dcount, vac_day, vac_day2, vac_day3 from emp_data"))
        Check.Lines({"1|1|صباحي|1900-01-01 08:00|1900-01-01 16:00", "1|2|مسائي|1900-01-01 20:00|1900-01-01 04:00"}, Rows("select emp_code, p_code, p_name, p_from, p_to from period order by p_code"))
        Check.Equal(2, f.DG2.Rows.Count)

        ' Saving again on the same code updates the row instead of adding one.
        f.TextBox3.Text = "3500"
        Press(f.Button2)
        Check.Lines({"1|3500"}, Rows("select em_code, em_salary from emp_data"))

        f.DG2.Rows(1).Selected = True
        Press(f.Button5)
        Check.Lines({"1"}, Rows("select p_code from period"))

        NewEmployee("سمير", "2000")
        f.DG1.Rows(0).Cells(1).Selected = True
        ' OnCellClick is called through reflection because it needs the row and column. Clicking
        ' row 0 loads the first employee and his one remaining shift.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.DG1, {New DataGridViewCellEventArgs(1, 0)})
        Check.Equal("أحمد علي", f.TextBox2.Text)
        Check.Equal(1, f.DG2.Rows.Count)
        Dialogs.Answers.Enqueue(DialogResult.No)
        ' The queued No keeps the employee. The next press is answered Yes and deletes him along
        ' with his shifts.
        Press(f.Button3)
        Check.Equal(2, Rows("select * from emp_data").Count, "No keeps the employee")
        Press(f.Button3)
        Check.Lines({"2|سمير"}, Rows("select em_code, em_name from emp_data"))
        Check.Equal(0, Rows("select * from period").Count, "his shifts went with him")
    End Sub

    <Test>
    Public Shared Sub Empty_name_used_code_unnamed_shift_and_the_licence_limit_refused()
        xEmp_count = 2
        ' With the limit at 2, the unnamed save is refused. The same form, saved again once it has
        ' a name, becomes employee 1.
        Dim f = NewEmployee("", "100")
        Check.Equal("يجب كتابة اسم العامل", Dialogs.Shown.Last())
        f.TextBox2.Text = "أول"
        Press(f.Button2)
        AddShift(f, "", 8, 16)
        Check.Equal("يجب كتابة اسم الورديه", Dialogs.Shown.Last())
        ' Button1 starts a new record, and code 1 typed in by hand is refused as already taken.
        Press(f.Button1)
        f.TextBox1.Text = "1"
        f.TextBox2.Text = "مكرر"
        Press(f.Button2)
        Check.Equal("هذا الكود مستخدم لعامل اخر", Dialogs.Shown.Last())
        NewEmployee("ثاني", "100")
        ' The third employee would pass the limit of 2, so it is refused with a message naming
        ' that limit.
        NewEmployee("ثالث", "100")
        Check.Equal("الترخيص لا يسمح باضافة اكثر من 2 عامل", Dialogs.Shown.Last())
        Check.Lines({"1|أول", "2|ثاني"}, Rows("select em_code, em_name from emp_data order by em_code"))
        Check.Equal(0, Rows("select * from period").Count)
    End Sub

    <Test>
    Public Shared Sub Saved_employee_is_listed_by_hours_report_and_loans()
        xEmp_count = 10
        NewEmployee("خالد", "20")
        Forms.hor_rep.Show()
        ' The hours report binds a DataTable of employees to ComboBox1, with the name in column 1.
        ' loan2, given xem_code 1, shows the same name.
        Check.Equal("خالد", DirectCast(Forms.hor_rep.ComboBox1.DataSource, DataTable).Rows(0)(1))
        Forms.loan2.xnew_ = True
        Forms.loan2.xem_code = 1
        Forms.loan2.Show()
        Check.Equal("خالد", Forms.loan2.ComboBox1.Text)
    End Sub
End Class

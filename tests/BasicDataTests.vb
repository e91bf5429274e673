' Users, departments, job titles, and zeroing the data.
Public Class BasicDataTests
    <Test>
    Public Shared Sub User_added_and_a_repeated_password_is_refused()
        ' Button2 saves the user, and Button1 then starts a new one. So the same password 555
        ' under another name is refused, and so is an empty password.
        Dim f = Forms.User_data1
        f.Show()
        f.TextBox2.Text = "منى"
        f.TextBox3.Text = "555"
        f.CheckBox1.Checked = True
        Press(f.Button2)
        Press(f.Button1)
        f.TextBox2.Text = "هاني"
        f.TextBox3.Text = "555"
        Press(f.Button2)
        Check.Equal("كلمة المرور مستخدمه لمستخدم اخر", Dialogs.Shown.Last())
        f.TextBox3.Text = ""
        Press(f.Button2)
        Check.Equal("يجب كتابة كلمة المرور", Dialogs.Shown.Last())
        ' Only the first user is stored, with code 1 and all_ 1 from the ticked CheckBox1, and its
        ' perm is expected as a string of 254 ones.
        Check.Lines({"1|منى|555|1"}, Rows("select code, Name, pass, all_ from users"))
        Check.Equal(New String("1"c, 254), Rows("select perm from users")(0))
    End Sub

    <Test>
    Public Shared Sub Department_and_job_title_added_renamed_and_deleted()
        ' jop1 is a depart1, so one loop drives both forms; t names the table each one writes,
        ' depart or jop.
        For Each f As depart1 In New depart1() {Forms.depart1, Forms.jop1}
            Dim t = If(TypeOf f Is jop1, "jop", "depart")
            f.Show()
            f.TextBox1.Text = "الحسابات"
            Press(f.Button1)
            f.TextBox1.Text = "المبيعات"
            Press(f.Button1)
            ' The box is empty after a save, so a third press is refused for want of a name.
            Press(f.Button1)
            Check.Equal("يجب كتابة الاسم", Dialogs.Shown.Last())
            ' Renaming the selected row 1 keeps its code 2, and deleting row 0 afterwards leaves
            ' only that row.
            f.DG1.Rows(1).Selected = True
            f.TextBox1.Text = "التسويق"
            Press(f.Button2)
            Check.Lines({"1|الحسابات", "2|التسويق"}, Rows("select code, name from " & t & " order by code"))
            f.DG1.Rows(0).Selected = True
            Press(f.Button3)
            Check.Lines({"2|التسويق"}, Rows("select code, name from " & t))
        Next
    End Sub

    <Test>
    Public Shared Sub Zero_clears_attendance_and_payroll_and_keeps_the_rest()
        db.Execute("insert into emp_data (em_code, em_name) values (1, 'أ')")
        db.Execute("insert into period (emp_code, p_code, p_name) values (1, 1, 'ص')")
        db.Execute("insert into calc_period (calc_period_id, calc_period_name) values (1, 'يناير')")
        db.Execute("insert into users (code, Name, pass) values (1, 'م', '1')")
        ' Each of these ten tables gets one row. Every one must survive a No answer and be emptied
        ' once the zeroing is confirmed.
        Dim cleared = {"CHECKINOUT", "tmpcheck", "exportdata", "sal_tbl", "sub_ext", "loan", "loan_d", "lat_rep", "tmp_hr", "print"}
        db.Execute("insert into CHECKINOUT (USERID, CHECKTIME, CHECKTYPE) values (1, '2026/01/05 08:00', 'I')")
        db.Execute("insert into tmpcheck (tuserid) values (1)")
        db.Execute("insert into exportdata (USERID) values (1)")
        db.Execute("insert into sal_tbl (emp_id) values (1)")
        db.Execute("insert into sub_ext (em_code) values (1)")
        db.Execute("insert into loan (emp_code) values (1)")
        db.Execute("insert into loan_d (emp_code) values (1)")
        db.Execute("insert into lat_rep (emp_code) values (1)")
        db.Execute("insert into tmp_hr (ser) values (1)")
        db.Execute("insert into [print] (user_) values (1)")
        Dim f = Forms.zero
        f.Show()
        Dialogs.Answers.Enqueue(DialogResult.No)
        Press(f.Button1)
        For Each t In cleared
            Check.Equal(1, Rows("select * from " & t).Count, t & " kept after No")
        Next
        ' No answer is queued now, so Dialogs answers Yes and the zeroing runs.
        Press(f.Button1)
        For Each t In cleared
            Check.Equal(0, Rows("select * from " & t).Count, t & " cleared")
        Next
        ' basic gets no insert here; the check expects the one row it already holds.
        For Each t In {"basic", "emp_data", "period", "calc_period", "users"}
            Check.Equal(1, Rows("select * from " & t).Count, t & " kept")
        Next
    End Sub
End Class

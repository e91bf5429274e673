' Jobs 16 and 17: importing attendance and reviewing it (export, prd_add).
Public Class ImportTests
    Private Shared Sub Employees()
        xcom_allow_b = 0.5 : xdep_allow_a = 0.5
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, period, hpday, dcount, vac_day, vac_day2, vac_day3) values (1, 'أحمد', 3000, 0, 0, '1900/01/01 08:00', 30, '3', '0', '0')")
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (1, 10, 'صباحي', '1900/01/01 08:00', '1900/01/01 16:00')")
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, period, hpday, dcount, vac_day, vac_day2, vac_day3) values (2, 'سمير', 20, 1, 4, '1900/01/01 08:00', 30, '0', '0', '0')")
    End Sub

    Private Shared Sub Devices()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "employ-devices")
        IO.Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("EMPLOY_DEVICES", dir)
        IO.File.WriteAllLines(IO.Path.Combine(dir, "127.0.0.1.txt"), {"1" & vbTab & "2026-03-02 08:05:00" & vbTab & "0", "1" & vbTab & "2026-03-02 16:02:00" & vbTab & "1"})
        IO.File.WriteAllLines(IO.Path.Combine(dir, "127.0.0.2.txt"), {"2" & vbTab & "2026-03-02 09:00:00" & vbTab & "0", "2" & vbTab & "2026-03-02 13:30:00" & vbTab & "1"})
        db.Execute("insert into DevicesP (dvtype, i_p1, i_p2, i_p3, i_p4, chkinvar, chkoutvar, xport) values (0, '1', '0', '0', '127', 'I', 'O', 4370)")
        db.Execute("insert into DevicesP (dvtype, i_p1, i_p2, i_p3, i_p4, chkinvar, chkoutvar, xport) values (1, '2', '0', '0', '127', 'I', 'O', 4370)")
    End Sub

    Private Shared Function Import(ByVal d1 As Date, ByVal d2 As Date) As export
        Dim f = Forms.export
        If Not f.Visible Then f.Show()
        f.D4.Value = d2 : f.D3.Value = d1
        f.D1.Value = d1
        f.D2.Value = d2
        Press(f.Button1)
        Return f
    End Function

    <Test>
    Public Shared Sub Import_from_both_device_types_matches_shifts_and_fills_days()
        Employees()
        Devices()
        Dim f = Import(New Date(2026, 3, 2), New Date(2026, 3, 4))
        ' Employee 1 works by shift (day off Tuesday): his missing Tuesday is a day off (A), his
        ' missing Wednesday unspecified (R), at his shift's start. Employee 2 is paid by the hour.
        Check.Lines({"1|2026-03-02 08:05|I|10|1", "1|2026-03-02 16:02|O|10|1", "1|2026-03-03 08:00|A|10|NULL", "1|2026-03-04 08:00|R|10|NULL",
                     "2|2026-03-02 09:00|I|0|1", "2|2026-03-02 13:30|O|0|1"}, Rows("select userid, checktime, checktype, p_code, sensorid from checkinout order by userid, checktime"))
        Check.Equal(4, f.DG1.Rows.Count, "the first employee's days in review")
    End Sub

    <Test>
    Public Shared Sub Import_from_a_file_and_of_manual_entries_only_and_reimport_refused()
        Employees()
        Devices()
        db.Execute("update basic set xls = 1")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "employ-punches.txt")
        IO.File.WriteAllLines(file, {"1" & vbTab & "2026/03/02 07:58" & vbTab & "x" & vbTab & "0", "1" & vbTab & "2026/03/02 16:30" & vbTab & "x" & vbTab & "1"})
        Dim f = Forms.export
        f.Show()
        f.D1.Value = New Date(2026, 3, 2) : f.D2.Value = New Date(2026, 3, 2)
        f.RadioButton2.Checked = True
        f.ComboBox1.SelectedValue = "1"
        Dialogs.OnFile(f.od, file)
        Press(f.Button1)
        Check.Lines({"1|2026-03-02 07:58|I|10", "1|2026-03-02 16:30|O|10"}, Rows("select userid, checktime, checktype, p_code from checkinout order by checktime"))

        Dialogs.Answers.Enqueue(DialogResult.No)
        Dialogs.OnFile(f.od, file)
        Press(f.Button1)
        Check.Equal("تم استيراد بيانات خلال هذه الفترة من قبل .. هل تريد اعادة الاستيراد؟", Dialogs.Shown.Last())
        Check.Equal(2, Rows("select * from checkinout").Count, "No keeps the punches")

        db.Execute("update basic set xls = 0, mach = 1")
        AttendanceTests.Employee(3, "منصور")
        Dim i = Forms.in_out
        i.Show()
        i.d3.Value = New Date(2026, 3, 5) : i.TextBox1.Text = "3" : i.D1.Value = New Date(2026, 3, 5, 8, 0, 0)
        Press(i.Button1)
        Dim o = Forms.in_out2
        o.Show()
        o.d3.Value = New Date(2026, 3, 5) : o.TextBox1.Text = "3" : o.D1.Value = New Date(2026, 3, 5, 16, 0, 0)
        Press(o.Button1)
        Dim a = Forms.absent
        a.Show()
        a.d3.Value = New Date(2026, 3, 6) : a.TextBox1.Text = "3" : a.D1.Value = New Date(2026, 3, 6, 8, 0, 0)
        Press(a.Button1)
        f.RadioButton2.Checked = False : f.RadioButton1.Checked = True
        f.D1.Value = New Date(2026, 3, 5) : f.D2.Value = New Date(2026, 3, 5)
        Press(f.Button1)
        ' His evening shift, with no punch that day, is filled in as unspecified (R).
        Check.Lines({"3|2026-03-05 08:00|I|30|1", "3|2026-03-05 16:00|O|30|1", "3|2026-03-05 20:00|R|31|NULL", "3|2026-03-06 08:00|B|30|1"}, Rows("select userid, checktime, checktype, p_code, sensorid from checkinout where userid = 3 order by checktime, p_code"))
        Check.Equal(0, Rows("select * from checkinout where userid = 2").Count, "the devices were not read")
    End Sub
End Class

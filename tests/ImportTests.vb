' Importing attendance and reviewing it (export, prd_add).
Public Class ImportTests
    ''' <summary>
    ''' Seeds two employees. Employee 1 is paid by the day (hour = 0) and has one shift, code 10,
    ''' from 08:00 to 16:00. Employee 2 has hour = 1 and no shift row, so his punches are expected
    ''' with p_code 0. The two globals set first widen a shift when punches are matched to it. The
    ''' night-shift test below raises xdep_allow_a to 1 and expects 08:00-16:00 to hold punches from
    ''' 07:30 to 17:00.
    ''' </summary>
    Private Shared Sub Employees()
        xcom_allow_b = 0.5 : xdep_allow_a = 0.5
        ' hpday holds the hours worked a day as a time on 1900/01/01, here 8. vac_day '3' is the
        ' day off that the first test places on Tuesday 2026-03-03.
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, period, hpday, dcount, vac_day, vac_day2, vac_day3) values (1, 'أحمد', 3000, 0, 0, '1900/01/01 08:00', 30, '3', '0', '0')")
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (1, 10, 'صباحي', '1900/01/01 08:00', '1900/01/01 16:00')")
        ' period = 4 gives employee 2 the basic hours that the review's Excel test totals to 8
        ' over two days.
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, period, hpday, dcount, vac_day, vac_day2, vac_day3) values (2, 'سمير', 20, 1, 4, '1900/01/01 08:00', 30, '0', '0', '0')")
    End Sub

    Private Shared Sub Devices()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "employ-devices")
        IO.Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("EMPLOY_DEVICES", dir)
        ' Lines for users 1 and 3 share one device file, so each punch goes to the id written on
        ' its line, not to the device.
        IO.File.WriteAllLines(IO.Path.Combine(dir, "127.0.0.1.txt"), {"1" & vbTab & "2026-03-02 08:05:00" & vbTab & "0", "1" & vbTab & "2026-03-02 16:02:00" & vbTab & "1", "1" & vbTab & "2026-03-03 08:10:00" & vbTab & "0", "3" & vbTab & "2026-03-02 18:00:00" & vbTab & "0", "3" & vbTab & "2026-03-02 20:10:00" & vbTab & "0", "3" & vbTab & "2026-03-03 04:05:00" & vbTab & "1"})
        IO.File.WriteAllLines(IO.Path.Combine(dir, "127.0.0.2.txt"), {"2" & vbTab & "2026-03-02 09:00:00" & vbTab & "0", "2" & vbTab & "2026-03-02 13:30:00" & vbTab & "1"})
        db.Execute("insert into DevicesP (dvtype, i_p1, i_p2, i_p3, i_p4, chkinvar, chkoutvar, xport) values (0, '1', '0', '0', '127', 'I', 'O', 4370)")
        db.Execute("insert into DevicesP (dvtype, i_p1, i_p2, i_p3, i_p4, chkinvar, chkoutvar, xport) values (1, '2', '0', '0', '127', 'I', 'O', 4370)")
        ' An empty export must add nothing and must not stop the other devices from being read.
        IO.File.WriteAllText(IO.Path.Combine(dir, "127.0.0.3.txt"), "")
        db.Execute("insert into DevicesP (dvtype, i_p1, i_p2, i_p3, i_p4, chkinvar, chkoutvar, xport) values (0, '3', '0', '0', '127', 'I', 'O', 4370)")
    End Sub

    ''' <summary>
    ''' Opens the export form once and reuses it on later calls. It gives the review range (D3-D4)
    ''' and the import range (D1-D2) the same days and presses Button1 to import. Returning the form
    ''' lets a test read its review grid DG1 afterwards.
    ''' </summary>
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
        AttendanceTests.Employee(3, "منصور")
        ' The range ends on the 4th, so the 4th is inside it and gets the filled R row. Filled
        ' rows carry sensorid NULL, while imported punches carry 1.
        Dim f = Import(New Date(2026, 3, 2), New Date(2026, 3, 4))
        ' Employee 1 works by shift (day off Tuesday): his Tuesday worked stays as it is, his
        ' missing Wednesday is unspecified (R), at his shift's start. Employee 2 is paid by the
        ' hour. The third device has no punches.
        Check.Lines({"1|2026-03-02 08:05|I|10|1", "1|2026-03-02 16:02|O|10|1", "1|2026-03-03 08:10|I|10|1", "1|2026-03-04 08:00|R|10|NULL",
                     "2|2026-03-02 09:00|I|0|1", "2|2026-03-02 13:30|O|0|1"}, Rows("select userid, checktime, checktype, p_code, sensorid from checkinout where userid < 3 order by userid, checktime"))
        ' DG1 holds employee 1's four rows for the range: the three imported punches and the
        ' filled Wednesday.
        Check.Equal(4, f.DG1.Rows.Count, "the first employee's days in review")
        ' Employee 3's evening shift (20:00-04:00) holds 20:10 and, after midnight, 04:05; 18:00 is in no shift.
        Check.Lines({"2026-03-02 18:00|0", "2026-03-02 20:10|31", "2026-03-03 04:05|31"}, Rows("select checktime, p_code from checkinout where userid = 3 and sensorid = 1 order by checktime"))
    End Sub

    <Test>
    Public Shared Sub Import_under_a_culture_that_writes_dates_with_dashes_fills_only_the_missing_day()
        Employees()
        Devices()
        ' The culture is saved so it can be put back however the import ends.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' sv-SE writes short dates with dashes, as 2026-03-02. The import must still see that the
        ' 2nd and the 3rd have punches and fill only the 4th.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("sv-SE")
        Try
            Import(New Date(2026, 3, 2), New Date(2026, 3, 4))
        Finally
            ' Restored in Finally so a failure here does not leave later tests running under the
            ' Swedish culture.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Check.Lines({"2026-03-02 08:05|I", "2026-03-02 16:02|O", "2026-03-03 08:10|I", "2026-03-04 08:00|R"}, Rows("select checktime, checktype from checkinout where userid = 1 order by checktime"))
    End Sub

    <Test>
    Public Shared Sub Import_from_a_file_and_of_manual_entries_only_and_reimport_refused()
        Employees()
        Devices()
        ' xls = 1 makes Button1 read the punches from a chosen file. The second half of the test
        ' turns it off again.
        db.Execute("update basic set xls = 1")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "employ-punches.txt")
        IO.File.WriteAllLines(file, {"1" & vbTab & "2026/03/02 07:58" & vbTab & "x" & vbTab & "0", "1" & vbTab & "2026/03/02 16:30" & vbTab & "x" & vbTab & "1"})
        Dim f = Forms.export
        f.Show()
        f.D1.Value = New Date(2026, 3, 2) : f.D2.Value = New Date(2026, 3, 2)
        f.RadioButton2.Checked = True
        f.ComboBox1.SelectedValue = "1"
        ' Answers the form's open-file dialog od with the punch file before the import asks for
        ' it.
        Dialogs.OnFile(f.od, file)
        Press(f.Button1)
        Check.Lines({"1|2026-03-02 07:58|I|10", "1|2026-03-02 16:30|O|10"}, Rows("select userid, checktime, checktype, p_code from checkinout order by checktime"))

        ' Importing the same day again raises the re-import question checked below, and No is
        ' queued as its answer.
        Dialogs.Answers.Enqueue(DialogResult.No)
        Dialogs.OnFile(f.od, file)
        Press(f.Button1)
        Check.Equal("تم استيراد بيانات خلال هذه الفترة من قبل .. هل تريد اعادة الاستيراد؟", Dialogs.Shown.Last())
        Check.Equal(2, Rows("select * from checkinout").Count, "No keeps the punches")
        ' Answering No must give back Button2 and Button5 and leave the progress bar PB1 hidden.
        Check.True(f.Button2.Visible And f.Button5.Visible And Not f.PB1.Visible, "No gives the buttons back")

        ' With xls off and mach = 1, the devices set up earlier are not read, as the last check
        ' shows. Only tmpcheck's manual entries reach checkinout.
        db.Execute("update basic set xls = 0, mach = 1")
        AttendanceTests.Employee(3, "منصور")
        ' Two manual entries fall on the 5th and one, of type B, on the 4th, all on shift 30.
        db.Execute("insert into tmpcheck (tuserid, tchecktype, tchecktime, tpcode) values (3, 'I', '2026/03/05 08:00', 30), (3, 'O', '2026/03/05 16:00', 30), (3, 'B', '2026/03/04 08:00', 30)")
        f.RadioButton2.Checked = False : f.RadioButton1.Checked = True
        ' The 5th is imported before the 4th. The single B row expected at the end shows that the
        ' first import left the 4th's entry alone.
        f.D1.Value = New Date(2026, 3, 5) : f.D2.Value = New Date(2026, 3, 5)
        Press(f.Button1)
        f.D1.Value = New Date(2026, 3, 4) : f.D2.Value = New Date(2026, 3, 4)
        Press(f.Button1)
        ' Each import copies the manual entries of its own days, once. His evening shift, with no
        ' punch that day, is filled in as unspecified (R).
        Check.Lines({"3|2026-03-04 08:00|B|30|1", "3|2026-03-04 20:00|R|31|NULL", "3|2026-03-05 08:00|I|30|1", "3|2026-03-05 16:00|O|30|1", "3|2026-03-05 20:00|R|31|NULL"}, Rows("select userid, checktime, checktype, p_code, sensorid from checkinout where userid = 3 order by checktime, p_code"))
        Check.Equal(0, Rows("select * from checkinout where userid = 2").Count, "the devices were not read")
    End Sub
    ''' <summary>
    ''' Seeds checkinout directly instead of importing. Employee 1 has a full day on the 2nd, two
    ''' check-ins in a row on the 3rd (08:00 then 09:00) and an R on the 4th. Employee 2 has two
    ''' in/out pairs, and extra 'user,time,type,p_code' lines are appended. It then opens the export
    ''' form for the 2nd to the 4th, picks employee 1 in ComboBox2 and pumps messages so the grid is
    ''' filled before a test reads it.
    ''' </summary>
    Private Shared Function Review(ByVal ParamArray more() As String) As export
        Employees()
        For Each p In {"1,2026/03/02 08:05,I,10", "1,2026/03/02 16:02,O,10", "1,2026/03/03 08:00,I,10", "1,2026/03/03 09:00,I,10", "1,2026/03/04 08:00,R,10",
                       "2,2026/03/02 09:00,I,0", "2,2026/03/02 13:30,O,0", "2,2026/03/03 09:00,I,0", "2,2026/03/03 12:00,O,0"}.Concat(more)
            Dim v = p.Split(","c)
            db.Execute("insert into checkinout (userid, checktime, checktype, p_code) values (" & v(0) & ", '" & v(1) & "', '" & v(2) & "', " & v(3) & ")")
        Next
        Dim f = Forms.export
        f.Show()
        f.D4.Value = New Date(2026, 3, 4)
        f.D3.Value = New Date(2026, 3, 2)
        f.ComboBox2.SelectedValue = "1"
        Dialogs.Pump()
        Return f
    End Function

    ''' <summary>
    ''' Turns each grid row into 'MM-dd HH:mm|status|shift name|back colour' from cells 2, 5 and 6.
    ''' A row with no colour set has Color.Empty, whose Name is '0'.
    ''' </summary>
    Private Shared Function Grid(ByVal f As export) As List(Of String)
        Dim l As New List(Of String)
        For Each r As DataGridViewRow In f.DG1.Rows
            l.Add(Format(r.Cells(2).Value, "MM-dd HH:mm") & "|" & r.Cells(5).Value.ToString & "|" & r.Cells(6).Value.ToString & "|" & r.DefaultCellStyle.BackColor.Name)
        Next
        Return l
    End Function

    <Test>
    Public Shared Sub Review_shows_statuses_and_flags_a_check_in_without_check_out()
        Dim f = Review()
        ' Of the two check-ins on the 3rd, only the first is flagged pink, and the R row is
        ' tomato. The 09:00 check-in, with no O after it either, is left unflagged.
        Check.Lines({"03-02 08:05||صباحي|0", "03-02 16:02||صباحي|0", "03-03 08:00|حضور بدون انصراف|صباحي|Pink", "03-03 09:00||صباحي|0", "03-04 08:00|غير محدد|صباحي|Tomato"}, Grid(f))
        ' The flag is also written back: that punch's repeat column becomes 10.
        Check.Lines({"2026-03-03 08:00"}, Rows("select checktime from checkinout where repeat = 10"))
    End Sub

    <Test>
    Public Shared Sub Review_flags_adds_deletes_and_assigns_periods_for_the_chosen_employee_only()
        db.Execute("insert into calc_period values (1, 'مارس'), (2, 'أبريل')")
        ' The extra rows are a 07:00 check-in for employee 1 before his 08:05 one, a second
        ' check-in for employee 2 on the 3rd, and an A at midnight on the 5th.
        Dim f = Review("1,2026/03/02 07:00,I,10", "2,2026/03/03 08:00,I,0", "1,2026/03/05 00:00,A,10")
        ' The grid shows the 5 seeded rows plus 07:00. The 5th's 00:00 row falls after D4 and is
        ' left out.
        Check.Equal(6, f.DG1.Rows.Count, "the days up to D4, not the midnight after")
        Check.Equal("حضور بدون انصراف", f.DG1.Rows(0).Cells(5).Value)
        ' Employee 2's 08:00 and 09:00 check-ins on the 3rd repeat in the same way, yet he gets no
        ' repeat = 10 row. Flagging covers only the employee in review.
        Check.Lines({"1|2026-03-02 07:00", "1|2026-03-03 08:00"}, Rows("select userid, checktime from checkinout where repeat = 10 order by checktime"))

        f.ComboBox1.SelectedValue = "2"
        ' 16:02 on the 2nd is already on record, so Button3 refuses it with a message, and the
        ' query below finds no second row at that time.
        f.d5.Value = New Date(2026, 3, 2) : f.d6.Value = New Date(2026, 3, 2, 16, 2, 0)
        Press(f.Button3)
        Check.Equal("هذا التوقيت مسجل من قبل", Dialogs.Shown.Last())
        ' Row 3 is employee 1's 08:00 on the 3rd, after 07:00, 08:05 and 16:02. Ticking its column
        ' 7 and pressing Button5 deletes it, while employee 2's row at the same time stays.
        f.DG1.Rows(3).Cells(7).Value = True
        Press(f.Button5)
        Check.Lines({"1|2026-03-02 16:02", "2|2026-03-03 08:00"}, Rows("select userid, checktime from checkinout where checktime in ('2026/03/02 16:02', '2026/03/03 08:00') order by userid, checktime"))

        f.put_acc()
        f.ComboBox4.SelectedValue = "1"
        ' After Button14 the R row (row 4) is among the rows ticked in column 10, so Button9
        ' refuses to save.
        Press(f.Button14)
        Press(f.Button9)
        Check.Equal("برجاء استكمال الفترات و الايام الغير محددة", Dialogs.Shown.Last())
        ' Unticking the R row lets the save go through, and the other four rows get period 1.
        f.DG1.Rows(4).Cells(10).Value = False
        Press(f.Button9)
        ' Narrowing the range to the 3rd and choosing period 2 saves 2 only on 09:00 there. The
        ' rows outside the range keep 1, and the R row stays NULL.
        f.D4.Value = New Date(2026, 3, 3) : f.D3.Value = New Date(2026, 3, 3)
        f.ComboBox4.SelectedValue = "2"
        Press(f.Button9)
        Check.Lines({"2026-03-02 07:00|1", "2026-03-02 08:05|1", "2026-03-02 16:02|1", "2026-03-03 09:00|2", "2026-03-04 08:00|NULL"}, Rows("select checktime, calc_p_id from checkinout where userid = 1 and checktime < '2026/03/05' order by checktime"))
    End Sub

    <Test>
    Public Shared Sub Punch_added_edited_and_deleted()
        Dim f = Review()
        ' Gives the 08:05 punch a quarter of a second that the grid does not show. Deleting row 0
        ' later must still find it.
        db.Execute("update checkinout set checktime = '2026/03/02 08:05:00.250' where checktime = '2026/03/02 08:05'")
        f.d5.Value = New Date(2026, 3, 4)
        f.d6.Value = New Date(2026, 3, 4, 16, 0, 0)
        ' RadioButton4 makes the added punch a check-out, stored as O and matched to shift 10.
        f.RadioButton4.Checked = True
        Press(f.Button3)
        Check.Lines({"2026-03-04 16:00|O|10"}, Rows("select checktime, checktype, p_code from checkinout where userid = 1 and checktime = '2026/03/04 16:00'"))
        ' The same time again is refused with the already-recorded message.
        Press(f.Button3)
        Check.Equal("هذا التوقيت مسجل من قبل", Dialogs.Shown.Last())

        ' Selecting row 1, the 16:02 check-out, loads its date into d5 and its type into the radio
        ' buttons, so Button4 then edits that row to 16:30.
        f.DG1.CurrentCell = f.DG1.Rows(1).Cells(1)
        Check.Equal(New Date(2026, 3, 2), f.d5.Value.Date, "the row's date")
        Check.True(f.RadioButton4.Checked, "the row is a check-out")
        f.d6.Value = New Date(2026, 3, 2, 16, 30, 0)
        Press(f.Button4)
        Check.Lines({"2026-03-02 08:05|I", "2026-03-02 16:30|O"}, Rows("select checktime, checktype from checkinout where userid = 1 and checktime < '2026/03/03' order by checktime"))

        f.DG1.CurrentCell = f.DG1.Rows(0).Cells(1)
        ' The delete asks first, and No leaves both rows of the 2nd.
        Dialogs.Answers.Enqueue(DialogResult.No)
        Press(f.Button2)
        Check.Equal(2, Rows("select * from checkinout where userid = 1 and checktime < '2026/03/03'").Count, "No keeps it")
        ' Row 0 is selected again, and with no answer queued this time, Button2 deletes the 08:05
        ' row.
        f.DG1.CurrentCell = f.DG1.Rows(0).Cells(1)
        Press(f.Button2)
        Check.Lines({"2026-03-02 16:30|O"}, Rows("select checktime, checktype from checkinout where userid = 1 and checktime < '2026/03/03'"))

        ' Rows 0 and 1 are now 16:30 on the 2nd and 08:00 on the 3rd, and the check's 08:30 bound
        ' covers exactly those two.
        f.DG1.Rows(0).Cells(7).Value = True
        f.DG1.Rows(1).Cells(7).Value = True
        Press(f.Button5)
        Check.Equal(0, Rows("select * from checkinout where userid = 1 and checktime < '2026/03/03 08:30'").Count, "the ticked rows deleted")
    End Sub

    <Test>
    Public Shared Sub Punches_added_edited_and_matched_again_find_the_second_and_the_night_shift()
        Dim f = Review()
        ' Widens the shift end by an hour, so 16:40 still falls in the day shift, which now ends
        ' at 17:00.
        xdep_allow_a = 1
        ' p_to earlier than p_from makes this shift run across midnight.
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (1, 12, 'ليلي', '1900/01/01 22:00', '1900/01/01 06:00')")
        f.D4.Value = New Date(2026, 3, 5)
        f.d5.Value = New Date(2026, 3, 5)
        f.RadioButton4.Checked = True
        ' Each hour value is turned into whole minutes. 16.67 x 60 = 1000.2 rounds to 1000, which
        ' is 16:40, and 22.17 x 60 = 1330.2 rounds to 1330, which is 22:10. 5.5 gives 05:30, which
        ' belongs to the night shift begun the evening before.
        For Each h In {16.67, 5.5, 22.17, 18}
            f.d6.Value = New Date(2026, 3, 5).AddMinutes(Math.Round(h * 60))
            Press(f.Button3)
        Next
        ' 07:30-17:00 for the day shift, 21:30-07:00 for the night shift; 18:00 is in neither.
        Check.Lines({"05:30|12", "16:40|10", "18:00|0", "22:10|12"}, Rows("select to_char(checktime, 'HH24:MI'), p_code from checkinout where checktime >= '2026/03/05' order by checktime"))
        ' Row 7 is the 18:00 punch, after the five seeded rows, 05:30 and 16:40. Moving it to
        ' 23:00 brings it into the night shift.
        f.DG1.CurrentCell = f.DG1.Rows(7).Cells(1)
        f.d6.Value = New Date(2026, 3, 5, 23, 0, 0)
        Press(f.Button4)
        ' Clearing every p_code shows that Button7 matches all the rows again from the shifts
        ' alone.
        db.Execute("update checkinout set p_code = 0")
        Press(f.Button7)
        Check.Lines({"05:30|12", "16:40|10", "22:10|12", "23:00|12"}, Rows("select to_char(checktime, 'HH24:MI'), p_code from checkinout where checktime >= '2026/03/05' order by checktime"))
    End Sub

    <Test>
    Public Shared Sub Day_off_for_all_and_its_undo()
        Dim f = Review()
        ' Button6 writes a midnight A row on d7's date for every employee, not only the one in
        ' review, and Button16 turns those rows into R.
        f.d7.Value = New Date(2026, 3, 5)
        Press(f.Button6)
        Check.Lines({"1|A", "2|A"}, Rows("select userid, checktype from checkinout where checktime = '2026/03/05' order by userid"))
        Press(f.Button16)
        Check.Lines({"1|R", "2|R"}, Rows("select userid, checktype from checkinout where checktime = '2026/03/05' order by userid"))
    End Sub

    <Test>
    Public Shared Sub Fill_shift_on_ticked_rows_and_match_shifts_again()
        Dim f = Review()
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (1, 12, 'مسائي', '1900/01/01 20:00', '1900/01/01 04:00')")
        ' Moving ComboBox2 off employee 1 and back makes the form load him again now that shift 12
        ' exists, before ComboBox3 is set to 12.
        f.ComboBox2.SelectedValue = "2" : f.ComboBox2.SelectedValue = "1"
        Dialogs.Pump()
        ' Rows 0 and 4 are 08:05 on the 2nd and the R on the 4th. Button8 puts the chosen shift on
        ' these two only, leaving 16:02 on 10.
        f.DG1.Rows(0).Cells(7).Value = True
        f.DG1.Rows(4).Cells(7).Value = True
        f.ComboBox3.SelectedValue = "12"
        Press(f.Button8)
        Check.Lines({"2026-03-02 08:05|12", "2026-03-02 16:02|10", "2026-03-04 08:00|12"}, Rows("select checktime, p_code from checkinout where userid = 1 and (checktime < '2026/03/03' or checktype = 'R') order by checktime"))
        ' Button7 matches by time. 08:05 and 08:00 lie in the 08:00-16:00 shift, not the
        ' 20:00-04:00 one, so both go back to 10.
        Press(f.Button7)
        Check.Lines({"2026-03-02 08:05|10", "2026-03-02 16:02|10", "2026-03-04 08:00|10"}, Rows("select checktime, p_code from checkinout where userid = 1 and (checktime < '2026/03/03' or checktype = 'R') order by checktime"))
    End Sub

    <Test>
    Public Shared Sub Accounting_period_added_and_saved_onto_ticked_days()
        Dim f = Review()
        ' Saving with no accounting period chosen is refused.
        Press(f.Button9)
        Check.Equal("أختار فترة الحساب أولاً", Dialogs.Shown.Last())
        ' When prd_add opens, Button1 is pressed first with an empty name, which gives the
        ' name-required message. The name is then typed and saved.
        Dialogs.OnOpen(Of prd_add)(Sub(d)
                                       Press(d.Button1)
                                       d.TextBox1.Text = "مارس"
                                       Press(d.Button1)
                                   End Sub)
        Press(f.Button10)
        ' Shown(Count - 1) is the last message, the one for the empty name. The new period gets id
        ' 1 and is selected in ComboBox4.
        Check.Equal("يجب كتابة اسم فترة الحساب", Dialogs.Shown(Dialogs.Shown.Count - 1))
        Check.Lines({"1|مارس"}, Rows("select calc_period_id, calc_period_name from calc_period"))
        Check.Equal("مارس", f.ComboBox4.Text)

        ' Button14 ticks every row's column 10, and unticking the R row (row 4) lets Button9 save.
        Press(f.Button14)
        f.DG1.Rows(4).Cells(10).Value = False
        Press(f.Button9)
        ' The save sets calc_p_id 1 on the four ticked rows and writes note 0 or 1, with 1 only on
        ' the 16:02 check-out here. The unticked R row keeps NULL in both columns.
        Check.Lines({"2026-03-02 08:05|1|0", "2026-03-02 16:02|1|1", "2026-03-03 08:00|1|0", "2026-03-03 09:00|1|0", "2026-03-04 08:00|NULL|NULL"}, Rows("select checktime, calc_p_id, note from checkinout where userid = 1 order by checktime"))
        ' After the save, cell 8 shows the period's name.
        Check.Equal("مارس", f.DG1.Rows(0).Cells(8).Value)
    End Sub

    <Test>
    Public Shared Sub Excel_and_print_of_an_hourly_employee()
        Dim f = Review()
        ' xuser_code tags the rows written to the print table, read back below with user_ = 3.
        xuser_code = 3
        ' Employee 2 is hourly, so his grid, Excel file and report carry hour totals.
        f.ComboBox2.SelectedValue = "2"
        Dialogs.Pump()
        Dim file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "excel_report", "report.xls")
        ' Cell 3 holds the punch's full date and time.
        Check.Equal(New Date(2026, 3, 2, 9, 0, 0), f.DG1.Rows(0).Cells(3).Value, "the punch's own time")
        ' The culture's name is kept to check that Button12 leaves the thread's culture as it
        ' found it.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture.Name
        Press(f.Button12)
        Check.Equal(culture, Threading.Thread.CurrentThread.CurrentCulture.Name, "the culture given back")
        Dim text = IO.File.ReadAllLines(file)
        ' Two days of 4 basic hours; 4:30 + 3:00 worked.
        Check.Lines({"[Report]", "1" & vbTab & "استيراد البيانات",
                     "3" & vbTab & "الكود" & vbTab & "الاسم" & vbTab & "التاريخ" & vbTab & "حضور" & vbTab & "انصراف" & vbTab & "ملاحظات" & vbTab & "اسم الفترة" & vbTab & "فترة الحساب"},
                    text.Take(3).ToList())
        Check.Equal(4, text.Skip(3).TakeWhile(Function(l) l.StartsWith("4") Or l.StartsWith("5") Or l.StartsWith("6") Or l.StartsWith("7")).Count(), "a line a punch")
        ' Basic hours are 8 = 2 days x 4. Achieved hours are 7:30 = 4:30 (09:00-13:30) + 3:00
        ' (09:00-12:00). Short hours are 8:00 - 7:30 = 0:30.
        Check.Lines({"8" & vbTab & "اجمالي عدد الساعات العمل  الاساسيه خلال الفترة :" & vbTab & "8",
                     "9" & vbTab & "اجمالي عدد الساعات المحققة خلال الفترة   :" & vbTab & "7:30"}, text.Skip(7).Take(2).ToList())
        Check.True(text.Contains("10" & vbTab & "اجمالي عدد الساعات الغير محققة خلال الفترة :" & vbTab & "0:30"), "the hours short")

        Dim report As String = Nothing
        ' Takes the viewer's text and closes the report window so that Button11 returns.
        Dialogs.OnOpen(Of frm_prn)(Sub(p)
                                       report = p.CrystalReportViewer1.Controls(0).Text
                                       p.Close()
                                   End Sub)
        Press(f.Button11)
        Check.Lines({"2026/03/02|09:00 AM|NULL||ساعات عمل|", "2026/03/02|NULL|01:30 PM||ساعات عمل|", "2026/03/03|09:00 AM|NULL||ساعات عمل|", "2026/03/03|NULL|12:00 PM||ساعات عمل|"}, Rows("select f1, f2, f3, f4, f5, f6 from print where user_ = 3"))
        ' 8 basic hours, 7.5 worked: the report shows the half hour short.
        Check.True(report.StartsWith("emp_rep.rpt") AndAlso report.Contains("text13: 8") AndAlso report.Contains("text14: 7.5") AndAlso report.Contains("text15: -0.5") AndAlso report.Contains("text7: اجمالي عدد الساعات الغير محققة"), "the report's totals: " & report)
    End Sub
End Class

' Payroll of an accounting period (calc_sale), the hours report (hor_rep) and the
' report window (frm_prn).
Public Class PayrollTests
    ' Employee 1 is paid by the day: 3000 a 30-day month, 8 hours a day (12.50 an hour), shift
    ' 08:00-16:00, insurance 50. Employee 2 is paid 20 an hour, 4 basic hours a pair.
    Private Shared Sub Period()
        ' Overtime counts at 1.5. An absence with leave is charged at oabs 0.5 of a day and one
        ' without leave at uabs 1. No grace is allowed around a shift.
        db.Execute("update basic set sub_fact = 1, ext_fact = 1.5, fn_p = 1, oabs = 0.5, uabs = 1, com_allow_a = 0, dep_allow_b = 0, dep_allow_a = 0")
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, period, hpday, dcount, allowp_h, vac_day, vac_day2, vac_day3, lat_fact, ins_val) values (1, 'أحمد', 3000, 0, 0, '1900/01/01 08:00', 30, 0, '0', '0', '0', 2, 50)")
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (1, 10, 'صباحي', '1900/01/01 08:00', '1900/01/01 16:00')")
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, period, hpday, dcount, vac_day, vac_day2, vac_day3, ins_val) values (2, 'سمير', 20, 1, 4, '1900/01/01 08:00', 30, '0', '0', '0', 0)")
        db.Execute("insert into calc_period (calc_period_id, calc_period_name) values (1, 'مارس'), (2, 'ابريل')")
        ' Employee 1 has a normal day, a day 30 minutes late and an hour over, then an X, a B and
        ' an R day. Employee 2 works 09:00-13:30 and 09:00-12:00. Every row is in accounting
        ' period 1, and employee 1's rows are on shift 10.
        For Each p In {"1,2026/03/01 08:00,I", "1,2026/03/01 16:00,O", "1,2026/03/02 08:30,I", "1,2026/03/02 17:00,O", "1,2026/03/03 08:00,X", "1,2026/03/04 08:00,B", "1,2026/03/05 08:00,R",
                       "2,2026/03/01 09:00,I", "2,2026/03/01 13:30,O", "2,2026/03/02 09:00,I", "2,2026/03/02 12:00,O"}
            Dim v = p.Split(","c)
            db.Execute("insert into checkinout (userid, checktime, checktype, p_code, calc_p_id) values (" & v(0) & ", '" & v(1) & "', '" & v(2) & "', " & If(v(0) = "1", 10, 0) & ", 1)")
        Next
        ' In the expected figures, type1 1 is a deduction and type1 2 an incentive. Employee 1 is
        ' charged 25 and given 100, and employee 2 is given 10.
        db.Execute("insert into sub_ext (em_code, date, aml, type, type1, rec_no) values (1, '2026/03/02', 25, 2, 1, 1), (1, '2026/03/03', 100, 2, 2, 1), (2, '2026/03/02', 10, 2, 2, 2)")
        ' A 30 instalment for employee 2, taken off his net.
        db.Execute("insert into loan_d (emp_code, lo_code, p_date, aml) values (2, 1, '2026/03/02', 30)")
    End Sub

    ''' <summary>
    ''' Reuses the open payroll form, picks the accounting period and presses Button1 to compute it
    ''' into sal_tbl and the grid.
    ''' </summary>
    Private Shared Function Compute(ByVal period As String) As calc_sale
        Dim f = Forms.calc_sale
        If Not f.Visible Then f.Show()
        f.ComboBox2.SelectedValue = period
        Press(f.Button1)
        Return f
    End Function

    ''' <summary>
    ''' Joins grid cells 0 to 15 with '|'. Convert.ToString turns an empty cell into ''.
    ''' </summary>
    Private Shared Function GridRow(ByVal f As calc_sale, ByVal i As Integer) As String
        Return String.Join("|", Enumerable.Range(0, 16).Select(Function(c) Convert.ToString(f.DG1.Rows(i).Cells(c).Value)))
    End Function

    <Test>
    Public Shared Sub Payroll_of_a_small_period_worked_out_by_hand()
        Period()
        ' Employee 2's Out before any In and second Out in a row add no hours.
        db.Execute("insert into checkinout (userid, checktime, checktype, p_code, calc_p_id) values (2, '2026/03/01 08:00', 'O', 0, 1), (2, '2026/03/02 12:30', 'O', 0, 1)")
        Dim f = Compute("1")
        ' Daily: 5 days (1st to 5th) of 100 = 500; 1 hour over x 1.5 x 12.50 = 18.75; half an hour
        ' late x 12.50 = 6.25; a shift each unspecified (100), with leave (x 0.5 = 50) and without
        ' (100); incentive 100, deduction 25, insurance 50: net 287.50.
        Check.Lines({"1|500|5|1|18.75|0.5|6.25|8|100|8|50|8|100|25|100|50|287.5"}, Rows("select emp_id, tot_sal_cp, tot_sal_d, tot_over, tot_over_v, tot_late, tot_late_v, tot_repeat, tot_repeat_v, tot_with, tot_with_v, tot_without, tot_without_v, sub, extra, ins_val, net_sal from sal_tbl where emp_id = 1"))
        ' Hourly: 4:30 + 3:00 = 7.5 hours x 20 = 150, incentive 10, instalment 30: net 130.
        Check.Lines({"2|7.5|150|10|0|30|130"}, Rows("select emp_id, tot_hr, tot_hr_v, extra, sub, tot_loan, net_sal from sal_tbl where emp_id = 2"))
        ' 618.75 = 500 + 18.75 overtime + 100 incentive. 281.25 = 6.25 + 100 + 50 + 100 + 25. The
        ' net is 618.75 - 281.25 - 50 insurance = 287.5.
        Check.Equal("1|أحمد|3000.00|18.75|100.00|618.75 عن 5 يوم|6.25|100.00|50.00|100.00|25.00|0.00|0|281.25|50|287.5", GridRow(f, 0))
        ' 160 = 150 + 10, and with the 30 instalment taken off, the net is 130.
        Check.Equal("2|سمير|20.00 في الساعة |0.00|10.00|160.00||0.00|0.00|0.00|0.00|0.00|30|30.00|0|130", GridRow(f, 1))
        ' Incentives total 100 + 10 = 110 and deductions 281.25 + 30 = 311.25. The net total is
        ' 287.5 + 130 = 417.5.
        Check.Equal("|||18.75|110|0|6.25|100|50|100|25|0|30|311.25|50|417.5", GridRow(f, 2), "the totals row")
    End Sub

    <Test>
    Public Shared Sub Early_leave_break_overrun_loans_days_and_a_night_shift_charged()
        ' Both paid 3600 a 30-day month, 8 hours a day (15.00 an hour), with 15 minutes' grace.
        ' Employee 3 works 09:00-17:00 with half an hour's break, employee 4 22:00-06:00.
        db.Execute("update basic set sub_fact = 1, ext_fact = 1, fn_p = 1, oabs = 1, uabs = 1, com_allow_a = 0.25, dep_allow_b = 0.25, dep_allow_a = 0")
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, hpday, dcount, allowp_h, ins_val) values (3, 'منصور', 3600, 0, '1900/01/01 08:00', 30, 0.5, 40), (4, 'كريم', 3600, 0, '1900/01/01 08:00', 30, 0, 0)")
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (3, 30, 'صباحي', '1900/01/01 09:00', '1900/01/01 17:00'), (4, 40, 'ليلي', '1900/01/01 22:00', '1900/01/01 06:00')")
        db.Execute("insert into calc_period (calc_period_id, calc_period_name) values (1, 'مارس')")
        For Each p In {"3,2026/03/01 09:45,I", "3,2026/03/01 17:00,O", "3,2026/03/02 09:15,I", "3,2026/03/02 12:00,O", "3,2026/03/02 13:00,I", "3,2026/03/02 15:45,O", "3,2026/03/05 09:00,R",
                       "4,2026/03/02 22:15,I", "4,2026/03/03 06:00,O", "4,2026/03/03 22:15,I", "4,2026/03/04 06:30,O", "4,2026/03/04 22:00,R"}
            Dim v = p.Split(","c)
            ' p_code is the user id with a 0 appended, so 3 gives 30 and 4 gives 40, their shifts.
            db.Execute("insert into checkinout (userid, checktime, checktype, p_code, calc_p_id) values (" & v(0) & ", '" & v(1) & "', '" & v(2) & "', " & v(0) & "0, 1)")
        Next
        db.Execute("insert into loan_d (emp_code, lo_code, p_date, aml) values (3, 1, '2026/03/03', 150)")
        ' Employee 3's net is 600 - 22.5 - 7.5 - 120 - 40 = 410, and employee 4's is 600 + 7.5 -
        ' 120 = 487.5. His 22:15 arrivals are within the 15 minutes' grace and cost nothing.
        Compute("1")
        ' 5 days (the 1st to the 5th) of 120 = 600. Employee 3: half an hour late, 1:15 early
        ' less the grace (1 hour; the 12:00 leave is taken back by the return), 0.5 hour's break
        ' over the allowance, the 5th unspecified (8 hours), insurance 40, loan 150 apart: net 410.
        ' Employee 4: leaving at 06:00 is no overtime, at 06:30 half an hour; an absence costs
        ' the shift's 8 hours: net 487.50.
        Check.Lines({"3|600|5|0|0|1.5|22.5|0.5|7.5|8|120|150|410", "4|600|5|0.5|7.5|0|0|0|0|8|120|0|487.5"}, Rows("select emp_id, tot_sal_cp, tot_sal_d, tot_over, tot_over_v, tot_late, tot_late_v, latep, latep_v, tot_repeat, tot_repeat_v, tot_loan, net_sal from sal_tbl order by emp_id"))
    End Sub

    <Test>
    Public Shared Sub Recompute_answered_No_keeps_the_rows_and_an_empty_period_writes_nothing()
        Period()
        ' Pressing Button1 before an accounting period is chosen is refused with a message.
        Forms.calc_sale.Show()
        Press(Forms.calc_sale.Button1)
        Check.Equal("اختار الفترة المحاسبية", Dialogs.Shown.Last())
        Dim f = Compute("1")
        ' Removing the X day, charged 100 as an absence without leave, changes the figures a
        ' recompute gives.
        db.Execute("delete from checkinout where checktype = 'X'")
        ' The recompute question is answered No, so sal_tbl keeps 287.5.
        Dialogs.Answers.Enqueue(DialogResult.No)
        Press(f.Button1)
        Check.Equal("تم حساب المرتبات لهذه الفترة هل تريد اعادة الحساب ؟", Dialogs.Shown.Last())
        Check.Lines({"287.5"}, Rows("select net_sal from sal_tbl where emp_id = 1"))
        ' With no No queued, the recompute goes ahead: 287.5 + 100 = 387.5.
        Press(f.Button1)
        Check.Lines({"387.5"}, Rows("select net_sal from sal_tbl where emp_id = 1"))
        ' Period 2 has no checkinout rows, so it gives a message and writes no sal_tbl rows.
        Compute("2")
        Check.Equal("لم يتم تسجيل بيانات لهذه الفترة المحاسبية", Dialogs.Shown.Last())
        Check.Equal(0, Rows("select * from sal_tbl where calc_p_id = 2").Count)
    End Sub
    ''' <summary>
    ''' Registers a handler that copies the viewer's text and report source and closes the window,
    ''' then presses the button. shown is an Object, so FileName is read late-bound, and it must be
    ''' Nothing once the window has closed.
    ''' </summary>
    Private Shared Function Report(ByVal press As Control) As String
        Dim text As String = Nothing, shown As Object = Nothing
        Dialogs.OnOpen(Of frm_prn)(Sub(p)
                                       text = p.CrystalReportViewer1.Controls(0).Text
                                       shown = p.CrystalReportViewer1.ReportSource
                                       p.Close()
                                   End Sub)
        Act.Press(press)
        Check.True(shown.FileName Is Nothing, "the report released when its window closed")
        Return text
    End Function

    <Test>
    Public Shared Sub Lateness_report_payroll_print_payslips_and_Excel()
        Period()
        ' xuser_code tags this test's print rows as user_ = 4.
        xuser_code = 4
        xst_name = "شركة النور"
        Dim f = Compute("1")
        ' Column 20 ticks the employees a report covers, here only employee 1.
        f.DG1.Rows(0).Cells(20).Value = True
        Dim text = Report(f.Button2)
        ' lat_rep has one row per day with a check-in: 08:00 is 00:00 late and 08:30 is 00:30,
        ' each with the shift's name.
        Check.Lines({"2026/03/01|08:00 AM|00:00|صباحي", "2026/03/02|08:30 AM|00:30|صباحي"}, Rows("select to_char(date, 'YYYY/MM/DD'), in_h, lat_p, per_n from lat_rep order by date"))
        Check.True(text.StartsWith("rep_1.rpt") AndAlso text.Contains("اسم العامل : أحمد"), "the lateness report: " & text)

        text = Report(f.Button4)
        ' The print table holds the two employees plus the totals row.
        Check.Equal(3, Rows("select * from print where user_ = 4").Count, "a row a grid line, totals included")
        Check.Lines({"1|أحمد|3000.00|18.75|100.00|618.75 عن 5 يوم|281.25|287.5|50"}, Rows("select f1, f2, f3, f4, f5, f6, f12, f13, f14 from print where user_ = 4 and f1 = '1'"))
        Check.True(text.StartsWith("rep_2.rpt") AndAlso text.Contains("text16: تقرير المرتبات عن الفترة المحاسبيه : مارس") AndAlso text.Contains("text17: شركة النور") AndAlso text.Contains("xuser = 4"), "the payroll report: " & text)

        ' Ticking employee 2 as well gives one payslip each.
        f.DG1.Rows(1).Cells(20).Value = True
        text = Report(f.Button5)
        Dim slips = Rows("select f1, r, f2, f3 from print where user_ = 4 order by f1, r")
        Check.Equal(13, slips.Where(Function(l) l.StartsWith("أحمد|")).Count(), "the daily-paid payslip's lines")
        Check.Equal(15, slips.Where(Function(l) l.StartsWith("سمير|")).Count(), "the hourly payslip's lines")
        Check.True(slips.Contains("أحمد|15|287.5|الصافي") AndAlso slips.Contains("سمير|4|8|عدد الساعات الاساسيه") AndAlso slips.Contains("سمير|5|00:30|اجمالي عدد الساعات الغير محققة"), "the payslips: " & String.Join(" / ", slips))
        Check.True(text.StartsWith("prn_3N.rpt"), "the payslips report: " & text)

        Dim culture = Threading.Thread.CurrentThread.CurrentCulture.Name
        Press(f.Button3)
        Check.Equal(culture, Threading.Thread.CurrentThread.CurrentCulture.Name, "the culture given back")
        ' The workbook is named after the period and read back as text lines, each starting with
        ' its line number.
        Dim sheet = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "excel_report", "مرتبات مارس.xlsx"))
        Check.Equal("[مرتبات مارس]", sheet(0))
        Check.Equal("3" & vbTab & "كود" & vbTab & "اسم الموظف", String.Join(vbTab, sheet(2).Split(CChar(vbTab)).Take(3)))
        Check.Equal("4" & vbTab & "1" & vbTab & "أحمد" & vbTab & "3000.00" & vbTab & "18.75", String.Join(vbTab, sheet(3).Split(CChar(vbTab)).Take(5)))
        ' Grid columns 0 to 15 are written under their headers, the net last.
        Check.Equal("سلف|ا مستقطع|تأمين|صافي", String.Join("|", sheet(2).Split(CChar(vbTab)).Skip(13)))
        ' Skip(14) passes the leading line number and grid columns 0 to 12. That leaves columns 13
        ' to 15: deductions 281.25, insurance 50 and net 287.5.
        Check.Equal("281.25|50|287.5", String.Join("|", sheet(3).Split(CChar(vbTab)).Skip(14)))
        Check.Equal("311.25", sheet(5).Split(CChar(vbTab))(14), "the totals row")
    End Sub

    <Test>
    Public Shared Sub Lateness_report_bands_each_arrival_and_takes_a_night_arrival_after_midnight()
        ' Banded lateness; employee 5 works 08:00-16:00, employee 6 23:30-07:30, 8 hours a day.
        db.Execute("update basic set lat_way = 1, com_allow_a = 0, dep_allow_b = 0, dep_allow_a = 0")
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, hpday, dcount) values (5, 'ماهر', 2400, 0, '1900/01/01 08:00', 30), (6, 'نادر', 2400, 0, null, 30)")
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (5, 50, 'صباحي', '1900/01/01 08:00', '1900/01/01 16:00'), (6, 60, 'ليلي', '1900/01/01 23:30', '1900/01/01 07:30')")
        db.Execute("insert into calc_period (calc_period_id, calc_period_name) values (1, 'مارس')")
        ' Employee 6's 00:10 arrival on the 2nd belongs to the 23:30 shift of the 1st, so it is 40
        ' minutes late and dated the 2nd.
        For Each p In {"5,2026/03/01 08:40,I", "5,2026/03/01 16:00,O", "5,2026/03/02 07:50,I", "5,2026/03/02 16:00,O", "6,2026/03/02 00:10,I", "6,2026/03/02 07:30,O"}
            Dim v = p.Split(","c)
            db.Execute("insert into checkinout (userid, checktime, checktype, p_code, calc_p_id) values (" & v(0) & ", '" & v(1) & "', '" & v(2) & "', " & v(0) & "0, 1)")
        Next
        Dim f = Compute("1")
        f.DG1.Rows(0).Cells(20).Value = True
        Report(f.Button2)
        ' 40 minutes late falls in the half band (4 of 8 hours); the early arrival next day costs nothing.
        Check.Lines({"2026/03/01|00:40|4", "2026/03/02|00:10|0"}, Rows("select to_char(date, 'YYYY/MM/DD'), lat_p, lat_dis from lat_rep order by date"))
        ' Moving the tick to employee 6 builds lat_rep again with his row alone.
        f.DG1.Rows(0).Cells(20).Value = False
        f.DG1.Rows(1).Cells(20).Value = True
        Report(f.Button2)
        Check.Lines({"2026/03/02|00:40"}, Rows("select to_char(date, 'YYYY/MM/DD'), lat_p from lat_rep"))
    End Sub

    <Test>
    Public Shared Sub Hours_report_of_an_hourly_employee_printed_and_exported()
        Period()
        ' A third hourly employee with an empty name and no punches, who appears as sheet '[3 ]'
        ' in the export of all employees.
        db.Execute("insert into emp_data (em_code, em_name, hour, period) values (3, '', 1, 4)")
        xuser_code = 5
        Dim f = Forms.hor_rep
        f.Show()
        ' With no employee chosen yet, moving D3 leaves the grid empty.
        f.D3.Value = New Date(2026, 2, 1)
        Check.Equal(0, f.DG1.Rows.Count, "no employee chosen")
        f.ComboBox1.SelectedValue = "2"
        f.D4.Value = New Date(2026, 3, 2)
        f.D3.Value = New Date(2026, 3, 1)
        Dialogs.Pump()
        Dim grid = f.DG1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", Enumerable.Range(0, 4).Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToList()
        ' With 4 basic hours a day, 04:30 is 00:30 over and 03:00 is 01:00 short. Label7 totals
        ' 4:30 + 3:00 = 07:30.
        Check.Lines({"2026/03/01|04:30|00:30|", "2026/03/02|03:00||01:00"}, grid)
        Check.Equal("07:30", f.Label7.Text)
        ' Button1 copies the grid rows into print for user_ 5 and opens the report.
        Dim text = Report(f.Button1)
        Check.Lines({"2026/03/01|04:30|00:30|", "2026/03/02|03:00||01:00"}, Rows("select f1, f2, f3, f4 from print where user_ = 5 order by f1"))
        Check.True(text.StartsWith("hr_rep.rpt"), "the hours report: " & text)

        Dim file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "excel_report", "hour_report.xls")
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture.Name
        ' Button2 exports the shown employee to one sheet. Button3 below exports one sheet per
        ' employee into the same file.
        Press(f.Button2)
        Dim sheet = IO.File.ReadAllLines(file)
        Check.Equal("[hour report]", sheet(0))
        Check.True(sheet.Contains("2" & vbTab & "اسم العامل سمير"), "the employee's name")
        Check.True(sheet.Any(Function(l) l.EndsWith(vbTab & "2026/03/01" & vbTab & "04:30" & vbTab & "00:30" & vbTab & vbTab)), "the first day: " & String.Join(" / ", sheet))
        Check.True(sheet.Any(Function(l) l.EndsWith(vbTab & "الاجمالي" & vbTab & "07:30")), "the total")
        Press(f.Button3)
        sheet = IO.File.ReadAllLines(file)
        Check.True(sheet.Contains("[1 أحمد]") AndAlso sheet.Contains("[2 سمير]") AndAlso sheet.Contains("[3 ]"), "a sheet an employee: " & String.Join(" / ", sheet))
        ' Only employee 2 has worked hours, so 07:30 appears once and the sheet of the employee
        ' with no name does not repeat it.
        Check.Equal(1, sheet.Where(Function(l) l.EndsWith(vbTab & "الاجمالي" & vbTab & "07:30")).Count(), "the hourly employee's total, not the unnamed one's")
        Check.Equal(culture, Threading.Thread.CurrentThread.CurrentCulture.Name, "the culture given back")
    End Sub
    <Test>
    Public Shared Sub Settings_change_the_payroll_as_the_code_says()
        Period()
        ' An A day for employee 2 on the 3rd, which the abs_cnt cases count or leave out.
        db.Execute("insert into checkinout (userid, checktime, checktype, p_code, calc_p_id) values (2, '2026/03/03 08:00', 'A', 0, 1)")
        Dim f = Compute("1")
        ' setting | the employee's figure it changes | expected
        For Each c In {"lat_way = 1|tot_late, tot_late_v from sal_tbl where emp_id = 1|4|50",
                       "wrk_fact = 1|tot_late, tot_late_v from sal_tbl where emp_id = 1|0.5|12.5",
                       "fri_pay = 1, abs_cnt = 1|tot_hr, net_sal from sal_tbl where emp_id = 2|15.5|290",
                       "fri_pay = 1, abs_cnt = 0|tot_hr, net_sal from sal_tbl where emp_id = 2|7.5|130"}
            Dim p = c.Split("|"c)
            ' Each case starts with all four settings off, so a setting from an earlier case
            ' cannot carry over.
            db.Execute("update basic set lat_way = 0, wrk_fact = 0, fri_pay = 0, abs_cnt = 0")
            db.Execute("update basic set " & p(0))
            ' Button1 is pressed again on the same period, and with no No queued the recompute
            ' replaces the rows.
            Press(f.Button1)
            Check.Lines({p(2) & "|" & p(3)}, Rows("select " & p(1)))
        Next
    End Sub
End Class

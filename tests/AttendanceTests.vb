' Check-ins, check-outs, absences and the day's pair (in_out, in_out2, absent, in_out3).
Public Class AttendanceTests
    ''' <summary>
    ''' Adds an employee with salary 3000 over 30 days and hpday 08:00, and two shifts coded code*10
    ''' and code*10+1. For code 1 these are 10 (08:00-16:00) and 11 (20:00-04:00), the codes the
    ''' expected rows name. The deduction tests reuse it.
    ''' </summary>
    Friend Shared Sub Employee(ByVal code As Integer, ByVal name As String)
        ' Both allowance globals must be 0.5 before the forms run, because which shift window
        ' holds a punch depends on them.
        xcom_allow_b = 0.5 : xdep_allow_a = 0.5
        db.Execute("insert into emp_data (em_code, em_name, em_salary, hour, hpday, dcount, vac_day, vac_day2, vac_day3) values (" & code & ", '" & name & "', 3000, 0, '1900/01/01 08:00', 30, '6', '0', '0')")
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (" & code & ", " & code * 10 & ", 'صباحي', '1900/01/01 08:00', '1900/01/01 16:00')")
        db.Execute("insert into period (emp_code, p_code, p_name, p_from, p_to) values (" & code & ", " & code * 10 + 1 & ", 'مسائي', '1900/01/01 20:00', '1900/01/01 04:00')")
    End Sub

    ''' <summary>
    ''' Makes one registration on 2026-03-02. in_out2 and absent are passed as in_out too, so all
    ''' three share these controls.
    ''' </summary>
    Private Shared Sub Register(ByVal f As in_out, ByVal code As String, ByVal h As Integer, ByVal m As Integer)
        f.d3.Value = New Date(2026, 3, 2)
        f.TextBox1.Text = code
        f.D1.Value = New Date(2026, 3, 2, h, m, 0)
        Press(f.Button1)
    End Sub

    <Test>
    Public Shared Sub Check_in_check_out_and_absence_registered_listed_and_deleted()
        Employee(1, "أحمد")
        Dim i = Forms.in_out
        i.Show()
        Register(i, "1", 8, 5)
        Register(i, "1", 20, 30)
        Register(i, "1", 18, 0)
        ' Code 9 has no employee, so it is refused with this message and adds no row.
        Register(i, "9", 8, 0)
        Check.Equal("كود الموظف غير صحيح", Dialogs.Shown.Last())
        Dim o = Forms.in_out2
        o.Show()
        Register(o, "1", 16, 10)
        ' 04:20 is expected under the registration date 2026-03-02, not the next day, and in the
        ' evening shift 11.
        Register(o, "1", 4, 20)
        Dim a = Forms.absent
        a.Show()
        a.RadioButton2.Checked = True
        ' The absence is expected as type X at 08:00 in shift 10. The 18:00 check-in, which lies
        ' in no shift, is expected with tpcode 0.
        Register(a, "1", 8, 0)
        ' Each shift's own window, widened by the allowances: the evening shift (20:00-04:00)
        ' holds 20:30 and, after midnight, 04:20; 18:00 falls in none.
        Check.Lines({"1|O|2026-03-02 04:20|11", "1|X|2026-03-02 08:00|10", "1|I|2026-03-02 08:05|10", "1|O|2026-03-02 16:10|10", "1|I|2026-03-02 18:00|0", "1|I|2026-03-02 20:30|11"}, Rows("select tuserid, tchecktype, tchecktime, tpcode from tmpcheck order by tchecktime, tchecktype"))
        ' The unknown code added nothing, so three check-ins are listed, and row 0 has its shift's
        ' name in cell 3.
        Check.Equal(3, i.DG1.Rows.Count)
        Check.Equal("صباحي", i.DG1.Rows(0).Cells(3).Value)
        Check.Equal(2, o.DG1.Rows.Count)
        Check.Equal("X", a.DG1.Rows(0).Cells(4).Value)
        ' Row 2 is the 20:30 check-in, as the last check shows, and deleting it leaves 5 of the 6
        ' rows.
        i.DG1.Rows(2).Selected = True
        Press(i.Button2)
        Check.Equal(5, Rows("select * from tmpcheck").Count)
        Check.Equal(0, Rows("select * from tmpcheck where tchecktime = '2026/03/02 20:30'").Count)
    End Sub

    <Test>
    Public Shared Sub Day_pair_saves_arrival_as_check_in_and_departure_as_check_out()
        Employee(1, "أحمد")
        Dim f = Forms.in_out3
        f.Show()
        f.d3.Value = New Date(2026, 3, 2)
        f.TextBox1.Text = "1"
        f.D1.Value = New Date(2026, 3, 2, 8, 0, 0)
        f.D2.Value = New Date(2026, 3, 2, 16, 5, 0)
        Press(f.Button1)
        Check.Lines({"1|I|2026-03-02 08:00|10", "1|O|2026-03-02 16:05|10"}, Rows("select tuserid, tchecktype, tchecktime, tpcode from tmpcheck order by tchecktime"))
        Check.Equal(New Date(2026, 3, 2, 8, 0, 0), f.DG1.Rows(0).Cells(2).Value)
        Check.Equal(New Date(2026, 3, 2, 16, 5, 0), f.DG1.Rows(0).Cells(3).Value)
        f.DG1.Rows(0).Selected = True
        Press(f.Button2)
        Check.Equal(0, Rows("select * from tmpcheck").Count)
        ' A second delete on the now empty grid must raise nothing.
        Press(f.Button2)
        Check.Equal(0, f.DG1.Rows.Count, "a delete on the empty grid")
    End Sub
End Class

' Deductions and incentives (over1 + over2), loans (loan1 + loan2).
Public Class DeductionLoanTests
    <Test>
    Public Shared Sub Deduction_by_time_and_incentive_by_value_listed_edited_and_deleted()
        AttendanceTests.Employee(1, "أحمد")
        ' With xtype 1, over1 handles deductions. The OnOpen action fills in the over2 dialog that
        ' Button1 opens, and each Leave runs that box's Validated handlers, which load the
        ' employee and work out the amount.
        Dim f = Forms.over1
        f.xtype = 1
        f.Show()
        Dialogs.OnOpen(Of over2)(Sub(d)
                                     d.TextBox1.Text = "1"
                                     Leave(d.TextBox1)
                                     d.D1.Value = New Date(2026, 3, 4)
                                     d.D2.Value = New Date(1900, 1, 1, 2, 0, 0)
                                     Leave(d.D2)
                                     d.TextBox5.Text = "تأخير"
                                     Press(d.Button6)
                                 End Sub)
        Press(f.Button1)
        ' The amount is hourly pay times hours. 3000 over 30 days is 100 a day, which over the 8
        ' hours of hpday 08:00 is 12.5 an hour, so 2 hours give 25.
        Check.Lines({"1|2026-03-04 00:00|25|1|1|2|تأخير|1"}, Rows("select em_code, date, aml, type, type1, val_time, note, rec_no from sub_ext"))
        Check.Equal(1, f.DG1.Rows.Count)
        Check.Equal("أحمد", f.DG1.Rows(0).Cells(1).Value)

        ' The incentives menu item sets the type on the open deductions form and shows it.
        Dim g = Forms.over1
        ' g is the same default instance, still open. Setting xtype alone retitles it and lists
        ' the incentives, of which there are none yet.
        g.xtype = 2
        Check.True(g.Text = "الحوافز" And g.DG1.Rows.Count = 0, "the incentives listed")
        Dialogs.OnOpen(Of over2)(Sub(d)
                                     d.TextBox1.Text = "1"
                                     Leave(d.TextBox1)
                                     ' With RadioButton2 the amount is taken as a value, so the
                                     ' 100 typed is saved as it is, with type 2 and type1 2.
                                     d.RadioButton2.Checked = True
                                     d.TextBox3.Text = "100"
                                     Leave(d.TextBox3)
                                     Press(d.Button6)
                                 End Sub)
        Press(g.Button1)
        ' rec_no starts again at 1 for the first incentive.
        Check.Lines({"1|100|2|2|1"}, Rows("select em_code, aml, type, type1, rec_no from sub_ext where type1 = 2"))
        Check.Equal(1, g.DG1.Rows.Count)
        Check.Equal("الحوافز", g.Text)

        ' Back on deductions, Button2 opens over2 on the selected row, which shows the stored 25
        ' and 2 hours.
        g.xtype = 1
        g.DG1.Rows(0).Selected = True
        Dim shown As TimeSpan, amount = ""
        Dialogs.OnOpen(Of over2)(Sub(d)
                                     Check.Equal("25", d.TextBox4.Text)
                                     shown = d.D2.Value.TimeOfDay
                                     d.D2.Value = New Date(1900, 1, 1, 3, 0, 0)
                                     Leave(d.D2)
                                     ' Three hours at 12.5 give 37.50. TextBox1 is left after this
                                     ' value is read, and the saved 37.5 shows that leaving it did
                                     ' not work out the amount again.
                                     amount = d.TextBox4.Text
                                     Leave(d.TextBox1)
                                     Press(d.Button6)
                                 End Sub)
        Press(g.Button2)
        Check.Equal(New TimeSpan(2, 0, 0), shown)
        Check.Equal("37.50", amount, "the hourly rate, the code not validated again")
        Check.Lines({"1|37.5|3|1"}, Rows("select em_code, aml, val_time, rec_no from sub_ext where type1 = 1"))
        g.DG1.Rows(0).Selected = True
        ' Deleting the deduction leaves the incentive, since each list holds only its own type1.
        Press(g.Button3)
        Check.Equal(0, Rows("select * from sub_ext where type1 = 1").Count)
        Check.Equal(1, Rows("select * from sub_ext where type1 = 2").Count)
    End Sub

    <Test>
    Public Shared Sub Deduction_without_employee_or_amount_and_loan_without_amount_or_employee_refused()
        AttendanceTests.Employee(1, "أحمد")
        ' This dialog is built with New rather than opened through over1. It refuses a save with
        ' no employee, and then one with no amount.
        Dim d As New over2 With {.xnew = True, .xtype = 1}
        d.Show()
        Press(d.Button6)
        Check.Equal("ادخل اسم العامل", Dialogs.Shown.Last())
        d.TextBox1.Text = "1"
        Leave(d.TextBox1)
        Press(d.Button6)
        Check.Equal("ادخل قيمة الخصم", Dialogs.Shown.Last())
        ' With hpday null, and TextBox1 left again so the employee is reloaded, the hourly rate
        ' falls back to the day's pay of 100, so 2 hours give 200.00.
        db.Execute("update emp_data set hpday = null where em_code = 1")
        Leave(d.TextBox1)
        d.D2.Value = New Date(1900, 1, 1, 2, 0, 0)
        Leave(d.D2)
        Check.Equal("200.00", d.TextBox4.Text, "no hours a day: one hour of a day's pay")
        ' loan2 refuses a save that has an employee but no amount, and one that has an amount but
        ' no employee chosen. Nothing is written to either table.
        Dim l As New loan2 With {.xnew_ = True, .xem_code = 1}
        l.Show()
        Press(l.Button6)
        Check.Equal("ادخل قيمه السلفه", Dialogs.Shown.Last())
        AttendanceTests.Employee(2, "سمير")
        Dim n As New loan2 With {.xnew_ = True}
        n.Show()
        n.TextBox2.Text = "500"
        Press(n.Button6)
        Check.Equal("ادخل اسم العامل", Dialogs.Shown.Last())
        Check.Equal(0, Rows("select * from sub_ext").Count + Rows("select * from loan").Count)
    End Sub

    <Test>
    Public Shared Sub Loan_in_instalments_and_loan_paid_at_once_added_edited_and_deleted()
        AttendanceTests.Employee(1, "أحمد")
        Dim f = Forms.loan1
        f.Show()
        ' RadioButton2 asks for instalments starting at D3, with TextBox3 payments. Button1 builds
        ' the schedule before Button6 saves it.
        Dialogs.OnOpen(Of loan2)(Sub(d)
                                     d.ComboBox1.SelectedValue = "1"
                                     d.D1.Value = New Date(2026, 1, 20)
                                     d.TextBox2.Text = "1000"
                                     d.RadioButton2.Checked = True
                                     d.D3.Value = New Date(2026, 1, 31)
                                     d.TextBox3.Text = "3"
                                     Press(d.Button1)
                                     Press(d.Button6)
                                 End Sub)
        Press(f.Button1)
        Check.Lines({"1|1|2026-01-20 00:00|1000|1"}, Rows("select emp_code, lo_code, date, aml, lo_type from loan"))
        ' 1000 over 3 payments is 333.33 each. The dates step one month from 31 January, giving 28
        ' February and then 28 March, not 31 March.
        Check.Lines({"1|1|2026-01-31 00:00|333.33", "1|1|2026-02-28 00:00|333.33", "1|1|2026-03-28 00:00|333.33"}, Rows("select emp_code, lo_code, p_date, aml from loan_d order by p_date"))
        Dialogs.OnOpen(Of loan2)(Sub(d)
                                     d.ComboBox1.SelectedValue = "1"
                                     d.TextBox2.Text = "500"
                                     ' RadioButton1 pays the whole 500 at once on D2, which gives
                                     ' a single loan_d row.
                                     d.RadioButton1.Checked = True
                                     d.D2.Value = New Date(2026, 2, 25)
                                     Press(d.Button6)
                                 End Sub)
        Press(f.Button1)
        Check.Equal(2, f.DG1.Rows.Count)
        Check.Equal("دفعه واحده", f.DG1.Rows(1).Cells(5).Value)
        f.DG1.Rows(1).Selected = True
        Dialogs.OnOpen(Of loan2)(Sub(d)
                                     Check.Equal("أحمد", d.ComboBox1.Text)
                                     d.TextBox2.Text = "600"
                                     Press(d.Button6)
                                 End Sub)
        ' Editing the amount to 600 changes both the loan and its single payment row.
        Press(f.Button2)
        Check.Lines({"1|2|2026-02-25 00:00|600"}, Rows("select emp_code, lo_code, p_date, aml from loan_d where lo_code = 2"))
        Check.Lines({"1|1000", "2|600"}, Rows("select lo_code, aml from loan order by lo_code"))
        f.DG1.Rows(0).Selected = True
        ' Deleting loan 1 also removes its three payment rows, leaving only the row of loan 2.
        Press(f.Button3)
        Check.Lines({"2|600"}, Rows("select lo_code, aml from loan"))
        Check.Equal(1, Rows("select * from loan_d").Count)
    End Sub
End Class

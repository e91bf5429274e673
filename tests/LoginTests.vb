' Logging in (form66), and the maintenance entry (maint_src) behind the licence's password.
Public Class LoginTests
    <Test>
    Public Shared Sub User_password_logs_in_and_loads_basic_settings()
        ' perm is 254 '0' characters, read back trimmed in xuser_perm.
        db.Execute("insert into users (code, Name, pass, perm, all_) values (7, 'سعيد', '4321', '" & New String("0"c, 254) & "', 0)")
        ' These are the basic settings that a successful login loads into the globals checked
        ' below.
        db.Execute("update basic set aname = 'شركة', sub_fact = 2, ext_fact = 1.5, com_allow_b = 0.25, dep_allow_a = 0.5, chkinvar = 'A', chkoutvar = 'B', sal_show = 1")
        Dim f = Forms.form66
        f.Show()
        ' Enter in the password box moves on to the next control, and leaving the box logs in.
        f.text1.Focus()
        ' A wrong password. Moving focus to cmd_ok fires the box's LostFocus check, which shows
        ' the message and puts focus back in the box.
        f.text1.Text = "1234"
        f.cmd_ok.Focus()
        Dialogs.Pump()
        Check.Equal("كلمة المرور غير صحيحة", Dialogs.Shown.Last())
        Check.True(f.Visible, "the login stays open")
        Check.True(f.text1.Focused, "the password box has the focus again")
        ' A click on OK with the focus in the box: the box's LostFocus checks, and the click
        ' checks again while that message is open.
        f.BeginInvoke(Sub() Press(f.cmd_ok))
        f.cmd_ok.Focus()
        Dialogs.Pump()
        ' One message comes from the first failure and two from this round, so 1 + 2 = 3.
        Check.Equal(3, Dialogs.Shown.Count)
        Check.True(f.Visible, "the login stays open")
        ' The login box must take any password that the users form can store.
        Check.Equal(Forms.User_data1.TextBox3.MaxLength, f.text1.MaxLength, "a user's password fits the login's box")
        f.text1.Text = "4321"
        ' With the right password, leaving the box logs in.
        f.cmd_ok.Focus()
        Dialogs.Pump()
        Check.Equal("سعيد", xuser)
        Check.Equal(7, CInt(xuser_code))
        Check.Equal(0, xu_p)
        Check.Equal(New String("0"c, 254), Trim(xuser_perm))
        Check.Equal("شركة", xst_name)
        Check.Equal(2, ysub_fact)
        Check.Equal(1.5, yext_fact)
        Check.Equal(0.25, xcom_allow_b)
        Check.Equal(0.5, xdep_allow_a)
        Check.Equal("A", xinvar)
        Check.Equal("B", xoutvar)
        ' After a successful login the form is either closed or hidden.
        Check.True(f.IsDisposed OrElse Not f.Visible, "the login closed")
        ' A successful login writes one stk_stk row with way 'empl'.
        Check.Equal(1, Rows("select * from stk_stk where way = 'empl'").Count, "the machine was logged")
    End Sub

    <Test>
    Public Shared Sub Enter_in_the_password_box_logs_in_on_the_dialog_once()
        db.Execute("insert into users (code, Name, pass, perm, all_) values (7, 'سعيد', 'q9w8', '" & New String("0"c, 254) & "', 0)")
        ' The first time the form opens, a wrong password is entered with Enter.
        Dialogs.OnOpen(Of form66)(Sub(f)
                                      f.text1.Text = "zz11"
                                      Type(f, "{ENTER}")
                                  End Sub)
        ' Once the wrong password's message is answered and closed, the right one.
        Dim right As Action(Of form66) = Nothing
        ' The handler registers itself again for the next form opening until a message has been
        ' shown and only the login is open, that is until the message box has closed. Only then
        ' does it enter the right password.
        right = Sub(f)
                    If Dialogs.Shown.Count = 0 OrElse Application.OpenForms.Count > 1 Then Dialogs.OnOpen(right) : Return
                    Check.True(f.Visible AndAlso f.text1.Focused, "a wrong password leaves the login open, in the box")
                    f.text1.Text = "q9w8"
                    Type(f, "{ENTER}")
                End Sub
        Dialogs.OnOpen(right)
        Forms.form66.ShowDialog()
        ' The wrong password gives exactly one message, and the right one then logs in.
        Check.Lines({"كلمة المرور غير صحيحة"}, Dialogs.Shown)
        Check.Equal("سعيد", xuser)
    End Sub

    <Test>
    Public Shared Sub Maintenance_entry_records_its_reason_and_cancel_records_nothing()
        ' Tprg_ is the value that maint_log's prg column records.
        Tprg_ = "Employ"
        Dialogs.OnOpen(Of maint_src)(Sub(m)
                                         ' Pressing with no reason gives the message checked
                                         ' below.
                                         Press(m.Button1)
                                         m.TextBox1.Text = "تعديل بيانات"
                                         Press(m.Button1)
                                     End Sub)
        Forms.maint_src.ShowDialog()
        Check.Equal("يجب كتابة سبب الدخول", Dialogs.Shown.Last())
        Check.True(ygo, "the program may go on")
        Check.Lines({"1|تعديل بيانات|Employ"}, Rows("select code, reson, prg from maint_log"))

        Dialogs.OnOpen(Of maint_src)(Sub(m) Press(m.Button9))
        ' ygo is cleared so the check sees what Button9 left in it, and no second maint_log row
        ' may appear.
        ygo = False
        Forms.maint_src.ShowDialog()
        Check.False(ygo, "cancel lets the program go on")
        Check.Equal(1, Rows("select * from maint_log").Count)
    End Sub
End Class

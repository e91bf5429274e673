' The basic settings form.
Public Class BasicTests
    <Test>
    Public Shared Sub Devices_added_refused_when_repeated_or_without_type_and_deleted()
        Dim f = Forms.basic
        f.Show()
        ' TextBox13 to TextBox16 are stored as i_p1 to i_p4 and shown in reverse order. So 10, 1,
        ' 168, 192 appear as 192.168.1.10.
        f.TextBox13.Text = "10" : f.TextBox14.Text = "1" : f.TextBox15.Text = "168" : f.TextBox16.Text = "192"
        f.TextBox17.Text = "4370" : f.TextBox18.Text = "I" : f.TextBox19.Text = "O"
        f.ComboBox2.SelectedIndex = 1
        Press(f.Button1)
        Check.Lines({"1|10|1|168|192|I|O|4370"}, Rows("select dvtype, i_p1, i_p2, i_p3, i_p4, chkinvar, chkoutvar, xport from DevicesP"))
        Check.Equal("192.168.1.10", f.DG1.Rows(0).Cells(1).Value)
        ' ComboBox2 index 1 is saved as dvtype 1 and shown as Color.
        Check.Equal("Color", f.DG1.Rows(0).Cells(2).Value)

        ' The same IP a second time is refused. After the last part is changed to 11, the missing
        ' type is refused, so one device stays.
        Press(f.Button1)
        Check.Equal("لا يمكن استخدام أكثر من جهاز بنفس ال IP", Dialogs.Shown.Last())
        f.ComboBox2.SelectedIndex = -1
        f.TextBox13.Text = "11"
        Press(f.Button1)
        Check.Equal("يجب إختيار نوع الجهاز", Dialogs.Shown.Last())
        Check.Equal(1, Rows("select * from DevicesP").Count)

        f.DG1.Rows(0).Cells(1).Selected = True
        ' The queued No keeps the device. The next press has no answer queued, so it is answered
        ' Yes and deletes the device.
        Dialogs.Answers.Enqueue(DialogResult.No)
        Press(f.Button2)
        Check.Equal(1, Rows("select * from DevicesP").Count, "No keeps the device")
        f.DG1.Rows(0).Cells(1).Selected = True
        Press(f.Button2)
        Check.Equal(0, Rows("select * from DevicesP").Count)
        Check.Equal(0, f.DG1.Rows.Count)
        Press(f.Button2)
        Check.Equal(0, f.DG1.Rows.Count, "a delete on the empty grid")
    End Sub

    <Test>
    Public Shared Sub Settings_saved_and_read_back()
        ' com_allow_a is nulled so that D2 reading back as 00:00 shows how a null is loaded. The
        ' device inserted with no dvtype is shown as Black/Wight.
        db.Execute("update basic set com_allow_a = null")
        db.Execute("insert into DevicesP (i_p1, i_p2, i_p3, i_p4) values ('5', '0', '0', '10')")
        Dim f = Forms.basic
        f.Show()
        f.TextBox1.Text = "شركة النور" : f.TextBox4.Text = "1.5" : f.TextBox5.Text = "2" : f.TextBox9.Text = "3"
        f.D1.Value = New Date(1900, 1, 1, 0, 30, 0)
        f.CheckBox4.Checked = True : f.CheckBox1.Checked = True
        Press(f.Button6)
        ' The 00:30 in D1 is expected back as com_allow_b 0.5, which is half an hour counted in
        ' hours.
        Check.Lines({"شركة النور|1.5|2|3|0.5|1|1|0"}, Rows("select aname, sub_fact, ext_fact, abs_cnt, com_allow_b, mach, lat_way, xls from basic"))
        Dim g = Forms.basic
        g.Show()
        Check.Equal("شركة النور", g.TextBox1.Text)
        Check.Equal("1.5", g.TextBox4.Text)
        Check.Equal(New TimeSpan(0, 30, 0), g.D1.Value.TimeOfDay)
        Check.Equal(New TimeSpan(0, 0, 0), g.D2.Value.TimeOfDay)
        Check.Equal("Black/Wight", g.DG1.Rows(0).Cells(2).Value, "a device of no type")
        Check.True(g.CheckBox4.Checked AndAlso g.CheckBox1.Checked AndAlso Not g.CheckBox5.Checked, "the ticks read back")
    End Sub
End Class

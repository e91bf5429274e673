Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Math
Imports System.Array
Imports System.Convert
Imports Microsoft.VisualBasic.FileIO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Friend Class form66
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by form66_Load from record 1 of the we_.www file beside the executable, or 0 when that
    ''' file is absent. When it equals 1555, cmd_ok_Click skips the pass_per lookup, the maint_src
    ''' dialog and the Timer9 start on the general-password path, and skips Timer9 on the
    ''' computed-password path.
    ''' </summary>
    Dim we_f As Integer
    ''' <summary>
    ''' Runs both when OK is clicked and when text1 loses focus, so pressing Enter in the box (which
    ''' sends Tab) also submits the password. On success it fills the global session and settings
    ''' values and closes the form; on a rejected password it shows a message, returns focus to
    ''' text1 and keeps the form open.
    ''' </summary>
    Private Sub cmd_ok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_ok.Click, text1.LostFocus

        If Not Visible Then Exit Sub ' a login that has closed: its box loses the focus as its window goes
        ' A TextBox sender means the LostFocus path; leaving an empty box moves focus to Cancel
        ' without checking, so no error message appears for a blank entry.
        If eventSender.GetType.ToString = "System.Windows.Forms.TextBox" Then
            If Trim(text1.Text) = "" Then
                cmd_cancel.Focus()
                Exit Sub
            End If
        End If
        ' ZApass and Tprg_ are assigned before any check, so they hold the typed text even when
        ' the password is then refused.
        ZApass = text1.Text
        Tprg_ = "Employ"
        ' The handler's own: a click on OK while the box's LostFocus runs it shows its message.
        Dim r2 As New ADODB.Recordset
        Dim r3 As ADODB.Recordset
        Dim r4 As ADODB.Recordset
        Dim unknow As String
        ' The non-blank test on xgenpass keeps an empty box from matching an empty general
        ' password.
        If Trim(text1.Text) = Trim(xgenpass) And Trim(xgenpass) <> "" Then
            If we_f <> 1555 Then
                On Error Resume Next
                ' Creates pass_per on first use; when the table already exists the statement fails
                ' and the error is ignored.
                db.Execute("CREATE TABLE [dbo].[pass_per](pass nvarchar(100) NULL,) ")
                On Error GoTo 0
                r4 = New ADODB.Recordset
                ' A password found in pass_per is refused even though it matched; doubling single
                ' quotes keeps a quote in the password from ending the SQL literal.
                r4.Open("select * from pass_per where pass = '" & Replace(text1.Text, "'", "''") & "'", db, 2, 3)
                If r4.RecordCount > 0 Then
                    MsgBox("كلمه السر خظأ")
                    text1.Focus()
                    r4.Close()
                    Exit Sub
                End If
                r4.Close()
                ' ygo is cleared just before maint_src is shown, so the application continues only
                ' if that dialog sets ygo to True; otherwise End terminates the whole program.
                ygo = False
                maint_src.ShowDialog()
                If ygo = False Then
                    End
                End If
            End If
            If we_f <> 1555 Then MDIParent1.Timer9.Enabled = True
            xuser = "مدير الحسابات"
            ' Grants the session a permission string of 254 "1" characters, one per position,
            ' instead of the value read from users.
            xuser_perm = New String("1"c, 254)
            xuser_code = 1
        Else
            ' Any character at a position of the form 1 to Len(xmac) is summed by its Asc code;
            ' xsum starts at 0 on each call because it is a local.
            unknow = chk_pass()
            Dim xmac As String
            Dim xsum As Long
            Dim zz As Integer
            xmac = Trim(zymac)
            write_log("form66 >>>>> 5 " & encod_txt(xmac))
            For zz = 1 To Len(Trim(xmac))
                xsum = xsum + Asc(Mid(xmac, zz, 1))
            Next
            ' The typed text is compared with this computed value as a string, so it must match
            ' the result's textual form exactly.
            unknow = xsum + chk_pass() + (xsum * 10000)
            If Trim(text1.Text) = unknow Then
                ' Same pass_per creation and listed-password refusal as the general-password path,
                ' but without the maint_src dialog.
                On Error Resume Next : db.Execute("CREATE TABLE [dbo].[pass_per](pass nvarchar(100) NULL,) ") : On Error GoTo 0
                r3 = New ADODB.Recordset
                r3.Open("select * from pass_per where pass = '" & Replace(text1.Text, "'", "''") & "'", db, 2, 3)
                If r3.RecordCount > 0 Then
                    MsgBox("كلمة المرور غير صحيحة")
                    text1.Focus()
                    r3.Close()
                    Exit Sub
                End If
                r3.Close()
                If we_f <> 1555 Then MDIParent1.Timer9.Enabled = True
            Else
                ' Ordinary users are found by password alone; the first matching row supplies the
                ' session name, permissions, code and the all_ flag.
                r2.Open("select * from [users] where [pass] = '" & Replace(text1.Text, "'", "''") & "'", db)
                If r2.RecordCount = 0 Then
                    MsgBox("كلمة المرور غير صحيحة")
                    text1.Focus()
                    r2.Close()
                    Exit Sub
                End If
                ' all_ is converted with CInt, so a null in that column raises an error here.
                xu_p = CInt(r2.Fields("all_").Value)
                xuser = r2.Fields("Name").Value
                xuser_perm = r2.Fields("perm").Value
                xuser_code = r2.Fields("code").Value
                r2.Close()
            End If
        End If
        ' Stops the moving-image animation before the form closes.
        Timer1.Enabled = False
        r2.Open("SELECT * FROM basic", db)
        ' Reads i_p4 down to i_p1 and joins them with dots, each null part becoming 0, so four
        ' null fields give four zeros separated by dots.
        xip = IIf(IsDBNull(r2.Fields("i_p4").Value) = True, 0, r2.Fields("i_p4").Value) & "." & IIf(IsDBNull(r2.Fields("i_p3").Value) = True, 0, r2.Fields("i_p3").Value) & "." & IIf(IsDBNull(r2.Fields("i_p2").Value) = True, 0, r2.Fields("i_p2").Value) & "." & IIf(IsDBNull(r2.Fields("i_p1").Value) = True, 0, r2.Fields("i_p1").Value)
        ysub_fact = r2.Fields("sub_fact").Value
        yext_fact = r2.Fields("ext_fact").Value
        xst_name = r2.Fields("aname").Value
        xcom_allow_b = r2.Fields("com_allow_b").Value
        xcom_allow_a = r2.Fields("com_allow_a").Value
        xdep_allow_b = r2.Fields("dep_allow_b").Value
        xdep_allow_a = r2.Fields("dep_allow_a").Value
        ' xsal_show is only ever set to True here; a sal_show other than 1 leaves whatever value
        ' it already had.
        If r2.Fields("sal_show").Value = 1 Then
            xsal_show = True
        End If
        xdv = IIf(IsDBNull(r2.Fields("dvtype").Value) = True, 0, r2.Fields("dvtype").Value)
        xport = IIf(IsDBNull(r2.Fields("xport").Value) = True, 0, r2.Fields("xport").Value)
        ' Check-in and check-out markers default to "I" and "O" when the columns are null.
        xinvar = IIf(IsDBNull(r2.Fields("chkinvar").Value) = True, "I", r2.Fields("chkinvar").Value)
        xoutvar = IIf(IsDBNull(r2.Fields("chkoutvar").Value) = True, "O", r2.Fields("chkoutvar").Value)
        r2.Close()
        ' After Close the form is no longer Visible, so the LostFocus call that follows is stopped
        ' by the guard at the top of this method.
        Me.Close()
    End Sub
    Private Sub cmd_cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_cancel.Click
        ' End after Close terminates the whole application, not just this form.
        Me.Close()
        End
    End Sub

    Private Sub form66_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub form66_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' Makes the session read date strings in later SQL as year-month-day.
        db.Execute("set dateformat ymd ")
        Dim r2 As ADODB.Recordset
        Dim r3 As ADODB.Recordset
        Dim y As String
        Dim b As p_r
        Dim x As Short
        xapp = "تمكين لشئون العاملين "
        ' Dir returns an empty string when the file is missing, which leaves we_f at 0.
        y = Dir(My.Application.Info.DirectoryPath & "\we_.www", Microsoft.VisualBasic.FileAttribute.Normal)
        If y = "" Then
            we_f = 0
        Else
            x = FreeFile()
            ' Opens the file in random-access mode with a record length of Len(b), so record 1 is
            ' read as one p_r structure.
            FileOpen(x, My.Application.Info.DirectoryPath & "\we_.www", OpenMode.Random, , , Len(b))
            FileGet(x, b, 1)
            FileClose(x)
            we_f = CInt(b.ss)
        End If
        ' Each schema statement below fails when its table or column already exists, and those
        ' errors are ignored, so the whole block can run on every start without stopping.
        On Error Resume Next
        db.Execute("CREATE TABLE [dbo].[stk_stk]([itemcode] nvarchar(50) null,[vencode] nvarchar(50) null,[quan] nvarchar(50) null,[date] [datetime] NULL,[price] nvarchar(50) null) ON [PRIMARY]")
        db.Execute("CREATE TABLE [dbo].[ven_rt]([itemcode] nvarchar(50) null,[vencode] nvarchar(50) null,[quan] nvarchar(50) null) ON [PRIMARY]")
        db.Execute("CREATE TABLE [dbo].[maint_log](code int null,date datetime null,reson  nvarchar(500) null,typ int null) ON [PRIMARY]")
        db.Execute("ALTER TABLE stk_stk ADD way nvarchar(50) null")
        db.Execute("ALTER TABLE maint_log ADD prg nvarchar(50) null")
        db.Execute("ALTER TABLE basic ADD  fri_pay int null")
        db.Execute("ALTER TABLE [" & Trim(Str(qver)) & "] ADD exp_date datetime null")
        If C_ver <> 0 Then
            db.Execute("CREATE TABLE [dbo].[" & Trim(Str(qver)) & "]([itemcode] nvarchar(50) null,[vencode] nvarchar(50) null,[quan] nvarchar(50) null) ON [PRIMARY]")
            db.Execute("ALTER TABLE [" & Trim(Str(qver)) & "] ADD exp_date datetime null")
        End If
        db.Execute("ALTER TABLE [print] add r int")
        db.Execute("create table exportdata (sensorid int Null,USERID int Null,verifycode int Null,CHECKTYPE nvarchar(50) Null,CHECKTIME datetime Null)")
        db.Execute("ALTER TABLE CHECKINOUT add anote nvarchar(255) Null")
        db.Execute("ALTER TABLE per_sal add motive int Null")
        db.Execute("ALTER TABLE basic add i_p1 nvarchar(9) Null")
        db.Execute("ALTER TABLE basic add i_p2 nvarchar(9) Null")
        db.Execute("ALTER TABLE basic add i_p3 nvarchar(9) Null")
        db.Execute("ALTER TABLE basic add i_p4 nvarchar(9) Null")
        db.Execute("ALTER TABLE basic add xport int Null")
        db.Execute("ALTER TABLE basic add gmail nvarchar(255) Null")
        db.Execute("ALTER TABLE basic add gmailpass nvarchar(255) Null")
        db.Execute("ALTER TABLE basic add mailfrom nvarchar(255) Null")
        db.Execute("ALTER TABLE basic add xls int Null")
        db.Execute("ALTER TABLE basic add fromname nvarchar(255) Null")
        db.Execute("ALTER TABLE custdata add custmail nvarchar(255) Null")
        db.Execute("ALTER TABLE emp_data add emp_mail nvarchar(255) Null")
        db.Execute("ALTER TABLE basic add dvtype int Null")
        db.Execute("ALTER TABLE basic add chkinvar nvarchar(50) Null")
        db.Execute("ALTER TABLE basic add chkoutvar nvarchar(50) Null")
        db.Execute("ALTER TABLE custdata add tel2 nvarchar(20) Null")
        db.Execute("ALTER TABLE custdata add tel3 nvarchar(20) Null")
        db.Execute("ALTER TABLE custdata add custmail2 nvarchar(200) Null")
        db.Execute("ALTER TABLE custdata add custmail3 nvarchar(200) Null")
        db.Execute("ALTER TABLE custdata add dmail int Null")
        db.Execute("ALTER TABLE CHECKINOUT alter column sn int Null")
        db.Execute("create table sales (emp_code int Null,USERID int Null,CHECKTIME datetime Null)")
        db.Execute("ALTER TABLE basic add aname nvarchar(200) Null")
        ' Copies co_name into the new aname column before dropping co_name; on later starts
        ' co_name no longer exists, so both statements fail quietly and aname keeps its data.
        db.Execute("update basic set aname = co_name")
        db.Execute("ALTER TABLE basic drop COLUMN co_name ")
        db.Execute("ALTER TABLE emp_data add dcount int null")
        db.Execute("ALTER TABLE emp_data add allowP_h real null")
        db.Execute("CREATE TABLE [CHECKINOUT2] ([USERID] [int] NOT NULL ,[CHECKTIME] [datetime] NOT NULL ,[CHECKTYPE] [nvarchar] (1) COLLATE Arabic_CI_AS NULL ,[WorkCode] [int] NULL )")
        db.Execute("ALTER TABLE [CHECKINOUT2] add P_code int Null")
        db.Execute("ALTER TABLE [CHECKINOUT] add repeat int Null")
        db.Execute("create table sal_tbl (emp_id int Null,tot_sal real Null,tot_over real Null,tot_late real Null,tot_repeat real Null,tot_with real Null,tot_without real Null  ,tot_over_v real Null,tot_late_v real Null,tot_repeat_v real Null,tot_with_v real Null,tot_without_v real Null)")
        db.Execute("Create TABLE calc_period (calc_period_id int Null,calc_period_name nvarchar(200) Null)")
        db.Execute("ALTER TABLE [CHECKINOUT] add calc_p_id int Null")
        db.Execute("ALTER TABLE [sal_tbl] add calc_p_id int Null,net_sal real null")
        db.Execute("ALTER TABLE [sal_tbl] add lateP_V real Null,lateP real null")
        db.Execute("ALTER TABLE [sal_tbl] add sub real Null,extra real null")
        db.Execute("ALTER TABLE [sal_tbl] add tot_hr real Null,tot_hr_v real Null")
        db.Execute("ALTER TABLE [sal_tbl] add tot_sal_cp real Null")
        db.Execute("ALTER TABLE [sal_tbl] add tot_sal_d real Null")
        db.Execute("ALTER TABLE [CHECKINOUT] add note nvarchar(100) Null")
        db.Execute("ALTER TABLE [sal_tbl] add tot_loan real Null")
        db.Execute("ALTER TABLE [tasks] add tsk_ser real Null")
        db.Execute("ALTER TABLE [basic] add tsk_fld nvarchar(200) Null")
        db.Execute("ALTER TABLE [tasks] add tsk_note nvarchar(100) Null")
        db.Execute("ALTER TABLE [tasks] add d_date datetime Null")
        db.Execute("ALTER TABLE [tasks] add vw int Null")
        db.Execute("ALTER TABLE [tasks] add task_t int Null")
        db.Execute("ALTER TABLE [tasks] add emp_col int Null")
        db.Execute("ALTER TABLE [tasks] add all_p int Null")
        db.Execute("ALTER TABLE [tasks] add mult_u int Null")
        db.Execute("ALTER TABLE [tasks] add t_note nvarchar(200) Null")
        db.Execute("ALTER TABLE [tasks] add review   int Null")
        db.Execute("Create TABLE tmpcheck (tuserid int Null,tchecktype nvarchar(50) Null,tchecktime datetime Null,tpcode int Null)")
        db.Execute("ALTER TABLE emp_data add vac_day2 nvarchar(10)")
        db.Execute("ALTER TABLE emp_data add vac_day3 nvarchar(10)")
        db.Execute("ALTER TABLE basic add mach int null")
        db.Execute("ALTER TABLE basic add wrk_fact int null")
        db.Execute("ALTER TABLE emp_data add lat_fact real")
        db.Execute("ALTER TABLE emp_data add ins_val real")
        db.Execute("ALTER TABLE sal_tbl add ins_val real")
        db.Execute("create TABLE DevicesP (Deviceid int Null, dvtype int Null, i_p1 nvarchar(9) Null, i_p2 nvarchar(9) Null, i_p3 nvarchar(9) Null, i_p4 nvarchar(9) Null, chkinvar nvarchar(50) Null, chkoutvar nvarchar(50) Null, xport int null) ")
        db.Execute("Create TABLE task_t (tcode int Null,tname nvarchar(50) Null)")
        db.Execute("ALTER TABLE [tasks] alter column grad real")
        db.Execute("ALTER TABLE [basic] add rep_note nvarchar(200) Null")
        db.Execute("ALTER TABLE [basic] add msg_path nvarchar(200) Null")
        db.Execute("Create TABLE tmp_hr (wname nvarchar(100) Null,date datetime Null,tot real Null,less real Null,more real Null)")
        db.Execute("ALTER TABLE tmp_hr add ser int null")
        db.Execute("ALTER TABLE [basic] add prob_folder nvarchar(200) Null")
        db.Execute("ALTER TABLE [basic] add cust_folder nvarchar(200) Null")
        db.Execute("ALTER TABLE [basic] add lat_way int Null")
        db.Execute("ALTER TABLE [basic] add abs_cnt int Null")

        db.Execute("ALTER TABLE [print] add user_ int ")
        db.Execute("create table lat_rep (emp_code int Null,date datetime Null,in_h nvarchar(200) Null,lat_p nvarchar(200) Null,lat_dis nvarchar(200) Null)")
        db.Execute("ALTER TABLE [lat_rep] add per_n nvarchar(200) Null")
        db.Execute("create table loan (emp_code int Null,lo_code int null,date datetime Null,aml real Null,lo_type int Null)")
        db.Execute("create table loan_d (emp_code int Null,lo_code int null ,p_date datetime null ,aml real Null)")
        ' Restores normal error handling, so failures from here on raise errors.
        On Error GoTo 0
        Dim rs As New ADODB.Recordset
        ' A zero C_ver, or no dbo table named after C_ver, logs "Version Error" and ends the
        ' program.
        If C_ver = 0 Then
            write_err_log("Version Error", "", "")
            End
        End If
        rs.Open("SELECT * From INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = 'dbo' AND TABLE_NAME = '" & C_ver & "'", db)
        If rs.RecordCount = 0 Then
            write_err_log("Version Error", "", "")
            End
        End If
        rs.Close()
        ' Ascending order by exp_date puts the latest date last, so MoveLast reads it; an empty
        ' table makes la_date today's date.
        rs.Open("select * from [" & Trim(Str(C_ver)) & "] order by exp_date", db)
        If rs.RecordCount > 0 Then
            rs.MoveLast()
            la_date = CDate(rs.Fields("exp_date").Value)
        Else
            la_date = Now.Date
        End If
        rs.Close()
        r2 = New ADODB.Recordset

        ' Adds one stk_stk row on every start, recording z_h, z_m and z_c, the marker "empl" and
        ' the machine name in the price column.
        r2.Open("select * from stk_stk", db, 2, 3)
        r2.AddNew()
        r2.Fields("vencode").Value = z_h
        r2.Fields("itemcode").Value = z_m
        r2.Fields("Date").Value = Now
        r2.Fields("quan").Value = z_c
        r2.Fields("way").Value = "empl"
        r2.Fields("price").Value = MachineName
        r2.Update()
        r2.Close()
        ' The program refuses to start when no_date is earlier than the latest recorded exp_date.
        If no_date < la_date Then
            write_err_log("Date Error", "", "")
            End
        End If
        r3 = New ADODB.Recordset
        ' Appends a row to the table named by qver with only exp_date set to today's date.
        r3.Open("select * from [" & qver & "]", db, 2, 3)
        r3.AddNew()
        r3.Fields("exp_date").Value = Now.Date
        r3.Update()
        r3.Close()
        ' When z_t is 0, ven_rt holds a single row: an empty table gets a new row, otherwise the
        ' first row's fields are overwritten.
        If z_t = 0 Then
            r2.Open("select * from ven_rt", db, 2, 3)
            If r2.RecordCount = 0 Then
                r2.AddNew()
            End If
            r2.Fields("vencode").Value = z_h
            r2.Fields("itemcode").Value = z_m
            r2.Fields("quan").Value = z_c
            r2.Update()
            r2.Close()
        End If
        ' Places the image at the animation's start position; Timer1 then moves it to the right.
        img_moving.Left = -3075
        Timer1.Enabled = True
    End Sub
    Private Sub Image1_Click()
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text1.Enter
        ' Selects the whole entry on focus, so typing replaces a previous attempt instead of
        ' appending to it.
        text1.SelectionStart = 0
        text1.SelectionLength = Len(text1.Text)
    End Sub


    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles text1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            ' Enter is turned into Tab, which moves the focus and so raises text1.LostFocus,
            ' submitting the password through cmd_ok_Click.
            SendKeys.Send("{tab}")
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' KeyAscii is never changed to 0 above, so the key is marked as handled only for an
        ' incoming character with code 0.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' From -3075, forty-one steps of 200 reach exactly 5125, where the image jumps back; the
        ' equality test works only because the step divides that distance evenly.
        img_moving.Left = img_moving.Left + 200
        If img_moving.Left = 5125 Then img_moving.Left = -3075
    End Sub

    ''' <summary>
    ''' This and each handler below have empty bodies, so the events they are wired to do nothing at
    ''' run time.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
    End Sub


    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub lbl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl1.Click

    End Sub

    Private Sub ing_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ing_back.Click

    End Sub

    Private Sub img_moving_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles img_moving.Click

    End Sub

    Private Sub text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text1.TextChanged

    End Sub

    Private Sub CommonDialog1Font_Apply(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommonDialog1Font.Apply

    End Sub

    Private Sub CommonDialog1Save_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CommonDialog1Save.FileOk

    End Sub

    Private Sub CommonDialog1Open_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CommonDialog1Open.FileOk

    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

    End Sub
End Class

Imports System.Management
Imports System
Imports Tmkfun
Imports TSTN
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
''' <summary>
''' The main MDI window: on load it reads fixed-length records from binary files in the application
''' folder and runs a licence check through TSTN.sec1. It then opens an ADO connection (db) and a
''' SqlClient connection (cnn) to SQL Server and copies the licence values into module-level globals
''' before showing form66 modally. Menu items and toolbar buttons attach shared default form
''' instances as MDI children, so repeated clicks re-show one window rather than opening copies. Two
''' timers do periodic work against db and the globals, so they depend on Load having completed.
''' </summary>
Public Class MDIParent1

    ''' <summary>
    ''' Only ShowNewForm changes this counter and nothing resets it, so captions run "Window 1",
    ''' "Window 2" and so on for the life of the window.
    ''' </summary>
    Private m_ChildFormNumber As Integer = 0
    ''' <summary>
    ''' Unlike the menu handlers below, each call builds a fresh generic Form, so the number of open
    ''' children is unbounded and each one gets its own caption.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs)

        ' Create a new instance of the form to be created.
        Dim ChildForm As New System.Windows.Forms.Form

        ' Set the Parent Form of the Child window.
        ChildForm.MdiParent = Me

        ' Increment the counter used to make new windows unique.
        m_ChildFormNumber = m_ChildFormNumber + 1

        ' Give the form a unique caption.
        ChildForm.Text = "Window " & m_ChildFormNumber

        ' Display the new form.
        ChildForm.Show()

    End Sub

    ' Open a file, via the File Open dropdown menu selection.

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)

        ' Create a new instance of the OpenFileDialog control.
        Dim OpenFileDialog As New OpenFileDialog()

        ' Set dialog properties such as title, initial directory, and
        ' file type filters.
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Filter entries come in description|pattern pairs, giving two choices, with text files
        ' listed first.
        OpenFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        ' Show the dialog, and if the user clicks OK, load the file.
        If OpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Dim FileName As String = OpenFileDialog.FileName

        End If

    End Sub

    ' Save a file, via the File Save As menu selection.

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Create a new instance of the SaveFileDialog control.
        Dim SaveFileDialog As New SaveFileDialog()

        ' Set dialog properties such as title and initial directory.

        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Same two-entry filter as the open dialog, so both dialogs offer identical choices.
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        ' Show the dialog and if dialog's OK button is clicked,
        ' save the file.
        If SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Dim FileName As String = SaveFileDialog.FileName

        End If

    End Sub

    ''' <summary>
    ''' The default instance basic is reused, so a second click brings the already-open child
    ''' forward instead of creating another.
    ''' </summary>
    Private Sub بياناتاساسيهToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles بياناتاساسيهToolStripMenuItem1.Click
        basic.MdiParent = Me

        basic.Show()
    End Sub

    ''' <summary>
    ''' Startup sequence: licence files, then the security check, then database connections, then
    ''' company, server and permission checks, then form66. Most failed checks log and call End,
    ''' which stops the whole process rather than returning.
    ''' </summary>
    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim d As New ver_no
        Dim c_d As c_data
        Dim ii As Integer
        Dim gg

        Dim xt As New ztype
        Dim t_c As MdiClient

        ' The command line must be numeric, because CInt throws on empty or non-numeric text.
        xdrive = CInt(Microsoft.VisualBasic.Command())
        write_log("1")
        For Each ctl As Control In Me.Controls
            ' This handler stays in force until the On Error GoTo 0 further down. Cast failures
            ' for controls that are not MdiClient are skipped here, and so are failures in the
            ' file reads and locale change that follow.
            On Error Resume Next
            t_c = CType(ctl, MdiClient)
            t_c.BackColor = Me.BackColor

        Next ctl
        no_date = Now()
        Dim hostName As String = System.Net.Dns.GetHostName
        MachineName = hostName
        qver = 2025
        ' Dir returns the first matching .CDT name, or an empty string when none exists, so the
        ' record read below is skipped in that case.
        Dim xF As String = Dir(My.Application.Info.DirectoryPath & "\*.CDT")
        If xF <> "" Then
            Dim xfile As Integer
            xfile = FreeFile()


            FileOpen(ii, My.Application.Info.DirectoryPath & "\*.CDT", OpenMode.Random, , , Len(c_d))


            FileGet(ii, c_d)
            FileClose(ii)
        End If
        ' Each block pairs a fixed date with a cust ceiling, and the first block whose conditions
        ' both hold calls chk_mac and jumps to chk_done. Example: after 3/28/2021 with cust = 250,
        ' the 200 ceiling fails, the 300 ceiling matches, and chk_mac runs once.
        If Now.Date > #1/28/2021# Then
            If c_d.cust <= 100 Then
            End If
        End If
        If Now.Date > #2/28/2021# Then
            If c_d.cust <= 200 Then

                chk_mac()
                GoTo chk_done

            End If
        End If
        If Now.Date > #3/28/2021# Then
            If c_d.cust <= 300 Then
                chk_mac()
                GoTo chk_done
            End If
        End If
        If Now.Date > #4/28/2021# Then
            If c_d.cust <= 400 Then
                chk_mac()
                GoTo chk_done
            End If
        End If

        If Now.Date > #5/28/2021# Then
            If c_d.cust <= 500 Then

                chk_mac()
                GoTo chk_done

            End If
        End If

        If Now.Date > #6/28/2021# Then
            If c_d.cust <= 600 Then

                chk_mac()
                GoTo chk_done

            End If
        End If

        ' Past the last date, chk_mac runs whatever the value of cust.
        If Now.Date > #7/28/2021# Then
            chk_mac()

        Else

        End If

' ver.txt is read as one random-access record sized by Len(d), so its layout must match ver_no
' exactly.
chk_done:
        Dim cx1 As Integer = FreeFile()
        Dim f1 = My.Application.Info.DirectoryPath.ToString + "\ver.txt"

        FileOpen(cx1, My.Application.Info.DirectoryPath.ToString + "\ver.txt", OpenMode.Random, , , Len(d))

        FileGet(cx1, d)

        FileClose(cx1)

        cr_upt = d.xver
        Dim xret As xret = New xret
        Dim sec1 As New TSTN.sec1

        xdrive = CInt(Microsoft.VisualBasic.Command())
        write_log("2")
        ii = FreeFile()


        ' datacon12.stk holds one ztype record carrying the server, database and IP fields used to
        ' build the connection strings.
        FileOpen(ii, My.Application.Info.DirectoryPath & "\datacon12.stk", OpenMode.Random, , , Len(xt))


        FileGet(ii, xt)

        FileClose(ii)

        xsqldata = xt.xdata
        xsqlserver = xt.xserver
        xsqlserver = Trim(xsqlserver)
        xserv_net = 0
        write_log("mdi >>>>> 1 -- " + xsqlserver)
        write_log("mdi >>>>> 1 -- " + xsqldata)

        write_log("mdi >>>>> 1 -- " + UCase(xsqlserver.Substring(xsqlserver.Length - 1, 1)))
        ' A trailing C on the stored server marks a network server. For example "SRV01C" sets
        ' xserv_net = 1. Only the flag outlives this step, because xsqlserver is overwritten from
        ' xt.xserver below.
        If UCase(xsqlserver.Substring(xsqlserver.Length - 1, 1)) = "C" Then
            xsqlserver = Mid(Trim(xsqlserver), 1, Len(Trim(xsqlserver)) - 1)
            write_log("mdi >>>>> 2 -- " + xsqlserver)
            xserv_net = 1
        End If

        Dim rVal As Integer
        Dim xppp As String
        xppp = "yyyy/MM/dd"
        ' Forces the system short date format to yyyy/MM/dd; the SetLocaleInfo result is ignored
        ' either way.
        rVal = GetSystemDefaultLCID()


        If SetLocaleInfo(rVal, LOCALE_SSHORTDATE, xppp) = True Then
        Else
        End If
        ' From here on, runtime errors are no longer skipped and propagate out of Load.
        On Error GoTo 0


        xsqldata = decod_txt(Trim(xt.xdata))
        xsqlserver = decod_txt(Trim(xt.xserver))
        xip = decod_txt(Trim(xt.xip))
        write_log("mdi >>>>>sec " + xsqlserver)
        ' chk2 returns the licence result (ok flag, MAC, permissions, expiry dates and more) that
        ' drives every check below.
        xret = sec1.chk2(xdrive, 12, xsqlserver, 1)
        write_log("4")
        xsqldata = decod_txt(Trim(xt.xdata))
        xsqlserver = decod_txt(Trim(xt.xserver))
        xip = decod_txt(Trim(xt.xip))

        Dim xtmp As String = xsqlserver
        Dim xinst As String
        ' Keeps any named-instance suffix. For "HOST\SQLEXPRESS" (15 chars), xp1 = 5 and Mid takes
        ' 11 chars, giving "\SQLEXPRESS". The server then becomes xip + "\SQLEXPRESS", so the
        ' connection goes by IP while keeping the instance.
        If InStr(1, Trim(xsqlserver), "\") Then
            Dim xp1 As Integer
            xp1 = InStr(1, Trim(xsqlserver), "\")
            xinst = Mid(Trim(xsqlserver), xp1, Len(Trim(xsqlserver)) - xp1 + 1)
        Else
            xinst = ""
        End If

        Dim xip_100 As String

        xip_100 = Trim(xip)
        xsqlserver = xip_100 + xinst

        ' A failed check launches the helper executable in the application folder with argument 9,
        ' shows a message box and ends the process.
        If Not xret.xok Then

            write_log("form66 ---  sec xxx false")
            gg = Shell(My.Application.Info.DirectoryPath & "\Solrilio_proc.exe 9 ", AppWinStyle.MaximizedFocus)
            MsgBox("يجري الان تفعيل البرنامج ..... الرجاء تشغيله بعد 2 دقيقه تقريبا")
            End
        End If

        zymac = xret.mac

        If zymac = "" Then
        Else
            ' With a known MAC and pct = 0, the current IP for that MAC is looked up. If it
            ' differs from the stored IP, the helper is launched with "29-" plus the new IP. Only
            ' the xip field of the datacon19.stk record is rewritten, because the whole record is
            ' read back into xt first.
            If xret.pct = 0 Then
                write_log("form66 --- XXXX - " + zymac)
                Dim r_ip As String = get_pc_ip(zymac)
                If xip <> r_ip Then

                    write_log("form66 --- R_ip - " + r_ip)

                    write_log("form66 --- xip - " + xip)
                    gg = Shell(My.Application.Info.DirectoryPath & "\Solrilio_proc.exe 29-" + Trim(r_ip), AppWinStyle.MaximizedFocus)

                    ii = FreeFile()


                    FileOpen(ii, My.Application.Info.DirectoryPath & "\datacon19.stk", OpenMode.Random, , , Len(xt))


                    FileGet(ii, xt)

                    FileClose(ii)

                    write_log("form66 --- xip2 - " + r_ip)

                    xt.xip = encod_txt2(r_ip)
                    FileOpen(ii, My.Application.Info.DirectoryPath & "\datacon19.stk", OpenMode.Random, , , Len(xt))

                    FilePut(ii, xt)

                    FileClose(ii)

                    xip = r_ip

                End If

            Else

            End If


        End If
        write_log("mdi >>>>>9 " + CStr(xret.xok))

        zymac = xret.mac
        Dim x_ok As Boolean
        ' x_ok is captured here, before xret can be replaced further down.
        x_ok = CBool(xret.xok)
        qag_1 = xret.ag_1
        qag_2 = xret.ag_2
        qag_3 = xret.ag_3
        qag_4 = xret.ag_4
        qag_5 = xret.ag_5
        ts_prt = xret.tst_prt
        xdd1 = Trim(xret.End_L)
        xdd4 = Trim(xret.rtp)
        xdd2 = Trim(xret.End_M)
        xdd3 = Trim(xret.End_G)
        xc_c = Trim(xret.xvar_4)

        ' chk_windows must return True; otherwise the error is logged and the process ends.
        If Not chk_windows() Then
            write_err_log("Windows Server User Name Error", "", "")
            End
        End If
        xnet_pass = Trim(xret.sa)

        write_log("mdi >>>>>10 ")
        ' Client-side cursors let RecordCount work on the recordsets below, and CommandTimeout 0
        ' makes ADO wait indefinitely.
        db = New CONNECTION
        db.CursorLocation = CursorLocationEnum.adUseClient
        db.CommandTimeout = 0

        write_log("mdi >>>>>6 " + xsqlserver)

        ' Both connections log in as sa with the password taken from the licence result, so cnn
        ' and db point at the same database.
        cnn = New System.Data.SqlClient.SqlConnection("Password=" & xnet_pass & ";Persist Security Info=True;User ID=sa;Initial Catalog= " + Trim(xsqldata) & ";Data Source=" + Trim(xsqlserver))

        cnn.Open()
        ' Both branches open db with the same connection string and differ only in their log
        ' lines; xserv_net is merely restated.
        If xserv_net = 1 Then
            xserv_net = 1

            write_log("mdi >>>>>7 " + xsqlserver)

            db.Open("Provider=SQLOLEDB.1;Password=" & xnet_pass & ";Persist Security Info=True;User ID=sa;Initial Catalog= " + Trim(xsqldata) & ";Data Source=" + Trim(xsqlserver))

        Else
            xserv_net = 0

            write_log("mdi >>>>>8 " + xsqlserver)


            ' The logged copy masks the password and must stay separate from the real string on
            ' the next line.
            write_log("mdi >>>>>8 " + "Provider=SQLOLEDB.1;Password=***;Persist Security Info=True;User ID=sa;Initial Catalog= " + Trim(xsqldata) & ";Data Source=" + Trim(xsqlserver))
            db.Open("Provider=SQLOLEDB.1;Password=" & xnet_pass & ";Persist Security Info=True;User ID=sa;Initial Catalog= " + Trim(xsqldata) & ";Data Source=" + Trim(xsqlserver))

        End If

        C_ver = Val(xret.ver)
        On Error GoTo 0

        ' ymd makes the session parse string dates year-month-day, matching the yyyy/MM/dd locale
        ' set earlier.
        db.Execute("set dateformat ymd")
        write_log("mdi >>>>>9 ")
        write_log("mdi >>>>> " + CStr(x_ok))

        xp_v = Val(xret.ver)
        xperm = xret.xperm

        If Not x_ok Then
            do_set()
            Dim ss As tmksec.Class1 = New tmksec.Class1
            Dim bb As Boolean = ss.chk_act(My.Application.Info.DirectoryPath & "\")

            If bb = False Then
                End
            End If
            xt_s_ok = 1
            xret = xxss
        End If

        write_log("5")
        xgenpass = xret.passw

        ' weX must equal ts_prt followed by a fixed suffix (checked below); otherwise the process
        ' ends after logging.
        weX = xret.all_
        zs_m = xret.svr_mac

        z_m = xret.mac
        z_h = xret.hdsw
        z_c = xret.cpuw
        z_t = CStr(xret.pct)
        xdd1 = Trim(xret.End_L)
        xdd4 = Trim(xret.rtp)
        ' Blank end dates fall back to today, and a blank xvar_4 falls back to "0000". IIf
        ' evaluates both arms before choosing.
        xdd2 = IIf(Trim(xret.End_M) = "", Now.Date, Trim(xret.End_M))

        xdd3 = IIf(Trim(xret.End_G) = "", Now.Date, Trim(xret.End_G))
        xc_c = IIf(Trim(xret.xvar_4) = "", "0000", Trim(xret.xvar_4))
        cD_cOde = Trim(xret.data_c)
        ' CInt throws if xval2 or comp_c is not numeric.
        Yc_cOde = CInt(xret.xval2)
        Ypc_cOde = CInt(xret.comp_c)

        crt_dsn()

        write_log("6")

        RR_co_n = xret.coname
        RR_adm = xret.xadmin

        If Trim(weX) <> Trim(ts_prt) + "<LICENSE_SECRET>" Then
            write_log("wex")
            write_err_log("Securit Password Error", "", "")

            End
        End If

        If Not xret.xok Then
            End
        Else

        End If


        write_log("7")


        Dim rs1 As New Recordset

        ' For RR_adm = 0, the first basic row's aname must match the licensed company name, or the
        ' process ends.
        If RR_adm = 0 Then

            rs1.Open("select * from basic", db)
            If Trim(rs1("aname").Value) <> Trim(RR_co_n) Then

                write_log("mdi >>>>>co wrong ")

                write_err_log("Company Name Error", "", "")

                End
            End If

            rs1.Close()
        End If
        Dim rs As New Recordset
        If RR_adm = 0 Then
            ' The first ven_rt row's itemcode must match the licensed server MAC. An empty table
            ' is only logged and accepted.
            rs.Open("select * from ven_rt", db, 2, LockTypeEnum.adLockOptimistic)

            If rs.RecordCount = 0 Then
                write_log("mdi >>>>>ven_rt -- 0 ")
            Else
                If Trim(zs_m) <> Trim(rs("itemcode").Value) Then
                    write_log("mdi >>>>>ven_rt -- ven_rt -- not ")
                    write_err_log("Server Mac Error", "", "")
                    End

                End If
            End If
            rs.Close()

        End If
        ' Permission flags are read from positions 201 to 206 of xperm.
        pub_cat1 = get_perm(xperm, 201, 1)

        pub_cat2 = get_perm(xperm, 202, 1)

        pub_cat3 = get_perm(xperm, 203, 1)

        pub_cat4 = get_perm(xperm, 204, 1)

        pub_cat5 = get_perm(xperm, 205, 1)


        pub_cat6 = get_perm(xperm, 206, 1)

        ' Each zero flag overwrites xEmp_count, so the last zero wins. For example, pub_cat2 = 0
        ' and pub_cat5 = 0 give 200. If no flag is zero, xEmp_count keeps its earlier value.
        If pub_cat1 = 0 Then
            xEmp_count = 10
        End If
        If pub_cat2 = 0 Then
            xEmp_count = 20
        End If
        If pub_cat3 = 0 Then
            xEmp_count = 50
        End If
        If pub_cat4 = 0 Then
            xEmp_count = 100
        End If
        If pub_cat5 = 0 Then
            xEmp_count = 200
        End If
        If pub_cat6 = 0 Then
            xEmp_count = 10000
        End If
        If RR_adm = 0 Then

        End If
        ' The status bar is filled only after form66 closes, so the user label shows xuser as it
        ' stands then.
        form66.ShowDialog()
        ToolStripStatusLabel.Text = "Solrilio"
        ToolStripStatusLabel1.Text = Now.Date
        ToolStripStatusLabel2.Text = xuser
        ' Exit Sub keeps the normal path from falling into the error block below.
        Exit Sub
' Error block: shows the error text. For a "SQL Server does not exist" error it tries to store a
' fresh server IP in datacon19.stk, then launches the helper with 9 and ends the process.
ert:
        MsgBox(Err.Description)
        If xret.pct = 0 Then
            If InStr(Err.Description, "SQL Server does not exist") > 0 Then
                Dim r_ip As String

                write_log("form66 --- r_ip11 " + r_ip)
                r_ip = get_pc_ip(zymac)
                gg = Shell(My.Application.Info.DirectoryPath & "\Solrilio_proc.exe 29-" + Trim(r_ip), AppWinStyle.MaximizedFocus)

                ii = FreeFile()


                FileOpen(ii, My.Application.Info.DirectoryPath & "\datacon19.stk", OpenMode.Random, , , Len(xt))


                FileGet(ii, xt)

                FileClose(ii)


                write_log("form66 --- r_ip22 " + r_ip)

                xt.xip = encod_txt2(r_ip)
                FileOpen(ii, My.Application.Info.DirectoryPath & "\datacon19.stk", OpenMode.Random, , , Len(xt))

                FilePut(ii, xt)

                FileClose(ii)
            End If
        Else
            If InStr(Err.Description, "SQL Server does not exist") > 0 Then
                ' xtmp holds the decoded server name from before it was replaced by IP plus
                ' instance, so the IP is resolved from that name.
                Dim g_ip As tmkfun.Class1
                Dim r_ip As String
                g_ip = New tmkfun.Class1
                r_ip = g_ip.get_ip(xtmp)

                write_err_log("srv ip " + r_ip, "", "")
                ' A "Not Found" result leaves datacon19.stk unchanged.
                If r_ip = "Not Found" Then
                Else
                    ii = FreeFile()


                    FileOpen(ii, My.Application.Info.DirectoryPath & "\datacon19.stk", OpenMode.Random, , , Len(xt))


                    FileGet(ii, xt)

                    FileClose(ii)

                    xt.xip = encod_txt2(r_ip)
                    FileOpen(ii, My.Application.Info.DirectoryPath & "\datacon19.stk", OpenMode.Random, , , Len(xt))

                    FilePut(ii, xt)

                    FileClose(ii)

                End If
            End If

        End If

        write_log("form66 ---" + Err.Description)

        MsgBox("مسار قاعدة البيانات غير صحيح ", MsgBoxStyle.Information, xapp)
        gg = Shell(My.Application.Info.DirectoryPath & "\Solrilio_proc.exe 9 ", AppWinStyle.MaximizedFocus)

        End

    End Sub
    ''' <summary>
    ''' Fills xxss with a passing result: both flags True, a permission string of 254 "1"
    ''' characters, and fixed numeric and password values.
    ''' </summary>
    Public Sub do_set()
        xxss.xok = True
        xxss.xtyp = True
        xxss.xperm = StrDup(254, "1")
        xxss.xval = 0
        xxss.passw = "333"

        xxss.xva11 = 9997
    End Sub
    Private Sub بياناتالعاملينToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles بياناتالعاملينToolStripMenuItem.Click
        emp_data1.MdiParent = Me

        emp_data1.Show()
    End Sub


    Private Sub بياناتالمستخدمينToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles بياناتالمستخدمينToolStripMenuItem.Click
        User_data1.MdiParent = Me

        User_data1.Show()
    End Sub

    Private Sub بياناتالاداراتToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles بياناتالاداراتToolStripMenuItem.Click
        depart1.MdiParent = Me

        depart1.Show()
    End Sub

    Private Sub بياناتالوظائفToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles بياناتالوظائفToolStripMenuItem.Click
        jop1.MdiParent = Me

        jop1.Show()
    End Sub

    ''' <summary>
    ''' in_out is the same instance that ToolStripButton2 shows, so the menu and toolbar open one
    ''' shared window.
    ''' </summary>
    Private Sub تسجيلالحضورToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles تسجيلالحضورToolStripMenuItem.Click

        in_out.MdiParent = Me

        in_out.Show()

    End Sub

    Private Sub تسجيلالانصرافToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles تسجيلالانصرافToolStripMenuItem.Click
        in_out2.MdiParent = Me

        in_out2.Show()
    End Sub

    Private Sub تسجيلغيابToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles تسجيلغيابToolStripMenuItem.Click
        absent.MdiParent = Me

        absent.Show()
    End Sub

    Private Sub تسجيلخصوماتToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles تسجيلخصوماتToolStripMenuItem.Click
        ' over1 serves two menu entries. xtype must be set before Show, and since the instance is
        ' shared, the change also applies to an already-open over1.
        over1.xtype = 1
        over1.MdiParent = Me

        over1.Show()
    End Sub

    Private Sub تسجيلحوافزToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles تسجيلحوافزToolStripMenuItem.Click
        over1.xtype = 2
        over1.MdiParent = Me

        over1.Show()
    End Sub

    Private Sub استيرادوضبطToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles استيرادوضبطToolStripMenuItem.Click
        [export].MdiParent = Me

        [export].Show()
    End Sub

    Private Sub جسابالمرتباتToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles جسابالمرتباتToolStripMenuItem.Click
        calc_sale.MdiParent = Me

        calc_sale.Show()
    End Sub

    ''' <summary>
    ''' The log lines bracket each step, so a hang or error while showing emp_data1 can be located
    ''' in the log.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        write_log("form1 .....  -1")
        emp_data1.MdiParent = Me
        write_log("form1 .....  2")
        emp_data1.Show()
        write_log("form1 .....  3")
    End Sub

    ''' <summary>
    ''' Toolbar buttons reuse the same default instances as the menu entries.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        in_out.MdiParent = Me

        in_out.Show()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        in_out2.MdiParent = Me

        in_out2.Show()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        [export].MdiParent = Me

        [export].Show()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        calc_sale.MdiParent = Me

        calc_sale.Show()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        loan1.MdiParent = Me

        loan1.Show()
    End Sub

    Private Sub تقريرالساعاتToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles تقريرالساعاتToolStripMenuItem.Click
        hor_rep.MdiParent = Me

        hor_rep.Show()
    End Sub

    Private Sub Timer9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer9.Tick

        ' Work happens only on a tick during minute 59 of an hour.
        If Minute(Now) <> 59 Then
            Exit Sub
        End If

        ' CREATE and ALTER fail silently when the table or column already exists, so the insert
        ' below always finds pass_per.
        On Error Resume Next

        db.Execute("CREATE TABLE [dbo].[pass_per](pass nvarchar(100) NULL,) ")
        db.Execute("ALTER TABLE [pass_per] add date datetime")

        On Error GoTo 0

        Dim rs5 As New Recordset

        ' Appends one row holding ZApass and the current time.
        rs5.Open("select * from pass_per", db, 2, LockTypeEnum.adLockOptimistic)
        rs5.AddNew()
        rs5("pass").Value = ZApass
        rs5("Date").Value = Now()
        rs5.Update()
        rs5.Close()
        ' Disabling the timer limits this write to once per session.
        Timer9.Enabled = False


    End Sub

    Private Sub تصفيرالبياناتToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles تصفيرالبياناتToolStripMenuItem.Click
        zero.MdiParent = Me

        zero.Show()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' ch_cOde counts ticks; on the 15th, chang_ runs and the count restarts, so chang_ runs
        ' every 15 intervals.
        ch_cOde += 1
        If ch_cOde = 15 Then
            chang_()
            ch_cOde = 0


        End If
    End Sub

    ''' <summary>
    ''' in_out3 is reachable only from this toolbar button in this class.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        in_out3.MdiParent = Me

        in_out3.Show()
    End Sub
End Class

Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Text
Imports System.Management


''' <summary>
''' Module1 holds program-wide state and shared helpers: public fields for connection, user,
''' permission and machine data, Win32 and ODBC declarations, and routines for DSN setup, weekday
''' and time conversion, logging, time-based passcodes, character-shift encoding, permission
''' lookups, the sys_sec table check, Windows checks, ADO command building and shift matching. Most
''' database routines use the module-level ADO connection db, and nothing here opens it, so it must
''' be open before chk_cccc, chang_, CreateCommand or get_pcode run. chang_ fills sys_sec and
''' chk_cccc later searches it, and both derive the same row number from a date with the same
''' formula. encod_txt and encod_txt2 shift each character by a random offset stored as the first
''' character, and dcode_2 and decod_txt subtract it back. Permission and flag strings are read one
''' character at a time by position.
''' </summary>
Module Module1
Public cnn As SqlConnection

    ''' <summary>
    ''' VBFixedString sets the length each string takes when the structure is written or read with
    ''' FileGet/FilePut record I/O; shorter values are padded and longer ones cut.
    ''' </summary>
    Public Structure ztype
        <VBFixedString(50)> Public xserver As String
        <VBFixedString(50)> Public xdata As String
        <VBFixedString(100)> Public xip As String
    End Structure
    Public xinvar As String = "I"
    Public xoutvar As String = "O"
    Public xxss As TSTN.xret = Nothing
    Public xt_s_ok, xserv_net, xdrive As Integer
    Public xapp, xuser, xperm, xnet_pass, xgenpass, zymac As String
    Public pub_cat1, pub_cat2, pub_cat3, pub_cat4, pub_cat5, pub_cat6 As Integer
    ''' <summary>
    ''' chk_windows compares today's date with xdd4; get_cat_perm receives its category dates as
    ''' arguments instead of reading these fields.
    ''' </summary>
    Public xdd1, xdd2, xdd3, xdd4, no_date, la_date As Date
    ''' <summary>
    ''' chk_windows reads the fourth character of this string as a digit, and treats a string
    ''' shorter than four characters as a failed check.
    ''' </summary>
    Public xc_c As String
    Public xEmp_count As Integer
    <VBFixedString(400)> Public xuser_perm As String
    Public xuser_code As Short
    Public qver, C_ver, cO_Counter As Integer
    Public Const LOCALE_SSHORTDATE As Short = 31
    Public xpass_net As String
    Public MachineName As String
    Public zs_m, z_m, z_h, z_c, z_t As String
    Public xp_v As Long
    Public ygo As Boolean
    Public cr_upt As String
    Public Const ex_prt As String = "EX_PRT_PLACEHOLDER"
    Public ts_prt, weX, Tprg_, ZApass As String
    Public qag_1, qag_2, qag_3, qag_4, qag_5 As Double
    Public RR_co_n As String
    Public RR_adm As Integer
    ''' <summary>
    ''' chang_ writes cD_cOde into sys_3, and Yc_cOde and Ypc_cOde encoded with encod_txt into sys_1
    ''' and sys_2.
    ''' </summary>
    Public xsqldata, xsqlserver, cD_cOde As String
    Public Ypc_cOde, Yc_cOde, sys_counter, stp_counter, up_data_counter, ch_cOde, yWdr_code As Integer
    Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal milliseconds As Integer)
    ''' <summary>
    ''' GetKeyboardLayoutName writes an eight-character layout identifier plus a terminator, so a
    ''' buffer passed to it needs at least this length.
    ''' </summary>
    Public Const KL_NAMELENGTH As Integer = 9
    Public Const KLF_ACTIVATE As Integer = 1
    Declare Function GetSystemDefaultLCID Lib "kernel32" () As Integer
    Declare Function GetKeyboardLayoutName Lib "user32" Alias "GetKeyboardLayoutNameA" (ByVal pwszKLID As String) As Integer
    Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" (ByVal pwszKLID As String, ByVal flags As Integer) As Integer
    ''' <summary>
    ''' These are layout identifiers in the eight-hex-digit text form that LoadKeyboardLayout takes.
    ''' </summary>
    Public Const LANG_NL_STD As String = "00000413"
    Public Const LANG_EN_US As String = "00000409"
    Public Const LANG_DU_STD As String = "00000407"
    Public Const LANG_FR_STD As String = "0000040C"
    Public Const Arabic As String = "00000401"
    ''' <summary>
    ''' LOCALE_SSHORTDATE above is an LCType for this call, selecting the short date format of the
    ''' given locale.
    ''' </summary>
    Declare Function SetLocaleInfo Lib "kernel32" Alias "SetLocaleInfoA" ( _
       ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String) As Boolean
    Public YD_pAy1, YD_pAy2, YD_pAy3, YD_pAy4 As Double
    ''' <summary>
    ''' Passed as the parent window handle, so the ODBC installer call is made without an owner
    ''' window.
    ''' </summary>
    Const vbAPINull As Integer = 0
    Private Const ODBC_ADD_DSN As Short = 1

    Public Structure ver_no
        <VBFixedString(50)> Public xver As String
    End Structure

    Public Structure p_r
        Dim ss As Double
    End Structure

    Public Structure xtype
        <VBFixedString(100)> Public xpath As String
    End Structure

    ''' <summary>
    ''' The fixed lengths of 100, 150 and 150 give each record a constant size, which write_err_log
    ''' needs to write it as one Random-mode record.
    ''' </summary>
    Public Structure err_data
        <VBFixedString(100)> Public st1 As String
        <VBFixedString(150)> Public st2 As String
        <VBFixedString(150)> Public st3 As String
    End Structure

    Public Structure c_data
        <VBFixedString(250)> Public mac As String
        <VBFixedString(250)> Public hd As String
        <VBFixedString(250)> Public cpu As String
        Public prg As Double
        Public cust As Double
        Public ph As Double
    End Structure

    Public xip As String
    Public xport As String
    Public xdv As Integer
    Public yext_fact As Single
    Public xsal_show As Byte
    ''' <summary>
    ''' These allowances are read as hours: get_pcode multiplies xcom_allow_b and xdep_allow_a by
    ''' 60, so 0.25 widens a shift edge by 15 minutes.
    ''' </summary>
    Public xcom_allow_b As Single
    Public xcom_allow_a As Single
    Public xdep_allow_b As Single
    Public xdep_allow_a, xfn_p As Single
    Public xsyw, xu_p As Integer
    Public xst_name, xst_tel As String
    Public ysub_fact As Single
    ''' <summary>
    ''' Shared ADO connection for every recordset and command built in this module.
    ''' </summary>
    Public db As New ADODB.Connection
    ''' <summary>
    ''' Unicode entry point of the ODBC installer; the attribute argument is a list of KEY=value
    ''' pairs, each ended by a null character, and the list ends with an empty entry.
    ''' </summary>
    <DllImport("ODBCCP32.dll", EntryPoint:="SQLConfigDataSourceW", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Public Function SQLConfigDataSourceW(ByVal hwndParent As Integer, ByVal fRequest As Integer, ByVal lpszDriver As String, ByVal lpszAttributes As String) As Integer
    End Function
    ''' <summary>
    ''' Registers a DSN named "employ" for the SQL Server driver from xsqlserver and xsqldata, then
    ''' sets LastUser under that DSN's key in HKLM\SOFTWARE\ODBC\ODBC.INI. The OpenSubKey chain
    ''' expects each key to exist; a missing key returns Nothing and the following call throws.
    ''' </summary>
    Public Sub crt_dsn()
        Dim strAttributes As String
        Dim xserver_na, xdatabase, xdsn, xdesc As String
        Dim iReturn As Integer
        xserver_na = Trim(xsqlserver)
        xdsn = "employ"
        xdesc = "SQL Server"
        xdatabase = Trim(xsqldata)
        ' For server SRV1 and database emp the list becomes SERVER=SRV1, DESCRIPTION=employ,
        ' DSN=employ, DATABASE=emp, TRUSTED_CONNECTION=NO, each followed by a null; the null the
        ' marshaller adds at the end closes the list.
        strAttributes = "SERVER=" & xserver_na & vbNullChar
        strAttributes = strAttributes & "DESCRIPTION=" & xdsn & vbNullChar
        strAttributes = strAttributes & "DSN=" & xdsn & vbNullChar
        strAttributes = strAttributes & "DATABASE=" & xdatabase & vbNullChar
        strAttributes = strAttributes & "TRUSTED_CONNECTION=NO" & vbNullChar
        iReturn = SQLConfigDataSourceW(vbAPINull, 4, xdesc, strAttributes)
        ' Any result other than 1 shows a message and returns before the registry step.
        If iReturn <> 1 Then
            MsgBox("Error with creating " & xdsn)
            Exit Sub
        End If
        Dim LocalMachine As RegistryKey
        LocalMachine = Registry.LocalMachine
        Dim rk1, rk0, rkusr, rk2 As RegistryKey
        rk0 = LocalMachine.OpenSubKey("SOFTWARE")
        rk1 = rk0.OpenSubKey("ODBC")
        rk2 = rk1.OpenSubKey("ODBC.INI")
        rkusr = rk2.OpenSubKey(xdsn, True)
        rkusr.SetValue("LastUser", "SampleUser")
    End Sub
    ''' <summary>
    ''' Maps a weekday name to 1 to 7 with Sunday as 1 and Saturday as 7. The return type is Object,
    ''' so a name matching no case returns Nothing.
    ''' </summary>
    Public Function get_day_no(ByVal day_name As String)
        Select Case day_name
            Case "الجمعه"
                get_day_no = 6
            Case "السبت"
                get_day_no = 7
            Case "الاحد"
                get_day_no = 1
            Case "الاثنين"
                get_day_no = 2
            Case "الثلاثاء"
                get_day_no = 3
            Case "الاربعاء"
                get_day_no = 4
            Case "الخميس"
                get_day_no = 5
        End Select
    End Function
    ''' <summary>
    ''' The string argument is compared with numeric cases, so "3" matches 3; a number outside 1 to
    ''' 7 returns Nothing, and non-numeric text raises a conversion error.
    ''' </summary>
    Public Function get_day_na(ByVal day_no As String)
        Select Case day_no
            Case 6
                get_day_na = "الجمعة"
            Case 7
                get_day_na = "السبت"
            Case 1
                get_day_na = "الاحد"
            Case 2
                get_day_na = "الاثنين"
            Case 3
                get_day_na = "الثلاثاء"
            Case 4
                get_day_na = "الاربعاء"
            Case 5
                get_day_na = "الخميس"
        End Select
    End Function
    Public Function get_time(ByVal xval As Date) As Single
        Dim tot As Single
        ' Hours plus minutes as a fraction of an hour, with seconds dropped: 13:45:30 gives 45 /
        ' 60 + 13 = 13.75.
        tot = (xval.TimeOfDay.Minutes) / 60 + xval.TimeOfDay.Hours
        get_time = tot
    End Function
    Public Function totime(ByVal xval As Single) As Date
        ' Splits the decimal hours back into whole hours and minutes: 13.75 gives TimeSerial(13,
        ' 45, 0). The minute part is rounded on conversion, so 8.333 yields 8:20.
        totime = TimeSerial(Int(xval), (xval - Int(xval)) * 60, 0)
    End Function
    ''' <summary>
    ''' Appends msg, " -- " and the current date and time as one line to logs\empl_Log.txt under the
    ''' application folder, creating the folder and file first when missing. Only the create branch
    ''' catches exceptions and shows them in a message box; errors while appending to an existing
    ''' file reach the caller.
    ''' </summary>
    Public Sub write_log(ByVal msg As String)

        Dim fileExists As Boolean
        Dim xpath As String
        xpath = My.Application.Info.DirectoryPath + "\logs"
        fileExists = Directory.Exists(xpath)
        If Not fileExists Then
            Directory.CreateDirectory(xpath)
        End If
        xpath = My.Application.Info.DirectoryPath & "\logs\empl_Log.txt"
        Dim fa As System.IO.FileStream = Nothing
        fileExists = File.Exists(xpath)
        If Not fileExists Then
            Try
                'Create a file to write to.
                Dim log_file As System.IO.StreamWriter
                ' File.Create returns an open stream, which is closed before AppendText opens the
                ' same path.
                fa = System.IO.File.Create(xpath)
                fa.Close()
                log_file = File.AppendText(xpath)
                log_file.WriteLine(msg & " -- " & Date.Now)
                log_file.Close()
            Catch Ex As Exception
                MsgBox(Ex.Message)
            End Try

        Else

            Dim log_file As System.IO.StreamWriter
            log_file = File.AppendText(xpath)
            log_file.WriteLine(msg & " -- " & Date.Now)
            log_file.Close()
        End If

    End Sub
    ''' <summary>
    ''' Stores the three messages as one err_data record in prg_.err in the application folder.
    ''' Record 1 is written on every call, so the file keeps only the latest error, and each message
    ''' is padded or cut to its field length.
    ''' </summary>
    Public Sub write_err_log(ByVal msg As String, ByVal msg2 As String, ByVal msg3 As String)

        Dim fileExists As Boolean
        Dim xpath As String
        xpath = My.Application.Info.DirectoryPath

        fileExists = Directory.Exists(xpath)
        If Not fileExists Then
            Directory.CreateDirectory(xpath)
        End If
        xpath = My.Application.Info.DirectoryPath + "\prg_.err"
        Dim err1 As New err_data()
        err1.st1 = msg
        err1.st2 = msg2
        err1.st3 = msg3
        ' FreeFile supplies a file number not in use, which FileOpen, FilePut and FileClose then
        ' share.
        Dim fNum As Integer = FreeFile()
        FileOpen(fNum, xpath, OpenMode.Random, , , Len(err1))
        FilePut(fNum, err1, 1)

        FileClose(fNum)
    End Sub

    ''' <summary>
    ''' Walks the network adapter class subkeys 0000 to 0040; where a NetworkAddress or MAC value is
    ''' set, it clears the value and disables, then enables, the adapter with the same number so the
    ''' driver reloads its address.
    ''' </summary>
    Public Sub chk_mac()
        Dim xkey As String
        Dim i As Integer
        For i = 0 To 40
            ' Str puts a leading space before positive numbers, hence Trim; 7 becomes "00007" and
            ' Right keeps "0007", and 40 becomes "0040".
            xkey = "0000" & Trim(Str(i))
            xkey = Right(xkey, 4)
            ' GetValue returns Nothing when the key or value is missing, and Nothing equals "" in
            ' this comparison, so missing entries are skipped.
            If Not (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\Class\{4D36E972-E325-11CE-BFC1-08002BE10318}\" & xkey, "NetworkAddress", Nothing) = "") Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\Class\{4D36E972-E325-11CE-BFC1-08002BE10318}\" & xkey, "NetworkAddress", "")
                ' CInt("0007") gives 7, which is used as the Win32_NetworkAdapter DeviceID.
                SetNetworkCardStatus(CInt(xkey), False)
                SetNetworkCardStatus(CInt(xkey), True)
            End If
            If Not (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\Class\{4D36E972-E325-11CE-BFC1-08002BE10318}\" & xkey, "MAC", Nothing) = "") Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\Class\{4D36E972-E325-11CE-BFC1-08002BE10318}\" & xkey, "MAC", "")
                SetNetworkCardStatus(CInt(xkey), False)
                SetNetworkCardStatus(CInt(xkey), True)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Invokes the WMI Enable or Disable method on the adapter whose DeviceID is nicId. The result
    ''' object is not read, and a ManagementException, such as for an unknown DeviceID or missing
    ''' rights, is swallowed, so failure is silent; other exception types reach the caller.
    ''' </summary>
    Private Sub SetNetworkCardStatus(ByVal nicId As Integer, ByVal enabled As Boolean)
        Try
            Dim adapter As New ManagementObject("root\CIMV2", String.Format("Win32_NetworkAdapter.DeviceID='{0}'", nicId.ToString()), Nothing)
            Dim method_name As String = CStr(IIf(enabled, "enable", "disable"))
            Dim result As ManagementBaseObject = adapter.InvokeMethod(method_name, Nothing, Nothing)
        Catch ex As ManagementException
        End Try
    End Sub

    ''' <summary>
    ''' Builds a code from date and time parts: each part is taken as two digits, its digits are
    ''' summed and padded to two places, and the sum is prefixed by a counter that starts at 1 for
    ''' an even hour and 2 for an odd one. Only the month, day and hour groups are returned; for
    ''' month 11 with counter 2 the month group is "202".
    ''' </summary>
    Public Function chk_pass_old() As String
        Dim xbas1, xbas2, xbas3, xbas4, xbas5, buf As String
        Dim xd1, xd2, xd3, xd4, xd5 As Integer
        xd5 = Hour(Now.Now)
        xd4 = xd5 Mod 2
        If xd4 = 0 Then
            xd3 = 1
        Else
            xd3 = 2
        End If
        xd4 = Year(Now.Now)

        ' Str puts a leading space before the year, so Trim is needed before Right keeps the last
        ' two digits.
        buf = Right("00" & Right(Trim(Str(xd4)), 2), 2)

        ' Mid returns text that is converted to Integer on assignment, giving the single digit.
        xd1 = Mid(Right(Trim(Str(buf)), 2), 1, 1)
        xd2 = Mid(Right(Trim(Str(buf)), 2), 2, 1)
        xd4 = xd1 + xd2
        ' The digit sum is at most 9 + 9 = 18, so two places always hold it.
        xbas1 = Trim(Str(xd3)) & Right("00" & Trim(Str(xd4)), 2)
        xd3 = xd3 + 1
        xd4 = Right(("00" & Trim(Str(Month(Now.Now)))), 2)
        buf = Right("00" & Trim(Str(xd4)), 2)
        xd1 = Mid(Trim(buf), 1, 1)
        xd2 = Mid(Trim(buf), 2, 1)
        xd4 = xd1 + xd2
        xbas2 = Trim(Str(xd3)) & Right("00" & Trim(Str(xd4)), 2)
        xd3 = xd3 + 1
        xd4 = Right(("00" & Trim(Str(Now.Now.Day))), 2)
        buf = Right("00" & Trim(Str(xd4)), 2)
        xd1 = Mid(Trim(buf), 1, 1)
        xd2 = Mid(Trim(buf), 2, 1)
        xd4 = xd1 + xd2
        xbas3 = Trim(Str(xd3)) & Right("00" & Trim(Str(xd4)), 2)
        xd3 = xd3 + 1
        xd4 = Right(("00" & Trim(Str(Hour(Now.Now)))), 2)
        buf = Right("00" & Trim(Str(xd4)), 2)
        xd1 = Mid(Trim(buf), 1, 1)
        xd2 = Mid(Trim(buf), 2, 1)
        xd4 = xd1 + xd2
        xbas4 = Trim(Str(xd3)) & Right("00" & Trim(Str(xd4)), 2)
        xd3 = xd3 + 1
        xd4 = Right(("00" & Trim(Str(Minute(Now.Now)))), 2)
        buf = Right("00" & Trim(Str(xd4)), 2)
        xd1 = Mid(Trim(buf), 1, 1)
        xd2 = Mid(Trim(buf), 2, 1)
        xd4 = xd1 + xd2
        xbas5 = Trim(Str(xd3)) & Right("00" & Trim(Str(xd4)), 2)
        xd3 = xd3 + 1
        chk_pass_old = xbas2 & xbas3 & xbas4

    End Function

    ''' <summary>
    ''' Builds the same month, day and hour groups as chk_pass_old, then turns the nine-digit string
    ''' into a number and adds or subtracts the current year once or twice, depending on whether the
    ''' day and the hour are odd or even. The returned text is that number without the leading space
    ''' Str adds.
    ''' </summary>
    Public Function chk_pass() As String
        Dim xbas, xbas2, xbas3, xbas4, xbas5, buf As String
        Dim xd1, xd2, xd3, xd4, xd5, xd6, xd7 As Integer
        Dim xv As Long
        ' An even day sets xd3 to 2 and an odd day sets it to 1; it is only used in the final
        ' adjustment.
        xd4 = Now.Now.Day Mod 2
        If xd4 = 0 Then
            xd3 = 2
        Else
            xd3 = 1
        End If
        ' An even hour starts the group counter xd6 at 1 and sets xd7 to 2; an odd hour swaps
        ' them.
        xd5 = Hour(Now.Now)
        xd4 = xd5 Mod 2
        If xd4 = 0 Then
            xd6 = 1
            xd7 = 2
        Else
            xd6 = 2
            xd7 = 1
        End If
        xd4 = Year(Now.Now)

        buf = Right("00" & Right(Trim(Str(xd4)), 2), 2)

        xd1 = Mid(Right(Trim(Str(buf)), 2), 1, 1)
        xd2 = Mid(Right(Trim(Str(buf)), 2), 2, 1)
        xd4 = xd1 + xd2
        xbas = Trim(Str(xd6)) & Right("00" & Trim(Str(xd4)), 2)
        xd6 = xd6 + 1
        xd4 = Right(("00" & Trim(Str(Month(Now.Now)))), 2)
        buf = Right("00" & Trim(Str(xd4)), 2)
        xd1 = Mid(Trim(buf), 1, 1)
        xd2 = Mid(Trim(buf), 2, 1)
        xd4 = xd1 + xd2
        xbas2 = Trim(Str(xd6)) & Right("00" & Trim(Str(xd4)), 2)
        xd6 = xd6 + 1
        xd4 = Right(("00" & Trim(Str(Now.Now.Day))), 2)
        buf = Right("00" & Trim(Str(xd4)), 2)
        xd1 = Mid(Trim(buf), 1, 1)
        xd2 = Mid(Trim(buf), 2, 1)
        xd4 = xd1 + xd2
        xbas3 = Trim(Str(xd6)) & Right("00" & Trim(Str(xd4)), 2)
        xd6 = xd6 + 1
        xd4 = Right(("00" & Trim(Str(Hour(Now.Now)))), 2)
        buf = Right("00" & Trim(Str(xd4)), 2)
        xd1 = Mid(Trim(buf), 1, 1)
        xd2 = Mid(Trim(buf), 2, 1)
        xd4 = xd1 + xd2
        xbas4 = Trim(Str(xd6)) & Right("00" & Trim(Str(xd4)), 2)
        xd6 = xd6 + 1
        xd4 = Right(("00" & Trim(Str(Minute(Now.Now)))), 2)
        buf = Right("00" & Trim(Str(xd4)), 2)
        xd1 = Mid(Trim(buf), 1, 1)
        xd2 = Mid(Trim(buf), 2, 1)
        xd4 = xd1 + xd2
        xbas5 = Trim(Str(xd6)) & Right("00" & Trim(Str(xd4)), 2)
        xd6 = xd6 + 1
        chk_pass = xbas2 & xbas3 & xbas4

        ' Odd day and odd hour subtract the year twice; odd day and even hour subtract it once;
        ' even day and odd hour add it once; even day and even hour add it twice. The month group
        ' starts with 2 or 3, so the value stays above 200000000 and positive after two
        ' subtractions.
        If xd3 = 1 And xd7 = 1 Then
            xv = Val(chk_pass) - Now.Now.Year
            xv = xv - Now.Now.Year
        ElseIf xd3 = 1 And xd7 = 2 Then
            xv = Val(chk_pass)
            xv = xv - Now.Now.Year
        ElseIf xd3 = 2 And xd7 = 1 Then
            xv = Val(chk_pass)
            xv = xv + Now.Now.Year
        ElseIf xd3 = 2 And xd7 = 2 Then
            xv = Val(chk_pass) + Now.Now.Year
            xv = xv + Now.Now.Year
        End If
        chk_pass = Trim(Str(xv))

    End Function
    ''' <summary>
    ''' Picks a random shift from 5 to 15 (Rnd in [0,1) times 11 plus 5, truncated), stores it as
    ''' the first character, and adds it to the code of each character of the trimmed text: shift 7
    ''' turns "AB" into Chr(7) followed by "HI". dcode_2 reverses this.
    ''' </summary>
    Public Function encod_txt(ByVal txt As String) As String
        Dim ch As Integer
        Dim txt_ As String
        Dim i As Integer
        Randomize()
        ch = Math.Abs(Int(Rnd() * 11 + 5))
        txt_ = Chr(ch)
        For i = 1 To Len(Trim(txt))
            txt_ = txt_ & Chr(Asc(Mid(Trim(txt), i, 1)) + ch)
        Next
        encod_txt = txt_
    End Function
    ''' <summary>
    ''' Returns one digit from the module-level xperm string: position xno when xtype is 0,
    ''' otherwise position xno + 15, so the string holds a second block of flags from position 16;
    ''' xno 3 with xtype 1 reads character 18. A position past the end yields "", which fails to
    ''' convert to Integer.
    ''' </summary>
    Public Function get_perm(ByVal yperm As String, ByVal xno As Integer, ByVal xtype As Integer) As Integer
        If xtype = 0 Then
            get_perm = Mid(xperm, xno, 1)
        Else
            get_perm = Mid(xperm, xno + 15, 1)
        End If

    End Function
    ''' <summary>
    ''' Returns 0 unless get_perm gives a nonzero digit for ycode in the second block; get_perm
    ''' reads the module-level xperm. For categories 1 to 3, a "1" at that position of ycust_cat
    ''' allows access only when today is later than xd1, xd2 or xd3, and any other flag allows it.
    ''' Category 4 checks the fourth flag against xd3. Other category numbers return 0.
    ''' </summary>
    Public Function get_cat_perm(ByVal xperm As String, ByVal ycode As Integer, ByVal yCat As Integer, ByVal ycust_cat As String, ByVal xd1 As Date, ByVal xd2 As Date, ByVal xd3 As Date) As Integer
        If get_perm(xperm, ycode, 1) = 0 Then
            get_cat_perm = 0
            Exit Function
        End If


        If yCat = 1 Then

            ' With ycust_cat "0100", category 1 returns 1 at once, while category 2 returns 1 only
            ' once today is past xd2.
            If Mid(ycust_cat, 1, 1) = "1" Then
                If Now.Date > xd1 Then
                    get_cat_perm = 1
                Else
                    get_cat_perm = 0
                End If
            Else
                get_cat_perm = 1
            End If
        ElseIf yCat = 2 Then
            If Mid(ycust_cat, 2, 1) = "1" Then
                If Now.Date > xd2 Then
                    get_cat_perm = 1
                Else
                    get_cat_perm = 0
                End If
            Else
                get_cat_perm = 1
            End If

        ElseIf yCat = 3 Then
            If Mid(ycust_cat, 3, 1) = "1" Then
                If Now.Date > xd3 Then
                    get_cat_perm = 1
                Else
                    get_cat_perm = 0
                End If
            Else
                get_cat_perm = 1
            End If
        ElseIf yCat = 4 Then
            If Len(yCat) < 4 Then
                get_cat_perm = 1
            Else
                If Mid(ycust_cat, 4, 1) = "1" Then
                    If Now.Date > xd3 Then
                        get_cat_perm = 1
                    Else
                        get_cat_perm = 0
                    End If
                Else
                    get_cat_perm = 1
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Decodes text made by encod_txt2: the first character gives the shift, the first four
    ''' characters and last three are dropped as the key and random padding, and the shift is
    ''' subtracted from what is left. Trimmed text of fewer than six characters makes Mid fail and
    ''' returns "error".
    ''' </summary>
    Public Function decod_txt(ByVal txt As String) As String
        Dim ch As Integer
        Dim txt_ As String
        Dim i As Integer
        ' Reading the key runs before the error handler is set, so empty text raises an exception
        ' to the caller instead of returning "error".
        ch = Asc(Mid(Trim(txt), 1, 1))
        On Error GoTo rer
        txt_ = Mid(Trim(txt), 4, (Len(Trim(txt))) - 3)
        txt_ = Mid(txt_, 1, Len(Trim(txt_)) - 3)
        For i = 2 To Len(Trim(txt_))
            decod_txt = decod_txt & Chr(Asc(Mid(txt_, i, 1)) - ch)
        Next
        Exit Function
rer:
        decod_txt = "error"


    End Function
    ''' <summary>
    ''' Scans sys_sec in id order for the row whose sys_3 equals yc, then recomputes a number from
    ''' that row's sys_4 date with the same formula chang_ uses and requires it to equal the row's
    ''' id. A mismatch or any runtime error, including running past the last row without a match,
    ''' logs and ends the whole program with End.
    ''' </summary>
    Public Function chk_cccc(ByVal yc As String) As Boolean
        Dim rtype, ryear, rsal, rlvenback As Integer
        Dim rPh, rph1, rph2 As Integer
        Dim rSt As String
        Dim rSp_date, rupdate As Date
        Dim rfound As Boolean
        Dim rcounter, xday, xmon, xval, xchk, xxmod As Integer
        On Error GoTo chko
        Dim rs
        rs = New ADODB.Recordset
        rs.Open("select * from basic ", db, 2, 3)
        ' A NULL lvenback becomes 0 before it is converted to a Date.
        rSt = IIf(IsDBNull(rs.Fields("lvenback").Value) = True, 0, rs.Fields("lvenback").Value)
        rs.Close()
        rupdate = rSt
        rs = New ADODB.Recordset
        rs.Open("select * from sys_sec order by id", db, 2, 3)
        rfound = False
        While rfound = False
            rcounter = rcounter + 1
            If (Trim(rs.Fields("sys_3").Value) = Trim(yc)) Then
                ' dcode_2 returns Object and is converted to Integer on assignment; a result of
                ' "error" cannot convert and sends control to chko.
                rPh1 = dcode_2((Trim(rs.Fields("sys_1").Value)))
                rPh2 = dcode_2((Trim(rs.Fields("sys_2").Value)))
                rSp_date = rs.Fields("sys_4").Value
                rcounter = rs.Fields("id").Value
                rfound = True


                Exit While

            End If
            rs.MoveNext()
        End While
        write_log("chk --- x3 ")
        rs.Close()
        xday = DateAndTime.Day(rSp_date.Date)
        xmon = Month(rSp_date.Date)
        ' Str's leading space is trimmed, and characters 3 and 4 of the four-digit year are its
        ' last two digits.
        xchk = Val(Mid(Trim(Str(Year(rSp_date.Date))), 3, 2))
        ' xxmod is the distance between the day and the two-digit year, or 5 when they are equal:
        ' day 10, month 4 and year digits 25 give 15, then xval = 10 * 4 + 15 = 55.
        If xday = xchk Then
            xxmod = 5
        ElseIf xday < xchk Then
            xxmod = xchk - xday
        Else
            xxmod = xday - xchk
        End If
        xval = xday * xmon + xxmod
        If rcounter = xval Then
            write_log("chk --- Ok ")
        Else
            write_log("chk --- err2 ")
            End
        End If
        Exit Function
chko:
        ' The error text is written through encod_txt, so the log holds it shifted rather than
        ' readable.
        write_log("chk --- err " & encod_txt(Err.Description))
        End
    End Function
    ''' <summary>
    ''' Reverses encod_txt: the first character's code is the shift, and it is subtracted from each
    ''' later character. The error handler is set first, so empty text returns "error".
    ''' </summary>
    Public Function dcode_2(ByVal txt As String)
        Dim ch As Integer
        Dim txt_ As String
        Dim i As Integer
        On Error GoTo rer2
        ch = Asc(Mid(txt, 1, 1))
        For i = 2 To Len(Trim(txt))
            dcode_2 = dcode_2 & Chr(Asc(Mid(txt, i, 1)) - ch)
        Next
        Exit Function
rer2:
        dcode_2 = "error"
    End Function
    ''' <summary>
    ''' Empties sys_sec and fills it with 1500 rows, ids 1 to 1500, of random data: sys_1 and sys_2
    ''' hold encoded random numbers from 1 to 1000, sys_3 ten random characters, and sys_4 today
    ''' plus 1 to 1000 days. It then finds the row whose id equals the date value from today, as
    ''' chk_cccc computes it, and sets that row's sys_4 to today.
    ''' </summary>
    Public Sub chang_()
        Dim rs, rs3 As ADODB.Recordset
        Dim sys_data, sys_d As Date
        Dim ij, xday, yxmon, xchk, xxmod, xval As Integer
        Dim yFormate, pFormate, ygo As String
        Dim xmo As Integer
        Dim yd_1, yd_2, yd_3 As String
        Dim xp, xy As Integer
        Dim xby As Date
        db.Execute("delete from sys_sec")
        rs = New ADODB.Recordset
        ' This turns off any error handler, so failures in the rest of the routine go to the
        ' caller.
        On Error GoTo 0
        rs.Open("select * from sys_sec ", db, 2, 3)
        For ij = 1 To 1500
            Randomize()
            xy = Int(Rnd() * (1000) + 1)
            yd_2 = encod_txt((Str(xy)))
            Randomize()
            xy = Int(Rnd() * (1000) + 1)
            yd_1 = encod_txt(Str(xy))
            ygo = ""
            For im = 1 To 10
                Randomize()
                ' Character codes from 56 to 121: Rnd times 66 plus 56, truncated.
                xmo = Int(Rnd() * (122 - 56) + 56)
                ygo = Chr(xmo) & ygo
            Next
            Randomize()
            xy = Int(Math.Abs((Int(Rnd() * 1000 + 1))))
            xby = Now.Date
            xby = DateAdd(DateInterval.Day, xy, xby)
            pFormate = Format(xby, "dd/MM/yyyy")
            yFormate = pFormate
            rs.AddNew()
            rs.Fields("sys_1").Value = yd_1
            rs.Fields("sys_2").Value = yd_2
            rs.Fields("sys_3").Value = ygo

            rs.Fields("sys_4").Value = yFormate
            rs.Fields("id").Value = ij
            rs.Update()
        Next
        write_log("cha --- do 1")
        sys_data = Now.Date
        xday = DateAndTime.Day(sys_data)
        yxmon = Month(sys_data)
        xchk = Val(Mid(Trim(Str(Year(sys_data))), 3, 2))
        If xday = xchk Then
            xxmod = 5
        ElseIf xday < xchk Then
            xxmod = xchk - xday
        Else
            xxmod = xday - xchk
        End If
        ' The largest xval is 31 * 12 + (99 - 31) = 440, so the 1500 rows always contain the
        ' target id.
        xval = xday * yxmon + xxmod
        write_log("cha --- do 2 = " & xval)
        rs3 = New ADODB.Recordset
        rs3.Open("select * from sys_sec order by id", db, 2, 3)
        ' Move counts from the first row of the id-ordered set, and ids run 1 to 1500 without
        ' gaps, so moving xval - 1 rows lands on id xval.
        rs3.Move(xval - 1)
        rs.Fields("sys_1").Value = encod_txt(Str(Yc_cOde))
        rs.Fields("sys_2").Value = encod_txt(Str(Ypc_cOde))
        rs.Fields("sys_3").Value = cD_cOde
        write_log("cha --- do 2 = " & Yc_cOde)
        write_log("cha --- do 2 = " & Ypc_cOde)
        yd_3 = Format(sys_data, "yyyy/MM/dd")
        ' Assigning the Date to a String formats it with the current culture.
        pFormate = sys_data
        write_log("cha --- do 2 = " & pFormate)
        rs3.Fields("sys_4").Value = pFormate
        rs3.Update()
        rs3.Close()
        write_log("cha --- do 3 ")

    End Sub
    ''' <summary>
    ''' Returns True when the Win32_OperatingSystem caption does not contain "Server". On a server
    ''' edition, an administrator account returns True; otherwise the account must pass a digit
    ''' check against xc_c and the flag check kept in xyyu, and everything else returns False. Each
    ''' decision is written to the log.
    ''' </summary>
    Function chk_windows() As Boolean
        Dim ch As Integer
        Dim osSystem As String
        Dim strComputer As Object
        Dim objWMI As Object
        Dim objProc As Object
        Dim colProc As Object
        strComputer = "."
        chk_windows = False
        objWMI = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & _
        strComputer & "\root\cimv2")
        colProc = objWMI.ExecQuery("Select * from Win32_OperatingSystem")
        For Each objProc In colProc
            osSystem = objProc.Caption &
            "  " & objProc.Version
        Next
        ' vbBinaryCompare makes the match case-sensitive.
        ch = InStr(1, osSystem, "Server", vbBinaryCompare)
        If ch = 0 Then

            chk_windows = True
            Exit Function
        End If
        ' xyyu turns False when xc_c has fewer than four characters, when its fourth character is
        ' 0, or when today is later than xdd4.
        Dim xyyu As Boolean = True
        If Len(xc_c) < 4 Then
            write_log("chkw --- 2 = " & osSystem)
            xyyu = False
        Else
            write_log("chkw --- 3 = " & osSystem)
            If Mid(xc_c, 4, 1) = 0 Then
                write_log("chkw --- 4 = ")
                xyyu = False
            Else
                If Now.Date > xdd4 Then
                    write_log("chkw --- 5 = " & xdd4)
                    write_log("chkw --- 5 = ")
                    xyyu = False
                End If
            End If
        End If
        Dim xi As String
        ' The name comes from the USERNAME environment variable and is compared in upper case.
        xi = Environ$("username")

        If UCase(xi) = UCase("administrator") Then
            write_log("chkw --- 6 = ")
            chk_windows = True
        ElseIf UCase(Left(xi, 7)) = UCase("Solrilio") Then

            write_log("chkw --- 66 = " & Val(Mid(xi, 8, 1)))
            write_log("chkw --- 66 = " & Val(Mid(xc_c, 4, 1)))

            ' The eighth character of the user name must be a nonzero digit no larger than the
            ' fourth character of xc_c, and xyyu must still be True.
            If (Val(Mid(xi, 8, 1)) <> 0) And Val(Mid(xi, 8, 1)) <= Val(Mid(xc_c, 4, 1)) Then
                If xyyu = True Then
                    write_log("chkw --- x2 ")
                    chk_windows = True
                Else
                    write_log("chkw --- x3 ")
                    chk_windows = False
                End If
            Else
                write_log("chkw --- x4 ")
                chk_windows = False
            End If

        Else
            write_log("chkw --- 9 = " & UCase(Left(xi, 7)))
            write_log("chkw --- 9 = ")
            chk_windows = False
        End If
        write_log("chkw --- 10 = " & chk_windows)

    End Function
    ''' <summary>
    ''' Returns the first IP address of the IP-enabled adapter whose MACAddress equals xmac,
    ''' searched through WMI. Dashes are turned into colons to match WMI's form, and the comparison
    ''' is exact, so hex letter case must also match. When several adapters match, the last one
    ''' wins; a blank xmac or no match returns Nothing.
    ''' </summary>
    Public Function get_pc_ip(ByVal xmac As String) As String

        Dim yip As String
        If Trim(xmac) <> "" Then

            xmac = Replace(xmac, "-", ":")


            Dim objWMIService = GetObject("winmgmts:\\.\root\cimv2")
            Dim colItems = objWMIService.ExecQuery _
            ("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = 'True'")

            For Each objItem In colItems
                write_log("get_pc_ip --- " & objItem.MACAddress)
                If (objItem.MACAddress) = Trim(xmac) Then
                    yip = objItem.IpAddress(0)
                    write_log("get_ip --- " & yip)
                    write_log("get_ip --- " & objItem.MACAddress)
                End If
            Next
            objWMIService = Nothing
            colItems = Nothing

            get_pc_ip = yip
        End If
    End Function

    ''' <summary>
    ''' Wraps the trimmed text in three random letters from F to K before it and three from F to H
    ''' after it, then shifts every character by a random key from 5 to 15 stored as the first
    ''' character. The output is seven characters longer than the trimmed text, and decod_txt
    ''' removes the key and padding.
    ''' </summary>
    Public Function encod_txt2(ByVal txt As String) As String
        Dim ch_fix, ch As Integer
        Dim chr_s, txt_, xmod As String
        Dim i, xx, xtot As Integer
        Randomize()
        ch = Math.Abs(Int(Rnd() * 11 + 5))
        Randomize()
        xx = Math.Abs(Int(Rnd() * 6 + 5))
        chr_s = Chr(xx + 65)
        Randomize()
        xx = Math.Abs(Int(Rnd() * 6 + 5))
        chr_s = chr_s & Chr(xx + 65)
        Randomize()
        xx = Math.Abs(Int(Rnd() * 6 + 5))
        chr_s = chr_s & Chr(xx + 65)

        Randomize()
        xx = Math.Abs(Int(Rnd() * 3 + 5))
        xmod = Chr(xx + 65)
        Randomize()
        xx = Math.Abs(Int(Rnd() * 3 + 5))
        xmod = xmod & Chr(xx + 65)
        Randomize()
        xx = Math.Abs(Int(Rnd() * 3 + 5))
        xmod = xmod & Chr(xx + 65)

        txt_ = chr_s & Trim(txt) & xmod
        encod_txt2 = Chr(ch)
        For i = 1 To Len(Trim(txt_))
            encod_txt2 = encod_txt2 & Chr(Asc(Mid(Trim(txt_), i, 1)) + ch)
        Next

    End Function


    ''' <summary>
    ''' Parameters are positional and are appended in the order of the ? marks.
    ''' </summary>
    Public Function CreateCommand(ByVal sql As String, ByVal ParamArray values() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        ' The command runs on the shared connection db, which must be open when the caller
        ' executes it.
        cmd.ActiveConnection = db
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = sql
        ' Values are appended in argument order, so CreateCommand("... where a = ? and b = ?",
        ' 5.0, 7) binds 5 as a number and the Integer 7 as the text "7".
        For Each v As Object In values
            ' Only Double values are bound as numbers; all others are bound as text.
            If TypeOf v Is Double Then
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, v))
            Else
                ' Nothing and DBNull are bound as an empty string, not as NULL.
                Dim s As String = If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
                ' The size is kept at least 1 so an empty string still gets a positive declared
                ' size.
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), s))
            End If
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' The shift (p_code) of the employee's that the time t1 falls in, its window widened by the
    ''' allowances; 0 when none. in_out, in_out2, absent, in_out3, the import and the review's
    ''' re-match match their punches by it.
    ''' </summary>
    Public Function get_pcode(ByVal xemp As Integer, ByVal t1 As Date) As Integer
        Dim rsx As New ADODB.Recordset
        Dim dy1, dy5 As Date
        Dim i2, i3, i, x As Integer
        Dim t4, t5 As Date

        ' xemp is an Integer, so only digits are joined into the SQL.
        rsx.Open("select * from period where emp_code = " & xemp, db)

        ' Both products are used as minute counts by DateAdd below.
        i2 = xcom_allow_b * 60
        i3 = xdep_allow_a * 60
        ' With no period row, x stays 0 and is written as tpcode. The left join in put_d then
        ' leaves the period name empty.
        If rsx.RecordCount = 0 Then
            x = 0
        Else
            For i = 1 To rsx.RecordCount
                ' Each row's own window.
                dy1 = rsx.Fields("p_from").Value
                dy5 = rsx.Fields("p_to").Value
                ' Moving both ends onto 1900-01-01 keeps only the time of day, so they compare with
                ' t5, which is built on the same base date.
                dy1 = New Date(1900, 1, 1, dy1.Hour, dy1.Minute, dy1.Second)
                dy5 = New Date(1900, 1, 1, dy5.Hour, dy5.Minute, dy5.Second)


                ' Widen the shift window by the allowances. For example, p_from 08:00 and p_to 16:00
                ' with i2 = 30 and i3 = 60 give 07:30 to 17:00.
                dy1 = DateAdd(DateInterval.Minute, -i2, dy1)
                dy5 = DateAdd(DateInterval.Minute, i3, dy5)

                ' t4 starts as the punch time and is reused below as the window's end.
                t4 = t1
                ' With p_from 22:00, p_to 06:00 and no allowances, a 02:00 punch is placed on
                ' 1900-01-02 at 02:00 and a 23:00 punch on 1900-01-01, and both fall between 22:00
                ' on the first day and 06:00 on the second.
                If dy5 < dy1 Then   'عند الانتقال من اليوم الي اليوم
                    ' A punch before the window's start hour lies after midnight, on the next day.
                    If t4.Hour < dy1.Hour Then
                        t5 = New Date(1900, 1, 2, t4.Hour, t4.Minute, t4.Second)
                    Else
                        t5 = New Date(1900, 1, 1, t4.Hour, t4.Minute, t4.Second)

                    End If

                Else  ' عند حدوث بصمات الحضور والانصراف في يوم واحد 
                    t5 = New Date(1900, 1, 1, t4.Hour, t4.Minute, t4.Second)

                End If

                ' For a window that crosses midnight, its end is moved to the second day so the
                ' start to end span is continuous.
                If dy5 < dy1 Then
                    t4 = New Date(1900, 1, 2, dy5.Hour, dy5.Minute, dy5.Second)
                Else
                    t4 = New Date(1900, 1, 1, dy5.Hour, dy5.Minute, dy5.Second)
                End If

                ' On the first pass where t5 lies inside the window (dy1 to t4), the current row's
                ' p_code is kept and the loop stops. Otherwise x ends as 0.
                If t5 >= dy1 And t5 <= t4 Then
                    ' The query has no ORDER BY, so when windows overlap, the row met first in the
                    ' returned order decides the p_code.
                    x = rsx.Fields("p_code").Value
                    Exit For
                Else
                    x = 0
                End If

                rsx.MoveNext()
            Next
        End If
        rsx.Close()
        Return x
    End Function
End Module

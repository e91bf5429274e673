' Imports punch records on a form: it fills the staging table exportdata from attendance devices
' through the zkemkeeper SDK object, or through read_xls, and then copies the staged punches in
' the chosen date range into checkinout. The data path is device log, then exportdata, then
' checkinout with a period code from get_pcode, followed by tmpcheck rows copied straight into
' checkinout. The method relies on shared module state: the db connection, the xip, xport, xinvar
' and xoutvar values set per device, and the CZKEM1 connection object. exportdata is emptied
' before staging, and checkinout in the range is only overwritten after the user confirms.
' comp_days and put_task run last, once every insert has finished.
Imports System.Data.SqlClient

Partial Public Class export
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SDK connection object reused for every device row: each pass connects, reads the whole log
    ''' and disconnects before moving to the next row.
    ''' </summary>
    Public CZKEM1 As zkemkeeper.CZKEM

    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents D2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents D1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents PB1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Changing ComboBox2 reruns put_prd before put_task, while changing D3 reruns only put_task.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        put_prd()
        put_task()
    End Sub

    Private Sub D3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        put_task()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim result As Boolean
        Dim year As Long
        Dim month As Long
        Dim day As Long
        Dim hour As Long
        Dim minute1 As Long
        Dim second1 As Long
        Dim verify As Long
        Dim inoutmode As Long
        Dim workcode1 As Long
        Dim userid1 As Long
        Dim n As Long
        Dim x As Integer
        Dim ttime As String
        Dim tinv As Long
        Dim tchecktype As String
        Dim tuserid As String
        Dim tverifycode As Long
        Dim ii As Long
        Dim rsr As New ADODB.Recordset
        Dim rsr1 As New ADODB.Recordset
        Dim rsrm As New ADODB.Recordset
        Dim rsrmax As New ADODB.Recordset
        ' The action buttons stay hidden for the whole import and are shown again on both normal
        ' exits: declining the re-import, or finishing the copy.
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Button5.Visible = False
        PB1.Visible = True
        PB1.Value = 0
        Me.Refresh()
        Dim rslog As New ADODB.Recordset
        Me.Refresh()

        Dim MACH As Integer
        Dim XLS As Integer
        Dim ST2 As String
        ' Only the first row of basic is read, and a null mach or xls flag counts as 0. An xls
        ' flag of 1 stages from read_xls, any other value polls the devices, and a mach flag of 1
        ' skips both sources.
        rsr.Open("select * from basic", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        MACH = IIf(IsDBNull(rsr.Fields("mach").Value), 0, rsr.Fields("mach").Value)
        XLS = IIf(IsDBNull(rsr.Fields("xls").Value), 0, rsr.Fields("xls").Value)
        rsr.Close()
        ' Staging is emptied on every run, so exportdata holds only punches read during this
        ' click.
        db.Execute("delete from exportdata")

        If MACH = 1 Then
        Else
            If XLS = 1 Then
                read_xls()
            Else
                rsr1.Open("SELECT * FROM DevicesP", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If rsr1.RecordCount = 0 Then
                End If
                Dim tt As Boolean
                tt = False
                Do While rsr1.EOF = False
                    write_log("11  ")
                    ii = 0
                    PB1.Value = 0
                    ' The address text is built from i_p4 first down to i_p1, joined with dots,
                    ' and a null octet becomes 0.
                    xip = IIf(IsDBNull(rsr1.Fields("i_p4").Value), 0, rsr1.Fields("i_p4").Value) & "." & IIf(IsDBNull(rsr1.Fields("i_p3").Value), 0, rsr1.Fields("i_p3").Value) & "." & IIf(IsDBNull(rsr1.Fields("i_p2").Value), 0, rsr1.Fields("i_p2").Value) & "." & IIf(IsDBNull(rsr1.Fields("i_p1").Value), 0, rsr1.Fields("i_p1").Value)
                    xport = IIf(IsDBNull(rsr1.Fields("xport").Value), 0, rsr1.Fields("xport").Value)
                    ' A device with no configured in or out code falls back to "I" and "O".
                    xinvar = IIf(IsDBNull(rsr1.Fields("chkinvar").Value), "I", rsr1.Fields("chkinvar").Value)
                    xoutvar = IIf(IsDBNull(rsr1.Fields("chkoutvar").Value), "O", rsr1.Fields("chkoutvar").Value)

                    ' A null or 0 dvtype uses the string-time log call with a numeric user id. Any
                    ' other value uses SSR_GetGeneralLogData, which returns a string user id and
                    ' separate date and time parts.
                    If IIf(IsDBNull(rsr1.Fields("dvtype").Value), 0, rsr1.Fields("dvtype").Value) = 0 Then
                        Label12.Text = "جاري الإتصال بالجهاز  " & xip
                        Me.Refresh()
                        ' The record count n is queried even when the connection fails, and it
                        ' only sets the progress bar maximum.
                        result = CZKEM1.Connect_Net(xip, CLng(xport))
                        Me.CZKEM1.GetDeviceStatus(1, 6, n) '( (1)= call back , 2= enroll , 6 =records count )
                        Me.Refresh()
                        If result = True Then
                            write_log("33  ")
                            write_log("تم الاتصال بالجهاز  " & xip)
                            Label2.Text = "تم الاتصال بالجهاز  " & xip
                            Me.Refresh()
                            ' ReadGeneralLogData loads the device log, and the While loop then
                            ' pulls one record per call until the call returns False.
                            If CZKEM1.ReadGeneralLogData(1) Then
                                rslog.Open("select * from exportdata ", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                                Label12.Text = "جاري تنزيل البيانات من  " & xip
                                Me.Refresh()
                                While CZKEM1.GetGeneralLogDataStr(1, userid1, verify, inoutmode, ttime)

                                    ' ii counts rows for this device and is reset per device. x
                                    ' keeps running across devices and triggers a repaint when it
                                    ' reaches 100; it is then set back to 1, so later repaints
                                    ' come every 99 rows.
                                    ii = ii + 1
                                    x = x + 1
                                    PB1.Maximum = n
                                    ' A progress value above Maximum, when the device reports
                                    ' fewer records than are read, is ignored.
                                    On Error Resume Next
                                    PB1.Value = ii
                                    On Error GoTo 0
                                    If x = 100 Then
                                        Me.Refresh()
                                        x = 1
                                    End If
                                    rslog.AddNew()
                                    ' Every device punch is staged with sensorid 1, whichever
                                    ' device it came from.
                                    rslog.Fields("sensorid").Value = 1
                                    rslog.Fields("USERID").Value = userid1
                                    rslog.Fields("VERIFYCODE").Value = verify
                                    ' An in/out mode other than 0 or 1 keeps the check type of the
                                    ' previous punch.
                                    If inoutmode = 0 Then
                                        tchecktype = xinvar
                                    End If
                                    If inoutmode = 1 Then
                                        tchecktype = xoutvar
                                    End If
                                    rslog.Fields("CHECKTYPE").Value = tchecktype
                                    rslog.Fields("CHECKTIME").Value = ttime
                                    If ttime > #1/1/2019# Then
                                    End If
                                    ' Update commits each staged row inside the loop, so rows from
                                    ' devices read earlier stay in exportdata even if a later
                                    ' device fails.
                                    rslog.Update()
                                End While
                                write_log("44  ")
                                write_log("تم الاتنويل  ")
                                rslog.Close()
                            End If
                            tt = True
                            write_log("55  ")
                        Else
                            Me.Refresh()
                            ' After this message the loop still disconnects and moves on to the
                            ' next device row. A failed connection in the other dvtype branch
                            ' shows no message.
                            MsgBox("لا يمكن الاتصال بالجهاز " & xip & " لم يتم الاستيراد تم الإلغاء لجميع الاجهزة")
                        End If
                    Else

                        Label12.Text = "جاري الإتصال بالجهاز  " & xip
                        Me.Refresh()
                        If CZKEM1.Connect_Net(xip, CLng(xport)) Then
                            result = True
                        Else
                            result = False
                        End If
                        Me.CZKEM1.GetDeviceStatus(1, 6, n) '( (1)= call back , 2= enroll , 6 =records count )
                        Me.Refresh()
                        If result = True Then
                            write_log("66  ")

                            Label2.Text = "تم الاتصال بالجهاز  " & xip
                            write_log("تم الاتصال بالجهاز  " & xip)
                            Me.Refresh()
                            If CZKEM1.ReadGeneralLogData(1) Then
                                rslog.Open("select * from exportdata ", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                                Label12.Text = "جاري تنزيل البيانات من  " & xip
                                Me.Refresh()

                                While CZKEM1.SSR_GetGeneralLogData(1, tuserid, tverifycode, tinv, year, month, day, hour, minute1, second1, workcode1)

                                    ii = ii + 1
                                    x = x + 1
                                    ' Here the maximum is raised to the rows read so far. For
                                    ' example, n = 50 and ii = 51 gives a maximum of 51, so the
                                    ' value assignment never goes past it.
                                    PB1.Maximum = Math.Max(n, ii)
                                    PB1.Value = ii
                                    If x = 100 Then
                                        Me.Refresh()
                                        x = 1
                                    End If


                                    rslog.AddNew()
                                    rslog.Fields("sensorid").Value = 1
                                    rslog.Fields("USERID").Value = tuserid
                                    rslog.Fields("VERIFYCODE").Value = tverifycode
                                    If tinv = 0 Then
                                        tchecktype = xinvar
                                    End If
                                    If tinv = 1 Then
                                        tchecktype = xoutvar
                                    End If
                                    rslog.Fields("CHECKTYPE").Value = tchecktype

                                    ' CHECKTIME is stored as text without zero padding. For
                                    ' example, month 3, day 7, hour 8, minute 5 and second 0 give
                                    ' ".../3/7 8:5:0", and the provider converts this into the
                                    ' date field.
                                    rslog.Fields("CHECKTIME").Value = year & "/" & month & "/" & day & " " & hour & ":" & minute1 & ":" & second1
                                    rslog.Update()


                                End While
                                rslog.Close()
                            End If
                            write_log("77  ")
                            write_log("تم التنزيل  ")
                            tt = True
                        Else
                            Me.Refresh()

                        End If
                    End If
                    ' Disconnect runs for every device row, whether or not Connect_Net succeeded.
                    CZKEM1.Disconnect()
                    write_log("88  ")
                    write_log("99  ")
                    rsr1.MoveNext()
                Loop
                rsr1.Close()
                If tt = False Then
                End If
                ' tt is set by any successful connection but does not change what happens next.
                write_log("10  ")
            End If
        End If


        ' ST2 is appended to every later query on the range. Val turns a non-numeric selected
        ' value into 0, which gives the filter " and userid = 0".
        If RadioButton2.Checked = True Then
            ST2 = " and userid = " & Val(ComboBox1.SelectedValue)
        Else
            ST2 = ""
        End If

        write_log("export === 3")
        ' Each date is turned into text by concatenation and bounded by 00:00:00 on D1 and
        ' 23:59:59 on D2, so both end days are fully included.
        rsrmax.Open("select * from checkinout where CHECKTIME >='" & D1.Value.Date & " 00:00:00' and CHECKTIME <='" & D2.Value.Date & " 23:59:59'" & ST2, db, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
        Dim ans As Integer
        If rsrmax.RecordCount > 0 Then
            ans = MsgBox("تم استيراد بيانات خلال هذه الفترة من قبل .. هل تريد اعادة الاستيراد؟", vbYesNo + vbCritical, xapp)
            ' On No, the method returns with the staged punches left in exportdata.
            If ans = vbYes Then
                ' Yes deletes the same range and the same employee filter, so re-imported punches
                ' do not duplicate existing checkinout rows.
                db.Execute("delete from checkinout where  CHECKTIME >='" & D1.Value.Date & " 00:00:00 ' and CHECKTIME <='" & D2.Value.Date & " 23:59:59'" & ST2)
            Else
                rsrmax.Close()
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                PB1.Visible = False
                Exit Sub
            End If

        End If
        rsrmax.Close()
        write_log("export === 4")
        Label12.Text = "جاري معالجه البيانات"
        Me.Refresh()
        write_log("export === 5")
        ' Only staged rows inside the range and the employee filter are moved, ordered by check
        ' time so checkinout rows are added oldest first.
        rsr.Open("select * from exportdata where CHECKTIME >='" & D1.Value.Date & " 00:00:00'  and CHECKTIME <='" & D2.Value.Date & " 23:59:59' " & ST2 & " Order By checktime", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        rsrm.Open("select USERID,CHECKTIME,CHECKTYPE,sensorid,p_code from checkinout", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        write_log("export === 6")
        Dim p_code As Integer
        Dim irow As Long
        ' An empty recordset makes this loop run zero times. ADO saves a pending new row when
        ' AddNew is called again, so only the last row needs the explicit Update below.
        For irow = 1 To rsr.RecordCount
            ' Each punch gets the shift whose window, widened by the allowances, holds it; 0 when
            ' none.
            p_code = get_pcode(rsr.Fields("USERID").Value, rsr.Fields("CHECKTIME").Value)
            rsrm.AddNew()
            rsrm.Fields("USERID").Value = rsr.Fields("USERID").Value
            rsrm.Fields("CHECKTIME").Value = rsr.Fields("CHECKTIME").Value
            rsrm.Fields("CHECKTYPE").Value = rsr.Fields("CHECKTYPE").Value
            rsrm.Fields("sensorid").Value = rsr.Fields("sensorid").Value
            rsrm.Fields("p_code").Value = p_code
            rsr.MoveNext()
        Next
        ' After the For loop, irow is RecordCount + 1. For example, 3 rows leave irow at 4, so
        ' Update runs only when at least one row was added.
        If irow > 1 Then
            rsrm.Update()
        End If
        rsrm.Close()

        rsr.Close()
        Dim rstemp, rsr_inout As New ADODB.Recordset

        ' tmpcheck rows of the range and employee imported are copied with sensorid 1 and keep
        ' their own tpcode, with no period matching.
        rstemp.Open("select * from tmpcheck where tchecktime >='" & D1.Value.Date & " 00:00:00' and tchecktime <='" & D2.Value.Date & " 23:59:59'" & Replace(ST2, "userid", "tuserid"), db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        rsr_inout.Open("select USERID,CHECKTIME,CHECKTYPE,sensorid,p_code from checkinout", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        For irow = 1 To rstemp.RecordCount
            rsr_inout.AddNew()
            rsr_inout.Fields("USERID").Value = rstemp.Fields("tuserid").Value
            rsr_inout.Fields("CHECKTIME").Value = rstemp.Fields("tchecktime").Value
            rsr_inout.Fields("CHECKTYPE").Value = rstemp.Fields("tchecktype").Value
            rsr_inout.Fields("sensorid").Value = 1
            rsr_inout.Fields("p_code").Value = rstemp.Fields("tpcode").Value
            rstemp.MoveNext()
        Next
        ' As above, irow > 1 means at least one tmpcheck row was added and its last AddNew still
        ' needs committing.
        If irow > 1 Then
            rsr_inout.Update()
        End If
        rstemp.Close()
        rsr_inout.Close()

        PB1.Value = PB1.Maximum
        Me.Refresh()
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True
        Button5.Visible = True
        PB1.Visible = False
        PB1.Value = 0
        Label12.Text = "تم الاستيراد البيانات "
        Label12.Visible = False
        Me.Refresh()
        ' comp_days and put_task run only after both copies into checkinout have closed, and
        ' comp_days receives the same D1 to D2 dates used for the import.
        comp_days(D1.Value.Date, D2.Value.Date)
        put_task()


    End Sub

End Class

' Manual editing of attendance punches in the CHECKINOUT table, through ADODB recordsets on the
' shared connection db, for the employee chosen in ComboBox2 at date d5 and time d6. Adding and
' editing follow the same steps. The punch type comes from RadioButton3–7. The time is tested
' against the employee's rows in period, and the p_code of the first period whose widened window
' holds it is used. Bulk handlers act on grid DG1 rows: cell 14 holds each record's CHECKTIME, and
' tick columns 7 and 10 mark rows for deletion, period filling or calculation-period assignment.
' Handlers call put_task after their writes.
Imports ADODB
Partial Public Class export
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the date part of d7 is used by Button6_Click, so the records it looks for and writes
    ''' sit at midnight of that day.
    ''' </summary>
    Friend WithEvents d7 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Supplies the period code that Button8_Click writes into p_code; empty text stops that
    ''' handler before anything is written.
    ''' </summary>
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Supplies the calculation period id that Button9_Click stores in calc_p_id; its trimmed text
    ''' must not be empty.
    ''' </summary>
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Adds one punch for the ComboBox2 employee with a check type and the matching period code,
    ''' after refusing a date and time already on record for that employee.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rsr As ADODB.Recordset
        Dim rsp As ADODB.Recordset
        Dim v_from As Date
        Dim v_to As Date
        Dim v_check As String = ""
        Dim p_code As Integer
        Dim d3 As DateTime
        Dim com As Integer
        Dim dep As Integer
        Dim ddd As DateTime
        Dim ii As Integer
        Dim ddd1 As DateTime
        Dim ddd2 As DateTime
        Dim ddd3 As DateTime
        Dim ddd5 As DateTime
        Dim xc As DateTime
        Dim xrp As Integer
        Dim dd1 As DateTime
        Dim d4 As DateTime
        Dim dd2 As DateTime

        ' The buttons are tested in order and the first checked one sets the type; if none of
        ' RadioButton3–7 is checked, v_check stays empty and is stored as such.
        If RadioButton3.Checked = True Then
            v_check = xinvar
        Else
            If RadioButton4.Checked = True Then
                v_check = xoutvar
            Else
                If RadioButton5.Checked = True Then
                    v_check = "A" 'غياب
                Else
                    If RadioButton6.Checked = True Then
                        v_check = "B" 'إجازة
                    Else
                        If RadioButton7.Checked = True Then
                            v_check = "X" 'غير محدد
                        End If
                    End If
                End If
            End If
        End If

        p_code = 0
        rsp = New ADODB.Recordset
        ' Every period row of the employee is scanned; with none, or with no window holding the
        ' time, the record gets p_code 0.
        rsp.Open("select * from period where emp_code = " & Val(ComboBox2.SelectedValue), db)
        If rsp.RecordCount <> 0 Then
            ' Times are pinned to 1900-01-01 (ddd) and the day after (xc) so that only the time of
            ' day counts; copying just hour, minute and second drops the date parts of p_from,
            ' p_to and d6.
            ddd = New DateTime(1900, 1, 1)
            ' The allowances are multiplied by 60 and applied with DateInterval.Minute, so they
            ' are in hours: xcom_allow_b moves the start earlier and xdep_allow_a moves the end
            ' later.
            com = xcom_allow_b * 60
            dep = xdep_allow_a * 60
            For ii = 1 To rsp.RecordCount
                v_from = rsp.Fields("p_from").Value
                v_to = rsp.Fields("p_to").Value
                xc = DateAdd(DateInterval.Day, 1, ddd)

                ddd1 = New DateTime(xc.Year, xc.Month, xc.Day, d6.Value.Hour, d6.Value.Minute, d6.Value.Second)
                dd1 = DateAdd(DateInterval.Minute, -com, v_from)
                ddd2 = New DateTime(xc.Year, xc.Month, xc.Day, dd1.Hour, dd1.Minute, dd1.Second)
                ddd5 = New DateTime(ddd.Year, ddd.Month, ddd.Day, dd1.Hour, dd1.Minute, dd1.Second)
                ddd3 = New DateTime(ddd.Year, ddd.Month, ddd.Day, d6.Value.Hour, d6.Value.Minute, d6.Value.Second)
                dd1 = DateAdd(DateInterval.Minute, dep, v_to)
                ' An end earlier than the start marks a period that crosses midnight, so its
                ' widened end is put on the second day.
                If v_to < v_from Then
                    d4 = New DateTime(xc.Year, xc.Month, xc.Day, dd1.Hour, dd1.Minute, dd1.Second)
                Else
                    d4 = New DateTime(ddd.Year, ddd.Month, ddd.Day, dd1.Hour, dd1.Minute, dd1.Second)
                End If
                ' Example: for period 08:00–16:00 with both allowances at 1, the window is
                ' 07:00–17:00, and a 10:00 check matches. For 22:00–06:00 the window is 21:00 to
                ' 07:00 next day, and a 23:00 check matches. A check after midnight, up to the end
                ' on the next day, is tested against the start on the first day.
                If ddd1 >= IIf(v_to < v_from, IIf(ddd1 > d4, ddd2, ddd5), ddd2) And ddd3 <= d4 Then
                    ' The first period whose window holds the time wins, and later period rows are
                    ' not read.
                    p_code = rsp.Fields("p_code").Value
                    Exit For
                Else
                    p_code = 0
                End If
                rsp.MoveNext()
            Next
        Else
            p_code = 0
        End If
        rsp.Close()
        rsr = New ADODB.Recordset
        ' The duplicate test combines d5's date with d6's full time, including seconds, and puts
        ' the date into the SQL as text.
        d3 = New DateTime(d5.Value.Year, d5.Value.Month, d5.Value.Day, d6.Value.Hour, d6.Value.Minute, d6.Value.Second)
        rsr.Open("select * from CHECKINOUT where CHECKTIME = '" & d3 & "'  and userid = " & Val(ComboBox2.SelectedValue), db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If rsr.RecordCount > 0 Then
            MsgBox("هذا التوقيت مسجل من قبل", MsgBoxStyle.Critical, xapp)
            rsr.Close()
            Exit Sub
        End If
        rsr.Close()
        ' The recordset is reopened on the whole table with a dynamic, optimistic cursor so that
        ' AddNew can append a row.
        rsr.Open("select * from CHECKINOUT ", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' For absence, leave or unspecified, the stored time of day is the current clock time and
        ' not d6, while the period match above still used d6.
        If RadioButton5.Checked = True Or RadioButton6.Checked = True Or RadioButton7.Checked = True Then
            d3 = New DateTime(d5.Value.Year, d5.Value.Month, d5.Value.Day, Now.Hour, Now.Minute, Now.Second)
        Else
            d3 = New DateTime(d5.Value.Year, d5.Value.Month, d5.Value.Day, d6.Value.Hour, d6.Value.Minute, d6.Value.Second)
        End If
        rsr.AddNew()
        rsr.Fields("USERID").Value = Val(ComboBox2.SelectedValue)
        rsr.Fields("CHECKTIME").Value = d3
        rsr.Fields("CHECKTYPE").Value = v_check
        rsr.Fields("p_code").Value = p_code
        rsr.Update()
        rsr.Close()
        ' Reached only after a row is written, because the duplicate path returns first.
        put_task()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the d6 time as decimal hours; 08:30 gives 8.5.
        MsgBox(d6.Value.Hour + (d6.Value.Minute / 60))
    End Sub

    ''' <summary>
    ''' Rewrites the CHECKINOUT record behind the selected DG1 row with the form's values: the
    ''' employee, the type, the period code and, for in and out types only, the time.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rsr As ADODB.Recordset
        Dim rsp As ADODB.Recordset
        Dim v_from As Date
        Dim v_to As Date
        Dim v_check As String = ""
        Dim p_code As Integer
        Dim d3 As DateTime
        Dim com As Integer
        Dim dep As Integer
        Dim ddd As DateTime
        Dim i As Integer
        Dim ddd1 As DateTime
        Dim ddd2 As DateTime
        Dim ddd3 As DateTime
        Dim ddd4 As DateTime
        Dim ddd5 As DateTime
        Dim xc As DateTime
        Dim dd1 As DateTime


        If RadioButton3.Checked = True Then
            v_check = xinvar
        Else
            If RadioButton4.Checked = True Then
                v_check = xoutvar
            Else
                If RadioButton5.Checked = True Then
                    v_check = "A" 'غياب
                Else
                    If RadioButton6.Checked = True Then
                        v_check = "B" 'إجازة
                    Else
                        If RadioButton7.Checked = True Then
                            v_check = "X" 'غير محدد
                        End If
                    End If
                End If
            End If
        End If

        p_code = 0
        rsp = New ADODB.Recordset
        rsp.Open("select * from period where emp_code = " & Val(ComboBox2.SelectedValue), db)

        ' Same window test as Button3_Click, but seconds are set to zero everywhere, so a 07:00:30
        ' check against a window starting at 07:00 compares as 07:00. MoveNext runs only on a
        ' miss, and with no periods the loop is skipped and p_code stays 0.
        For i = 1 To rsp.RecordCount
            ddd = New DateTime(1900, 1, 1)
            If rsp.RecordCount <> 0 Then

                v_from = rsp.Fields("p_from").Value
                v_to = rsp.Fields("p_to").Value
                com = xcom_allow_b * 60
                dep = xdep_allow_a * 60
                xc = DateAdd(DateInterval.Day, 1, ddd)

                ddd1 = New DateTime(xc.Year, xc.Month, xc.Day, d6.Value.Hour, d6.Value.Minute, 0)
                dd1 = DateAdd(DateInterval.Minute, -com, v_from)
                ddd2 = New DateTime(xc.Year, xc.Month, xc.Day, dd1.Hour, dd1.Minute, 0)
                ddd5 = New DateTime(ddd.Year, ddd.Month, ddd.Day, dd1.Hour, dd1.Minute, 0)
                ddd3 = New DateTime(ddd.Year, ddd.Month, ddd.Day, d6.Value.Hour, d6.Value.Minute, 0)
                dd1 = DateAdd(DateInterval.Minute, dep, v_to)
                If v_to < v_from Then
                    ddd4 = New DateTime(xc.Year, xc.Month, xc.Day, dd1.Hour, dd1.Minute, 0)
                Else
                    ddd4 = New DateTime(ddd.Year, ddd.Month, ddd.Day, dd1.Hour, dd1.Minute, 0)
                End If
                If ddd1 >= IIf(v_to < v_from, IIf(ddd1 > ddd4, ddd2, ddd5), ddd2) And ddd3 <= ddd4 Then
                    p_code = rsp.Fields("p_code").Value
                    Exit For
                Else
                    p_code = 0
                    rsp.MoveNext()
                End If
            Else
                p_code = 0
            End If
        Next
        rsp.Close()
        rsr = New ADODB.Recordset
        ' The record is found by the user id in cell 0 and the time in cell 14 of the row holding
        ' the first selected cell, not by ComboBox2, so an edit can move the punch to another
        ' employee.
        rsr.Open(CreateCommand("select * from CHECKINOUT where userid = ? and CHECKTIME = ? ", CDbl(DG1.Rows(DG1.SelectedCells(0).RowIndex).Cells(0).Value), DG1.Rows(DG1.SelectedCells(0).RowIndex).Cells(14).Value), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rsr.RecordCount > 0 Then
            ' The employee check runs only after a match; with no matching record nothing is
            ' written and put_task still runs.
            If ComboBox2.Text = "" Then
                MsgBox("حدد العامل أولاً", MsgBoxStyle.Critical, xapp)
                rsr.Close()
                Exit Sub
            End If
            rsr.Fields("USERID").Value = Val(ComboBox2.SelectedValue)
            ' For types A, B and X the empty branch keeps the stored CHECKTIME; only in and out
            ' punches take the new d5 date and d6 time.
            If RadioButton5.Checked = True Or RadioButton6.Checked = True Or RadioButton7.Checked = True Then
            Else
                rsr.Fields("CHECKTIME").Value = New DateTime(d5.Value.Year, d5.Value.Month, d5.Value.Day, d6.Value.Hour, d6.Value.Minute, d6.Value.Second)
            End If
            rsr.Fields("CHECKTYPE").Value = v_check
            rsr.Fields("p_code").Value = p_code
            rsr.Update()
            rsr.Close()
        End If
        ' State 1 means open, which is the case only on the no-match path, where the recordset has
        ' not been closed yet.
        If rsr.State = 1 Then rsr.Close()

        put_task()
    End Sub
    ''' <summary>
    ''' After a confirmation that defaults to No, deletes each record whose time matches cell 14 of
    ''' a DG1 row with cell 7 ticked; the user id comes from ComboBox2, not from the grid, and
    ''' put_task runs whatever the answer.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim a, i As Integer

        a = MsgBox("هل تريد إلغاء الأيام المحددة ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2)
        If a = MsgBoxResult.Yes Then
            For i = 0 To DG1.Rows.Count - 1
                If DG1.Rows(i).Cells(7).Value = True Then
                    CreateCommand("delete from CHECKINOUT where CHECKTIME = ? and userid = ?", DG1.Rows(i).Cells(14).Value, Val(ComboBox2.SelectedValue)).Execute()
                End If
            Next
        End If
        put_task()
    End Sub
    ''' <summary>
    ''' Marks the d7 day with type 'A' for every employee in emp_data: an employee with no non-'O'
    ''' record at that midnight gets a new row, a matching 'R' record becomes 'A', and other types
    ''' are left as they are.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim a, i As Integer
        Dim rs As New ADODB.Recordset
        Dim rs1 As New ADODB.Recordset
        Dim d1 As Date

        a = MsgBox("هل تريد عمل اليوم أجازة لجميع العاملين ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2)
        If a = MsgBoxResult.Yes Then
            rs1.Open("select * from emp_data", db)
            Do While Not rs1.EOF
                ' The time compared is d7 at midnight, so a punch at any other hour that day does
                ' not count as existing.
                rs.Open("select * from checkinout where userid = " & rs1.Fields("em_code").Value & " and  CHECKTIME ='" & d7.Value.Date & "' and checktype <> 'O'", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If rs.RecordCount = 0 Then
                    ' The inserted row sets only USERID, CHECKTIME and CHECKTYPE, so it carries no
                    ' p_code.
                    db.Execute("INSERT INTO CHECKINOUT (USERID, CHECKTIME, CHECKTYPE) VALUES (" & rs1.Fields("em_code").Value & ",'" & d7.Value.Date & "','A')")
                Else
                    ' Only the first matching record is checked when several share that time.
                    If rs.Fields("CHECKTYPE").Value = "R" Then
                        rs.Fields("CHECKTYPE").Value = "A"
                        rs.Update()
                    End If
                End If
                rs.Close()
                rs1.MoveNext()
            Loop
            rs1.Close()
        End If
        put_task()
    End Sub
    ''' <summary>
    ''' Sets p_code to the ComboBox3 period on each record behind a DG1 row with cell 7 ticked,
    ''' matched by the time in cell 14 and the ComboBox2 employee.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim a, i As Integer
        Dim rs As New ADODB.Recordset
        If ComboBox3.Text = "" Then
            MsgBox("أختار الفترة أولاً", MsgBoxStyle.Critical, xapp)
            Exit Sub
        End If
        a = MsgBox("هل تريد استكمال الفترات بالفترة المحددة ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2)
        If a = MsgBoxResult.Yes Then
            For i = 0 To DG1.Rows.Count - 1
                If DG1.Rows(i).Cells(7).Value = True Then
                    ' The same recordset object is opened and closed once for each ticked row, so
                    ' each Open needs the Close below.
                    rs.Open(CreateCommand("select * from CHECKINOUT where CHECKTIME = ? and userid = ?", DG1.Rows(i).Cells(14).Value, Val(ComboBox2.SelectedValue)), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                    rs.Fields("p_code").Value = ComboBox3.SelectedValue
                    rs.Update()
                    rs.Close()
                End If
            Next
        End If
        put_task()
    End Sub
    ''' <summary>
    ''' Links the ComboBox2 employee's days to the calculation period chosen in ComboBox4. Two
    ''' validation passes run first, and either one can stop the save.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i, a As Integer
        Dim xcount As Integer = 0
        Dim x456 As Integer
        Dim xh As Integer
        Dim xx As Integer
        Dim xxdate As DateTime
        Dim xcalc_id As Integer
        For i = 0 To DG1.Rows.Count - 1
            ' Among ticked rows whose cell 13 is not 10 (empty counts as 0), the first in grid
            ' order must not have cell 11 equal to 1: a 1 on that first row stops the save, while
            ' a 1 on a later row passes.
            If DG1.Rows(i).Cells(10).Value = True Then
                If IIf(IsDBNull(DG1.Rows(i).Cells(13).Value), 0, DG1.Rows(i).Cells(13).Value) <> 10 Then
                    If xcount = 0 And DG1.Rows(i).Cells(11).Value = 1 Then
                        MsgBox("تأكد من حضور اول يوم", MsgBoxStyle.OkOnly, xapp)
                        Exit Sub
                    End If
                    xcount = xcount + 1
                    If DG1.Rows(i).Cells(11).Value <> 2 Then
                        xh = DG1.Rows(i).Cells(11).Value
                    End If
                End If
            End If
        Next
        For i = 0 To DG1.Rows.Count - 1
            If DG1.Rows(i).Cells(10).Value = True Then
                ' A checked day with no status, or an unspecified one, blocks saving unless its
                ' code is 0 or 1.
                If IIf(IsDBNull(DG1.Rows(i).Cells(5).Value), "", DG1.Rows(i).Cells(5).Value) = "" Or IIf(IsDBNull(DG1.Rows(i).Cells(5).Value), "", DG1.Rows(i).Cells(5).Value) = "غير محدد" Then
                    If DG1.Rows(i).Cells(11).Value <> 0 And DG1.Rows(i).Cells(11).Value <> 1 Then
                        MsgBox("برجاء استكمال الفترات و الايام الغير محددة", MsgBoxStyle.OkOnly, xapp)
                        Exit Sub
                    End If
                End If
            End If
        Next


        xcalc_id = a
        If Trim(ComboBox4.Text) = "" Then
            MsgBox("أختار فترة الحساب أولاً", MsgBoxStyle.Critical, xapp)
            Exit Sub
        End If

        a = MsgBox("هل تريد حفظ فترة الحساب للعامل ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2)
        If a = MsgBoxResult.Yes Then
            ' Before the new assignment, this user's records linked to the chosen period are released.
            db.Execute("Update CHECKINOUT set calc_p_id = null where calc_p_id = " & Val(ComboBox4.SelectedValue) & " and userid = " & Val(ComboBox2.SelectedValue))

            ' Every grid row is written: ticked rows get the period id and their cell 11 value as
            ' note, and unticked rows lose calc_p_id whatever period they held, not only the one
            ' being saved.
            For i = 0 To DG1.Rows.Count - 1
                ' The time is passed to the query in its string form.
                xxdate = DG1.Rows(i).Cells(14).Value
                If DG1.Rows(i).Cells(10).Value = True Then
                    CreateCommand("Update CHECKINOUT set calc_p_id = " & Val(ComboBox4.SelectedValue) & ",note=?  where CHECKTIME = ? and userid = ?", DG1.Rows(i).Cells(11).Value, CStr(xxdate), Val(ComboBox2.SelectedValue)).Execute()
                Else
                    CreateCommand("Update CHECKINOUT set calc_p_id = null where CHECKTIME = ? and userid = ?", CStr(xxdate), Val(ComboBox2.SelectedValue)).Execute()

                End If
            Next

            ' Runs only when the save is confirmed.
            put_task()
        End If
    End Sub
    ''' <summary>
    ''' Opens prd_add modally, so this form waits until that dialog closes.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        prd_add.ShowDialog()

    End Sub


End Class

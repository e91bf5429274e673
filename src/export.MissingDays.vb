' Fills gaps in the CHECKINOUT attendance table for a date range and lets the user review or
' delete single attendance entries. comp_days walks each chosen employee and each day from xd1 to
' xd2. Employees whose Hour value is zero or null are handled per shift from the period table:
' missing days get a row stamped at the shift start. Other employees only get rows on their
' vacation weekdays. A second pass over the same days adds an "R" row wherever a zero-Hour
' employee still has nothing. DG1_RowEnter copies the selected grid row into the date pickers and
' radio buttons, and Button2_Click deletes one stamped entry.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class export
    Inherits System.Windows.Forms.Form

    Friend WithEvents DG1 As System.Windows.Forms.DataGridView
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents d5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents d6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Up to three weekday numbers (1 to 7, as Weekday returns) that mark an employee's days off;
    ''' reloaded for each employee in comp_days, with null read as 0, which matches no weekday.
    ''' </summary>
    Private xvac As Integer
    Private xvac2 As Integer
    Private xvac3 As Integer
    ''' <summary>
    ''' When True, DG1_RowEnter leaves the editing controls unchanged, so rows entered while this
    ''' flag is set do not overwrite them.
    ''' </summary>
    Private xp_tsk As Boolean

    ''' <summary>
    ''' Adds the rows to CHECKINOUT directly through the shared connection db; nothing is returned.
    ''' Calling it twice over the same range adds no duplicates for zero-Hour employees with shifts,
    ''' because each insert first checks that the day has no rows.
    ''' </summary>
    Sub comp_days(ByVal xd1 As Date, ByVal xd2 As Date)
        Dim xp_from As Date
        Dim subtask As Date
        Dim rs As New ADODB.Recordset
        Dim rs1 As New ADODB.Recordset


        Dim rs3 As New ADODB.Recordset
        Dim em_code As String
        Dim p_from As String
        Dim xflag As Integer
        Dim rscheck As ADODB.Recordset
        Dim rs4, rs5 As ADODB.Recordset

        Dim xwday As Integer
        Dim xxdate As Date
        Dim xday1, xday2 As String
        Dim xday As Integer
        Dim xtext As Date
        Dim CT, xc, xt1, xTT1 As Date
        Dim TD As Integer
        Dim xtt As Integer
        '------Call record-------
        If RadioButton1.Checked = True Then
            rs3.Open("select * from emp_data ", db)
        Else
            rs3.Open("select * from emp_data where em_code =" & Val(ComboBox1.SelectedValue), db)
        End If


        While Not rs3.EOF
            rscheck = New ADODB.Recordset
            rs4 = New ADODB.Recordset
            If rs4.State = 1 Then rs4.Close()
            rs5 = New ADODB.Recordset
            ' Re-reads the current employee's row to get the work-mode flag and the three days
            ' off.
            rs4.Open("select * from emp_data where em_code = " & rs3!em_code, db)
            ' A zero or null Hour selects the per-shift branch below; any other value selects the
            ' vacation-only branch.
            xflag = IIf(IsDBNull(rs4!Hour) = True, 0, rs4!Hour)
            xvac = Val(IIf(IsDBNull(rs4!vac_day) = True, 0, rs4!vac_day))
            xvac2 = Val(IIf(IsDBNull(rs4!vac_day2) = True, 0, rs4!vac_day2))
            xvac3 = Val(IIf(IsDBNull(rs4!vac_day3) = True, 0, rs4!vac_day3))

            rs4.Close()


            xxdate = xd1
            ' The first pass over the range; the day advances in both branches, so each day is
            ' visited once per employee.
            While xxdate <= xd2

                If xflag = 0 Then
                    If rs.State = 1 Then rs.Close()

                    ' One CHECKINOUT check is made per shift row of this employee, so an employee
                    ' with no period rows gets nothing here and is left to the second pass.
                    rs.Open("select * from period where emp_code =" & rs3!em_code, db)
                    While Not rs.EOF

                        ' Style 111 renders CHECKTIME as yyyy/mm/dd, matching the invariant pattern,
                        ' so every record on that day matches whatever its time.
                        rscheck.Open("select * from CHECKINOUT where CONVERT(varchar, CHECKTIME, 111) ='" & xxdate.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "' and userid= " & rs3!em_code & " and p_code = " & rs!p_code, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                        ' DatePart with "w" and the default first day gives Sunday as 1 through
                        ' Saturday as 7, the same numbering as Weekday, so xday and xday1 can both
                        ' be compared with the days off.
                        xwday = DatePart("w", xxdate)

                        Select Case xwday
                            Case 1
                                xday = 1
                            Case 2
                                xday = 2
                            Case 3
                                xday = 3
                            Case 4
                                xday = 4
                            Case 5
                                xday = 5
                            Case 6
                                xday = 6
                            Case 7
                                xday = 7
                            Case Else
                                xday = "غير معروف"
                        End Select

                        ' With no entry yet for this shift and day, a placeholder row is added. It
                        ' is typed "A" on a day off and "R" otherwise.
                        If rscheck.RecordCount = 0 Then
                            rscheck.AddNew()
                            rscheck!USERID = rs3!em_code
                            rscheck!p_code = rs!p_code
                            xp_from = rs!p_from
                            ' Combines the day being filled with the shift's start time. For
                            ' example, a shift starting at 08:30:00 gives that day at 08:30:00.
                            Dim xp_fromT As New Date(xxdate.Year, xxdate.Month, xxdate.Day, xp_from.Hour, xp_from.Minute, xp_from.Second)
                            rscheck!CHECKTIME = xp_fromT

                            xday1 = Weekday(xxdate)
                            If xday1 = xvac Or xday1 = xvac2 Or xday1 = xvac3 Then
                                rscheck!CHECKTYPE = "A"
                            Else
                                rscheck!CHECKTYPE = "R"
                            End If
                        Else
                            ' Rows already exist for this shift. On a day off, an "A" row is still
                            ' added when none of those rows is an "I" or "O" punch.
                            If xday = xvac Or xday = xvac2 Or xday = xvac3 Then

                                rs5.Open("select * from CHECKINOUT where CONVERT(varchar, CHECKTIME, 111) ='" & xxdate.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "' and (CHECKTYPE = '" & "I" & "' or CHECKTYPE = '" & "O" & "')  and userid = " & rs3!em_code & " and p_code = " & rs!p_code, db)
                                If rs5.RecordCount = 0 Then
                                    rscheck.AddNew()
                                    rscheck!USERID = rs3!em_code
                                    rscheck!p_code = rs!p_code
                                    xp_from = rs!p_from
                                    Dim xp_fromT As New Date(xxdate.Year, xxdate.Month, xxdate.Day, xp_from.Hour, xp_from.Minute, xp_from.Second)
                                    rscheck!CHECKTIME = xp_fromT

                                    xday1 = Weekday(xxdate)
                                    ' This branch is reached only on a day off, so the check
                                    ' repeats the one above and the row is typed "A".
                                    If xday1 = xvac Or xday1 = xvac2 Or xday1 = xvac3 Then
                                        rscheck!CHECKTYPE = "A"
                                    Else
                                        rscheck!CHECKTYPE = "R"
                                    End If
                                End If
                                rs5.Close()
                            End If

                        End If
                        ' Update runs for every shift, even when no row was added.
                        rscheck.Update()
                        If rscheck.State = 1 Then rscheck.Close()
                        rs.MoveNext()
                    End While


                    ' The day advances only after all of this employee's shifts have been handled
                    ' for it.
                    xxdate = DateAdd("d", 1, xxdate)
                Else
                    ' Vacation-only mode ignores shifts: any CHECKINOUT row for the user on that
                    ' day counts.
                    rscheck.Open("select * from CHECKINOUT where CONVERT(varchar, CHECKTIME, 111) ='" & xxdate.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "' and userid= " & rs3!em_code, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                    xwday = DatePart("w", xxdate)

                    Select Case xwday
                        Case 1
                            xday = 1
                        Case 2
                            xday = 2
                        Case 3
                            xday = 3
                        Case 4
                            xday = 4
                        Case 5
                            xday = 5
                        Case 6
                            xday = 6
                        Case 7
                            xday = 7
                        Case Else
                            xday = "غير معروف"
                    End Select
                    ' With no rows that day, an "A" row is added only on a day off; working days
                    ' stay empty.
                    If rscheck.RecordCount = 0 Then
                        xday1 = Weekday(xxdate)
                        If xday1 = xvac Or xday1 = xvac2 Or xday1 = xvac3 Then
                            rscheck.AddNew()
                            rscheck!USERID = rs3!em_code
                            ' The time of day is taken from the clock when the routine runs, so
                            ' repeated runs stamp different times.
                            Dim xdat As New Date(xxdate.Year, xxdate.Month, xxdate.Day, Now.Hour, Now.Minute, Now.Second)

                            rscheck!CHECKTIME = xdat
                            rscheck!CHECKTYPE = "A"
                            rscheck.Update()
                        Else

                        End If
                    Else
                        ' When rows exist on a day off, an "A" row is added only if none of them
                        ' is an "I" punch; "O" rows alone do not stop it.
                        If xday = xvac Or xday = xvac2 Or xday = xvac3 Then

                            rs5.Open("select * from CHECKINOUT where CONVERT(varchar, CHECKTIME, 111) ='" & xxdate.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "' and (CHECKTYPE = '" & "I" & "' )  and userid = " & rs3!em_code, db)
                            If rs5.RecordCount = 0 Then
                                xday1 = Weekday(xxdate)
                                If xday1 = xvac Or xday1 = xvac2 Or xday1 = xvac3 Then
                                    rscheck.AddNew()
                                    rscheck!USERID = rs3!em_code
                                    ' Stores the loop date as it is, which carries whatever time
                                    ' of day xd1 had, unlike the clock time used at the earlier
                                    ' insert.
                                    rscheck!CHECKTIME = xxdate
                                    rscheck!CHECKTYPE = "A"
                                    rscheck.Update()
                                Else

                                End If

                            End If
                            rs5.Close()
                        End If
                    End If
                    If rscheck.State = 1 Then rscheck.Close()
                    xxdate = DateAdd("d", 1, xxdate)
                End If

            End While

            'end of cal
            xxdate = xd1
            ' The second pass rescans the whole range after the first pass has written its rows.
            ' For zero-Hour employees, a day that is still empty (in practice, one where the
            ' employee has no shift rows) gets an "R" row stamped with the current clock time.
            While xxdate <= xd2

                rscheck.Open("select * from CHECKINOUT where CONVERT(varchar, CHECKTIME, 111) ='" & xxdate.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "' and userid= " & rs3!em_code, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If rscheck.RecordCount = 0 Then

                    If xflag = 0 Then
                        rscheck.AddNew()
                        rscheck!USERID = rs3!em_code
                        Dim xdat As New Date(xxdate.Year, xxdate.Month, xxdate.Day, Now.Hour, Now.Minute, Now.Second)
                        rscheck!CHECKTIME = xdat
                        xday1 = Weekday(xxdate)
                        rscheck!CHECKTYPE = "R"

                        rscheck.Update()
                    End If
                End If
                ' Closed on every day, because the same recordset object is reopened on the next
                ' day.
                rscheck.Close()
                xxdate = DateAdd("d", 1, xxdate)
            End While
            rs3.MoveNext()
        End While
        rs3.Close()
        ' rs is opened only in the per-shift branch, so it may already be closed.
        If rs.State = 1 Then rs.Close()

    End Sub

    Private Sub DG1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Loads the entered grid row into the editor. Column 2 gives the date and column 3 or 4, the
    ''' first non-empty one, gives the time. Column 5 holds a status label that picks the radio
    ''' button.
    ''' </summary>
    Private Sub DG1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If xp_tsk = True Then Exit Sub
        Dim xdate As Date
        xdate = DG1.Rows(e.RowIndex).Cells(2).Value
        d5.Value = xdate.Date
        ' Column 3 is preferred over column 4. If both are empty, d6 keeps its previous value.
        If DG1.Rows(e.RowIndex).Cells(3).Value.ToString <> "" Then
            xdate = DG1.Rows(e.RowIndex).Cells(3).Value
            d6.Value = xdate
        ElseIf DG1.Rows(e.RowIndex).Cells(4).Value.ToString <> "" Then
            xdate = DG1.Rows(e.RowIndex).Cells(4).Value
            d6.Value = xdate
        End If
        ' Three status labels map to RadioButton5, 6 and 7. With no label, a non-empty column 3
        ' selects RadioButton3 and anything else selects RadioButton4.
        If IIf(IsDBNull(DG1.Rows(e.RowIndex).Cells(5).Value), "", DG1.Rows(e.RowIndex).Cells(5).Value) = "أجازة" Then
            RadioButton5.Checked = True
        ElseIf IIf(IsDBNull(DG1.Rows(e.RowIndex).Cells(5).Value), "", DG1.Rows(e.RowIndex).Cells(5).Value) = "غياب بإذن" Then
            RadioButton6.Checked = True
        ElseIf IIf(IsDBNull(DG1.Rows(e.RowIndex).Cells(5).Value), "", DG1.Rows(e.RowIndex).Cells(5).Value) = "غياب بدون إذن" Then
            RadioButton7.Checked = True
        ElseIf DG1.Rows(e.RowIndex).Cells(3).Value.ToString <> "" Then
            RadioButton3.Checked = True
        Else
            RadioButton4.Checked = True
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As Date
        ' Column 14 of the selected row must hold the entry's full timestamp; it identifies the
        ' row to delete.
        x = DG1.Rows(DG1.SelectedCells(0).RowIndex).Cells(14).Value


        ' The Yes/No confirmation defaults to No, so pressing Enter does not delete.
        Select Case MsgBox("هل تريد الالغاء؟", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
            Case vbYes
                ' The timestamp is formatted down to milliseconds in an invariant culture so it
                ' equals CHECKTIME exactly. Only rows at that instant for the ComboBox2 user are
                ' removed.
                db.Execute("delete from CHECKINOUT where CHECKTIME = '" & x.ToString("yyyy/MM/dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture) & "' and userid = " & Val(ComboBox2.SelectedValue))
        End Select

        '--------------temp----------------

        put_task()
    End Sub

End Class

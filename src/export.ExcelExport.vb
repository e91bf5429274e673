' Exports one employee's attendance grid and hour totals to an Excel workbook through late-bound
' COM, and runs bulk edits on the checkinout table through the shared db connection. Button12
' copies DG1 rows into a sheet. For employees whose Hour flag is 1, it pairs 'I' and 'O' punches
' to total worked hours, compares them with expected hours and formats both with dec_hr. The other
' handlers tick checkbox columns in the grid, turn 'A' records on one date into 'R' for every
' employee, or recompute p_code for each punch through get_pcode. The two database handlers finish
' by calling put_task.
Partial Public Class export
    Inherits System.Windows.Forms.Form

    Friend WithEvents D3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents D4 As System.Windows.Forms.DateTimePicker

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sum_hourc As Long
        Dim sum_hourt As Single
        Dim cout_day As Integer
        Dim checktime As Date
        Dim ref As Object
        Dim myXLapp, oXLWB, oXLWS
        myXLapp = CreateObject("excel.Application")
        If myXLapp Is Nothing Then
            MessageBox.Show("Excel is not properly installed!!")
            Exit Sub
        End If

        Dim oldCI As System.Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is switched to en-US so the Date values joined into the SQL strings below
        ' are written as US-style text. The previous culture is restored after Excel quits.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        oXLWB = myXLapp.Workbooks.Add
        oXLWS = oXLWB.Worksheets(1)

        myXLapp.Visible = False

        ref = System.Reflection.Missing.Value

        Dim fname, f_dir As String
        f_dir = My.Application.Info.DirectoryPath & "\" & Trim("excel_report")
        If Not System.IO.Directory.Exists(f_dir) Then
            System.IO.Directory.CreateDirectory(f_dir)
        End If

        fname = f_dir & "\report.xls"


        ' Any earlier report.xls is deleted so SaveAs can write a new file at that path. The final
        ' Close with SaveChanges then saves the Report sheet into the same file.
        If Dir(fname) <> "" Then Kill(fname)
        oXLWB.SaveAs(fname)
        oXLWS = oXLWB.Sheets.Add()
        oXLWS.Name = "Report"

        ' Row 1 holds the title and row 3 the headers, so data starts at row 4. ii always points
        ' at the next free row.
        oXLWS.Cells(1, 1) = "استيراد البيانات"
        Dim ii As Integer = 3
        Dim jj As Integer = 1
        oXLWS.Cells(ii, 1) = "الكود"
        oXLWS.Cells(ii, 2) = "الاسم"
        oXLWS.Cells(ii, 3) = "التاريخ"

        oXLWS.Cells(ii, 4) = "حضور"
        oXLWS.Cells(ii, 5) = "انصراف"
        oXLWS.Cells(ii, 6) = "ملاحظات"
        oXLWS.Cells(ii, 7) = "اسم الفترة"
        oXLWS.Cells(ii, 8) = "فترة الحساب"
        ii = ii + 1

        Dim i, j As Integer
        'add the data


        For i = 0 To DG1.Rows.Count - 1
            jj = 1
            ' Grid column indices 0 through ColumnCount-8 are copied, except index 7, and jj packs
            ' them into consecutive Excel columns. DBNull values are written as 0. Example: a
            ' 16-column grid gives indices 0–8 minus 7, which is eight values for the eight
            ' headers.
            For j = 0 To DG1.ColumnCount - 8
                If j <> 7 Then
                    oXLWS.Cells(ii, jj) = IIf(IsDBNull(DG1.Rows(i).Cells(j).Value), 0, DG1.Rows(i).Cells(j).Value)
                    jj = jj + 1
                End If
            Next
            ii = ii + 1
        Next


        Dim sal_type, cout_period, cout_vac As Integer
        sal_type = 0
        cout_period = 0

        Dim rs As New ADODB.Recordset

        ' The fields are read without an EOF check, so the selected employee must have an emp_data
        ' row.
        rs.Open("Select emp_data.* FROM emp_data " & _
                 " Where (em_code = " & Val(ComboBox2.SelectedValue) & ")", db)
        sal_type = rs.Fields("Hour").Value
        cout_period = rs.Fields("period").Value
        rs.Close()

        ' Hours are totalled only when Hour is 1. Otherwise sum_hourc prints as 0, dec_hr turns
        ' the zero sum_hourt into empty text, and no third summary row is written.
        If sal_type = 1 Then

            rs.Open("Select * FROM checkinout Where (userid = " & Val(ComboBox2.SelectedValue) & ")" & _
                " and (checktime >='" & D3.Value.Date & "' and checktime<='" & D4.Value.Date & "')" & _
                " and checktype = 'A'", db)


            cout_vac = rs.RecordCount

            rs.Close()


            ' The upper bound is pushed one day past D4 so punches later on D4 itself are
            ' included. Rows with repeat = 10 are left out. Ordering by time lets each 'O' be
            ' measured from the most recent 'I'.
            rs.Open(" select * from checkinout where userid = " & Val(ComboBox2.SelectedValue) & _
              " and (checktime >='" & D3.Value.Date & "' and checktime<='" & DateAdd(DateInterval.Day, 1, D4.Value.Date) & "')" & _
              "  And isnull(repeat,0) <> 10 and (checktype = 'I' Or checktype = 'O') " & _
              " order by checktime", db)

            Dim chkdate As Date = #1/1/1900#
            Dim fg As Integer = 0
            Do Until rs.EOF
                If rs.Fields("CHECKTYPE").Value = "I" Then
                    checktime = rs.Fields("CHECKTIME").Value
                    fg = 1

                    If chkdate = CDate(Format(rs.Fields("CHECKTIME").Value, "yyyy/MM/dd")) Then


                    Else

                        cout_day = cout_day + 1
                        chkdate = CDate(Format(rs.Fields("CHECKTIME").Value, "yyyy/MM/dd"))

                    End If

                Else
                    If fg = 1 Then

                        Dim diffmin As Long
                        diffmin = DateDiff(DateInterval.Minute, checktime, CDate(rs.Fields("CHECKTIME").Value))
                        sum_hourt = sum_hourt + diffmin / 60
                        sum_hourc = sum_hourc + cout_period

                    End If
                End If
                rs.MoveNext()
            Loop
            rs.Close()
            ' The per-pair additions above are replaced here, so expected hours are the days with
            ' a check-in times period. Example: 5 days × 8 = 40.
            sum_hourc = cout_day * cout_period

        End If

        oXLWS.Cells(ii, 1) = "اجمالي عدد الساعات العمل  الاساسيه خلال الفترة :"
        oXLWS.Cells(ii, 2) = sum_hourc
        ii = ii + 1
        oXLWS.Cells(ii, 1) = "اجمالي عدد الساعات المحققة خلال الفترة   :"
        oXLWS.Cells(ii, 2) = dec_hr(sum_hourt)
        ii = ii + 1

        ' The third row shows the excess when worked hours are above expected, and the shortfall
        ' when they are below. It stays blank when the two are equal.
        If sum_hourc < sum_hourt Then

            oXLWS.Cells(ii, 2) = dec_hr(sum_hourt - sum_hourc)
            oXLWS.Cells(ii, 1) = "اجمالي عدد الساعات الاضافية خلال الفترة :"

        ElseIf sum_hourc > sum_hourt Then

            oXLWS.Cells(ii, 2) = dec_hr(sum_hourc - sum_hourt)
            oXLWS.Cells(ii, 1) = "اجمالي عدد الساعات الغير محققة خلال الفترة :"
        Else
        End If


        oXLWB.Close(SaveChanges:=True)
        myXLapp.Quit()
        Threading.Thread.CurrentThread.CurrentCulture = oldCI


        MsgBox("تم تصدير الملف الي ملف اكسيل باسم ")

    End Sub


    ''' <summary>
    ''' Turns decimal hours into "h:mm" text, and returns an empty string for 0. Example: 8.5 gives
    ''' hour_n 8 and mnt 30, hst becomes "0030", and the result is "8:30". The "00" prefix plus the
    ''' last two characters zero-pads single-digit minutes.
    ''' </summary>
    Function dec_hr(ByVal nu As Single) As String
        Dim hour_n As Integer
        If nu = 0 Then
            dec_hr = ""
            Exit Function
        End If

        hour_n = Int(nu)

        Dim mnt As Integer
        Dim dts As Single
        Dim hst As String

        dts = nu - hour_n
        mnt = dts * 60
        ' Str puts a leading space before positive numbers, and Trim removes it.
        hst = "00" & Trim(Str(Int(mnt)))
        dec_hr = hour_n & ":" & hst.Substring(hst.Length - 2)


    End Function

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To DG1.RowCount - 1

            ' Sets the cell at index 10 to True on every row.
            DG1.Rows(i).Cells(10).Value = True

        Next


    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To DG1.RowCount - 1

            ' Index 7 is also the column that the export skips.
            DG1.Rows(i).Cells(7).Value = True
        Next

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rs, rs2 As New ADODB.Recordset
        Dim i As Integer

        ' The loop runs only on Yes, but put_task runs whatever the answer.
        i = MsgBox("هل تريد اجازه عامه لجميع العاملين ؟", vbCritical + vbYesNo + vbDefaultButton2)

        If i = vbYes Then
            rs2.Open("select * from emp_data", db)

            Do While Not rs2.EOF
                ' CHECKTIME is compared with d7's date at midnight, so only records stamped
                ' exactly at that time match. Only the first matching row is checked and changed
                ' from 'A' to 'R'. The optimistic lock lets rs.Update write that change back.
                rs.Open("select * from checkinout where userid = " & rs2.Fields("em_code").Value & " and  CHECKTIME ='" & d7.Value.Date & "' and checktype <> 'O'", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

                If rs.RecordCount = 0 Then

                Else

                    If rs.Fields("CHECKTYPE").Value = "A" Then
                        rs.Fields("CHECKTYPE").Value = "R"
                        rs.Update()
                    End If

                End If
                rs.Close()
                rs2.MoveNext()
            Loop
            rs2.Close()
        End If

        put_task()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rs As New ADODB.Recordset
        Dim sts As Integer

        ' The 00:00:00 and 23:59:59 bounds cover whole days from D3 through D4.
        rs.Open("select USERID,CHECKTIME,CHECKTYPE,sensorid,p_code from checkinout where userid =" & ComboBox2.SelectedValue & " and (CHECKTIME>= '" & D3.Value.Date & " 00:00:00'  " & " and CHECKTIME <='" & D4.Value.Date & " 23:59:59'  )", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rs.EOF

            sts = get_pcode(rs.Fields("USERID").Value, rs.Fields("CHECKTIME").Value)

            ' Each punch is updated by a separate UPDATE that matches userid and the exact
            ' CHECKTIME formatted as text, while the recordset stays open.
            db.Execute("update  checkinout set p_code = " & sts & " where userid =" & ComboBox2.SelectedValue & " and CHECKTIME = '" & Format(rs.Fields("CHECKTIME").Value, "yyyy/MM/dd hh:mm:ss tt") & "'")

            rs.MoveNext()
        Loop
        rs.Close()
        put_task()
    End Sub

End Class

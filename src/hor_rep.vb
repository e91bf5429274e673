' Shows a per-day worked-hours report for one employee over the date range D3 to D4, and lets the
' user print it or export it to Excel. Load fills the employee list. Picking an employee, or
' changing either date, reruns calc_hr. calc_hr pairs check-in and check-out punches in the
' scratch table tmp_hr, then groups them by day into table1, which is the grid's source. dec_hr
' turns decimal hours into hh:mm text. The print button and Button2 read whatever calc_hr last
' left in DG1 and Label7, while Button3 runs calc_hr once per employee and writes one sheet each.
Option Explicit On
Public Class hor_rep
    ''' <summary>
    ''' Employee list of code and name, bound to ComboBox1. The code is the ValueMember that calc_hr
    ''' queries by.
    ''' </summary>
    Dim table As New DataTable
    ''' <summary>
    ''' Per-day report rows shown in DG1. All five columns are strings, so both hh:mm text and
    ''' blanks can be stored.
    ''' </summary>
    Dim table1 As New DataTable
    Private Sub hor_rep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        table.Columns.Add("code", GetType(String))
        table.Columns.Add("name", GetType(String))
        ComboBox1.DisplayMember = "name"
        ComboBox1.ValueMember = "code"


        ComboBox1.DataSource = table

        table1.Columns.Add("التاريخ", GetType(String))
        table1.Columns.Add("عدد الساعات", GetType(String))
        table1.Columns.Add("ساعات زائده", GetType(String))
        table1.Columns.Add("ساعات اقل", GetType(String))
        table1.Columns.Add("حوافز", GetType(String))
        DG1.DataSource = table1
        DG1.DefaultCellStyle.BackColor = Color.WhiteSmoke
        DG1.CellBorderStyle = DataGridViewCellBorderStyle.Raised

        DG1.Columns(0).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(1).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(2).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(3).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(4).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.ColumnHeadersDefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DG1.Columns(0).Width = 100
        DG1.Columns(1).Width = 100
        DG1.Columns(2).Width = 100
        DG1.Columns(3).Width = 80
        DG1.Columns(4).Width = 80

        ' Rows are added after ComboBox1 is already bound, so the list fills through the binding.
        ' A null em_name shows as empty text.
        Dim xrs As New ADODB.Recordset
        xrs.Open("SELECT * from emp_data ", db)
        table.Clear()
        Dim t1 As DataRow
        While Not xrs.EOF
            t1 = table.NewRow
            t1(0) = xrs.Fields("em_code").Value
            t1(1) = IIf(IsDBNull(xrs.Fields("em_name").Value), "", xrs.Fields("em_name").Value)
            table.Rows.Add(t1)
            xrs.MoveNext()
        End While
        xrs.Close()

        ' No employee is selected at start, so calc_hr exits until the user picks one.
        ComboBox1.SelectedIndex = -1
        ComboBox1.Text = ""
    End Sub

    Sub calc_hr()
        ' Nothing is reported until an employee is chosen, so date changes made before any choice
        ' do nothing.
        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        Dim xrs As New ADODB.Recordset
        Dim xc As New ADODB.Recordset
        ' Reads the emp_data row for the chosen code. Its period field is the expected daily
        ' hours, and its Hour field decides whether punches are counted at all.
        xc.Open("Select DISTINCT emp_data.* FROM emp_data LEFT OUTER JOIN CHECKINOUT ON emp_data.em_code = CHECKINOUT.USERID Where (em_code = " & Val(ComboBox1.SelectedValue) & ")", db)
        Dim xhour As Integer
        xhour = xc.Fields("period").Value
        Label6.Text = xhour
        ' tmp_hr is emptied on every run, so each report starts from this employee's punches only.
        db.Execute("delete from tmp_hr")

        Dim m1 As New ADODB.Recordset
        m1.Open("select * from tmp_hr", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        Dim con As Integer
        Dim s0 As Date
        Dim s1 As Date
        Dim ser As Integer
        Dim SUMM As Single
        ' When Hour is not 1, tmp_hr stays empty, so the grid is cleared and the total shows
        ' blank.
        If xc.Fields("Hour").Value = 1 Then
            xrs.Open(" select * from checkinout where userid = " & xc.Fields("em_code").Value & " and ( checktime  >='" & D3.Value.Date & "' and checktime  <'" & DateAdd(DateInterval.Day, 1, D4.Value.Date) & "' )  And isnull(repeat,0) <> 10 and (checktype = 'I' Or checktype = 'O')  order by checktime", db)

            SUMM = 0

            Do While Not xrs.EOF()
                If xrs.Fields("CHECKTYPE").Value = "I" Then
                    If IIf(IsDBNull(xrs.Fields("repeat").Value), 0, xrs.Fields("repeat").Value) <> 10 Then
                        s0 = xrs.Fields("CHECKTIME").Value
                        m1.AddNew()
                        m1.Fields("Date").Value = s0.Date
                        con = 1
                        ser = ser + 1
                        m1.Fields("ser").Value = ser
                        m1.Update()
                    End If
                Else
                    If con = 1 Then
                        s1 = xrs.Fields("CHECKTIME").Value
                        Dim nw As Date
                        ' The seconds of the check-in are dropped before taking the minute
                        ' difference. Example: in at 08:15:40 and out at 16:45 gives nw 08:15, 510
                        ' minutes, 8.5 hours.
                        nw = New Date(s0.Year, s0.Month, s0.Day, s0.Hour, s0.Minute, 0)
                        SUMM = SUMM + DateDiff(DateInterval.Minute, nw, s1) / 60
                        ' m1 is still on the row added at check-in, so the hours land on the same
                        ' record that holds its date.
                        m1.Fields("tot").Value = DateDiff(DateInterval.Minute, nw, s1) / 60
                        m1.Update()
                    End If
                    con = 0
                End If
                xrs.MoveNext()
            Loop
            xrs.Close()

        End If
        xc.Close()
        m1.Close()
        ' Sums all pairs per day, so two shifts on one date become one grid row. A day whose rows
        ' all lack tot sums to null and is treated as 0.
        m1.Open("select date ,sum(tot) as tot from tmp_hr group by date order by date", db)
        table1.Clear()
        Dim t1 As DataRow
        While Not m1.EOF
            t1 = table1.NewRow
            t1(0) = Format(m1.Fields("Date").Value, "yyyy/MM/dd")
            t1(1) = dec_hr(IIf(IsDBNull(m1.Fields("tot").Value), 0, m1.Fields("tot").Value))
            ' Compares the day with the expected hours: more goes to column 2, fewer to column 3,
            ' and equal leaves both blank. Example: period 8 with tot 9.5 gives column 2 "01:30",
            ' and tot 6.25 gives column 3 "01:45".
            If xhour - IIf(IsDBNull(m1.Fields("tot").Value), 0, m1.Fields("tot").Value) < 0 Then
                t1(2) = dec_hr(xhour - m1.Fields("tot").Value)
            ElseIf xhour - IIf(IsDBNull(m1.Fields("tot").Value), 0, m1.Fields("tot").Value) > 0 Then
                t1(3) = dec_hr(Math.Abs(xhour - IIf(IsDBNull(m1.Fields("tot").Value), 0, m1.Fields("tot").Value)))
            End If
            table1.Rows.Add(t1)
            m1.MoveNext()

        End While
        m1.Close()
        ' SUMM totals every closed pair in the range. With none it is 0, and dec_hr shows a blank.
        Label7.Text = dec_hr(SUMM)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        calc_hr()
    End Sub

    ''' <summary>
    ''' Either date picker reruns the report for the currently selected employee.
    ''' </summary>
    Private Sub D3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles D3.ValueChanged
        calc_hr()
    End Sub

    ''' <summary>
    ''' Turns decimal hours into hh:mm text, dropping the sign and showing zero as an empty string.
    ''' Hours are zero-padded to two digits, or to three once they exceed 99. Example: 8.5 gives h 8
    ''' and f1 30, so "08:30"; 125.25 gives "125:15".
    ''' </summary>
    Function dec_hr(ByVal nu As Single) As String
        nu = Math.Abs(nu)
        If nu = 0 Then dec_hr = "" : Exit Function
        Dim h As Integer
        h = Int(Math.Abs(nu))
        Dim sd As Single
        Dim f1 As Integer
        Dim ans As String
        sd = nu - h
        ' Assigning a Single to an Integer rounds rather than truncates.
        f1 = (sd * 60)
        ' Str puts a leading space before a positive number, so Trim is needed before counting the
        ' digits.
        If Len(Trim(Str(h))) > 2 Then
            ans = Strings.Right("000" & h, 3) & ":" & Strings.Right("00" & Trim(Str(Int(f1))), 2)
        Else
            ans = Strings.Right("00" & h, 2) & ":" & Strings.Right("00" & Trim(Str(Int(f1))), 2)
        End If
        dec_hr = ans
    End Function


    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim xrs As New ADODB.Recordset
        xrs.Open("select * from basic", db)
        Dim note As String
        note = IIf(IsDBNull(xrs.Fields("rep_note").Value), "", xrs.Fields("rep_note").Value)
        xrs.Close()
        ' The print table is shared and keyed by user_. This user's old rows are removed before
        ' the grid's rows are copied in for frm_prn.
        db.Execute("delete from [print] WHERE [user_] ='" & xuser_code & "'")
        Dim i As Integer
        xrs.Open("select * from [print]where [user_] = '" & xuser_code & "' ", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        With DG1
            ' Only the first four grid columns go to f1 through f4.
            For i = 0 To DG1.Rows.Count - 1
                xrs.AddNew()
                xrs.Fields("f1").Value = .Rows.Item(i).Cells(0).Value.ToString
                xrs.Fields("f2").Value = .Rows.Item(i).Cells(1).Value.ToString
                xrs.Fields("f3").Value = .Rows.Item(i).Cells(2).Value.ToString
                xrs.Fields("f4").Value = .Rows.Item(i).Cells(3).Value.ToString
                xrs.Fields("User_").Value = xuser_code
            Next i
            xrs.Update()
        End With
        xrs.Close()
        frm_prn.xtype = 7
        frm_prn.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim excel As Object = CreateObject("excel.Application")

        If excel Is Nothing Then
            MessageBox.Show("Excel is not properly installed!!")
            Return
        End If
        Dim k As System.Globalization.CultureInfo
        ' Excel is driven under the en-US culture. The current culture is saved in k and put back
        ' after Quit.
        k = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = _
        New System.Globalization.CultureInfo("en-US")

        Dim oBook As Object = excel.Workbooks.Add()
        Dim oSheet As Object
        oSheet = oBook.Worksheets(1)
        excel.Visible = False
        Dim missing As Object = System.Reflection.Missing.Value
        Dim dpath As String
        dpath = My.Application.Info.DirectoryPath & "\" & Trim("excel_report")
        If Not System.IO.Directory.Exists(dpath) Then
            System.IO.Directory.CreateDirectory(dpath)
        End If

        Dim a As String
        a = dpath & "\hour_report.xls"
        ' Any existing file is deleted first, so SaveAs writes a fresh workbook at this fixed
        ' path. Each export replaces the previous one, including Button3's output.
        If Dir(a) <> "" Then
            Kill(a)
        End If
        oBook.SaveAs(a)
        ' The report goes on a newly added sheet, not on the first worksheet taken above.
        oSheet = oBook.Sheets.Add()
        oSheet.Name = "hour report"

        oSheet.Cells(1, 1) = "تقرير الساعات"
        oSheet.Cells(2, 1) = "اسم العامل " & ComboBox1.Text
        oSheet.Cells(3, 1) = "الفترة من " & D3.Value.Date & "  الي " & D4.Value.Date
        ' Rows 1 to 3 hold the title, employee and period, row 4 holds the headers, and data
        ' starts at row 5. The total row follows the last data row.
        Dim k1 As Integer = 4
        Dim k2 As Integer = 1
        oSheet.Cells(k1, 1) = "التاريخ"
        oSheet.Cells(k1, 2) = "عدد الساعات"
        oSheet.Cells(k1, 3) = "ساعات زيائده"
        oSheet.Cells(k1, 4) = "ساعات اقل"

        k1 = k1 + 1

        For p As Integer = 0 To DG1.Rows.Count - 1
            k2 = 1
            For c As Integer = 0 To 4
                oSheet.Cells(k1, k2) = DG1.Rows(p).Cells(c).Value.ToString
                k2 = k2 + 1
            Next

            k1 = k1 + 1
        Next p
        oSheet.Cells(k1, 1) = "الاجمالي"
        oSheet.Cells(k1, 2) = Label7.Text
        ' Closing with SaveChanges writes to the path given to SaveAs above.
        oBook.Close(SaveChanges:=True)
        excel.Quit()
        System.Threading.Thread.CurrentThread.CurrentCulture = k
        MsgBox("تم تصدير الملف الي ملف اكسيل باسم ")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Exports every employee in emp_data into one workbook, one sheet each, by pushing each
        ' code through the combo box and calc_hr.
        Dim xrs As New ADODB.Recordset
        xrs.Open("select * from emp_data", db)

        Dim excel As Object = CreateObject("excel.Application")

        If excel Is Nothing Then
            MessageBox.Show("Excel is not properly installed!!")
            xrs.Close()
            Return
        End If
        Dim k As System.Globalization.CultureInfo
        k = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = _
        New System.Globalization.CultureInfo("en-US")

        Dim oBook As Object = excel.Workbooks.Add()
        Dim oSheet As Object
        oSheet = oBook.Worksheets(1)
        excel.Visible = False
        Dim missing As Object = System.Reflection.Missing.Value
        Dim dpath As String
        dpath = My.Application.Info.DirectoryPath & "\" & Trim("excel_report")
        If Not System.IO.Directory.Exists(dpath) Then
            System.IO.Directory.CreateDirectory(dpath)
        End If

        Dim a As String
        a = dpath & "\hour_report.xls"
        If Dir(a) <> "" Then
            Kill(a)
        End If
        oBook.SaveAs(a)


        While Not xrs.EOF
            ' Setting SelectedValue may already run calc_hr through SelectedIndexChanged. The
            ' explicit call makes sure DG1 and Label7 hold this employee's figures even when the
            ' selection did not change.
            ComboBox1.SelectedValue = CStr(xrs.Fields("em_code").Value)
            calc_hr()

            oSheet = oBook.Sheets.Add()
            ' Excel sheet names must be unique and at most 31 characters: the employee's code
            ' keeps them apart when names repeat or are empty.
            oSheet.Name = Strings.Left(xrs.Fields("em_code").Value & " " & ComboBox1.Text, 31)

            oSheet.Cells(1, 1) = "تقرير الساعات"
            oSheet.Cells(2, 1) = "اسم العامل " & ComboBox1.Text
            oSheet.Cells(3, 1) = "الفترة من " & D3.Value.Date & "  الي " & D4.Value.Date
            Dim k1 As Integer = 4
            Dim k2 As Integer = 1
            oSheet.Cells(k1, 1) = "التاريخ"
            oSheet.Cells(k1, 2) = "عدد الساعات"
            oSheet.Cells(k1, 3) = "ساعات زيائده"
            oSheet.Cells(k1, 4) = "ساعات اقل"

            k1 = k1 + 1

            For p As Integer = 0 To DG1.Rows.Count - 1
                k2 = 1
                For c As Integer = 0 To 4
                    oSheet.Cells(k1, k2) = DG1.Rows(p).Cells(c).Value.ToString
                    k2 = k2 + 1
                Next

                k1 = k1 + 1
            Next p
            oSheet.Cells(k1, 1) = "الاجمالي"
            oSheet.Cells(k1, 2) = Label7.Text
            xrs.MoveNext()

        End While
        xrs.Close()
        oBook.Close(SaveChanges:=True)
        excel.Quit()
        System.Threading.Thread.CurrentThread.CurrentCulture = k
        MsgBox("تم تصدير الملف الي ملف اكسيل باسم ")

    End Sub

    ''' <summary>
    ''' Changing the end of the range also reruns the report.
    ''' </summary>
    Private Sub D4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles D4.ValueChanged
        calc_hr()
    End Sub
End Class

' Records and shows each worker's arrival and departure for the date chosen in d3. Load builds the
' grid's DataTable and fills it through put_d. put_d rebuilds it from tmpcheck for that date.
' Button1 replaces one worker's records for the date with an arrival and a departure, and Button2
' deletes the selected worker's records for the date. Both buttons, and any change to d3, call
' put_d again, so the grid follows the stored data. The shared connection db carries every query.
Imports ADODB
Public Class in_out3
    ''' <summary>
    ''' put_d fills columns by index and Load styles them by index, so column order must stay the
    ''' same in all three places.
    ''' </summary>
    Dim table As DataTable = New DataTable
    Dim table1 As DataTable = New DataTable

    Private Sub in_out3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        table.Columns.Add("كود", GetType(String))
        table.Columns.Add("اسم العامل", GetType(String))

        ' These columns hold full DateTime values so the time-only format set below applies; the
        ' date part always equals d3's date.
        table.Columns.Add("حضور", GetType(DateTime))
        table.Columns.Add("انصراف", GetType(DateTime))
        table.Columns.Add("ورديه", GetType(String))
        ' This column is hidden, and put_d never fills it.
        table.Columns.Add("كودرديه", GetType(String))

        DG1.DataSource = table
        DG1.DefaultCellStyle.BackColor = Color.WhiteSmoke
        DG1.CellBorderStyle = DataGridViewCellBorderStyle.Raised

        DG1.Columns(0).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(1).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(2).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(3).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(4).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)

        DG1.Columns(2).DefaultCellStyle.Format = "hh:mm tt"
        DG1.Columns(3).DefaultCellStyle.Format = "hh:mm tt"

        DG1.ColumnHeadersDefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DG1.Columns(0).Width = 50
        DG1.Columns(1).Width = 250
        DG1.Columns(2).Width = 100
        DG1.Columns(3).Width = 100
        DG1.Columns(4).Width = 150
        DG1.Columns(5).Visible = False

        DG1.Columns(0).ReadOnly = True
        DG1.Columns(1).ReadOnly = True


        put_d()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rs As New Recordset
        Dim i1, i5, i6, i4 As Integer
        Dim t1 As Date
        Dim x As Integer
        If TextBox1.Text = "" Then
            MsgBox("يجب اختيار عامل")
            TextBox1.Focus()
            Exit Sub
        End If

        ' Takes the date from d3 and the hour and minute from D1, with seconds set to zero; for
        ' example, a d3 day with D1 at 08:30 gives that day at 08:30:00.
        t1 = New Date(d3.Value.Year, d3.Value.Month, d3.Value.Day, D1.Value.Hour, D1.Value.Minute, 0)
        rs.Open("select * from emp_data where em_code = " & Val(TextBox1.Text), db)
        If rs.RecordCount > 0 Then i1 = rs.Fields("Hour").Value

        rs.Close()

        ' The same x is stored as tpcode on both rows, and put_d joins it to Period to show p_name
        ' in column 4.
        x = get_pcode(Val(TextBox1.Text), t1)

        ' Deleting first makes a save a replacement, so saving the same worker and day twice still
        ' leaves one arrival and one departure.
        db.Execute("delete from tmpcheck WHERE (tmpcheck.tuserid = " & Val(TextBox1.Text) & ") and convert(date,[tCHECKTIME])  ='" & d3.Value.Date & "'  ")
        ' The arrival time from D1 is saved as type 'I' and the departure time from D2 as 'O'.
        ' put_d shows 'I' under column 2 and every other type under column 3, so change both
        ' places together.
        db.Execute("INSERT INTO tmpcheck (tuserid, tchecktype, tchecktime,tpcode) select '" & Replace(TextBox1.Text, "'", "''") & "','I','" & t1 & "'," & x)

        ' The departure also takes its date from d3, so a departure after midnight is stored on
        ' the same day as the arrival and earlier than it.
        t1 = New Date(d3.Value.Year, d3.Value.Month, d3.Value.Day, D2.Value.Hour, D2.Value.Minute, 0)
        db.Execute("INSERT INTO tmpcheck (tuserid, tchecktype, tchecktime,tpcode) select '" & Replace(TextBox1.Text, "'", "''") & "','O','" & t1 & "'," & x)

        TextBox1.Text = ""
        TextBox2.Text = ""
        Me.TextBox1.Focus()
        put_d()
    End Sub
    Sub put_d()
        Dim c As String
        Dim rs As Recordset
        Dim rs2 As Recordset
        ' Every per-worker query below uses this date filter, so the grid shows only d3's day.
        c = " and convert(date,[tCHECKTIME])  ='" & d3.Value.Date & "'"
        ' Clearing first keeps repeated reloads from adding duplicate rows.
        table.Clear()
        rs = New Recordset
        rs.Open("SELECT * from emp_data", db)
        Do While Not rs.EOF
            rs2 = New Recordset
            ' Runs one query for each worker, with records in time order.
            rs2.Open("SELECT tmpcheck.*, emp_data.*, Period.* FROM tmpcheck LEFT OUTER JOIN Period ON tmpcheck.tpcode = Period.p_code LEFT OUTER JOIN emp_data ON tmpcheck.tuserid = emp_data.em_code WHERE (tmpcheck.tuserid = " & rs.Fields("em_code").Value & ") " & c & "  ORDER BY tmpcheck.tchecktime", db)
            If rs2.RecordCount > 0 Then
                ' One row is built per worker who has records, and each record overwrites its
                ' fields. If a worker has several 'I' records, the latest one ends up in column 2.
                ' Workers with no records that day get no row.
                Dim dr As DataRow = table.NewRow()
                Do While Not rs2.EOF
                    dr(0) = rs2.Fields("tuserid").Value
                    dr(1) = rs2.Fields("em_name").Value
                    dr(4) = rs2.Fields("p_name").Value
                    If rs2.Fields("tchecktype").Value = "I" Then
                        dr(2) = rs2.Fields("tchecktime").Value

                    Else
                        dr(3) = rs2.Fields("tchecktime").Value
                    End If
                    rs2.MoveNext()
                Loop
                table.Rows.Add(dr)
            End If
            rs2.Close()
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Turning Enter into Tab moves focus on, which raises Validated and fills the name.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged


    End Sub

    Private Sub TextBox1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Dim rs14 As Recordset
        If TextBox1.Text = "" Then Exit Sub
        rs14 = New Recordset
        rs14.Open("select * from emp_data where em_code = '" & Val(TextBox1.Text) & "'", db)
        ' An unknown code only clears TextBox2; Button1 checks only that TextBox1 is not empty.
        If rs14.RecordCount = 0 Then
            MsgBox("كود الموظف غير صحيح", , xapp)
            TextBox2.Text = ""

        Else
            TextBox2.Text = rs14.Fields("em_name").Value

        End If
        rs14.Close()
    End Sub

    Private Sub d3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles d3.ValueChanged
        put_d()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If DG1.SelectedCells.Count = 0 Then Exit Sub
        ' Uses the code in cell 0 of the row holding the first selected cell, and removes both
        ' arrival and departure for d3's date.
        db.Execute("DELETE From tmpcheck   WHERE (tuserid = ' " & Replace("" & DG1.Rows(DG1.SelectedCells(0).RowIndex).Cells(0).Value, "'", "''") & " ') and convert(date,[tCHECKTIME])  ='" & d3.Value.Date & "'")
        put_d()
    End Sub

End Class

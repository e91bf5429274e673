' Shows one employee's attendance punches for a date range in an editable grid and flags punches
' that lack a partner. On load, the form builds the 16-column task_table behind DG1 and fills the
' employee and accounting-period lookups. put_prd refills the shift list for the employee chosen
' in ComboBox2. put_task reads that employee's CHECKINOUT rows between D3 and D4 and turns each
' into a grid row with a status, an in/out type and a status code. It then walks the rows in
' order, marking consecutive check-ins or check-outs both in the grid and in CHECKINOUT.repeat,
' and colours each row by its status code.
Imports System.Security.Cryptography
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Management
Imports Microsoft
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports ADODB
Imports Microsoft.VisualBasic.DateAndTime


Partial Public Class export
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid's rows, one a punch: 0 user id, 1 name, 2 punch time, 3 check-in, 4 check-out,
    ''' 5 status, 6 shift, 7 tick (delete, fill shift), 8 accounting period, 9 its id, 10 tick
    ''' (accounting period), 11 in/out type, 12 unused, 13 repeat flag, 14 raw punch time, 15 status code.
    ''' </summary>
    Dim task_table As New DataTable
    Dim emp_table, emp_table2, prd_table, acc_table As New DataTable

    Private Sub export_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As New Recordset
        ' The order of these 16 headers fixes the column indexes 0 to 15 that put_task and the
        ' grid setup rely on, so inserting or moving one shifts every index used below.
        For Each c In New String() {"الكود", "الاسم", "التاريخ", "حضور", "انصراف", "ملاحظات", "الفترة", "تحديد", "فترة الحساب", "كود فترة الحساب", "فترة", "النوع", "-", "تكرار", "الوقت", "الحالة"}
            task_table.Columns.Add(c, GetType(Object))
        Next
        ' Columns 2, 3, 4 and 14 all hold the full punch timestamp as DateTime, so the grid
        ' formats below can show only the date part or only the time part.
        For Each i In {2, 3, 4, 14}
            task_table.Columns(i).DataType = GetType(DateTime)
        Next
        task_table.Columns(7).DataType = GetType(Boolean)
        task_table.Columns(10).DataType = GetType(Boolean)
        DG1.DataSource = task_table
        For i As Integer = 0 To 15
            ' Only the two tick columns, 7 and 10, are editable; columns 11 to 15 hold helper
            ' values and stay hidden.
            DG1.Columns(i).ReadOnly = i <> 7 And i <> 10
            DG1.Columns(i).Visible = i < 11
        Next
        DG1.Columns(1).Width = 180
        DG1.Columns(2).DefaultCellStyle.Format = "yyyy/MM/dd"
        DG1.Columns(3).DefaultCellStyle.Format = "hh:mm tt"
        DG1.Columns(4).DefaultCellStyle.Format = "hh:mm tt"
        DG1.Columns(9).Visible = False
        emp_table.Columns.Add("code", GetType(String))
        emp_table.Columns.Add("name", GetType(String))
        rs.Open("select em_code, em_name from emp_data order by em_code", db)
        Do While Not rs.EOF
            emp_table.Rows.Add(rs.Fields("em_code").Value, rs.Fields("em_name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        ' ComboBox2 gets its own copy rather than emp_table itself, because two combos bound to
        ' one table on the same form would share one current position, and picking an employee in
        ' one would move the other.
        emp_table2 = emp_table.Copy()
        ComboBox1.DisplayMember = "name"
        ComboBox1.ValueMember = "code"
        ComboBox1.DataSource = emp_table
        prd_table.Columns.Add("code", GetType(String))
        prd_table.Columns.Add("name", GetType(String))
        ComboBox3.DisplayMember = "name"
        ComboBox3.ValueMember = "code"
        ComboBox3.DataSource = prd_table
        acc_table.Columns.Add("code", GetType(String))
        acc_table.Columns.Add("name", GetType(String))
        ComboBox4.DisplayMember = "name"
        ComboBox4.ValueMember = "code"
        ComboBox4.DataSource = acc_table
        ' The accounting-period list is filled once here, while the shift list stays empty until
        ' put_prd runs for a chosen employee.
        put_acc()
        CZKEM1 = New zkemkeeper.CZKEM
        ComboBox2.DisplayMember = "name"
        ComboBox2.ValueMember = "code"
        ComboBox2.DataSource = emp_table2
    End Sub

    ''' <summary>The shifts of the employee chosen in ComboBox2, for ComboBox3.</summary>
    Sub put_prd()
        Dim rs As New Recordset
        ' Clearing first keeps the previous employee's shifts from remaining in ComboBox3.
        prd_table.Clear()
        ' Val turns the selected code into a number, giving 0 for text that does not start with
        ' digits, and the result is sent as a query parameter.
        rs.Open(CreateCommand("select p_code, p_name from period where emp_code = ? order by p_code", CDbl(Val(ComboBox2.SelectedValue))))
        Do While Not rs.EOF
            prd_table.Rows.Add(rs.Fields("p_code").Value, rs.Fields("p_name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>The accounting periods (calc_period), for ComboBox4.</summary>
    Sub put_acc()
        Dim rs As New Recordset
        acc_table.Clear()
        ' Each item shows calc_period_name and carries calc_period_id as its value, in id order.
        rs.Open("select calc_period_id, calc_period_name from calc_period order by calc_period_id", db)
        Do While Not rs.EOF
            acc_table.Rows.Add(rs.Fields("calc_period_id").Value, rs.Fields("calc_period_name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Public Sub put_task()
        Dim mm As Integer
        ' With no employee chosen, the grid is emptied and neither CHECKINOUT nor the grid is
        ' touched further.
        If ComboBox2.Text = "" Then
            task_table.Clear()
            Exit Sub
        End If
        Dim rs1 As Recordset
        ' xp_tsk stays True while rows are read and built, and is set back to False once rs1 is
        ' closed.
        xp_tsk = True
        rs1 = New Recordset
        ' The upper bound is one day after D4 and is exclusive, so all of D4 is covered. For
        ' example, D3 = 1 Mar and D4 = 5 Mar read from 1 Mar 00:00 up to 6 Mar 00:00. The pairing
        ' pass below depends on the rows coming in CHECKTIME order.
        rs1.Open("SELECT CHECKINOUT.*,calc_period.calc_period_name, emp_data.em_name, emp_data.Period, emp_data.hour, emp_data.hourn, Period.p_name FROM " & "CHECKINOUT " & "LEFT OUTER JOIN calc_period ON CHECKINOUT.calc_p_id = calc_period.calc_period_id LEFT OUTER JOIN " & "emp_data ON CHECKINOUT.USERID = emp_data.em_code LEFT OUTER JOIN Period ON CHECKINOUT.p_code = Period.p_code" & " where (CHECKTIME >='" & D3.Value.Date & "' and CHECKTIME <'" & DateAdd(DateInterval.Day, 1, D4.Value.Date) & "') " & " and em_code = " & Val(ComboBox2.SelectedValue) & " order by em_code,CHECKTIME,CHECKTYPE", db)

        Dim rs15 As Recordset
        Dim mdr As DataRow
        Dim c As Integer
        Dim xchecktime As DateTime
        Dim xy As Integer
        rs15 = New Recordset
        task_table.Clear()
        While Not rs1.EOF

            mdr = task_table.NewRow
            ' rs15 is reused for every punch, and State 1 means open, so it must be closed before
            ' the next Open.
            If rs15.State = 1 Then
                rs15.Close()
            End If
            ' Looks up the Period row for this employee and the punch's shift, using shift 0 when
            ' p_code is null; only its RecordCount is used, to judge check-ins of shift-based
            ' employees.
            rs15.Open("select * from period where emp_code =" & Val(ComboBox2.SelectedValue) _
                      & " and p_code = " & IIf(IsDBNull(rs1.Fields("p_code").Value), 0, rs1.Fields("p_code").Value), db)
            ' emp_data.hour picks how a punch is shown: 0 shows the shift name and checks
            ' check-ins against the shift, and 1 shows the fixed label for working hours; any
            ' other value adds a row with every column empty.
            If rs1.Fields("Hour").Value = 0 Then
                mdr.Item(0) = IIf(IsDBNull(rs1.Fields("USERID").Value), "", rs1.Fields("USERID").Value)
                mdr.Item(1) = IIf(IsDBNull(rs1.Fields("em_name").Value), "", rs1.Fields("em_name").Value)
                mdr.Item(2) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                mdr.Item(6) = IIf(IsDBNull(rs1.Fields("p_name").Value), "", rs1.Fields("p_name").Value)
                mdr.Item(8) = IIf(IsDBNull(rs1.Fields("calc_period_name").Value), "", rs1.Fields("calc_period_name").Value)
                mdr.Item(9) = IIf(IsDBNull(rs1.Fields("calc_p_id").Value), 0, rs1.Fields("calc_p_id").Value)
                mdr.Item(7) = False
                mdr.Item(14) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)

                ' Column 10 is ticked only for a nonzero accounting-period id; for example,
                ' calc_p_id 3 gives a ticked row, and null gives 0 in column 9 and no tick.
                If IIf(IsDBNull(rs1.Fields("calc_p_id").Value), 0, rs1.Fields("calc_p_id").Value) <> 0 Then
                    mdr.Item(10) = True
                Else
                    mdr.Item(10) = False
                End If
                ' Column 11 codes the punch as 0 check-in, 1 check-out or 2 for leave,
                ' undetermined or absence. Column 15 codes the status from 1 to 5 and drives the
                ' row colour.
                If rs1.Fields("CHECKTYPE").Value = xinvar Then


                    ' No Period row for this employee and shift means the check-in lies outside
                    ' the shift times, giving status code 1.
                    If rs15.RecordCount = 0 Then
                        mdr.Item(5) = "حضور خارج مواعيد الفترات"
                        mdr.Item(15) = 1


                    End If
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(11) = 0
                ElseIf rs1.Fields("CHECKTYPE").Value = "A" Then
                    mdr.Item(5) = "أجازة"
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(4) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)

                    mdr.Item(15) = 2
                    mdr.Item(11) = 2
                ElseIf rs1.Fields("CHECKTYPE").Value = "R" Then
                    mdr.Item(5) = "غير محدد"
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(15) = 3
                    mdr.Item(11) = 2
                ElseIf rs1.Fields("CHECKTYPE").Value = "B" Then
                    mdr.Item(5) = "غياب بإذن"
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(15) = 4
                    mdr.Item(11) = 2
                ElseIf rs1.Fields("CHECKTYPE").Value = "X" Then
                    mdr.Item(5) = "غياب بدون إذن"
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(15) = 5
                    mdr.Item(11) = 2
                ElseIf rs1.Fields("CHECKTYPE").Value = xoutvar Then
                    mdr.Item(6) = IIf(IsDBNull(rs1.Fields("p_name").Value), "", rs1.Fields("p_name").Value)
                    mdr.Item(4) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(11) = 1
                End If
            ElseIf rs1.Fields("Hour").Value = 1 Then
                mdr.Item(0) = IIf(IsDBNull(rs1.Fields("USERID").Value), "", rs1.Fields("USERID").Value)
                mdr.Item(1) = IIf(IsDBNull(rs1.Fields("em_name").Value), "", rs1.Fields("em_name").Value)
                mdr.Item(2) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)

                mdr.Item(8) = IIf(IsDBNull(rs1.Fields("calc_period_name").Value), "", rs1.Fields("calc_period_name").Value)
                mdr.Item(9) = IIf(IsDBNull(rs1.Fields("calc_p_id").Value), 0, rs1.Fields("calc_p_id").Value)
                mdr.Item(14) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)

                mdr.Item(7) = False

                If IIf(IsDBNull(rs1.Fields("calc_p_id").Value), 0, rs1.Fields("calc_p_id").Value) <> 0 Then
                    mdr.Item(10) = True
                Else
                    mdr.Item(10) = False
                End If
                mdr.Item(6) = "ساعات عمل"
                If rs1.Fields("CHECKTYPE").Value = xinvar Then
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    xchecktime = rs1.Fields("CHECKTIME").Value
                    mdr.Item(11) = 0

                ElseIf rs1.Fields("CHECKTYPE").Value = "A" Then
                    mdr.Item(5) = "أجازة"

                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(11) = 2
                    mdr.Item(15) = 2
                ElseIf rs1.Fields("CHECKTYPE").Value = "R" Then
                    mdr.Item(5) = "غير محدد"
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(11) = 2
                    mdr.Item(15) = 3
                ElseIf rs1.Fields("CHECKTYPE").Value = "B" Then
                    mdr.Item(5) = "غياب بإذن"
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(11) = 2
                    mdr.Item(15) = 4
                ElseIf rs1.Fields("CHECKTYPE").Value = "X" Then
                    mdr.Item(5) = "غياب بدون إذن"
                    mdr.Item(3) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(11) = 2
                    mdr.Item(15) = 5
                ElseIf rs1.Fields("CHECKTYPE").Value = xoutvar Then
                    mdr.Item(4) = IIf(IsDBNull(rs1.Fields("CHECKTIME").Value), "", rs1.Fields("CHECKTIME").Value)
                    mdr.Item(11) = 1
                End If
            End If
            ' Rows are added in the query's CHECKTIME order, which the pairing pass below walks by
            ' index.
            task_table.Rows.Add(mdr)
            rs1.MoveNext()

        End While

        rs1.Close()
        xp_tsk = False
        ' c holds the type of the previous check-in or check-out row; it starts at 3, which
        ' matches neither 0 nor 1, so the first row is never flagged.
        c = 3
        ' Every repeat flag of this employee is cleared, not only those in the D3 to D4 range,
        ' before the pass below sets them again.
        db.Execute("Update checkinout set repeat = null where userid = " & ComboBox2.SelectedValue)
        xy = 0
        For Each dr As DataRow In task_table.Rows
            ' Type-2 rows are skipped, and a null type counts as 0, like a check-in. A row is
            ' flagged when its type equals that of the previous in/out row. For example, in at
            ' 08:00, leave, then in at 09:00 is handled this way: the leave row is skipped, the
            ' 09:00 row meets c = 0, and the 08:00 row is flagged.
            If IIf(IsDBNull(dr.Item(11)), 0, dr.Item(11)) <> 2 And IIf(IsDBNull(dr.Item(11)), 0, dr.Item(11)) = c Then
                If dr.Item(11) = 0 Then
                    ' Two check-ins in a row: the earlier one, at index mm, is the one without a
                    ' check-out.
                    If mm >= 0 Then
                        task_table.Rows(mm).Item(13) = 10
                        task_table.Rows(mm).Item(5) = "حضور بدون انصراف"
                        task_table.Rows(mm).Item(15) = 6
                    End If
                    xchecktime = task_table.Rows(mm).Item(14)
                    ' The flag is matched on this employee's CHECKTIME, taken from column 14.
                    db.Execute("Update checkinout set repeat = 10 where checktime ='" & xchecktime & "' and userid = " & ComboBox2.SelectedValue)
                Else
                    ' With two check-outs in a row, the later one has no check-in, so mm is
                    ' pointed at the current row and the database flag and code 6 go to this row.
                    ' For example, out at 17:00 then out at 18:00 flags the 18:00 row.
                    dr.Item(13) = 10
                    dr.Item(5) = "انصراف بدون حضور"
                    mm = xy
                    xchecktime = task_table.Rows(mm).Item(14)
                    db.Execute("Update checkinout set repeat = 10 where checktime ='" & xchecktime & "' and userid = " & ComboBox2.SelectedValue)
                    ' Code 6 replaces any earlier status code, such as 1, so a flagged row is
                    ' always coloured pink.
                    task_table.Rows(mm).Item(15) = 6

                End If
            Else
            End If


            ' Only check-in and check-out rows update c and mm, so mm always indexes the last such
            ' row when the next one is compared.
            If IIf(IsDBNull(dr.Item(11)), 0, dr.Item(11)) <> 2 Then
                c = Val(IIf(IsDBNull(dr.Item(11)), 0, dr.Item(11)))
                mm = xy
            Else

            End If

            ' xy tracks dr's index in task_table.Rows, which mm copies when a row becomes the
            ' previous in/out row.
            xy = xy + 1
        Next
        ' Colours are applied after the pairing pass so that code 6 is seen. Codes 1 and 4 share
        ' yellow, and a null or unknown code keeps the default background. This relies on DG1's
        ' rows being in task_table order.
        For i As Integer = 0 To DG1.Rows.Count - 1
            If IIf(IsDBNull(DG1.Rows(i).Cells(15).Value), 0, DG1.Rows(i).Cells(15).Value) = 1 Then
                DG1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
            ElseIf IIf(IsDBNull(DG1.Rows(i).Cells(15).Value), 0, DG1.Rows(i).Cells(15).Value) = 2 Then
                DG1.Rows(i).DefaultCellStyle.BackColor = Color.PaleGreen
            ElseIf IIf(IsDBNull(DG1.Rows(i).Cells(15).Value), 0, DG1.Rows(i).Cells(15).Value) = 3 Then
                DG1.Rows(i).DefaultCellStyle.BackColor = Color.Tomato
            ElseIf IIf(IsDBNull(DG1.Rows(i).Cells(15).Value), 0, DG1.Rows(i).Cells(15).Value) = 4 Then
                DG1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
            ElseIf IIf(IsDBNull(DG1.Rows(i).Cells(15).Value), 0, DG1.Rows(i).Cells(15).Value) = 5 Then
                DG1.Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
            ElseIf IIf(IsDBNull(DG1.Rows(i).Cells(15).Value), 0, DG1.Rows(i).Cells(15).Value) = 6 Then
                DG1.Rows(i).DefaultCellStyle.BackColor = Color.Pink
            End If
        Next
    End Sub

End Class

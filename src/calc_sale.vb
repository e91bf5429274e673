' Computes payroll for the accounting period chosen in ComboBox2 from the attendance punches in
' checkinout, writes one sal_tbl row per employee and shows those rows in DG1 with a totals row.
' Loading the form builds the grid's DataTable and fills the period list. new_calc_sal reads the
' factors in basic and rebuilds the period's sal_tbl rows: monthly staff are priced through their
' shift rows in period, hourly staff through In/Out pairs. It then reloads the grid from sal_tbl.
' calc_lat, the Excel export and both print buttons work only from what is in the grid, so
' new_calc_sal must run first. Reports are passed through the lat_rep and [print] tables to
' frm_prn, which is shown after its xtype is set to 3, 4 or 5.
Imports System.Data
Imports System.Data.OleDb
Imports ADODB
Public Class calc_sale
    ''' <summary>
    ''' task_table backs DG1 and acc_table backs ComboBox2. Each variable gets its own DataTable,
    ''' because As New applies to every name in the list.
    ''' </summary>
    Dim task_table, acc_table As New DataTable
    ''' <summary>
    ''' calc_lat sets this to a caption holding the ticked worker's name just before frm_prn is
    ''' shown for that worker.
    ''' </summary>
    Public xnm As String
    ''' <summary>
    ''' Builds the columns of both tables before any data arrives, binds them, styles the grid by
    ''' column index and fills the period list. Every other method addresses grid cells by these
    ''' positions, so adding or reordering columns shifts all of them.
    ''' </summary>
    Private Sub calc_sale_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        acc_table.Columns.Add("code", GetType(String))
        acc_table.Columns.Add("name", GetType(String))

        ' acc_table is bound while it is still empty, so the Rows.Add calls below appear in the
        ' list. The visible text is name, and SelectedValue is the code that new_calc_sal puts
        ' into every calc_p_id filter.
        ComboBox2.DataSource = acc_table

        ComboBox2.DisplayMember = "name"
        ComboBox2.ValueMember = "code"
        ' Column positions 0 to 20 are fixed by this order. Columns 0–15 are shown and exported;
        ' 16–19 are hidden working columns, with 17 and 18 holding overtime and late hours for the
        ' payslip labels; 20 is the Boolean tick read by calc_lat and Button5. Every other column
        ' is typed String, so amounts live in the grid as formatted text.
        task_table.Columns.Add("الكود", GetType(String))
        task_table.Columns.Add("اسم الموظف", GetType(String))
        task_table.Columns.Add("الاساسي", GetType(String))
        task_table.Columns.Add("اضافي", GetType(String))
        task_table.Columns.Add("حوافز", GetType(String))
        task_table.Columns.Add("ا مستحق", GetType(String))
        task_table.Columns.Add("تأخير", GetType(String))
        task_table.Columns.Add("خطأ بصم", GetType(String))
        task_table.Columns.Add("غ بإذن", GetType(String))
        task_table.Columns.Add("غ ب إذن", GetType(String))
        task_table.Columns.Add("خصومات", GetType(String))
        task_table.Columns.Add("خ.راحه", GetType(String))
        task_table.Columns.Add("سلف", GetType(String))
        task_table.Columns.Add("ا مستقطع", GetType(String))
        task_table.Columns.Add("تأمين", GetType(String))
        task_table.Columns.Add("صافي", GetType(String))
        task_table.Columns.Add("1", GetType(String))
        task_table.Columns.Add("2", GetType(String))
        task_table.Columns.Add("3", GetType(String))
        task_table.Columns.Add("4", GetType(String))
        task_table.Columns.Add("c", GetType(Boolean))

        DG1.DataSource = task_table
        DG1.DefaultCellStyle.BackColor = Color.WhiteSmoke
        DG1.CellBorderStyle = DataGridViewCellBorderStyle.Raised
        ' Column 5 gets font size 8 while the others get 9, because it holds the longest text: an
        ' amount followed by a day count. Columns 16–18 keep the default font.
        DG1.Columns(0).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(1).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(2).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(3).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(4).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(5).DefaultCellStyle.Font = New Font("tahoma", 8, FontStyle.Bold)
        DG1.Columns(6).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(7).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(8).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(9).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(10).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(11).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(12).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(13).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(14).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(15).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(19).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(20).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.ColumnHeadersDefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Widths are set only for shown columns, and column 20, the tick box, is kept narrow.
        DG1.Columns(0).Width = 70
        DG1.Columns(1).Width = 180
        DG1.Columns(2).Width = 150
        DG1.Columns(3).Width = 80
        DG1.Columns(4).Width = 80
        DG1.Columns(5).Width = 130
        DG1.Columns(6).Width = 80
        DG1.Columns(7).Width = 80
        DG1.Columns(8).Width = 80
        DG1.Columns(9).Width = 80
        DG1.Columns(10).Width = 80
        DG1.Columns(11).Width = 80
        DG1.Columns(12).Width = 80
        DG1.Columns(13).Width = 80
        DG1.Columns(14).Width = 80
        DG1.Columns(15).Width = 80
        DG1.Columns(20).Width = 40

        ' Columns 7, 15 and 20 are left editable. An edit changes only the grid cell. The export
        ' and both print buttons copy from the cells, so edited values reach the printouts and the
        ' workbook but not sal_tbl.
        DG1.Columns(0).ReadOnly = True
        DG1.Columns(1).ReadOnly = True
        DG1.Columns(2).ReadOnly = True
        DG1.Columns(3).ReadOnly = True
        DG1.Columns(4).ReadOnly = True
        DG1.Columns(5).ReadOnly = True
        DG1.Columns(6).ReadOnly = True
        DG1.Columns(8).ReadOnly = True
        DG1.Columns(9).ReadOnly = True
        DG1.Columns(10).ReadOnly = True
        DG1.Columns(11).ReadOnly = True
        DG1.Columns(12).ReadOnly = True
        DG1.Columns(13).ReadOnly = True
        DG1.Columns(14).ReadOnly = True
        DG1.Columns(16).Visible = False
        DG1.Columns(17).Visible = False
        DG1.Columns(18).Visible = False
        DG1.Columns(19).Visible = False
        DG1.Columns(20).Visible = True
        ' Column 9 is hidden, yet new_calc_sal still fills and totals it, and the export and
        ' prints still read it.
        DG1.Columns(9).Visible = False

        ' The period list is cleared, then gets one row per calc_period record.
        Dim rs = New ADODB.RecordsetClass
        acc_table.Clear()
        rs.Open("select calc_period_id as code,calc_period_name as name from calc_period ", db)
        Do While Not rs.EOF
            acc_table.Rows.Add(rs.Fields("code").Value, rs.Fields("name").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        ' Blanking the selection leaves no period chosen at start. new_calc_sal stops with a
        ' prompt while the text is empty.
        ComboBox2.SelectedIndex = -1
        ComboBox2.Text = ""

    End Sub

    ''' <summary>
    ''' Runs the full calculation and grid reload.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        new_calc_sal()
    End Sub

    ''' <summary>
    ''' Runs the whole payroll for the selected period in five steps. It asks before overwriting
    ''' stored results, reads the factors from basic and deletes the period's sal_tbl rows. It then
    ''' inserts one computed row per employee with punches in the period. Finally it rebuilds
    ''' task_table from sal_tbl and appends a totals row. When the user declines to recalculate,
    ''' only the last step runs, so the grid shows what was stored earlier.
    ''' </summary>
    Sub new_calc_sal()
        If Trim(ComboBox2.Text) = "" Then
            MsgBox("اختار الفترة المحاسبية", MsgBoxStyle.OkOnly, xapp)
            ComboBox2.Focus()
            Exit Sub
        End If
        ' All working variables are declared once for the whole run. rr and dd1 hold the shift
        ' code and date of the last punch handled, and updis_f holds the last early-leave charge.
        ' These are assigned only inside the punch loop, so their values carry from one shift and
        ' one employee to the next.
        Dim sid, fri_pay, wrk_fact, lat_way, abs_cnt, pp1, rr, n_dd1 As Integer
        Dim p_ou_dis, p_iu_dis, p_iu_dis_a, do_dis, dd_dis, fn_p, f_to, f_in As Single
        Dim hpday, allowP, n_sal, n_dd, f_hr, n_dd_cp, ins_v As Single
        Dim p_RR_dis, w_late, late_p, tot_loan, w_v_insin, w_updis_ou As Single
        Dim w_dis_to, w_dis_in, w_dis_ou, t_sub, t_ext, v_time As Single
        Dim v, v1, v_q, n_eT As Single
        Dim updis_f As Double
        Dim d1, d2, f1, f2, e_f1, e_f2, dd1 As Date
        Dim p_f_dis, p_t_dis, xtx, s_t, p_in_x, cy_in_t, c_sh_in, c_sh_in_t, updiss As Date
        Dim f_tm, p_ou_time, c_sh_ou, x_t1, x_t2, p_to_x, p_ou_x As Date
        Dim tot3, tot4, tot5, tot6, tot7, tot8, tot9, tot10, tot11, tot12, tot13, tot14, tot15 As Single
        Dim rs, rs2, rsperiod As New ADODB.Recordset
        ' sid = 1 means recalculate. Stored rows for the period trigger a Yes/No question; with no
        ' stored rows the run goes ahead without asking.
        rs.Open(" select * from sal_tbl where calc_p_id = " & Val(ComboBox2.SelectedValue), db)
        If rs.RecordCount > 0 Then
            Dim xx As Integer
            xx = MsgBox("تم حساب المرتبات لهذه الفترة هل تريد اعادة الحساب ؟", MsgBoxStyle.Critical + vbYesNo, xapp)
            If xx = vbYes Then sid = 1 Else sid = 0
        Else
            sid = 1
        End If
        rs.Close()
        ' Everything up to the matching End If runs only when recalculating.
        If sid = 1 Then

            rs.Open("select * from basic", db)

            ' Factors come from the first row of basic; multipliers default to 1 when null. The
            ' three allowances are multiplied by 60 because they are later added to times as
            ' minutes, so 0.25 becomes 15. p_ou_dis is the grace after a shift starts, p_iu_dis
            ' the grace before it ends, and p_iu_dis_a a window after it ends.
            do_dis = IIf(IsDBNull(rs.Fields("oabs").Value), 1, rs.Fields("oabs").Value)
            dd_dis = IIf(IsDBNull(rs.Fields("uabs").Value), 1, rs.Fields("uabs").Value)
            p_ou_dis = 60 * IIf(IsDBNull(rs.Fields("com_allow_a").Value), 1, rs.Fields("com_allow_a").Value)
            p_iu_dis = 60 * IIf(IsDBNull(rs.Fields("dep_allow_b").Value), 1, rs.Fields("dep_allow_b").Value)
            p_iu_dis_a = 60 * IIf(IsDBNull(rs.Fields("dep_allow_a").Value), 1, rs.Fields("dep_allow_a").Value)
            fn_p = IIf(IsDBNull(rs.Fields("fn_p").Value), 1, rs.Fields("fn_p").Value)
            f_to = IIf(IsDBNull(rs.Fields("sub_fact").Value), 1, rs.Fields("sub_fact").Value)
            f_in = IIf(IsDBNull(rs.Fields("ext_fact").Value), 1, rs.Fields("ext_fact").Value)
            ' These mode flags default to 0. wrk_fact = 1 switches to each employee's own late
            ' factor, and lat_way = 1 charges lateness in stepped fractions of a day. fri_pay = 1
            ' enables the absence credit for hourly staff, with abs_cnt as its threshold.
            wrk_fact = IIf(IsDBNull(rs.Fields("wrk_fact").Value), 0, rs.Fields("wrk_fact").Value)
            lat_way = IIf(IsDBNull(rs.Fields("lat_way").Value), 0, rs.Fields("lat_way").Value)
            fri_pay = IIf(IsDBNull(rs.Fields("fri_pay").Value), 0, rs.Fields("fri_pay").Value)
            abs_cnt = IIf(IsDBNull(rs.Fields("abs_cnt").Value), 0, rs.Fields("abs_cnt").Value)
            ' In stepped mode the charged hours already scale with hpday, so the basic late
            ' multiplier is set to 1. A per-employee lat_fact read later under wrk_fact = 1 still
            ' replaces it.
            If lat_way = 1 Then
                f_to = 1
            End If
            rs.Close()
            ' The period's old rows are removed before anything is computed, so a period that now
            ' has no punches ends up with no rows.
            db.Execute("delete from sal_tbl where calc_p_id = " & Val(ComboBox2.SelectedValue))
            ' d1 (1 Jan 1900) and d2 (the next day) are anchor dates. Clock times from punches and
            ' shifts are rebuilt on one of them, so only the time of day and the side of midnight
            ' decide a comparison.
            d1 = #1/1/1900#
            d2 = DateAdd(DateInterval.Day, 1, d1)

            ' f1 and f2 are the first and last punch of the period across all employees. They give
            ' the paid day count n_dd1 and the sub_ext range for monthly staff and the loan range
            ' for hourly staff. With no punches only a message appears; the employee query below
            ' then returns no rows, as it filters on the same period.
            rs.Open("select * from checkinout where calc_p_id = " & Val(ComboBox2.SelectedValue) & " order by checktime", db)
            If rs.RecordCount > 0 Then

                f1 = rs.Fields("CHECKTIME").Value
                rs.MoveLast()

                f2 = rs.Fields("CHECKTIME").Value

            Else
                MsgBox("لم يتم تسجيل بيانات لهذه الفترة المحاسبية")
            End If

            rs.Close()

            ' The WHERE clause tests a CHECKINOUT column, so employees without a punch in the
            ' period drop out. DISTINCT leaves one row per employee, however many punches they
            ' have.
            rs.Open("Select DISTINCT emp_data.* FROM emp_data LEFT OUTER JOIN CHECKINOUT ON emp_data.em_code = CHECKINOUT.USERID Where (CHECKINOUT.calc_p_id = " & Val(ComboBox2.SelectedValue) & ")", db)
            While Not rs.EOF

                Dim rsper As New ADODB.Recordset
                pp1 = rs.Fields("em_code").Value
                ' hpday is a time field whose hour part is the working hours per day: 08:00 gives
                ' 8, and null falls back to 1:00, which gives 1. The .Hour call is late-bound on
                ' the Object that IIf returns.
                hpday = IIf(IsDBNull(rs.Fields("hpday").Value), #1:00:00 AM#, rs.Fields("hpday").Value).hour
                ' e_f1 and e_f2 are this employee's own first and last punch in the period. They
                ' bound the loan sum for monthly staff and the sub_ext sum for hourly staff, and
                ' keep the previous employee's values if this query returns no rows.
                rsper.Open("select * from checkinout where userid = " & rs.Fields("em_code").Value & " and  calc_p_id = " & Val(ComboBox2.SelectedValue) & " order by checktime", db)
                If rsper.RecordCount > 0 Then
                    e_f1 = rsper.Fields("CHECKTIME").Value
                    rsper.MoveLast()
                    e_f2 = rsper.Fields("CHECKTIME").Value
                End If
                rsper.Close()
                ' Per-employee totals: p_RR_dis collects overtime hours, w_late late and
                ' early-leave hours, late_p break overruns and tot_loan the loan sum.
                p_RR_dis = 0
                w_late = 0
                late_p = 0
                tot_loan = 0
                ' With wrk_fact = 1, the late multiplier is this employee's lat_fact, or 1 when it
                ' is null, set afresh for each employee.
                If wrk_fact = 1 Then
                    f_to = IIf(IsDBNull(rs.Fields("lat_fact").Value), 1, rs.Fields("lat_fact").Value)
                End If

                ' Hour = 0 marks monthly staff, who are priced by shift rules; any other value
                ' takes the hourly branch below.
                If rs.Fields("Hour").Value = 0 Then
                    allowP = IIf(IsDBNull(rs.Fields("allowP_h").Value), 0, rs.Fields("allowP_h").Value)
                    n_sal = IIf(IsDBNull(rs.Fields("em_salary").Value), 0, rs.Fields("em_salary").Value)
                    ' n_dd is the day divisor for the salary; it is 30 when null.
                    n_dd = IIf(IsDBNull(rs.Fields("dcount").Value), 30, rs.Fields("dcount").Value)
                    hpday = IIf(IsDBNull(rs.Fields("hpday").Value), #1:00:00 AM#, rs.Fields("hpday").Value).hour
                    ' f_hr is the hourly rate behind every time-based amount: salary 3000, 30 days
                    ' and 8 hours give 12.5. An hpday of 0 sets the rate to 1 instead of dividing
                    ' by zero.
                    If hpday = 0 Then
                        f_hr = 1
                    Else
                        f_hr = n_sal / n_dd / hpday
                    End If


                    ' Paid days count both ends of the period's punch range. 1 March to 31 March
                    ' gives 31, so with the numbers above n_dd_cp = 3000 / 30 * 31 = 3100.
                    n_dd1 = CInt(DateDiff("d", f1.Date, f2.Date) + 1)

                    n_dd_cp = n_sal / n_dd * n_dd1

                    ' Insurance is taken as 0 when null and is later subtracted from the net.
                    ins_v = IIf(IsDBNull(rs.Fields("ins_val").Value), 0, rs.Fields("ins_val").Value)

                    ' Absence hours and the additions and deductions are reset for each employee.
                    w_dis_to = 0
                    w_dis_in = 0
                    w_dis_ou = 0
                    t_sub = 0
                    t_ext = 0

                    ' Each shift row for the employee is priced on its own, using only the punches
                    ' tagged with that shift's p_code.
                    rsperiod.Open("select * from period where emp_code = " & rs.Fields("em_code").Value, db)
                    While Not rsperiod.EOF
                        ' Limits for this shift: p_f_dis is the latest In not counted as late
                        ' (start plus grace), p_t_dis the earliest Out not counted as early (end
                        ' minus grace), and xtx the end plus the after-shift window. For
                        ' 08:00–16:00 with 0.25-hour allowances they are 08:15, 15:45 and 16:15.
                        p_f_dis = DateAdd(DateInterval.Minute, p_ou_dis, rsperiod.Fields("p_from").Value)
                        p_t_dis = DateAdd(DateInterval.Minute, -p_iu_dis, rsperiod.Fields("p_to").Value)
                        xtx = DateAdd(DateInterval.Minute, p_iu_dis_a, rsperiod.Fields("p_to").Value)
                        ' Punches must arrive in time order. An Out reads cy_in_t from the In
                        ' before it, and an In reads rr, dd1, p_ou_time and updis_f left by the
                        ' punches before it.
                        rs2.Open(" select * from checkinout where userid = " & rs.Fields("em_code").Value & " and p_code = " & rsperiod.Fields("p_code").Value & " and calc_p_id = " & Val(ComboBox2.SelectedValue) & " And  (checktype = 'I' Or checktype = 'O')  order by checktime", db)
                        While Not rs2.EOF
                            s_t = rsperiod.Fields("p_from").Value
                            If rs2.Fields("CHECKTYPE").Value = "I" Then
                                p_in_x = rs2.Fields("CHECKTIME").Value
                                cy_in_t = p_in_x.Date
                                ' The In's clock time and the late limit are both placed on d2, so
                                ' the test below compares times of day only. c_sh_in_t is set
                                ' here, but the Out branch sets it again before reading it.
                                c_sh_in = New Date(d2.Year, d2.Month, d2.Day, p_in_x.Hour, p_in_x.Minute, 0)
                                c_sh_in_t = New Date(d1.Year, d1.Month, d1.Day, p_f_dis.Hour, p_f_dis.Minute, 0)
                                updiss = New Date(d2.Year, d2.Month, d2.Day, p_f_dis.Hour, p_f_dis.Minute, 0)

                                v = get_time(c_sh_in)
                                ' Every branch of the nested IIf yields updiss, so this tests only
                                ' whether the In is at or after the late limit.
                                If c_sh_in >= IIf(rsperiod.Fields("p_to").Value < rsperiod.Fields("p_from").Value, IIf(v >= 12, updiss, updiss), updiss) Then
                                    ' n_eT is the lateness: the get_time value of the punch minus
                                    ' that of the limit. The code treats it as hours on a 24-hour
                                    ' clock, adding 24 when its magnitude is over 12; later it is
                                    ' clipped to 0–24.
                                    n_eT = get_time(rs2.Fields("CHECKTIME").Value) - get_time(p_f_dis)
                                    If Math.Abs(n_eT) > 12 Then n_eT = n_eT + 24
                                    ' An In with the same shift code and date as the previous
                                    ' punch is a return after a break. The last early-leave charge
                                    ' updis_f is taken back from w_late, and break time beyond
                                    ' allowP hours goes to late_p. Example: Out 12:00, In 13:30
                                    ' and allowP 1 give v1 = 1.5, adding 0.5.
                                    If rr = rsperiod.Fields("p_code").Value And dd1 = CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd")) Then
                                        w_late = w_late - updis_f
                                        c_sh_ou = CDate(rs2.Fields("CHECKTIME").Value)
                                        x_t1 = New Date(d1.Year, d1.Month, d1.Day, c_sh_ou.Hour, c_sh_ou.Minute, 0)
                                        x_t2 = New Date(d1.Year, d1.Month, d1.Day, p_ou_time.Hour, p_ou_time.Minute, 0)
                                        v1 = DateDiff(DateInterval.Minute, x_t2, x_t1) / 60
                                        If v1 > allowP Then late_p = late_p + v1 - allowP
                                    Else
                                        ' In stepped mode, lateness clipped to 0–24 and rounded to
                                        ' 2 places is charged as a fraction of hpday. Under 0.25
                                        ' hours charges nothing, then a quarter, a half or three
                                        ' quarters, and 1 hour or more charges the full hpday.
                                        ' With hpday 8, 0.4 hours late charges 2 hours.
                                        If lat_way = 1 Then
                                            If Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) < 0.25 Then
                                                v_q = hpday * 0
                                            ElseIf Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) >= 0.25 And Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) < 0.5 Then
                                                v_q = hpday * 0.25
                                            ElseIf Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) >= 0.5 And Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) < 0.75 Then
                                                v_q = hpday * 0.5
                                            ElseIf Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) >= 0.75 And Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) < 1 Then
                                                v_q = hpday * 0.75
                                            Else
                                                v_q = hpday * 1
                                            End If
                                            w_late += v_q
                                            w_v_insin += v_q
                                        Else
                                            ' Outside stepped mode the clipped lateness hours
                                            ' themselves are charged.
                                            w_late = w_late + IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT))
                                            w_v_insin = w_v_insin + IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT))
                                        End If
                                    End If

                                Else


                                    ' An In before the late limit adds the gap between the In and
                                    ' the limit to p_RR_dis as overtime. The gap is measured to
                                    ' the limit, not to the shift start, and nothing is added when
                                    ' the In continues the same shift and day.
                                    n_eT = get_time(p_f_dis) - get_time(rs2.Fields("CHECKTIME").Value)
                                    If Math.Abs(n_eT) > 12 Then

                                    End If
                                    If rr = rsperiod.Fields("p_code").Value And dd1 = CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd")) Then
                                    Else
                                        p_RR_dis += n_eT
                                    End If
                                End If
                                ' Records this In's shift and date, so the next punch can tell
                                ' whether it belongs to the same shift and day.
                                rr = rsperiod.Fields("p_code").Value
                                dd1 = CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd"))

                            ElseIf rs2.Fields("CHECKTYPE").Value = "O" Then
                                ' Out branch: the shift code is recorded, and the If below handles
                                ' the date.
                                rr = rsperiod.Fields("p_code").Value

                                ' An Out dated after dd1 leaves dd1 at the earlier date, so an
                                ' overnight Out stays tied to the day its In was on; otherwise dd1
                                ' takes the Out's date.
                                If CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd")) > dd1 Then

                                Else
                                    dd1 = CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd"))
                                End If
                                f_tm = rs2.Fields("CHECKTIME").Value
                                ' p_ou_time keeps only the Out's clock time; a later return In on
                                ' the same shift and day measures its break from it.
                                p_ou_time = New Date(1899, 12, 30, f_tm.Hour, f_tm.Minute, 0)
                                p_in_x = CDate(rs2.Fields("CHECKTIME").Value)
                                ' The placement made here is replaced by the If block below in
                                ' every case.
                                If p_in_x.Date <= cy_in_t Then c_sh_in = New Date(d1.Year, d1.Month, d1.Day, p_in_x.Hour, p_in_x.Minute, 0) Else c_sh_in = New Date(d1.Year, d1.Month, 2, p_in_x.Hour, p_in_x.Minute, 0)
                                ' On an overnight shift (xtx before p_from), the Out and the
                                ' early-leave limit both land on 2 Jan 1900, which d2 also is. On
                                ' a day shift, the limit is on d1, and the Out is on d1 unless its
                                ' date is after the last In's date. A later Out goes on 2 Jan, so
                                ' an Out past midnight sorts after the limit.
                                If xtx < rsperiod.Fields("p_from").Value Then
                                    c_sh_in_t = New Date(d2.Year, d2.Month, d2.Day, p_t_dis.Hour, p_t_dis.Minute, 0)
                                    If p_in_x.Date <= cy_in_t Then
                                        c_sh_in = New Date(d2.Year, d2.Month, d2.Day, p_in_x.Hour, p_in_x.Minute, 0)
                                    Else
                                        c_sh_in = New Date(d2.Year, d2.Month, 2, p_in_x.Hour, p_in_x.Minute, 0)
                                    End If
                                Else
                                    c_sh_in_t = New Date(d1.Year, d1.Month, d1.Day, p_t_dis.Hour, p_t_dis.Minute, 0)
                                    If p_in_x.Date <= cy_in_t Then
                                        c_sh_in = New Date(d1.Year, d1.Month, d1.Day, p_in_x.Hour, p_in_x.Minute, 0)
                                    Else
                                        c_sh_in = New Date(d1.Year, d1.Month, 2, p_in_x.Hour, p_in_x.Minute, 0)
                                    End If
                                End If

                                v = get_time(c_sh_in)

                                ' x_t2 is the shift end on the overnight or day anchor, and p_ou_x
                                ' is the Out on the same anchor. p_ou_x moves to 2 Jan when the
                                ' Out's date is after the last In's. Their difference gives
                                ' early-leave or overtime hours.
                                c_sh_ou = IIf(rsperiod.Fields("p_to").Value < rsperiod.Fields("p_from").Value, d2, d1)
                                x_t1 = rsperiod.Fields("p_to").Value
                                x_t2 = New Date(c_sh_ou.Year, c_sh_ou.Month, c_sh_ou.Day, x_t1.Hour, x_t1.Minute, 0)
                                p_to_x = CDate(rs2.Fields("CHECKTIME").Value)
                                If p_in_x.Date <= cy_in_t Then
                                    p_ou_x = New Date(c_sh_ou.Year, c_sh_ou.Month, c_sh_ou.Day, p_to_x.Hour, p_to_x.Minute, 0)
                                Else
                                    p_ou_x = New Date(c_sh_ou.Year, c_sh_ou.Month, 2, p_to_x.Hour, p_to_x.Minute, 0)
                                End If
                                ' For an Out before the early-leave limit, n_eT is the hours from
                                ' the Out to the shift end. End 16:00 and Out 15:00 give 1, which
                                ' exceeds a 15-minute grace, so 0.75 goes to w_late and is kept in
                                ' updis_f for a return In to take back. A gap over 12 hours
                                ' becomes 24 − n_eT and is counted as overtime beyond the
                                ' after-shift window.
                                If c_sh_in < c_sh_in_t Then

                                    n_eT = DateDiff(DateInterval.Minute, p_ou_x, x_t2) / 60
                                    If Math.Abs(n_eT) > 12 Then
                                        n_eT = 24 - n_eT
                                        If n_eT * 60 > p_iu_dis_a Then p_RR_dis = p_RR_dis + n_eT - p_iu_dis_a / 60
                                    Else
                                        If n_eT * 60 > p_iu_dis Then
                                            w_late = w_late + n_eT - p_iu_dis / 60
                                            w_updis_ou = w_updis_ou + n_eT - p_iu_dis / 60
                                            updis_f = n_eT - p_iu_dis / 60
                                        End If
                                    End If
                                Else
                                    ' This branch handles an Out at or after the early-leave
                                    ' limit; any time past the shift's end (x_t2) is added to
                                    ' overtime.
                                    If p_ou_x > x_t2 Then
                                        n_eT = DateDiff(DateInterval.Minute, x_t2, p_ou_x) / 60
                                        p_RR_dis += n_eT
                                    End If
                                End If

                            End If

                            rs2.MoveNext()
                        End While
                        rs2.Close()
                        n_dd_cp = n_sal / n_dd * n_dd1
                        ' Selects absence-type records for the shift: repeat = 10, or checktype X,
                        ' B or R. Each record charges the whole shift length v_time to one bucket.
                        rs2.Open("Select * from checkinout where userid = " & rs.Fields("em_code").Value & "and p_code = " & rsperiod.Fields("p_code").Value & " and calc_p_id = " & Val(ComboBox2.SelectedValue) & " And (isnull(repeat,0) = 10 or checktype = 'X' Or checktype = 'B' Or checktype = 'R')  order by checktime", db)
                        ' This is the shift length in hours, charged whole for each absence
                        ' record: the minutes from p_from to p_to divided by 60, e.g. 08:00–16:00
                        ' gives 8, with p_to on the next day when it is before p_from.
                        v_time = IIf(rsperiod.Fields("p_to").Value < rsperiod.Fields("p_from").Value, DateDiff(DateInterval.Minute, CDate(rsperiod.Fields("p_from").Value), DateAdd(DateInterval.Day, 1, CDate(rsperiod.Fields("p_to").Value))), DateDiff(DateInterval.Minute, CDate(rsperiod.Fields("p_from").Value), CDate(rsperiod.Fields("p_to").Value))) / 60
                        While Not rs2.EOF
                            ' repeat = 10 is tested first, so such a record goes to w_dis_to
                            ' whatever its type. X goes to w_dis_in, B to w_dis_ou and R to
                            ' w_dis_to. With an 8-hour shift, two B records make w_dis_ou 16.
                            If IIf(IsDBNull(rs2.Fields("repeat").Value), 0, rs2.Fields("repeat").Value) = 10 Then
                                w_dis_to += v_time
                            ElseIf rs2.Fields("CHECKTYPE").Value = "X" Then
                                w_dis_in += v_time
                            ElseIf rs2.Fields("CHECKTYPE").Value = "B" Then
                                w_dis_ou += v_time
                            ElseIf rs2.Fields("CHECKTYPE").Value = "R" Then
                                w_dis_to += v_time
                            End If
                            rs2.MoveNext()
                        End While
                        rs2.Close()
                        rsperiod.MoveNext()
                    End While
                    rsperiod.Close()

                    ' Sums amounts over the period range f1–f2, with the dates written as
                    ' yyyy/MM/dd literals. type1 = 1 rows sum into the deductions t_sub and type1
                    ' = 2 rows into the additions t_ext. SUM gives null when nothing matches,
                    ' which becomes 0.
                    rsperiod.Open("SELECT SUM(CASE WHEN type1 = 1 THEN aml ELSE 0 END) AS t_sub, SUM(CASE WHEN type1 = 2 THEN aml ELSE 0 END) AS t_ext From [dbo].[sub_ext] Where em_code = " & rs.Fields("em_code").Value & " and (date >='" & Format(f1, "yyyy/MM/dd") & "' and date <='" & Format(f2, "yyyy/MM/dd") & "')", db)
                    t_sub = IIf(IsDBNull(rsperiod.Fields("t_sub").Value), 0, rsperiod.Fields("t_sub").Value)
                    t_ext = IIf(IsDBNull(rsperiod.Fields("t_ext").Value), 0, rsperiod.Fields("t_ext").Value)

                    rsperiod.Close()
                    ' Loan instalments are summed over this employee's own punch range e_f1–e_f2;
                    ' a null sum becomes 0.
                    rsperiod.Open("SELECT SUM(aml) as tl From loan_d Where emP_code = " & rs.Fields("em_code").Value & " and (p_date >='" & Format(e_f1, "yyyy/MM/dd") & "' and p_date <='" & Format(e_f2, "yyyy/MM/dd") & "')", db)
                    tot_loan = IIf(IsDBNull(rsperiod.Fields("tl").Value), 0, rsperiod.Fields("tl").Value)

                    rsperiod.Close()
                    ' The whole sal_tbl is opened with an updatable cursor only to append one row
                    ' through AddNew and Update.
                    rsperiod.Open("select * from sal_tbl", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                    With rsperiod
                        .AddNew()
                        .Fields("emp_id").Value = rs.Fields("em_code").Value
                        .Fields("calc_p_id").Value = Val(ComboBox2.SelectedValue)
                        ' Each time total is stored with its value, computed as hours × factor ×
                        ' f_hr. With f_hr 12.5, w_late 2 and f_to 1.5, tot_late_v is 37.5.
                        ' Overtime uses f_in, break overruns f_to, repeat absences fn_p, B
                        ' absences do_dis and X absences dd_dis.
                        .Fields("tot_sal").Value = n_sal
                        .Fields("tot_sal_cp").Value = n_dd_cp
                        .Fields("tot_sal_d").Value = n_dd1
                        .Fields("tot_over").Value = p_RR_dis
                        .Fields("tot_over_v").Value = p_RR_dis * f_in * f_hr
                        .Fields("tot_late").Value = w_late
                        .Fields("tot_late_v").Value = w_late * f_to * f_hr
                        .Fields("lateP").Value = late_p
                        .Fields("lateP_V").Value = late_p * f_to * f_hr
                        .Fields("tot_repeat").Value = w_dis_to
                        .Fields("tot_repeat_v").Value = w_dis_to * fn_p * f_hr
                        .Fields("tot_with").Value = w_dis_ou
                        .Fields("tot_with_v").Value = w_dis_ou * do_dis * f_hr
                        .Fields("tot_without").Value = w_dis_in
                        .Fields("tot_without_v").Value = w_dis_in * dd_dis * f_hr
                        .Fields("Sub").Value = t_sub
                        .Fields("extra").Value = t_ext
                        .Fields("ins_val").Value = ins_v
                        .Fields("tot_loan").Value = tot_loan
                        ' Net is the prorated salary plus overtime value, minus late value,
                        ' insurance, break-overrun value and the three absence values, plus
                        ' additions, minus deductions. It is stored as text with two decimals.
                        ' tot_loan is stored alongside but does not enter this net, whereas the
                        ' hourly net below subtracts it.
                        .Fields("net_sal").Value = Format(n_dd_cp + p_RR_dis * f_in * f_hr - (w_late * f_to * f_hr + ins_v) - late_p * f_to * f_hr - w_dis_to * fn_p * f_hr - w_dis_ou * do_dis * f_hr - w_dis_in * dd_dis * f_hr + t_ext - t_sub, "0.00")
                        .Update()
                        .Close()
                    End With
                Else

                    ' Hourly staff: em_salary is read as the rate per hour, and no shift, lateness
                    ' or absence rules apply.
                    n_sal = IIf(IsDBNull(rs.Fields("em_salary").Value), 0, rs.Fields("em_salary").Value)
                    ins_v = IIf(IsDBNull(rs.Fields("ins_val").Value), 0, rs.Fields("ins_val").Value)

                    ' Hours worked by hourly staff pair every Out with the open In before it,
                    ' whatever the shift, and leave out repeat = 10 rows; an Out with no open In
                    ' adds nothing. Example: In 08:00 and Out 12:30 adds 4.5.
                    rs2.Open(" select * from checkinout where userid = " & rs.Fields("em_code").Value & " and calc_p_id = " & Val(ComboBox2.SelectedValue) & " And isnull(repeat,0) <> 10 and (checktype = 'I' Or checktype = 'O')  order by checktime", db)
                    Dim tot_n As Single = 0
                    ' Nothing marks that no In is open. A second In before an Out replaces the
                    ' open one.
                    p_f_dis = Nothing
                    While Not rs2.EOF
                        If rs2.Fields("CHECKTYPE").Value = "I" Then
                            p_f_dis = rs2.Fields("CHECKTIME").Value
                        ElseIf p_f_dis <> Nothing Then
                            x_t1 = CDate(rs2.Fields("CHECKTIME").Value)
                            x_t2 = New Date(p_f_dis.Year, p_f_dis.Month, p_f_dis.Day, p_f_dis.Hour, p_f_dis.Minute, 0)
                            tot_n += DateDiff(DateInterval.Minute, x_t2, x_t1) / 60
                            p_f_dis = Nothing

                        End If
                        rs2.MoveNext()
                    End While
                    rs2.Close()

                    ' With fri_pay = 1, the count of this employee's repeat = 10 or X, B and R
                    ' records is checked against abs_cnt. Below abs_cnt, each record with repeat =
                    ' 10 or checktype A adds hpday hours to tot_n. With abs_cnt 4, two counted
                    ' records, three A records and hpday 8, tot_n grows by 24.
                    If fri_pay = 1 Then
                        n_dd_cp = n_sal / n_dd * n_dd1

                        rs2.Open("Select * from checkinout where userid = " & rs.Fields("em_code").Value & " and calc_p_id = " & Val(ComboBox2.SelectedValue) & " And (isnull(repeat,0) = 10 or checktype = 'X' Or checktype = 'B' Or checktype = 'R')  order by checktime", db)
                        If rs2.RecordCount < abs_cnt Then
                            Dim rsnm As New ADODB.Recordset
                            rsnm.Open("Select * from checkinout where userid = " & rs.Fields("em_code").Value & " and calc_p_id = " & Val(ComboBox2.SelectedValue) & " And (isnull(repeat,0) = 10 or checktype = 'A' )  order by checktime", db)
                            If rsnm.RecordCount > 0 Then tot_n = tot_n + rsnm.RecordCount * hpday
                            rsnm.Close()
                        Else

                        End If
                        rs2.Close()

                    End If
                    ' The ranges here are the reverse of the monthly branch: additions and
                    ' deductions use the employee's punch range e_f1–e_f2, and loans use the
                    ' period range f1–f2.
                    rsperiod.Open("SELECT SUM(CASE WHEN type1 = 1 THEN aml ELSE 0 END) AS t_sub, SUM(CASE WHEN type1 = 2 THEN aml ELSE 0 END) AS t_ext From [dbo].[sub_ext] Where em_code = " & rs.Fields("em_code").Value & " and (date >='" & Format(e_f1, "yyyy/MM/dd") & "' and date <='" & Format(e_f2, "yyyy/MM/dd") & "')", db)
                    t_sub = IIf(IsDBNull(rsperiod.Fields("t_sub").Value), 0, rsperiod.Fields("t_sub").Value)
                    t_ext = IIf(IsDBNull(rsperiod.Fields("t_ext").Value), 0, rsperiod.Fields("t_ext").Value)

                    rsperiod.Close()
                    rsperiod.Open("SELECT SUM(aml) as tl From loan_d Where emp_code = " & rs.Fields("em_code").Value & " and (p_date >='" & Format(f1, "yyyy/MM/dd") & "' and p_date <='" & Format(f2, "yyyy/MM/dd") & "')", db)
                    tot_loan = IIf(IsDBNull(rsperiod.Fields("tl").Value), 0, rsperiod.Fields("tl").Value)


                    rsperiod.Close()
                    rsperiod.Open("select * from sal_tbl", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                    With rsperiod
                        .AddNew()
                        .Fields("emp_id").Value = rs.Fields("em_code").Value
                        .Fields("tot_sal").Value = n_sal
                        .Fields("calc_p_id").Value = Val(ComboBox2.SelectedValue)
                        .Fields("tot_hr").Value = tot_n
                        ' Pay is hours × rate, and the net also subtracts insurance and loans.
                        ' Example: 160 hours at 20, additions 100, deductions 50, insurance 200
                        ' and loans 300 give 3200 + 100 − 50 − 200 − 300 = 2750. Overtime value is
                        ' stored as 0, and the prorated-salary, late and absence fields are not
                        ' assigned here.
                        .Fields("tot_hr_v").Value = tot_n * n_sal
                        .Fields("tot_over_v").Value = 0
                        .Fields("Sub").Value = t_sub
                        .Fields("extra").Value = t_ext
                        .Fields("ins_val").Value = ins_v
                        .Fields("tot_loan").Value = tot_loan
                        .Fields("net_sal").Value = Format(tot_n * n_sal + t_ext - t_sub - ins_v - tot_loan, "0.00")
                        .Update()
                        .Close()
                    End With

                End If
                rs.MoveNext()
            End While
            rs.Close()
        End If
        ' State 1 is adStateOpen; rs is closed if open before it is reused for the grid query.
        If rs.State = 1 Then rs.Close()


        ' Runs whether or not a recalculation happened, so declining the question still shows the
        ' stored rows. The join adds the employee name and the Hour flag, which decides how each
        ' row is laid out.
        rs.Open("SELECT * FROM sal_tbl LEFT OUTER JOIN emp_data ON sal_tbl.emp_id = emp_data.em_code where calc_p_id = " & Val(ComboBox2.SelectedValue), db)
        Dim yr As DataRow
        task_table.Clear()
        While Not rs.EOF
            yr = task_table.NewRow
            yr(0) = rs.Fields("emp_id").Value
            yr(1) = rs.Fields("em_name").Value

            ' Column 2 is the stored salary with two decimals; for hourly staff a fixed text
            ' suffix follows it.
            yr(2) = IIf(IIf(IsDBNull(rs.Fields("Hour").Value), 0, rs.Fields("Hour").Value) = 0, Format(IIf(IsDBNull(rs.Fields("tot_sal").Value), 0, rs.Fields("tot_sal").Value), "0.00"), Format(IIf(IsDBNull(rs.Fields("tot_sal").Value), 0, rs.Fields("tot_sal").Value), "0.00") & " في الساعة ")

            yr(3) = IIf(IsDBNull(rs.Fields("tot_over_v").Value), "", Format(rs.Fields("tot_over_v").Value, "0.00"))
            yr(4) = IIf(IsDBNull(rs.Fields("extra").Value), "", Format(rs.Fields("extra").Value, "0.00"))

            ' Column 5 is the gross. For monthly staff it is prorated salary + overtime value +
            ' additions, followed by the day count tot_sal_d, so 3100 + 150 + 100 shows 3350.00
            ' followed by 31. For hourly staff it is hour pay + additions.
            If IIf(IsDBNull(rs.Fields("Hour").Value), 0, rs.Fields("Hour").Value) = 0 Then
                yr(5) = Format(rs.Fields("tot_sal_cp").Value + rs.Fields("tot_over_v").Value + rs.Fields("extra").Value, "0.00") & " عن " & rs.Fields("tot_sal_d").Value & " يوم"
            Else
                yr(5) = Format(rs.Fields("tot_hr_v").Value + rs.Fields("extra").Value, "0.00")
            End If
            ' Columns 6 to 9 hold the late, repeat, B-absence and X-absence values; column 10
            ' holds the deductions and column 12 the loans.
            yr(6) = IIf(IsDBNull(rs.Fields("tot_late_v").Value), "", rs.Fields("tot_late_v").Value)
            yr(7) = Format(IIf(IsDBNull(rs.Fields("tot_repeat_v").Value), "", rs.Fields("tot_repeat_v").Value), "0.00")
            yr(8) = Format(IIf(IsDBNull(rs.Fields("tot_with_v").Value), "", rs.Fields("tot_with_v").Value), "0.00")
            yr(9) = Format(IIf(IsDBNull(rs.Fields("tot_without_v").Value), "", rs.Fields("tot_without_v").Value), "0.00")
            yr(10) = IIf(IsDBNull(rs.Fields("Sub").Value), "", Format(rs.Fields("Sub").Value, "0.00"))
            yr(12) = IIf(IsDBNull(rs.Fields("tot_loan").Value), "", rs.Fields("tot_loan").Value)
            ' Column 13 totals the deductions. For monthly staff it is loans + late + repeat + B +
            ' X + deductions + break overrun; for hourly staff, deductions + loans. Insurance
            ' stays out of it and shows in column 14. Column 11, the break-overrun value, is 0 for
            ' hourly staff.
            If IIf(IsDBNull(rs.Fields("Hour").Value), 0, rs.Fields("Hour").Value) = 0 Then
                yr(11) = Format(rs.Fields("lateP_V").Value, "0.00")
                yr(13) = Format(IIf(IsDBNull(rs.Fields("tot_loan").Value), 0, rs.Fields("tot_loan").Value) + rs.Fields("tot_late_v").Value + rs.Fields("tot_repeat_v").Value + rs.Fields("tot_with_v").Value + rs.Fields("tot_without_v").Value + rs.Fields("Sub").Value + rs.Fields("lateP_V").Value, "0.00")
            Else
                yr(11) = Format(0, "0.00")
                yr(13) = Format(rs.Fields("Sub").Value + IIf(IsDBNull(rs.Fields("tot_loan").Value), 0, rs.Fields("tot_loan").Value), "0.00")
            End If
            ' Column 15 is the net exactly as stored. Hidden columns 17 and 18 keep the overtime
            ' and late hours for the payslip labels, and column 20 starts unticked.
            yr(14) = rs.Fields("ins_val").Value
            yr(15) = rs.Fields("net_sal").Value
            yr(17) = IIf(IsDBNull(rs.Fields("tot_over").Value), "", rs.Fields("tot_over").Value)
            yr(18) = IIf(IsDBNull(rs.Fields("tot_late").Value), "", rs.Fields("tot_late").Value)
            yr(20) = False

            task_table.Rows.Add(yr)
            rs.MoveNext()
        End While
        rs.Close()
        ' Sums the columns for the totals row. Some cells are read through Val, which takes the
        ' leading number of a text and gives 0 for empty text. Column 5 is not summed, so tot5
        ' stays 0.
        For i As Integer = 0 To DG1.Rows.Count - 1


            tot3 = tot3 + IIf(IsDBNull(DG1.Rows(i).Cells(3).Value), 0, Val(DG1.Rows(i).Cells(3).Value))
            tot4 = tot4 + IIf(IsDBNull(DG1.Rows(i).Cells(4).Value), 0, DG1.Rows(i).Cells(4).Value)
            tot6 = tot6 + IIf(IsDBNull(DG1.Rows(i).Cells(6).Value), 0, Val(DG1.Rows(i).Cells(6).Value))
            tot7 = tot7 + IIf(IsDBNull(DG1.Rows(i).Cells(7).Value), 0, Val(DG1.Rows(i).Cells(7).Value))
            tot8 = tot8 + IIf(IsDBNull(DG1.Rows(i).Cells(8).Value), 0, Val(DG1.Rows(i).Cells(8).Value))
            tot9 = tot9 + IIf(IsDBNull(DG1.Rows(i).Cells(9).Value), 0, Val(DG1.Rows(i).Cells(9).Value))
            tot10 = tot10 + IIf(IsDBNull(DG1.Rows(i).Cells(10).Value), 0, DG1.Rows(i).Cells(10).Value)
            tot11 = tot11 + IIf(IsDBNull(DG1.Rows(i).Cells(11).Value), 0, DG1.Rows(i).Cells(11).Value)
            tot13 = tot13 + IIf(IsDBNull(DG1.Rows(i).Cells(13).Value), 0, DG1.Rows(i).Cells(13).Value)
            tot14 = tot14 + IIf(IsDBNull(DG1.Rows(i).Cells(14).Value), 0, DG1.Rows(i).Cells(14).Value)
            tot12 = tot12 + Val(IIf(IsDBNull(DG1.Rows(i).Cells(12).Value), 0, DG1.Rows(i).Cells(12).Value))
            tot15 = tot15 + IIf(IsDBNull(DG1.Rows(i).Cells(15).Value), 0, DG1.Rows(i).Cells(15).Value)
        Next
        ' The totals row is appended last and coloured. calc_lat and Button5 loop only to
        ' Rows.Count − 2, so they never act on the grid's last row.
        yr = task_table.NewRow
        yr(3) = tot3
        yr(4) = tot4
        yr(5) = tot5
        yr(6) = tot6
        yr(7) = tot7
        yr(8) = tot8
        yr(9) = tot9
        yr(10) = tot10
        yr(13) = tot13
        yr(14) = tot14
        yr(11) = tot11
        yr(12) = tot12
        yr(15) = tot15
        yr(20) = False
        yr(15) = tot15

        task_table.Rows.Add(yr)
        DG1.Rows(DG1.Rows.Count - 1).DefaultCellStyle.BackColor = Color.GreenYellow
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        calc_lat()
    End Sub
    ''' <summary>
    ''' For each ticked row, calc_lat fills lat_rep with one line per In punch of that employee and
    ''' opens frm_prn with xtype 4, giving one modal dialog per ticked employee. It re-reads basic
    ''' and the employee's shifts and punches instead of using sal_tbl. lat_rep is emptied for each
    ''' employee, so each dialog sees only that employee's lines.
    ''' </summary>
    Sub calc_lat()

        Dim rr, R_x, lat_way, wrk_fact, n_dd1 As Integer
        Dim dd1, tt, time1, r2, time2, p_ou_time, f_tm As Date
        Dim p_f_dis, p_t_dis, xtx, p_in_xr, c_sh_in, c_sh_in_t, c_sh_ou, lat_t As Date
        Dim xt_f_in, xt_f_in_dis, xt_t, p_to_xr, p_ou_xr As Date
        Dim v, v1, v2, n_eT As Single
        Dim p_ou_dis, p_iu_dis, p_iu_dis_a, dd_dis, do_dis, fn_p, f_to, f_in As Single
        Dim allowP, n_sal, n_dd, hpday, f_hr, n_dd_cp, ins_v As Single
        Dim w_in_sin, w_in_sou, w_in_sin_ou, w_in_sout, ddd_v_in As Single
        Dim u_ou_time, w_in_tt, w_in_ou0, w_in_sou_in, w_in_in0 As Single
        Dim ddd_i As Double
        Dim p_name_xz As String
        Dim rs As New ADODB.Recordset
        Dim kk As Integer = 0
        ' The cell in column 20 must be True for a row to be processed.
        For kk = 0 To DG1.Rows.Count - 2
            If DG1.Rows(kk).Cells(20).Value = True Then
                db.Execute("delete from lat_rep")
                If rs.State = 1 Then rs.Close()
                ' Any lat_rep recordset left from the previous ticked row is closed before lat_rep
                ' is reopened for appends.
                rs.Open("select * from lat_rep ", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                R_x = DG1.Rows(kk).Cells(0).Value
                Dim rs_in = New ADODB.Recordset
                If rs_in.State = 1 Then rs_in.Close()
                rs_in.Open("select * from basic", db)

                do_dis = IIf(IsDBNull(rs_in.Fields("oabs").Value), 1, rs_in.Fields("oabs").Value)
                dd_dis = IIf(IsDBNull(rs_in.Fields("uabs").Value), 1, rs_in.Fields("uabs").Value)
                p_ou_dis = 60 * IIf(IsDBNull(rs_in.Fields("com_allow_a").Value), 1, rs_in.Fields("com_allow_a").Value)
                p_iu_dis = 60 * IIf(IsDBNull(rs_in.Fields("dep_allow_b").Value), 1, rs_in.Fields("dep_allow_b").Value)
                p_iu_dis_a = 60 * IIf(IsDBNull(rs_in.Fields("dep_allow_a").Value), 1, rs_in.Fields("dep_allow_a").Value)
                fn_p = IIf(IsDBNull(rs_in.Fields("fn_p").Value), 1, rs_in.Fields("fn_p").Value)
                f_to = IIf(IsDBNull(rs_in.Fields("sub_fact").Value), 1, rs_in.Fields("sub_fact").Value)
                f_in = IIf(IsDBNull(rs_in.Fields("ext_fact").Value), 1, rs_in.Fields("ext_fact").Value)
                wrk_fact = IIf(IsDBNull(rs_in.Fields("wrk_fact").Value), 0, rs_in.Fields("wrk_fact").Value)
                lat_way = IIf(IsDBNull(rs_in.Fields("lat_way").Value), 0, rs_in.Fields("lat_way").Value)
                If lat_way = 1 Then
                    f_to = 1
                End If
                rs_in.Close()
                ' Reads the single employee whose code is in column 0 of the ticked row, provided
                ' they have punches in the period.
                rs_in.Open("Select DISTINCT emp_data.* FROM emp_data LEFT OUTER JOIN CHECKINOUT ON emp_data.em_code = CHECKINOUT.USERID Where (CHECKINOUT.calc_p_id = " & Val(ComboBox2.SelectedValue) & ") and userid = " & R_x, db)
                Dim rs3, rs2 As New ADODB.Recordset

                ' Anchors for this method: time2 is 1 Jan 1900, and tt, never assigned, keeps the
                ' default Date value. Clock times are rebuilt on one of the two before comparing.
                ' The accumulators below are reset for each ticked employee.
                time2 = #1/1/1900#
                w_in_sou = 0
                w_in_sin = 0
                w_in_sin_ou = 0
                If wrk_fact = 1 Then
                    f_to = IIf(IsDBNull(rs_in.Fields("lat_fact").Value), 1, rs_in.Fields("lat_fact").Value)
                End If
                ' Only Hour = 0 employees get lines; for hourly staff the dialog still opens over
                ' an empty lat_rep.
                If rs_in.Fields("Hour").Value = 0 Then
                    allowP = IIf(IsDBNull(rs_in.Fields("allowP_h").Value), 0, rs_in.Fields("allowP_h").Value)
                    n_sal = IIf(IsDBNull(rs_in.Fields("em_salary").Value), 0, rs_in.Fields("em_salary").Value)
                    n_dd = IIf(IsDBNull(rs_in.Fields("dcount").Value), 30, rs_in.Fields("dcount").Value)
                    hpday = IIf(IsDBNull(rs_in.Fields("hpday").Value), #1:00:00 AM#, rs_in.Fields("hpday").Value).hour
                    f_hr = n_sal / n_dd / hpday
                    n_dd1 = CInt(DateDiff("d", time1, r2) + 1)
                    n_dd_cp = n_sal / n_dd * n_dd1
                    ins_v = IIf(IsDBNull(rs_in.Fields("ins_val").Value), 0, rs_in.Fields("ins_val").Value)

                    u_ou_time = 0
                    w_in_tt = 0
                    w_in_ou0 = 0
                    w_in_sou_in = 0
                    w_in_in0 = 0
                    rs3.Open("select * from period where emp_code = " & rs_in.Fields("em_code").Value, db)
                    While Not rs3.EOF
                        p_name_xz = rs3.Fields("p_name").Value
                        p_f_dis = DateAdd(DateInterval.Minute, p_ou_dis, rs3.Fields("p_from").Value)
                        p_t_dis = DateAdd(DateInterval.Minute, -p_iu_dis, rs3.Fields("p_to").Value)
                        xtx = DateAdd(DateInterval.Minute, p_iu_dis_a, rs3.Fields("p_to").Value)

                        ' Unlike the In/Out query in new_calc_sal, punches with repeat = 10 are
                        ' left out here.
                        rs2.Open(" select * from checkinout where userid = " & rs_in.Fields("em_code").Value & " and p_code = " & rs3.Fields("p_code").Value & " and calc_p_id = " & Val(ComboBox2.SelectedValue) & " And isnull(repeat,0) <> 10 and (checktype = 'I' Or checktype = 'O')  order by checktime", db)

                        While Not rs2.EOF
                            If rs2.Fields("CHECKTYPE").Value = "I" Then
                                ' v2, written as lat_dis, is the stepped charge. It is reset for
                                ' every In, so it stays 0 unless stepped mode charges this In as
                                ' late.
                                v2 = 0
                                p_in_xr = rs2.Fields("CHECKTIME").Value
                                c_sh_in = New Date(tt.Year, tt.Month, tt.Day, p_in_xr.Hour, p_in_xr.Minute, 0)
                                c_sh_in_t = New Date(time2.Year, time2.Month, time2.Day, p_f_dis.Hour, p_f_dis.Minute, 0)
                                c_sh_ou = New Date(tt.Year, tt.Month, tt.Day, p_f_dis.Hour, p_f_dis.Minute, 0)

                                v = get_time(c_sh_in)
                                ' As in new_calc_sal, both IIf branches yield c_sh_ou, so this
                                ' tests only whether the In is at or after the late limit.
                                If c_sh_in >= IIf(rs3.Fields("p_to").Value < rs3.Fields("p_from").Value, IIf(v >= 12, c_sh_ou, c_sh_ou), c_sh_ou) Then
                                    n_eT = get_time(rs2.Fields("CHECKTIME").Value) - get_time(p_f_dis)
                                    If Math.Abs(n_eT) > 12 Then n_eT = n_eT + 24
                                    ' Handles a return after a break on the same shift and day.
                                    ' The last early-leave excess ddd_i is taken back from
                                    ' w_in_sin. v1 is the minutes from this In's clock time to the
                                    ' last Out's clock time, divided by 60, and the part over
                                    ' allowP goes to w_in_sin_ou.
                                    If rr = rs3.Fields("p_code").Value And dd1 = CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd")) Then
                                        w_in_sin = w_in_sin - ddd_i
                                        xt_f_in = CDate(rs2.Fields("CHECKTIME").Value)
                                        xt_f_in_dis = New Date(time2.Year, time2.Month, time2.Day, xt_f_in.Hour, xt_f_in.Minute, 0)
                                        xt_t = New Date(time2.Year, time2.Month, time2.Day, p_ou_time.Hour, p_ou_time.Minute, 0)
                                        v1 = DateDiff(DateInterval.Minute, xt_f_in_dis, xt_t) / 60
                                        If v1 > allowP Then
                                            w_in_sin_ou = w_in_sin_ou + v1 - allowP
                                        End If
                                    Else
                                        If lat_way = 1 Then
                                            If Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) < 0.25 Then
                                                v2 = hpday * 0
                                            ElseIf Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) >= 0.25 And Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) < 0.5 Then
                                                v2 = hpday * 0.25
                                            ElseIf Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) >= 0.5 And Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) < 0.75 Then
                                                v2 = hpday * 0.5
                                            ElseIf Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) >= 0.75 And Math.Round(IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT)), 2) < 1 Then
                                                v2 = hpday * 0.75
                                            Else
                                                v2 = hpday * 1
                                            End If
                                            w_in_sin += v2
                                            ddd_v_in += v2
                                        Else
                                            w_in_sin = w_in_sin + IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT))
                                            ddd_v_in = ddd_v_in + IIf(n_eT < 0, 0, IIf(n_eT > 24, n_eT - 24, n_eT))
                                        End If
                                    End If
                                Else
                                    ' For an early In, the gap to the late limit goes to w_in_sou,
                                    ' with 24 subtracted when its magnitude exceeds 12. Nothing is
                                    ' added when the In continues the same shift and day.
                                    n_eT = get_time(p_f_dis) - get_time(rs2.Fields("CHECKTIME").Value)
                                    If Math.Abs(n_eT) > 12 Then n_eT -= 24
                                    If rr = rs3.Fields("p_code").Value And dd1 = CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd")) Then
                                    Else
                                        w_in_sou += n_eT
                                    End If
                                End If
                                rr = rs3.Fields("p_code").Value
                                dd1 = CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd"))
                                ' Writes one lat_rep line per In: the date as yyyy/MM/dd, the time
                                ' as 12-hour hh:mm with AM/PM, the shift name, v2, and lat_p.
                                ' lat_p is the magnitude of n_eT in hours and minutes; for an
                                ' early In it is the gap before the limit.
                                rs.AddNew()
                                rs.Fields("Date").Value = Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd")
                                rs.Fields("in_h").Value = Format(rs2.Fields("CHECKTIME").Value, "hh:mm tt")
                                ' lat_t takes the whole hours mod 24 and the fraction × 60 as
                                ' minutes, which CInt rounds, so 1.5 shows as 01:30.
                                lat_t = New Date(1899, 1, 1, CInt(Int(Math.Abs(n_eT) Mod 24)), CInt((Math.Abs(n_eT) - Int(Math.Abs(n_eT))) * 60), 0)
                                rs.Fields("lat_p").Value = Format(lat_t, "HH:mm")
                                rs.Fields("lat_dis").Value = v2
                                rs.Fields("per_n").Value = p_name_xz
                                rs.Update()
                            ElseIf rs2.Fields("CHECKTYPE").Value = "O" Then
                                rr = rs3.Fields("p_code").Value


                                If CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd")) > dd1 Then

                                Else
                                    dd1 = CDate(Format(rs2.Fields("CHECKTIME").Value, "yyyy/MM/dd"))
                                End If

                                f_tm = rs2.Fields("CHECKTIME").Value
                                p_ou_time = New Date(1899, 12, 30, f_tm.Hour, f_tm.Minute, 0)
                                p_in_xr = CDate(rs2.Fields("CHECKTIME").Value)
                                c_sh_in = New Date(time2.Year, time2.Month, time2.Day, p_in_xr.Hour, p_in_xr.Minute, 0)

                                ' Overnight shifts (xtx before p_from) put the early-leave limit
                                ' on tt, and other shifts on time2; the Out itself is always on
                                ' time2.
                                If xtx < rs3.Fields("p_from").Value Then
                                    c_sh_in_t = New Date(tt.Year, tt.Month, tt.Day, p_t_dis.Hour, p_t_dis.Minute, 0)
                                Else
                                    c_sh_in_t = New Date(time2.Year, time2.Month, time2.Day, p_t_dis.Hour, p_t_dis.Minute, 0)
                                End If
                                v = get_time(c_sh_in)

                                ' For an Out at or before the limit, n_eT is the minutes from the
                                ' shift end to the Out over 60, negative when the Out is earlier.
                                ' A magnitude over 12 becomes 24 − n_eT, and its part beyond the
                                ' after-shift window goes to w_in_sou. Otherwise, a value above
                                ' the grace adds the excess to w_in_sin and w_in_sout and keeps it
                                ' in ddd_i.
                                If c_sh_in <= c_sh_in_t Then
                                    xt_f_in = IIf(rs3.Fields("p_to").Value < rs3.Fields("p_from").Value, tt, time2)
                                    xt_f_in_dis = rs3.Fields("p_to").Value
                                    xt_t = New Date(xt_f_in.Year, xt_f_in.Month, xt_f_in.Day, xt_f_in_dis.Hour, xt_f_in_dis.Minute, 0)
                                    p_to_xr = CDate(rs2.Fields("CHECKTIME").Value)
                                    p_ou_xr = New Date(time2.Year, time2.Month, time2.Day, p_to_xr.Hour, p_to_xr.Minute, 0)
                                    n_eT = DateDiff(DateInterval.Minute, xt_t, p_ou_xr) / 60
                                    If Math.Abs(n_eT) > 12 Then
                                        n_eT = 24 - n_eT
                                        If n_eT * 60 > p_iu_dis_a Then
                                            w_in_sou = w_in_sou + n_eT - p_iu_dis_a / 60
                                        End If


                                    Else
                                        If n_eT * 60 > p_iu_dis Then
                                            w_in_sin = w_in_sin + n_eT - p_iu_dis / 60
                                            w_in_sout = w_in_sout + n_eT - p_iu_dis / 60
                                            ddd_i = n_eT - p_iu_dis / 60
                                        End If

                                    End If
                                Else
                                    ' An Out after the limit whose get_time value is past the
                                    ' shift end adds the difference to w_in_sou, with 24 added
                                    ' when its magnitude exceeds 12.
                                    If get_time(rs2.Fields("CHECKTIME").Value) > get_time(rs3.Fields("p_to").Value) Then
                                        n_eT = get_time(rs2.Fields("CHECKTIME").Value) - get_time(rs3.Fields("p_to").Value)
                                        If Math.Abs(n_eT) > 12 Then
                                            n_eT = n_eT + 24
                                        End If
                                        w_in_sou += n_eT
                                    End If

                                End If
                            End If

                            rs2.MoveNext()
                        End While
                        rs2.Close()

                        rs3.MoveNext()
                    End While
                    rs3.Close()
                End If
                ' xnm is set from the ticked row's name cell before the dialog opens. ShowDialog
                ' is modal, so the next employee's lat_rep lines are written only after this
                ' dialog closes.
                rs_in.Close()
                xnm = "اسم العامل : " & DG1.Rows(kk).Cells(1).Value.ToString
                frm_prn.xtype = 4
                frm_prn.ShowDialog()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes grid columns 0–15, totals row included, to a workbook named after the period in
    ''' excel_report next to the executable.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        Dim EX As Object
        Dim xsheet As Object
        Dim row As Integer
        Dim file_n As String
        ' Excel is driven late-bound through CreateObject, so every call on EX, xBook and xsheet
        ' is resolved at run time.
        EX = CreateObject("excel.Application")
        If EX Is Nothing Then
            MessageBox.Show("Excel is not properly installed!!")
            Exit Sub
        End If
        ' The thread culture is switched to en-US for the Excel calls and restored after Excel has
        ' quit.
        Dim oldCI As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Dim xBook As Object = EX.Workbooks.Add
        xsheet = xBook.Worksheets(1)
        EX.Visible = False

        Dim missing As Object = System.Reflection.Missing.Value

        Dim f_dir As String
        Dim sheet_name As String
        Dim ww As Integer


        ' The excel_report folder beside the executable is created when absent. An existing
        ' workbook for the same period name is deleted, so SaveAs does not meet a file already
        ' there.
        f_dir = My.Application.Info.DirectoryPath & "\" & Trim("excel_report")

        If Not System.IO.Directory.Exists(f_dir) Then
            System.IO.Directory.CreateDirectory(f_dir)
        End If
        file_n = f_dir & "\" & "مرتبات " & Trim(ComboBox2.Text) & ".xlsx"
        If Dir(file_n) <> "" Then Kill(file_n)
        xBook.SaveAs(file_n)
        ' The report sheet is added after the first save and named from the period text. Excel
        ' refuses sheet names longer than 31 characters or containing characters such as : \ / ? *
        ' [ ].
        xsheet = xBook.Sheets.Add
        xsheet.Name = "Report"
        sheet_name = "مرتبات " & Trim(ComboBox2.Text) & ""
        xsheet.Name = sheet_name
        ' The title goes in A1 and the headers in row 3, matching grid columns 0–15.
        xsheet.Cells(1, 1) = "\" & "مرتبات " & Trim(ComboBox2.Text) & ""

        row = 3
        ww = 1
        xsheet.Cells(row, 1) = "كود"
        xsheet.Cells(row, 2) = "اسم الموظف"
        xsheet.Cells(row, 3) = "الاساسي"
        xsheet.Cells(row, 4) = "اضافي"
        xsheet.Cells(row, 5) = "حوافز"
        xsheet.Cells(row, 6) = "ا مستحق"
        xsheet.Cells(row, 7) = "تأخير"
        xsheet.Cells(row, 8) = "خطأ بصم"
        xsheet.Cells(row, 9) = "غ باذن"
        xsheet.Cells(row, 10) = "غ ب اذن"
        xsheet.Cells(row, 11) = "خصومات"
        xsheet.Cells(row, 12) = "خ.راحه"
        xsheet.Cells(row, 13) = "سلف"
        xsheet.Cells(row, 14) = "ا مستقطع"
        xsheet.Cells(row, 15) = "تأمين"
        xsheet.Cells(row, 16) = "صافي"
        row = row + 1
        ' Every grid row, the totals row included, is copied cell by cell for columns 0–15 from
        ' row 4 down, keeping the text the grid holds.
        For I As Integer = 0 To DG1.Rows.Count - 1
            ww = 1
            For j As Integer = 0 To 15
                xsheet.Cells(row, ww) = DG1.Rows(I).Cells(j).Value
                ww = ww + 1
            Next
            row = row + 1
        Next

        ' Closing with SaveChanges writes the filled sheet into the file saved earlier.
        xBook.Close(SaveChanges:=True)

        EX.Quit()
        System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
        MsgBox("تم تصدير الملف الي ملف اكسيل باسم " & file_n)

    End Sub
    Private Sub Command5_Click()

        calc_lat()

    End Sub

    ''' <summary>
    ''' Copies every grid row, totals included, into [print] under the current user code, then opens
    ''' frm_prn with xtype 3.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If DG1.Rows.Count = 0 Then Exit Sub
        ' Only this user's old rows are deleted, so rows belonging to other user codes stay.
        db.Execute("delete from [print] WHERE [user_] ='" & xuser_code & "'")
        Dim rs = New ADODB.Recordset
        Dim r As Integer
        With rs
            .Open("select * from [print]where [user_] = '" & xuser_code & "' ", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            For r = 0 To DG1.Rows.Count - 1
                ' Each AddNew saves the row pending from the previous pass, and the single Update
                ' after the loop saves the last one. Fields follow the grid order up to f11; after
                ' that, column 13 goes to f12, column 15 to f13 and column 12 to f15.
                .AddNew()
                .Fields("f1").Value = DG1.Rows(r).Cells(0).Value
                .Fields("f2").Value = DG1.Rows(r).Cells(1).Value
                .Fields("f3").Value = DG1.Rows(r).Cells(2).Value
                .Fields("f4").Value = DG1.Rows(r).Cells(3).Value
                .Fields("f5").Value = DG1.Rows(r).Cells(4).Value
                .Fields("f6").Value = DG1.Rows(r).Cells(5).Value
                .Fields("f7").Value = DG1.Rows(r).Cells(6).Value
                .Fields("f8").Value = DG1.Rows(r).Cells(7).Value
                .Fields("f9").Value = DG1.Rows(r).Cells(8).Value
                .Fields("F10").Value = DG1.Rows(r).Cells(9).Value
                .Fields("f11").Value = DG1.Rows(r).Cells(10).Value
                .Fields("f14").Value = DG1.Rows(r).Cells(11).Value
                .Fields("f12").Value = DG1.Rows(r).Cells(13).Value
                .Fields("f14").Value = DG1.Rows(r).Cells(14).Value
                .Fields("f13").Value = DG1.Rows(r).Cells(15).Value
                .Fields("f15").Value = DG1.Rows(r).Cells(12).Value
                .Fields("User_").Value = xuser_code
            Next
            .Update()
        End With
        rs.Close()

        frm_prn.xtype = 3
        frm_prn.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds one payslip per ticked row in [print]: numbered label lines with r from 1 to 15, all
    ''' under the current user code. One frm_prn dialog with xtype 5 then covers every ticked
    ''' employee.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        If DG1.Rows.Count = 0 Then Exit Sub
        db.Execute("delete from [print] WHERE [user_] =" & xuser_code)
        For r = 0 To DG1.Rows.Count - 2
            If DG1.Rows(r).Cells(20).Value = True Then
                Dim sal_type As Integer = 0
                Dim int_in_ou As Integer = 0
                Dim to_t As Single = 0
                Dim tt As Integer = 0
                Dim rs2 = New ADODB.Recordset
                Dim xty As Date
                rs2.Open("Select emp_data.* FROM emp_data  Where (em_code = " & Val(DG1.Rows(r).Cells(0).Value) & ")", db)
                sal_type = rs2.Fields("Hour").Value
                int_in_ou = rs2.Fields("period").Value
                rs2.Close()
                ' For hourly staff (Hour = 1), to_t is the worked hours from In/Out pairs,
                ' skipping repeat = 10 punches. tt is the expected hours, raised by
                ' emp_data.period for each counted Out.
                If sal_type = 1 Then
                    rs2.Open("Select * FROM checkinout Where (userid = " & Val(DG1.Rows(r).Cells(0).Value) & ") and calc_p_id = " & Val(ComboBox2.SelectedValue), db)
                    Dim s_out_tot As Integer
                    s_out_tot = rs2.RecordCount
                    rs2.Close()
                    rs2.Open(" select * from checkinout where userid = " & Val(DG1.Rows(r).Cells(0).Value) & " and calc_p_id = " & Val(ComboBox2.SelectedValue) & "  And isnull(repeat,0) <> 10 and (checktype = 'I' Or checktype = 'O')  order by checktime", db)
                    Dim si As Integer = 0
                    Dim tf, xt_f As Date
                    While Not rs2.EOF
                        If rs2.Fields("CHECKTYPE").Value = "I" Then
                            xty = rs2.Fields("CHECKTIME").Value
                            si = 1
                        Else
                            ' Once an In has been seen, each Out adds its span from the most
                            ' recent In to to_t and one period to tt. With period 8, pairs
                            ' 08:00–17:00 and 08:00–15:30 give to_t 16.5 and tt 16.
                            If si = 1 Then
                                tf = CDate(rs2.Fields("CHECKTIME").Value)

                                xt_f = New Date(xty.Year, xty.Month, xty.Day, xty.Hour, xty.Minute, 0)
                                to_t = to_t + DateDiff(DateInterval.Minute, xt_f, tf) / 60
                                tt = tt + int_in_ou

                            End If


                        End If
                        rs2.MoveNext()
                    End While
                    rs2.Close()
                End If
                ' Opens one [print] recordset per ticked row. Each line holds the name in f1, a
                ' value from a grid column in f2, a label in f3 and its order in r.
                Dim rs_dis = New ADODB.Recordset
                With rs_dis
                    .Open("select * from [print] where [user_] = '" & xuser_code & "' ", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(2).Value
                    .Fields("f3").Value = "اساسي المرتب"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 1
                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(3).Value
                    ' The overtime label, and later the late label, carry the hidden hour counts
                    ' from columns 17 and 18 in brackets when those counts are not zero.
                    .Fields("f3").Value = "اضافي " & IIf(Val(DG1.Rows(r).Cells(17).Value) = 0, "", " ( " & DG1.Rows(r).Cells(17).Value & " ) ")
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 2

                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(4).Value
                    .Fields("f3").Value = "حوافز"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 3

                    If sal_type = 1 Then
                        .AddNew()
                        .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                        .Fields("f2").Value = tt
                        .Fields("f3").Value = "عدد الساعات الاساسيه"
                        .Fields("user_").Value = xuser_code
                        .Fields("r").Value = 4

                        .AddNew()
                        .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                        ' The label set here is replaced in every branch below.
                        .Fields("f3").Value = "تأخير"

                        If tt < to_t Then
                            .Fields("f2").Value = dec_hr(to_t - tt)
                            .Fields("f3").Value = "اجمالي عدد الساعات الاضافية"
                        ElseIf tt > to_t Then
                            .Fields("f2").Value = dec_hr(tt - to_t)
                            .Fields("f3").Value = "اجمالي عدد الساعات الغير محققة"
                        Else
                            .Fields("f2").Value = ""
                            .Fields("f3").Value = ""
                        End If
                        .Fields("user_").Value = xuser_code
                        .Fields("r").Value = 5

                    End If

                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(5).Value
                    .Fields("f3").Value = "اجمالي المستحق"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 6
                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(6).Value
                    .Fields("f3").Value = "تأخير " & IIf(Val(DG1.Rows(r).Cells(18).Value) = 0, "", " ( " & DG1.Rows(r).Cells(18).Value & " ) ")
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 7
                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(7).Value
                    .Fields("f3").Value = "خطأ بصم"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 8
                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(8).Value
                    .Fields("f3").Value = "غياب بإذن"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 9
                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(9).Value
                    .Fields("f3").Value = "غياب بدون إذن"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 10
                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(10).Value
                    .Fields("f3").Value = "خصومات"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 11

                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(12).Value
                    .Fields("f3").Value = "سلف"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 12

                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(11).Value
                    .Fields("f3").Value = "خصم تأخير راحه"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 13

                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(13).Value
                    .Fields("f3").Value = "إجمالي مستقطع"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 14
                    .AddNew()
                    .Fields("f1").Value = DG1.Rows(r).Cells(1).Value
                    .Fields("f2").Value = DG1.Rows(r).Cells(15).Value
                    .Fields("f3").Value = "الصافي"
                    .Fields("user_").Value = xuser_code
                    .Fields("r").Value = 15

                    ' Update saves the last pending line, and the recordset is closed before the
                    ' next ticked row.
                    .Update()
                    .Close()
                End With
            End If

        Next
        ' A single dialog covers the lines of all ticked employees.
        frm_prn.xtype = 5
        frm_prn.ShowDialog()
    End Sub
    ''' <summary>
    ''' Formats a number of hours as H:MM text for the payslip, ignoring the sign. 1.75 gives 01:45,
    ''' 125.5 gives 125:30, and zero gives empty text.
    ''' </summary>
    Function dec_hr(ByVal nu As Single) As String
        Dim sh, sm As Integer
        nu = Math.Abs(nu)
        If nu = 0 Then
            dec_hr = ""
            Exit Function
        End If
        ' sh is the whole hours and sm the leftover fraction in minutes; assigning to an Integer
        ' rounds it, and Int then leaves it unchanged. Str puts a leading space before a positive
        ' number, which Trim removes before the digits are counted.
        sh = Int(Math.Abs(nu))
        Dim share As Single = nu - sh
        sm = share * 60
        ' Hours with more than two digits are padded to three, all others to two.
        If Len(Trim(Str(sh))) > 2 Then
            dec_hr = Strings.Right("000" & sh, 3) & ":" & Strings.Right("00" & Trim(Str(Int(sm))), 2)
        Else
            dec_hr = Strings.Right("00" & sh, 2) & ":" & Strings.Right("00" & Trim(Str(Int(sm))), 2)


        End If
    End Function

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Edits one sub_ext row for an employee, as deductions when xtype is 1 and as incentives
''' otherwise. Before the form loads, the caller sets xnew and xtype, and for an existing row also
''' xem_code, ydate, xser and xem_name. Entering an employee code looks up emp_data and stores a
''' rate in xsal. The amount in TextBox4 then comes either from that rate times the time in D2 or
''' straight from TextBox3, as the radio buttons choose. Saving inserts a row with the next rec_no
''' or overwrites the keyed row, then calls over1.put_d before closing.
''' </summary>
Public Class over2
    Public xnew As Boolean
    Public xtype As Integer
    Dim xhour As Double
    Dim xsal As Single
    Public xem_code As Integer
    Public ydate As Date
    Public xser As Integer
    Public xem_name As String

    ''' <summary>
    ''' Enter is turned into Tab on these inputs so focus moves on and the Validated handlers below
    ''' run, which is how the rate and amount get filled.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown, D1.KeyDown, TextBox3.KeyDown, D2.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Dim rs As ADODB.Recordset
        Dim xsalf As Single
        Dim xhf As Single
        Dim xdcount As Single

        ' An empty code does nothing and leaves earlier fields in place.
        If TextBox1.Text = "" Then Exit Sub

        rs = New ADODB.Recordset
        rs.Open("select * from emp_data where em_code = " & Val(TextBox1.Text), db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' An unknown code clears the entry fields and resets D2 to today, so the save checks
        ' reject the form until a valid code is entered.
        If rs.RecordCount = 0 Then
            MsgBox("الكود غير صحيح")
            rs.Close()
            TextBox2.Text = ""
            TextBox1.Text = ""
            TextBox4.Text = ""
            TextBox3.Text = ""
            D2.Value = Today
            Exit Sub
        End If

        TextBox2.Text = rs.Fields("em_name").Value

        ' When Hour is 0, the stored salary is divided down to a rate; otherwise em_salary is used
        ' as the rate directly. Nulls default to salary 0, hpday 1:00 AM and dcount 1. For
        ' example, salary 3000, dcount 30 and get_time(hpday) of 8 give 3000 / 30 / 8 = 12.5.
        If rs.Fields("Hour").Value = 0 Then
            xsalf = IIf(IsDBNull(rs.Fields("em_salary").Value) = True, 0, rs.Fields("em_salary").Value)
            xhf = get_time(IIf(IsDBNull(rs.Fields("hpday").Value) = True, #1:00:00 AM#, rs.Fields("hpday").Value))
            xdcount = IIf(IsDBNull(rs.Fields("dcount").Value) = True, 1, rs.Fields("dcount").Value)
            xsal = xsalf / xdcount / xhf

        Else
            xsal = rs.Fields("em_salary").Value

        End If
        rs.Close()
    End Sub

    Private Sub over2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As ADODB.Recordset
        Dim rs1 As ADODB.Recordset

        ' xtype 1 gives the deduction captions and any other value the incentive captions; the
        ' same xtype is written to type1 on save.
        If xtype = 1 Then
            Me.Text = "خصومات"
            Label1.Text = "قيمه الخصم"
        Else
            Me.Text = "حوافز"
            Label1.Text = "قيمه الحافز"
        End If
        rs = New ADODB.Recordset
        rs1 = New ADODB.Recordset
        ' D2 starts at midnight, the zero time used when no time applies.
        D2.Value = Convert.ToDateTime("12:00:00 AM")
        ' Only an existing row is loaded; a new entry starts empty.
        If xnew = False Then
            rs.Open("select * from emp_data where em_code = " & xem_code, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            xhour = get_time(IIf(IsDBNull(rs.Fields("hpday").Value) = True, #1:00:00 AM#, rs.Fields("hpday").Value)) * 24
            ' Replaced by the derived rate once TextBox1 below is validated.
            xsal = rs.Fields("em_salary").Value
            rs.Close()
            rs1.Open("select * from sub_ext where type1 = " & xtype & " and em_code = " & xem_code & " and date = '" & ydate & "' and rec_no = " & xser, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            TextBox1.Text = rs1.Fields("em_code").Value
            ' Calling the Validated handler directly fills the name and xsal as if the code had
            ' been typed. TextBox2 is then overwritten with xem_name from the caller.
            TextBox1_Validated(TextBox1, EventArgs.Empty)
            TextBox4.Text = rs1.Fields("aml").Value
            TextBox5.Text = IIf(IsDBNull(rs1.Fields("note").Value) = True, "", rs1.Fields("note").Value)
            D1.Value = rs1.Fields("Date").Value
            TextBox2.Text = xem_name
            ' Type 2 means a direct amount in TextBox3. Any other value restores the time in D2 by
            ' adding val_time * 60 minutes to 1900-01-01, so val_time 1.5 gives 90 minutes, shown
            ' as 01:30.
            If rs1.Fields("Type").Value = 2 Then
                RadioButton1.Checked = False
                RadioButton2.Checked = True
                TextBox3.Enabled = True
                TextBox3.Text = rs1.Fields("aml").Value
            Else
                D2.Enabled = True
                D2.Value = DateAdd(DateInterval.Minute, rs1.Fields("val_time").Value * 60, New Date(1900, 1, 1))
                RadioButton1.Checked = True
                RadioButton2.Checked = False
            End If
            rs1.Close()
        Else
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' TextBox4 stays disabled in both modes, so the amount only comes from D2_Validated or
        ' TextBox3_Validated. Leaving time mode resets D2 to midnight, and val_time is then saved
        ' from that value.
        If RadioButton1.Checked = True Then
            D2.Enabled = True
            TextBox3.Enabled = False
            TextBox4.Enabled = False
            D1.Focus()
        Else
            D2.Enabled = False
            D2.Value = Convert.ToDateTime("12:00:00 AM")
            TextBox4.Enabled = False
            TextBox3.Enabled = True
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        ' In amount mode the entered value is copied unchanged into the amount that gets saved.
        TextBox4.Text = TextBox3.Text
    End Sub

    ''' <summary>
    ''' In time mode the amount is xsal times get_time of D2, rounded to two places; xsal 12.5 and a
    ''' result of 2 give 25.00. This needs TextBox1 validated first so that xsal holds the
    ''' employee's rate.
    ''' </summary>
    Private Sub D2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles D2.Validated
        Dim xdy As Double
        xdy = get_time(D2.Value)
        TextBox4.Text = FormatNumber(xsal * xdy, 2)
    End Sub

    Private Sub D2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles D2.ValueChanged

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim rs As ADODB.Recordset
        ' Val treats empty or non-numeric text as 0, so both checks reject missing input before
        ' anything is written.
        If Val(Trim(TextBox1.Text)) = 0 Then
            MsgBox("ادخل اسم العامل")
            Exit Sub
        End If
        If Val(TextBox4.Text) = 0 Then
            MsgBox("ادخل قيمة الخصم")
            Exit Sub
        End If

        rs = New ADODB.Recordset

        ' New rows number rec_no within their type1 as the highest existing value plus one, so 41
        ' becomes 42; a null maximum gives 1.
        If xnew = True Then
            rs.Open("select max(rec_no) as last_ from sub_ext where type1=" & xtype, db)
            If rs.RecordCount = 0 Then
                xser = 1
            Else
                xser = IIf(IsDBNull(rs.Fields("Last_").Value) = True, 0, rs.Fields("Last_").Value) + 1
            End If
            rs.Close()
            rs.Open("select * from sub_ext", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            rs.AddNew()
        Else

            ' An edit reopens the row by the same four keys used on load, so xser and ydate must
            ' still hold the loaded values.
            rs.Open("select * from sub_ext where type1 = " & xtype & " and em_code = " & xem_code & " and date = '" & ydate & "' and rec_no = " & xser, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        End If

        With rs
            .Fields("Date").Value = D1.Value.Date
            .Fields("em_code").Value = TextBox1.Text
            .Fields("aml").Value = Val(TextBox4.Text)
            ' Type records the mode, 1 for time and 2 for a direct amount, matching the check on
            ' load. val_time is saved in both modes, holding midnight's value in amount mode.
            .Fields("Type").Value = IIf(RadioButton1.Checked = True, 1, 2)
            .Fields("type1").Value = xtype
            .Fields("val_time").Value = get_time(D2.Value)
            .Fields("note").Value = TextBox5.Text
            .Fields("rec_no").Value = xser
            .Update()
            .Close()
        End With
        ' over1.put_d runs after the row is updated and closed, and before this form closes.
        over1.put_d()
        Me.Close()
    End Sub
End Class

' Dialog for entering or editing an employee loan, kept in a loan header row and its loan_d
' payment rows. Load fills the employee picker through put_d and, when xnew_ is False, reads the
' loan with code xcode back into the controls. A loan is either one payment on the date in D2
' (lo_type 0) or instalments listed in Dg2 (lo_type 1), which Button1 can generate by spreading
' the amount over monthly dates. Button6 writes the header, deletes and rewrites every loan_d row
' for the code, calls loan1.put_d2 and closes. Callers must set xnew_ and either xcode or xem_code
' before the form loads, since Load reads them.
Imports ADODB

Public Class loan2
    ''' <summary>
    ''' True when creating a loan; Load and Button6 both branch on it.
    ''' </summary>
    Public xnew_ As Boolean
    ''' <summary>
    ''' Loan code being edited; for a new loan Button6 assigns it as the highest lo_code plus one.
    ''' </summary>
    Public xcode As Integer
    ''' <summary>
    ''' Employee code preselected in ComboBox1 when creating a new loan.
    ''' </summary>
    Public xem_code As Integer

    ''' <summary>
    ''' Instalment rows shown in Dg2: the amount as formatted text in column 0 and the payment date
    ''' in column 1.
    ''' </summary>
    Dim table As New DataTable
    ''' <summary>
    ''' Employee list bound to ComboBox1, showing name and using code as SelectedValue.
    ''' </summary>
    Dim table2 As New DataTable

    ''' <summary>
    ''' One picker reused as an in-place editor, moved over whichever date cell is clicked in Dg2.
    ''' </summary>
    Dim oDTP As New DateTimePicker
    Private Sub loan2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        table.Columns.Add("القيمه", GetType(String))
        table.Columns.Add("تاريخ السداد", GetType(DateTime))
        Dg2.DataSource = table

        table2.Columns.Add("name", GetType(String))
        table2.Columns.Add("code", GetType(String))
        ComboBox1.DataSource = table2
        ComboBox1.DisplayMember = "name"
        ComboBox1.ValueMember = "code"
        Dg2.DefaultCellStyle.BackColor = Color.WhiteSmoke

        Dg2.CellBorderStyle = DataGridViewCellBorderStyle.Raised

        Dg2.Columns(0).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        Dg2.Columns(1).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)

        Dg2.ColumnHeadersDefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)

        Dg2.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Dg2.Columns(0).Width = 150
        Dg2.Columns(1).Width = 200

        Dg2.Columns(0).ReadOnly = False
        Dg2.Columns(1).ReadOnly = False

        ' Runs after table2 is bound so the SelectedValue assignments below have rows to match;
        ' with TextBox1 empty it loads all employees.
        put_d()

        If xnew_ = True Then
            ComboBox1.SelectedValue = CStr(xem_code)

        Else
            Dim rs As New Recordset
            Dim rs2 As New Recordset
            rs.Open("select * from loan where lo_code = " & xcode, db)
            If rs.RecordCount > 0 Then
                ComboBox1.SelectedValue = CStr(rs.Fields("emp_code").Value)
                D1.Value = rs.Fields("date").Value
                TextBox2.Text = rs.Fields("aml").Value

                rs2.Open("select * from loan_d where lo_code = " & xcode, db)

                ' Type 0 shows only the first loan_d row's date in D2; otherwise every loan_d row
                ' is copied into the grid with the amount formatted to two decimals.
                If rs.Fields("lo_type").Value = 0 Then
                    RadioButton1.Checked = True
                    D2.Value = rs2.Fields("p_date").Value
                Else
                    RadioButton2.Checked = True
                    table.Clear()
                    Do While Not rs2.EOF
                        Dim dr As DataRow = table.NewRow
                        dr(0) = Format(rs2.Fields("aml").Value, "0.00")
                        dr(1) = Format(rs2.Fields("p_date").Value, "yyyy/MM/dd")
                        table.Rows.Add(dr)
                        rs2.MoveNext()
                    Loop
                End If
                rs2.Close()
            End If
            rs.Close()


        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the employee list from TextBox1: empty text lists everyone, text whose Val is 0
    ''' searches names with LIKE after doubling single quotes, and anything else filters by code, so
    ''' "12abc" gives Val 12 and matches em_code = 12. Null codes become empty strings.
    ''' </summary>
    Sub put_d()
        Dim t_s As String
        If TextBox1.Text = "" Then
            t_s = ""

        ElseIf Val(TextBox1.Text) = 0 Then
            t_s = " Where (em_name like '%" & Replace(TextBox1.Text, "'", "''") & "%')"

        Else
            t_s = " Where (em_code =" & Val(TextBox1.Text) & ")"

        End If
        Dim p As New Recordset
        p.Open("SELECT  emp_data.*  FROM emp_data  " & t_s, db)

        table2.Clear()

        Do While Not p.EOF
            Dim dr As DataRow = table2.NewRow
            dr(0) = p.Fields("em_name").Value
            dr(1) = IIf(IsDBNull(p.Fields("em_code").Value), "", p.Fields("em_code").Value)
            table2.Rows.Add(dr)
            p.MoveNext()
        Loop
        ' When the query reports exactly one row it is selected; otherwise the combo is cleared so
        ' the user must pick.
        If p.RecordCount = 1 Then
            p.MoveFirst()
            ComboBox1.SelectedValue = CStr(p.Fields("em_code").Value)
        Else
            ComboBox1.SelectedIndex = -1
            ComboBox1.Text = ""
        End If

        p.Close()

    End Sub


    ''' <summary>
    ''' Instalment mode enables D3, TextBox3, Button1 and Button2 and disables the single payment
    ''' date D2.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            D3.Enabled = True
            TextBox3.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
            D2.Enabled = False

        Else
        End If
    End Sub

    ''' <summary>
    ''' Single-payment mode reverses RadioButton2's settings.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            D3.Enabled = False
            TextBox3.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            D2.Enabled = True

        Else
        End If
    End Sub

    ''' <summary>
    ''' Every edit of the search text requeries the employee list.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        put_d()

    End Sub


    ''' <summary>
    ''' Replaces the grid with TextBox3 equal instalments of TextBox2, one a month from D3; 1000
    ''' over 3 gives three rows of 333.33.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Val(TextBox2.Text) = 0 Then
            MsgBox("ادخل قيمه السلفه", , xapp)
            Exit Sub
        End If

        If Val(TextBox3.Text) = 0 Then
            MsgBox("ادخل عدد الدفعات", , xapp)
            Exit Sub
        End If
        table.Clear()
        ' Held as Single and only rounded when formatted, so each row shows the two-decimal value.
        Dim AP As Single = Val(TextBox2.Text) / Val(TextBox3.Text)
        Dim d As Date = D3.Value.Date
        For i As Integer = 1 To Val(TextBox3.Text)
            Dim dr As DataRow = table.NewRow
            dr(0) = Format(AP, "0.00")
            dr(1) = d
            table.Rows.Add(dr)
            ' DateAdd keeps the day where it can and clamps it to the month's end, so 31 Jan gives
            ' 28 or 29 Feb, and the next step then starts from that earlier day.
            d = DateAdd(DateInterval.Month, 1, d)
        Next i
    End Sub

    ''' <summary>
    ''' Requires an amount, an employee name and, for instalments, at least one grid row before
    ''' saving.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Val(TextBox2.Text) = 0 Then
            MsgBox("ادخل قيمه السلفه", , xapp)
            Exit Sub
        End If
        If ComboBox1.Text = "" Then
            MsgBox("ادخل اسم العامل", , xapp)
            Exit Sub
        End If
        If RadioButton2.Checked = True Then
            If Dg2.RowCount = 0 Then
                MsgBox("ادخل الدفعات", , xapp)
                Exit Sub
            End If
        End If
        Dim rs As New Recordset

        ' MAX over an empty loan table returns null, which maps to 0, so the first code becomes 1.
        If xnew_ = True Then
            rs.Open("select max(lo_code) as l_code from loan", db)
            If rs.RecordCount = 0 Then
                xcode = 1
            Else
                xcode = IIf(IsDBNull(rs.Fields("l_code").Value), 0, rs.Fields("l_code").Value) + 1
            End If

            rs.Close()
            rs.Open("select * from loan ", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            rs.AddNew()

        Else
            rs.Open("select * from loan where lo_code = " & xcode, db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        End If
        rs.Fields("emp_code").Value = ComboBox1.SelectedValue
        rs.Fields("lo_code").Value = xcode
        rs.Fields("date").Value = D1.Value.Date
        rs.Fields("aml").Value = TextBox2.Text
        rs.Fields("lo_type").Value = IIf(RadioButton1.Checked = True, 0, 1)
        rs.Update()
        rs.Close()
        ' Payment rows are replaced as a whole, so grid edits and removed rows need no matching
        ' against stored rows.
        db.Execute("delete from loan_d where lo_code = " & xcode)
        rs.Open("select * from loan_d ", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        ' A single-payment loan gets one loan_d row holding the full amount on D2's date.
        If RadioButton1.Checked = True Then
            rs.AddNew()
            rs.Fields("emp_code").Value = ComboBox1.SelectedValue
            rs.Fields("lo_code").Value = xcode
            rs.Fields("p_date").Value = D2.Value.Date
            rs.Fields("aml").Value = TextBox2.Text
            rs.Update()
        Else
            For i As Integer = 0 To Dg2.RowCount - 1
                rs.AddNew()
                rs.Fields("emp_code").Value = ComboBox1.SelectedValue
                rs.Fields("lo_code").Value = xcode
                ' Column 1 holds the date and column 0 the amount, following table's column order.
                rs.Fields("p_date").Value = Dg2.Rows(i).Cells(1).Value.ToString
                rs.Fields("aml").Value = Dg2.Rows(i).Cells(0).Value.ToString
                rs.Update()

            Next i
        End If
        rs.Close()
        ' Called only after both the header and the payment rows are written.
        loan1.put_d2()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking a date cell places oDTP over that cell's display rectangle at the same size and
    ''' loads the cell's date; removing the handler before adding it keeps repeated clicks from
    ''' attaching it twice.
    ''' </summary>
    Private Sub Dg2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dg2.CellClick
        Select Case e.ColumnIndex
            Case 1
                Me.Dg2.Controls.Add(Me.oDTP)
                Me.oDTP.Format = DateTimePickerFormat.Short
                Dim oRect As Object
                oRect = Me.Dg2.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                oDTP.Size = New Size(oRect.Width, oRect.Height)
                Dim g As New Font("Tahoma", 9, FontStyle.Bold)
                oDTP.Font = g
                oDTP.Location = New Point(oRect.X, oRect.Y)
                oDTP.Value = Dg2.CurrentCell.Value
                oDTP.Visible = True
                RemoveHandler oDTP.ValueChanged, AddressOf Me.oDTP_ValueChanged
                AddHandler oDTP.ValueChanged, AddressOf Me.oDTP_ValueChanged

        End Select
    End Sub

    ''' <summary>
    ''' Each change of the picker is copied into the grid's current cell.
    ''' </summary>
    Private Sub oDTP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dg2.CurrentCell.Value = Me.oDTP.Value
    End Sub

    Private Sub Dg2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dg2.CellContentClick

    End Sub

    ''' <summary>
    ''' Hides the picker when any cell is left, so it does not stay over another row.
    ''' </summary>
    Private Sub Dg2_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dg2.CellLeave
        oDTP.Visible = False
    End Sub


    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

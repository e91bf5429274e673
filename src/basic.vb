' A Windows Forms settings screen that reads the single settings record in table basic into text
' boxes, check boxes and time pickers, and lists the DevicesP device rows in grid DG1 through the
' form-level DataTable. Load fills the controls, then calls redata, which rebuilds the grid rows
' and styles its columns. Adding or deleting a device writes straight to DevicesP and calls redata
' again so the grid matches the database. Saving sends one UPDATE built from every control, with
' each text value passed through SqlText, and then closes the form.
Imports System.Data.SqlClient
Imports System
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Public Class basic
    ''' <summary>
    ''' Holds the grid's rows: columns 0–5 are shown, and 6–9 keep the raw i_p1..i_p4 octets hidden
    ''' so that delete can rebuild its WHERE clause from them.
    ''' </summary>
    Dim table As New DataTable
    Private Sub basic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim BASICS As New ADODB.Recordset
        Dim dateValue As DateTime
        With BASICS
            table.Columns.Add("م", GetType(String))
            table.Columns.Add("IP", GetType(String))
            table.Columns.Add("نوع الجهاز", GetType(String))
            table.Columns.Add("Port", GetType(String))
            table.Columns.Add("م.الحضور", GetType(String))
            table.Columns.Add("م.الانصراف", GetType(String))
            table.Columns.Add("1", GetType(String))
            table.Columns.Add("2", GetType(String))
            table.Columns.Add("3", GetType(String))
            table.Columns.Add("4", GetType(String))
            ' The grid is bound here, before redata runs, so that DG1.Columns(0..9) exist when
            ' redata styles them by index.
            DG1.DataSource = table
            .Open("select * from basic", db)
            ' Only the current record of the recordset is read, so each control shows the first
            ' row of basic.
            TextBox1.Text = IIf(IsDBNull(.Fields("aname").Value), "", .Fields("aname").Value)
            TextBox2.Text = IIf(IsDBNull(.Fields("co_addr").Value), "", .Fields("co_addr").Value)
            ' Null factor and absence fields fall back to 1, while abs_cnt below falls back to 0.
            TextBox4.Text = IIf(IsDBNull(.Fields("sub_fact").Value), 1, .Fields("sub_fact").Value)
            TextBox5.Text = IIf(IsDBNull(.Fields("ext_fact").Value), 1, .Fields("ext_fact").Value)
            dateValue = #1/1/1899#
            ' The stored value is treated as hours: it becomes minutes and is added to a fixed
            ' base date, so only the time of day shown in the picker matters. For example, 1.5
            ' gives 90 minutes, which shows as 01:30.
            dateValue = DateAdd(DateInterval.Minute, IIf(IsDBNull(.Fields("com_allow_b").Value), 0, .Fields("com_allow_b").Value) * 60, dateValue)
            D1.Value = dateValue
            dateValue = #1/1/1899#
            dateValue = DateAdd(DateInterval.Minute, IIf(IsDBNull(.Fields("com_allow_a").Value), 0, .Fields("com_allow_a").Value) * 60, dateValue)
            D2.Value = dateValue
            dateValue = #1/1/1899#
            dateValue = DateAdd(DateInterval.Minute, IIf(IsDBNull(.Fields("dep_allow_b").Value), 0, .Fields("dep_allow_b").Value) * 60, dateValue)
            D3.Value = dateValue
            dateValue = #1/1/1899#
            dateValue = DateAdd(DateInterval.Minute, IIf(IsDBNull(.Fields("dep_allow_a").Value), 0, .Fields("dep_allow_a").Value) * 60, dateValue)
            D4.Value = dateValue
            TextBox8.Text = IIf(IsDBNull(.Fields("fn_p").Value), 1, .Fields("fn_p").Value)
            TextBox6.Text = IIf(IsDBNull(.Fields("oabs").Value), 1, .Fields("oabs").Value)
            TextBox7.Text = IIf(IsDBNull(.Fields("uabs").Value), 1, .Fields("uabs").Value)
            TextBox3.Text = IIf(IsDBNull(.Fields("rep_note").Value), "", .Fields("rep_note").Value)
            ' The inner IIf turns a null into 0. Any nonzero value checks the box.
            CheckBox3.Checked = IIf(IIf(IsDBNull(.Fields("sal_show").Value), 0, .Fields("sal_show").Value) = 0, False, True)
            CheckBox4.Checked = IIf(IIf(IsDBNull(.Fields("mach").Value), 0, .Fields("mach").Value) = 0, False, True)
            CheckBox5.Checked = IIf(IIf(IsDBNull(.Fields("xls").Value), 0, .Fields("xls").Value) = 0, False, True)
            CheckBox2.Checked = IIf(IIf(IsDBNull(.Fields("wrk_fact").Value), 0, .Fields("wrk_fact").Value) = 0, False, True)
            CheckBox1.Checked = IIf(IIf(IsDBNull(.Fields("lat_way").Value), 0, .Fields("lat_way").Value) = 0, False, True)
            CheckBox6.Checked = IIf(IIf(IsDBNull(.Fields("fri_pay").Value), 0, .Fields("fri_pay").Value) = 0, False, True)
            TextBox18.Text = IIf(IsDBNull(.Fields("chkinvar").Value), "", .Fields("chkinvar").Value)
            TextBox19.Text = IIf(IsDBNull(.Fields("chkoutvar").Value), "", .Fields("chkoutvar").Value)
            TextBox9.Text = IIf(IsDBNull(.Fields("abs_cnt").Value), 0, .Fields("abs_cnt").Value)
            .Close()
        End With
        ' Fills the device grid once the settings controls are loaded.
        redata()
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, e.g. O'Hara
    ''' becomes O''Hara.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    Private Sub redata()
        Dim bf As New ADODB.Recordset
        bf.Open("SELECT * FROM DevicesP", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Clears only the rows, not the columns. The row counter j starts again at 1 on each call.
        table.Clear()
        Dim j As Integer
        Dim row As DataRow
        Do While Not bf.EOF
            j = j + 1
            row = table.NewRow()
            row(0) = j
            ' The address is shown from i_p4 down to i_p1, and a null octet shows as 0. For
            ' example, i_p1=1, i_p2=0, i_p3=168, i_p4=192 gives 192.168.0.1.
            row(1) = IIf(IsDBNull(bf.Fields("i_p4").Value), 0, bf.Fields("i_p4").Value) & "." & IIf(IsDBNull(bf.Fields("i_p3").Value), 0, bf.Fields("i_p3").Value) & "." & IIf(IsDBNull(bf.Fields("i_p2").Value), 0, bf.Fields("i_p2").Value) & "." & IIf(IsDBNull(bf.Fields("i_p1").Value), 0, bf.Fields("i_p1").Value)
            ' A dvtype of 0 or null shows the first label and any other value shows "Color". This
            ' matches Button1, which stores ComboBox2.SelectedIndex as dvtype.
            row(2) = IIf(IIf(IsDBNull(bf.Fields("dvtype").Value), 0, bf.Fields("dvtype").Value) = 0, "Black/Wight", "Color")
            row(3) = IIf(IsDBNull(bf.Fields("xport").Value), "", bf.Fields("xport").Value)
            row(4) = IIf(IsDBNull(bf.Fields("chkinvar").Value), "", bf.Fields("chkinvar").Value)
            row(5) = IIf(IsDBNull(bf.Fields("chkoutvar").Value), "", bf.Fields("chkoutvar").Value)
            ' The octets are copied again, with null as an empty string, into the hidden columns
            ' that Button2 reads.
            row(6) = IIf(IsDBNull(bf.Fields("i_p1").Value), "", bf.Fields("i_p1").Value)
            row(7) = IIf(IsDBNull(bf.Fields("i_p2").Value), "", bf.Fields("i_p2").Value)
            row(8) = IIf(IsDBNull(bf.Fields("i_p3").Value), "", bf.Fields("i_p3").Value)
            row(9) = IIf(IsDBNull(bf.Fields("i_p4").Value), "", bf.Fields("i_p4").Value)
            table.Rows.Add(row)
            bf.MoveNext()
        Loop
        bf.Close()
        DG1.DefaultCellStyle.BackColor = Color.WhiteSmoke
        DG1.CellBorderStyle = DataGridViewCellBorderStyle.Raised
        DG1.Columns(0).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(1).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(2).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(3).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(4).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(5).DefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DG1.ColumnHeadersDefaultCellStyle.Font = New Font("tahoma", 9, FontStyle.Bold)
        DG1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DG1.Columns(0).Width = 50
        DG1.Columns(1).Width = 200
        DG1.Columns(2).Width = 100
        DG1.Columns(3).Width = 80
        DG1.Columns(4).Width = 80
        DG1.Columns(5).Width = 80
        DG1.Columns(6).Width = 50
        DG1.Columns(7).Width = 50
        DG1.Columns(8).Width = 50
        DG1.Columns(9).Width = 50
        ' The visible columns are made read-only, so the grid only displays data and edits go
        ' through the entry boxes and buttons.
        DG1.Columns(0).ReadOnly = True
        DG1.Columns(1).ReadOnly = True
        DG1.Columns(2).ReadOnly = True
        DG1.Columns(3).ReadOnly = True
        DG1.Columns(4).ReadOnly = True
        DG1.Columns(5).ReadOnly = True
        DG1.Columns(6).Visible = False
        DG1.Columns(7).Visible = False
        DG1.Columns(8).Visible = False
        DG1.Columns(9).Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A device type must be chosen, because its index becomes dvtype in the INSERT.
        If Trim(ComboBox2.Text) = "" Then
            MsgBox("يجب إختيار نوع الجهاز", , xapp)
        Else
            Dim dv As New ADODB.Recordset
            ' Looks for an existing device whose four octets all match the entry boxes as text. A
            ' match blocks the insert.
            dv.Open("SELECT * From DevicesP WHERE (i_p1 = '" & SqlText(TextBox13.Text) & "') AND (i_p2 = '" & SqlText(TextBox14.Text) & "') AND (i_p3 = '" & SqlText(TextBox15.Text) & "') AND (i_p4 = '" & SqlText(TextBox16.Text) & "')", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If dv.RecordCount > 0 Then
                MsgBox("لا يمكن استخدام أكثر من جهاز بنفس ال IP", , xapp)
                dv.Close()
            Else
                ' The lookup recordset is closed so that the same object can be opened again to
                ' run the INSERT.
                dv.Close()
                With dv
                    ' The port goes through Val, so "80abc" is stored as 80 and empty or
                    ' non-numeric text is stored as 0.
                    .Open("INSERT INTO DevicesP (dvtype, i_p1, i_p2, i_p3, i_p4, chkinvar, chkoutvar, xport) VALUES (" & CStr(ComboBox2.SelectedIndex) & ", '" & SqlText(TextBox13.Text) & "', '" & SqlText(TextBox14.Text) & "', '" & SqlText(TextBox15.Text) & "', '" & SqlText(TextBox16.Text) & "', '" & SqlText(TextBox18.Text) & "', '" & SqlText(TextBox19.Text) & "', " & Val(TextBox17.Text) & ")", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                    ' Reloads the grid so the new device appears with a fresh row number.
                    redata()
                End With
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim AnsR As Integer
        AnsR = MsgBox("سوف يتم حذف الجهاز هل تريد الاستمرار ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, xapp)
        ' Deletes only when the user answers Yes and a cell is selected. The row is taken from the
        ' first selected cell.
        If AnsR = vbYes And DG1.SelectedCells.Count > 0 Then
            ' Every DevicesP row with the selected row's four octets is removed.
            db.Execute("DELETE From DevicesP WHERE (i_p1 = '" & SqlText(DG1.Rows(DG1.SelectedCells(0).RowIndex).Cells(6).Value.ToString) & "') AND (i_p2 = '" & SqlText(DG1.Rows(DG1.SelectedCells(0).RowIndex).Cells(7).Value.ToString) & "') AND (i_p3 = '" & SqlText(DG1.Rows(DG1.SelectedCells(0).RowIndex).Cells(8).Value.ToString) & "') AND (i_p4 = '" & SqlText(DG1.Rows(DG1.SelectedCells(0).RowIndex).Cells(9).Value.ToString) & "')")
        End If
        ' The grid is rebuilt even when the user answers No or nothing is selected.
        redata()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Encodes the salary-display check box as 1 or 0 for sal_show.
        Dim xww As Byte
        If CheckBox3.Checked = True Then
            xww = 1
        Else
            xww = 0
        End If
        ' The UPDATE has no WHERE clause, so it writes every row of basic. It saves the device
        ' entry boxes and port as well as the settings, stores check boxes as 1 or 0, and turns
        ' empty numeric boxes into 0 through Val. The four pickers are converted by get_time.
        db.Execute("UPdate basic set aname = '" & SqlText(TextBox1.Text) & "',chkinvar = '" & SqlText(TextBox18.Text) & "',chkoutvar = '" & SqlText(TextBox19.Text) & "',xport = " & Val(TextBox17.Text) & ",i_p1 = '" & SqlText(TextBox13.Text) & "',i_p2 = '" & SqlText(TextBox14.Text) & "',i_p3 = '" & SqlText(TextBox15.Text) & "',i_p4 = '" & SqlText(TextBox16.Text) & "',co_addr='" & SqlText(TextBox2.Text) & "',sub_fact=" & Val(TextBox4.Text) & ",ext_fact= " & Val(TextBox5.Text) & ",oabs= " & Val(TextBox6.Text) & ",uabs= " & Val(TextBox7.Text) & ",sal_show= " & xww & ",fn_p = " & Val(TextBox8.Text) & ",com_allow_b = " & get_time(D1.Value) & ",com_allow_a=" & get_time(D2.Value) & ",dep_allow_b = " & get_time(D3.Value) & ",dep_allow_a=" & get_time(D4.Value) & " ,mach= " & IIf(CheckBox4.Checked = True, 1, 0) & " ,xls=" & IIf(CheckBox5.Checked = True, 1, 0) & ",rep_note='" & SqlText(TextBox3.Text) & "'" & ",wrk_fact=" & IIf(CheckBox2.Checked = True, 1, 0) & ",lat_way=" & IIf(CheckBox1.Checked = True, 1, 0) & ",fri_pay=" & IIf(CheckBox6.Checked = True, 1, 0) & ",abs_cnt=" & Val(TextBox9.Text))
        ' The form closes right after saving, and the new values are read the next time it loads.
        Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Shows D1's time as decimal hours, the same unit Load reads. For example, 01:30 gives
        ' 30/60 + 1 = 1.5.
        MsgBox(D1.Value.TimeOfDay.Minutes / 60 + D1.Value.TimeOfDay.Hours)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Closes the form without saving any edits to the settings controls.
        Close()
    End Sub
End Class

Imports ADODB
''' <summary>
''' The deductions (xtype 1) or the incentives (xtype 2) in sub_ext, as MDIParent1 opens it: list,
''' add and edit through over2, delete.
''' </summary>
Public Class over1
    ''' <summary>
    ''' Holds the type1 value that is listed and passed on, with 1 for deductions and any other
    ''' value titled as incentives.
    ''' </summary>
    Private xtype_ As Integer
    Dim table As New DataTable

    ''' <summary>The type listed; the menu sets it on the open form too, which then lists that type.</summary>
    Public Property xtype As Integer
        Get
            Return xtype_
        End Get
        Set(ByVal value As Integer)
            xtype_ = value
            ' Before the form has a window, setting the type only stores it, and the Activated
            ' handler lists it later.
            If IsHandleCreated Then put_d()
        End Set
    End Property

    Private Sub over1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        table.Columns.Add("كود", GetType(String))
        table.Columns.Add("اسم العامل", GetType(String))
        table.Columns.Add("التاريخ", GetType(DateTime))
        table.Columns.Add("القيمه", GetType(String))
        table.Columns.Add("ملاحظات", GetType(String))
        ' This column holds rec_no and is hidden. Together with the code and the type, it
        ' identifies the record for editing and deleting.
        table.Columns.Add("م", GetType(String))
        DG1.DataSource = table
        DG1.Columns(1).Width = 220
        DG1.Columns(2).DefaultCellStyle.Format = "yyyy/MM/dd"
        DG1.Columns(4).Width = 200
        DG1.Columns(5).Visible = False
    End Sub

    ''' <summary>
    ''' The list is reloaded every time the form is activated, which also happens on returning from
    ''' the modal over2 dialog.
    ''' </summary>
    Private Sub over1_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        put_d()
    End Sub

    Public Sub put_d()
        Dim rs As New Recordset
        ' The title follows the type: 1 shows deductions, and any other value shows incentives.
        Text = IIf(xtype = 1, "الخصومات", "الحوافز")
        table.Clear()
        ' Rows are ordered by date, then rec_no.
        rs.Open(CreateCommand("select sub_ext.*, emp_data.em_name from sub_ext left outer join emp_data on sub_ext.em_code = emp_data.em_code where type1 = ? order by date, rec_no", CDbl(xtype)))
        Do While Not rs.EOF
            table.Rows.Add(rs.Fields("em_code").Value, rs.Fields("em_name").Value, rs.Fields("date").Value, rs.Fields("aml").Value, rs.Fields("note").Value, rs.Fields("rec_no").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New over2
        f.xnew = True
        ' A new entry takes this form's type, so it lands in the list being shown.
        f.xtype = xtype
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New over2
        If DG1.SelectedRows.Count = 0 Then Exit Sub
        f.xnew = False
        f.xtype = xtype
        ' over2 receives the employee code, date, rec_no and name from the selected row.
        f.xem_code = Val(DG1.SelectedRows(0).Cells(0).Value)
        f.ydate = DG1.SelectedRows(0).Cells(2).Value
        f.xser = Val(DG1.SelectedRows(0).Cells(5).Value)
        f.xem_name = DG1.SelectedRows(0).Cells(1).Value.ToString
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If DG1.SelectedRows.Count = 0 Then Exit Sub
        If MsgBox("سوف يتم الحذف هل تريد الاستمرار ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, xapp) = MsgBoxResult.Yes Then
            ' Every row that matches this type, employee code and rec_no is deleted.
            CreateCommand("delete from sub_ext where type1 = ? and em_code = ? and rec_no = ?", CDbl(xtype), CDbl(Val(DG1.SelectedRows(0).Cells(0).Value)), CDbl(Val(DG1.SelectedRows(0).Cells(5).Value))).Execute()
            put_d()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

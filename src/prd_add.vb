Imports ADODB
''' <summary>
''' Adds an accounting period to calc_period (the next calc_period_id and a name) and leaves it
''' chosen in export's ComboBox4. An empty name is refused.
''' </summary>
Public Class prd_add

    Private Sub prd_add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rs As New Recordset
        Dim xcode As Integer
        If Trim(TextBox1.Text) = "" Then
            MsgBox("يجب كتابة اسم فترة الحساب", , xapp)
            Exit Sub
        End If
        rs.Open("select max(calc_period_id) as last_ from calc_period", db)
        xcode = IIf(IsDBNull(rs.Fields("last_").Value), 0, rs.Fields("last_").Value) + 1
        rs.Close()
        rs.Open("select * from calc_period", db, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Fields("calc_period_id").Value = xcode
        rs.Fields("calc_period_name").Value = Trim(TextBox1.Text)
        rs.Update()
        rs.Close()
        export.put_acc()
        export.ComboBox4.SelectedValue = CStr(xcode)
        Close()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

''' <summary>
''' Shown by form66 when the licence's general password is given: the reason of the maintenance
''' entry is recorded in maint_log, and only then may the program go on (ygo).
''' </summary>
Public Class maint_src

    Private Sub maint_src_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rs As New ADODB.Recordset
        Dim xcode As Integer
        If Trim(TextBox1.Text) = "" Then
            MsgBox("يجب كتابة سبب الدخول", , xapp)
            TextBox1.Focus()
            Exit Sub
        End If
        rs.Open("select max(code) as last_ from maint_log", db)
        xcode = IIf(IsDBNull(rs.Fields("last_").Value), 0, rs.Fields("last_").Value) + 1
        rs.Close()
        rs.Open("select * from maint_log", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Fields("code").Value = xcode
        rs.Fields("date").Value = Now
        rs.Fields("reson").Value = Trim(TextBox1.Text)
        rs.Fields("prg").Value = Tprg_
        rs.Update()
        rs.Close()
        ygo = True
        Close()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

' Every menu item and tool button of the main window opens its form as an MDI child.
Public Class MenuTests
    <Test>
    Public Shared Sub Each_menu_item_and_tool_button_opens_its_form_as_a_child()
        ' The main window is made but not shown: showing it would run its licence check.
        Dim main = Forms.MDIParent1
        ' Reading Handle creates the window without showing it, so the menu clicks can open MDI
        ' children inside it.
        main.Handle.ToString()
        ' Each item is paired with a function rather than a form, so the form is looked up after
        ' the click. Several forms open both from a menu item and from a tool button, and a form
        ' closed earlier in the loop is fetched again.
        Dim items As New List(Of KeyValuePair(Of ToolStripItem, Func(Of Form))) From {
            Pair(main.بياناتاساسيهToolStripMenuItem1, Function() Forms.basic),
            Pair(main.بياناتالعاملينToolStripMenuItem, Function() Forms.emp_data1),
            Pair(main.بياناتالمستخدمينToolStripMenuItem, Function() Forms.User_data1),
            Pair(main.بياناتالاداراتToolStripMenuItem, Function() Forms.depart1),
            Pair(main.بياناتالوظائفToolStripMenuItem, Function() Forms.jop1),
            Pair(main.تصفيرالبياناتToolStripMenuItem, Function() Forms.zero),
            Pair(main.تسجيلالحضورToolStripMenuItem, Function() Forms.in_out),
            Pair(main.تسجيلالانصرافToolStripMenuItem, Function() Forms.in_out2),
            Pair(main.تسجيلغيابToolStripMenuItem, Function() Forms.absent),
            Pair(main.تقريرالساعاتToolStripMenuItem, Function() Forms.hor_rep),
            Pair(main.تسجيلخصوماتToolStripMenuItem, Function() Forms.over1),
            Pair(main.استيرادوضبطToolStripMenuItem, Function() Forms.export),
            Pair(main.جسابالمرتباتToolStripMenuItem, Function() Forms.calc_sale),
            Pair(main.ToolStripButton1, Function() Forms.emp_data1),
            Pair(main.ToolStripButton2, Function() Forms.in_out),
            Pair(main.ToolStripButton3, Function() Forms.in_out2),
            Pair(main.ToolStripButton7, Function() Forms.in_out3),
            Pair(main.ToolStripButton4, Function() Forms.export),
            Pair(main.ToolStripButton5, Function() Forms.calc_sale),
            Pair(main.ToolStripButton6, Function() Forms.loan1)}
        For Each p In items
            p.Key.PerformClick()
            Dialogs.Pump()
            Dim f = p.Value.Invoke()
            Check.True(f.MdiParent Is main AndAlso main.MdiChildren.Contains(f), p.Key.Text & " opens " & f.Name & " in the main window")
            ' Closing each form means the next item that opens the same form must open it afresh.
            f.Close()
        Next
        ' The deductions and incentives items open the same over1 form, told apart by xtype 1 and
        ' 2.
        main.تسجيلخصوماتToolStripMenuItem.PerformClick()
        Check.Equal(1, Forms.over1.xtype, "deductions")
        main.تسجيلحوافزToolStripMenuItem.PerformClick()
        Check.Equal(2, Forms.over1.xtype, "incentives")
    End Sub

    Private Shared Function Pair(ByVal item As ToolStripItem, ByVal form As Func(Of Form)) As KeyValuePair(Of ToolStripItem, Func(Of Form))
        Return New KeyValuePair(Of ToolStripItem, Func(Of Form))(item, form)
    End Function
End Class

''' <summary>
''' Clears the attendance and payroll data after a Yes; settings, devices, users, employees,
''' shifts and accounting periods stay.
''' </summary>
Public Class zero

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("سوف يتم حذف البيانات نهائيا هل تريد الاستمرار ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, xapp) = MsgBoxResult.Yes Then
            For Each t In {"CHECKINOUT", "tmpcheck", "exportdata", "sal_tbl", "sub_ext", "loan", "loan_d", "lat_rep", "tmp_hr", "[print]"}
                db.Execute("delete from " & t)
            Next
            MsgBox("تم تصفير البيانات", , xapp)
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub
End Class

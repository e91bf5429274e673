' Shows one of several Crystal Reports in a viewer window, chosen by the public xtype value that
' the caller sets before the form loads. The Load handler maps each handled xtype to a .rpt file
' in the executable's folder. For every case except 2, it also points each table at the database
' using the shared password global. Most cases pass xuser_code as the xuser parameter, then fill
' named text objects from this form's public fields or from controls on other open forms, and
' finally hand the document to CrystalReportViewer1. FormClosed closes whichever document was
' attached.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frm_prn
    ''' <summary>
    ''' Values the caller supplies before showing the form: case 1 prints xvar1 through xvar5 as
    ''' given, and case 8 prints xvar1 and xvar2 and also compares them as numbers.
    ''' </summary>
    Public xvar1, xvar2, xvar3, xvar4, xvar5, xtitl, xtit2 As String
    ''' <summary>
    ''' Read only in the Load handler, so it must be set before the form is shown. Only 1 to 5, 7
    ''' and 8 have a case, so any other value, 0 included, leaves the viewer with no report source.
    ''' </summary>
    Public xtype As Short
    Public xrem, xvar6, xvar7 As String
    Public xtot1, xtot2, xtot3, xtot4, xtot5, xtot6, xtot7 As String
    Private Sub CrystalReportViewer1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer1.Load

    End Sub

    ''' <summary>
    ''' Each case builds its own ReportDocument, applies logon, parameters and text, and assigns
    ''' ReportSource as its last step, so the viewer receives a fully prepared document.
    ''' </summary>
    Private Sub frm_prn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mrec As New ADODB.Recordset


        Select Case xtype
            Case 1


                ' Blocks the UI thread for two seconds before the report file is opened; only
                ' cases 1 and 2 pause like this.
                System.Threading.Thread.Sleep(2000)

                Dim rpt As New ReportDocument

                ' The path is built from the executable's folder, so the .rpt files must sit
                ' beside the program.
                rpt.Load(My.Application.Info.DirectoryPath & "\prn1.rpt")

                Dim logoninfos As New CrystalDecisions.Shared.TableLogOnInfos
                Dim logoninfo As New CrystalDecisions.Shared.TableLogOnInfo
                Dim connectioninfo As New CrystalDecisions.Shared.ConnectionInfo
                Dim eachtable As CrystalDecisions.CrystalReports.Engine.Table
                ' Only user and password are set, with no DatabaseName, so each table keeps the
                ' database named in its own stored logon info; cases 3 to 8 also set the database
                ' from xsqldata.
                With connectioninfo
                    .UserID = "sa"
                    .Password = xnet_pass
                End With

                ' Each table's logon info is fetched, given the shared connection info and
                ' reapplied; a table skipped here would keep the credentials saved in the .rpt
                ' file.
                For Each eachtable In rpt.Database.Tables
                    logoninfo = eachtable.LogOnInfo
                    logoninfo.ConnectionInfo = connectioninfo
                    eachtable.ApplyLogOnInfo(logoninfo)
                Next


                Dim tt1 As CrystalDecisions.CrystalReports.Engine.TextObject
                ' Text objects are found by their design names and cast implicitly to TextObject;
                ' the mapping is text9, text1, text2, text3 and text10 for xvar1 to xvar5.
                tt1 = rpt.ReportDefinition.ReportObjects("text9")
                tt1.Text = xvar1

                tt1 = rpt.ReportDefinition.ReportObjects("text1")
                tt1.Text = xvar2


                tt1 = rpt.ReportDefinition.ReportObjects("text2")
                tt1.Text = xvar3


                tt1 = rpt.ReportDefinition.ReportObjects("text3")
                tt1.Text = xvar4


                tt1 = rpt.ReportDefinition.ReportObjects("text10")
                tt1.Text = xvar5
                rpt.Refresh()
                CrystalReportViewer1.ReportSource = rpt

            Case 2
                System.Threading.Thread.Sleep(2000)

                ' Case 2 applies no logon and no parameter values, so the report runs with the
                ' connection settings saved in its .rpt file.
                Dim rrpt As New ReportDocument
                rrpt.Load(My.Application.Info.DirectoryPath & "\prn2.rpt")
                CrystalReportViewer1.ReportSource = rrpt
            Case 3
                Dim repp As New ReportDocument
                repp.Load(My.Application.Info.DirectoryPath & "\rep_2.rpt")
                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
                Dim table As CrystalDecisions.CrystalReports.Engine.Table
                Dim crtableLogoninfos As New CrystalDecisions.Shared.TableLogOnInfos
                Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
                Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

                With crConnectionInfo
                    ' Trim strips surrounding blanks from the database name in xsqldata before the
                    ' report uses it.
                    .DatabaseName = Trim(xsqldata)
                    .UserID = "sa"
                    .Password = xnet_pass
                End With

                tables = repp.Database.Tables
                For Each table In tables
                    crtableLogoninfo = table.LogOnInfo
                    crtableLogoninfo.ConnectionInfo = crConnectionInfo
                    table.ApplyLogOnInfo(crtableLogoninfo)
                Next


                Dim paramValues As New CrystalDecisions.Shared.ParameterValues
                Dim discreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
                ' The xuser parameter gets a single discrete value, the current user code; cases
                ' 5, 7 and 8 do the same, while case 4 applies no parameter value.
                discreteValue.Value = xuser_code
                paramValues.Add(discreteValue)
                repp.DataDefinition.ParameterFields("xuser").ApplyCurrentValues(paramValues)


                Dim tt1 As CrystalDecisions.CrystalReports.Engine.TextObject
                tt1 = repp.ReportDefinition.ReportObjects("text16")
                ' The heading reads "Salaries report for the accounting period:" followed by the
                ' text currently shown in calc_sale's ComboBox2, so that form's selection at load
                ' time decides the label.
                tt1.Text = "تقرير المرتبات عن الفترة المحاسبيه : " & calc_sale.ComboBox2.Text


                tt1 = repp.ReportDefinition.ReportObjects("text17")
                tt1.Text = xst_name


                CrystalReportViewer1.ReportSource = repp
            Case 4
                Dim rpt_em_3 As New ReportDocument
                rpt_em_3.Load(My.Application.Info.DirectoryPath & "\rep_1.rpt")
                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
                Dim table As CrystalDecisions.CrystalReports.Engine.Table
                Dim crtableLogoninfos As New CrystalDecisions.Shared.TableLogOnInfos
                Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
                Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

                With crConnectionInfo
                    .DatabaseName = Trim(xsqldata)
                    .UserID = "sa"
                    .Password = xnet_pass
                End With

                tables = rpt_em_3.Database.Tables
                For Each table In tables
                    crtableLogoninfo = table.LogOnInfo
                    crtableLogoninfo.ConnectionInfo = crConnectionInfo
                    table.ApplyLogOnInfo(crtableLogoninfo)
                Next

                Dim paramValues As New CrystalDecisions.Shared.ParameterValues
                Dim discreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue

                Dim tt2 As CrystalDecisions.CrystalReports.Engine.TextObject

                tt2 = rpt_em_3.ReportDefinition.ReportObjects("text2")
                ' Case 4 takes its name line from calc_sale.xnm and its period from the same
                ' calc_sale combo box that cases 3 and 5 use.
                tt2.Text = calc_sale.xnm

                tt2 = rpt_em_3.ReportDefinition.ReportObjects("text3")
                tt2.Text = "الفترة المحاسبيه " & calc_sale.ComboBox2.Text
                CrystalReportViewer1.ReportSource = rpt_em_3
            Case 5
                Dim rpt_em_2 As New ReportDocument
                rpt_em_2.Load(My.Application.Info.DirectoryPath & "\prn_3N.rpt")


                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
                Dim table As CrystalDecisions.CrystalReports.Engine.Table
                Dim crtableLogoninfos As New CrystalDecisions.Shared.TableLogOnInfos
                Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
                Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

                With crConnectionInfo
                    .DatabaseName = Trim(xsqldata)
                    .UserID = "sa"
                    .Password = xnet_pass
                End With

                tables = rpt_em_2.Database.Tables
                For Each table In tables
                    crtableLogoninfo = table.LogOnInfo
                    crtableLogoninfo.ConnectionInfo = crConnectionInfo
                    table.ApplyLogOnInfo(crtableLogoninfo)
                Next

                Dim paramValues As New CrystalDecisions.Shared.ParameterValues
                Dim discreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
                discreteValue.Value = xuser_code
                paramValues.Add(discreteValue)
                rpt_em_2.DataDefinition.ParameterFields("xuser").ApplyCurrentValues(paramValues)


                Dim tt1 As CrystalDecisions.CrystalReports.Engine.TextObject
                tt1 = rpt_em_2.ReportDefinition.ReportObjects("text1")
                ' Same pattern as case 3, but the station name goes to text1 and the period
                ' caption to text4.
                tt1.Text = xst_name

                tt1 = rpt_em_2.ReportDefinition.ReportObjects("text4")
                tt1.Text = "فتر محاسبيه : " & calc_sale.ComboBox2.Text
                CrystalReportViewer1.ReportSource = rpt_em_2


            Case 7
                Dim rpt_hr As New ReportDocument
                rpt_hr.Load(My.Application.Info.DirectoryPath & "\hr_rep.rpt")
                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
                Dim table As CrystalDecisions.CrystalReports.Engine.Table
                Dim crtableLogoninfos As New CrystalDecisions.Shared.TableLogOnInfos
                Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
                Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

                With crConnectionInfo
                    .DatabaseName = Trim(xsqldata)
                    .UserID = "sa"
                    .Password = xnet_pass
                End With

                tables = rpt_hr.Database.Tables
                For Each table In tables
                    crtableLogoninfo = table.LogOnInfo
                    crtableLogoninfo.ConnectionInfo = crConnectionInfo
                    table.ApplyLogOnInfo(crtableLogoninfo)
                Next


                Dim paramValues As New CrystalDecisions.Shared.ParameterValues
                Dim discreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
                discreteValue.Value = xuser_code
                paramValues.Add(discreteValue)
                rpt_hr.DataDefinition.ParameterFields("xuser").ApplyCurrentValues(paramValues)

                Dim tt1 As CrystalDecisions.CrystalReports.Engine.TextObject
                tt1 = rpt_hr.ReportDefinition.ReportObjects("text2")
                ' Name, hour count and hour total come from the hor_rep form's ComboBox1, Label6
                ' and Label7 as currently displayed, each after an Arabic caption.
                tt1.Text = "الاسم : " & hor_rep.ComboBox1.Text

                tt1 = rpt_hr.ReportDefinition.ReportObjects("text3")
                tt1.Text = "عدد الساعات : " & hor_rep.Label6.Text

                tt1 = rpt_hr.ReportDefinition.ReportObjects("text8")
                tt1.Text = "اجمالي الساعات : " & hor_rep.Label7.Text
                CrystalReportViewer1.ReportSource = rpt_hr
            Case 8
                Dim rpt_Em As New ReportDocument
                rpt_Em.Load(My.Application.Info.DirectoryPath & "\emp_rep.rpt")
                Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
                Dim table As CrystalDecisions.CrystalReports.Engine.Table
                Dim crtableLogoninfos As New CrystalDecisions.Shared.TableLogOnInfos
                Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
                Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

                With crConnectionInfo
                    .DatabaseName = Trim(xsqldata)
                    .UserID = "sa"
                    .Password = xnet_pass
                End With

                tables = rpt_Em.Database.Tables
                For Each table In tables
                    crtableLogoninfo = table.LogOnInfo
                    crtableLogoninfo.ConnectionInfo = crConnectionInfo
                    table.ApplyLogOnInfo(crtableLogoninfo)
                Next


                Dim paramValues As New CrystalDecisions.Shared.ParameterValues
                Dim discreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
                discreteValue.Value = xuser_code
                paramValues.Add(discreteValue)
                rpt_Em.DataDefinition.ParameterFields("xuser").ApplyCurrentValues(paramValues)

                Dim tt1 As CrystalDecisions.CrystalReports.Engine.TextObject
                tt1 = rpt_Em.ReportDefinition.ReportObjects("text2")
                ' Name and date range come from the export form; .Date drops the time part of D3
                ' and D4, and the dates become text through string concatenation.
                tt1.Text = "الاسم : " & export.ComboBox2.Text

                tt1 = rpt_Em.ReportDefinition.ReportObjects("text3")
                tt1.Text = "التاريخ : من " & export.D3.Value.Date & " الي " & export.D4.Value.Date

                tt1 = rpt_Em.ReportDefinition.ReportObjects("text13")
                ' text13 and text14 show xvar1 and xvar2 unchanged; the comparison below uses Val,
                ' which reads only a leading number, so an empty or non-numeric string counts as
                ' 0.
                tt1.Text = xvar1

                tt1 = rpt_Em.ReportDefinition.ReportObjects("text14")
                tt1.Text = xvar2

                ' When xvar2 exceeds xvar1 the difference is overtime. For example, "8" and "10"
                ' put the extra-hours caption into text8 and 2 into text15, with the Double result
                ' converted to text on assignment.
                If Val(xvar1) < Val(xvar2) Then
                    tt1 = rpt_Em.ReportDefinition.ReportObjects("text8")
                    tt1.Text = "اجمالي عدد الساعات الاضافية خلال الفترة :"
                    tt1 = rpt_Em.ReportDefinition.ReportObjects("text15")
                    tt1.Text = Val(xvar2) - Val(xvar1)
                Else
                    ' Here the difference is negative. For example, "10" and "8" give -2, which
                    ' goes into text15, beside the hours worked in text14.
                    If Val(xvar2) < Val(xvar1) Then
                        ' The shortfall caption goes into text7 rather than text8, so text8 keeps
                        ' its design-time content in this branch.
                        tt1 = rpt_Em.ReportDefinition.ReportObjects("text7")
                        tt1.Text = "اجمالي عدد الساعات الغير محققة خلال الفترة :"
                        tt1 = rpt_Em.ReportDefinition.ReportObjects("text15")
                        tt1.Text = Val(xvar2) - Val(xvar1)

                    Else
                        ' Equal values, such as "8" and "8" or two non-numeric strings that both
                        ' read as 0, blank text8 and text15.
                        tt1 = rpt_Em.ReportDefinition.ReportObjects("text8")
                        tt1.Text = ""
                        tt1 = rpt_Em.ReportDefinition.ReportObjects("text15")
                        tt1.Text = ""
                    End If
                End If
                CrystalReportViewer1.ReportSource = rpt_Em
        End Select

    End Sub

    ''' <summary>
    ''' The cast to ReportDocument matches what every case assigns, and the Nothing check covers
    ''' xtype values that assign no source.
    ''' </summary>
    Private Sub frm_prn_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The loaded report is released when the window closes.
        If CrystalReportViewer1.ReportSource IsNot Nothing Then CType(CrystalReportViewer1.ReportSource, ReportDocument).Close()
    End Sub
End Class

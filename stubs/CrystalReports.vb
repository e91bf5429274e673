' Stand-in for Crystal Reports (a report renderer that is not here). It keeps what the program
' sets on a report (file, logon, text objects, parameter values) and the viewer shows it as text.
Imports System.Windows.Forms

Namespace Global.CrystalDecisions.Shared
    Public Class ConnectionInfo
        Public DatabaseName As String
        Public UserID As String
        Public Password As String
    End Class

    Public Class TableLogOnInfo
        Public ConnectionInfo As New ConnectionInfo
    End Class

    Public Class TableLogOnInfos
        Inherits List(Of TableLogOnInfo)
    End Class

    Public Class ParameterDiscreteValue
        Public Value As Object
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterDiscreteValue)
    End Class
End Namespace

Namespace Global.CrystalDecisions.CrystalReports.Engine
    Public Class ReportObject
        Public Name As String
    End Class

    Public Class TextObject
        Inherits ReportObject
        Public Text As String
    End Class

    Public Class ReportObjects
        Friend ReadOnly Items As New List(Of TextObject)
        Default Public ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                Dim t = Items.Find(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase))
                ' An unknown name adds a new text object rather than failing, since no .rpt file
                ' is read. In Crystal Reports the objects come from the report file.
                If t Is Nothing Then
                    t = New TextObject With {.Name = name}
                    Items.Add(t)
                End If
                Return t
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly ReportObjects As New ReportObjects
    End Class

    Public Class Table
        Public LogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Public Sub ApplyLogOnInfo(ByVal info As CrystalDecisions.Shared.TableLogOnInfo)
            LogOnInfo = info
        End Sub
    End Class

    Public Class Tables
        Inherits List(Of Table)
    End Class

    Public Class Database
        ' The tables of a report are inside the .rpt file, which is not read: there is one.
        Public ReadOnly Tables As New Tables From {New Table}
    End Class

    Public Class ParameterFieldDefinition
        Public Name As String
        Public CurrentValues As New CrystalDecisions.Shared.ParameterValues
        Public Sub ApplyCurrentValues(ByVal values As CrystalDecisions.Shared.ParameterValues)
            CurrentValues = values
        End Sub
    End Class

    Public Class ParameterFieldDefinitions
        Friend ReadOnly Items As New List(Of ParameterFieldDefinition)
        Default Public ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                Dim p = Items.Find(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase))
                If p Is Nothing Then
                    p = New ParameterFieldDefinition With {.Name = name}
                    Items.Add(p)
                End If
                Return p
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Public ReadOnly ParameterFields As New ParameterFieldDefinitions
    End Class

    Public Class ReportDocument
        Public FileName As String
        Public ReadOnly Database As New Database
        Public ReadOnly ReportDefinition As New ReportDefinition
        Public ReadOnly DataDefinition As New DataDefinition

        Public Sub Load(ByVal filename As String)
            Me.FileName = filename
        End Sub

        ''' <summary>
        ''' Does nothing here. Crystal Reports fetches the report's data again.
        ''' </summary>
        Public Sub Refresh()
        End Sub

        ''' <summary>Releases the report: it holds no file any more.</summary>
        Public Sub Close()
            FileName = Nothing
        End Sub

        ''' <summary>The report as the viewer shows it: its file, text objects and parameters.</summary>
        Public Overrides Function ToString() As String
            Dim lines As New List(Of String) From {IO.Path.GetFileName(FileName.Replace("\", "/"))}
            For Each t In ReportDefinition.ReportObjects.Items
                lines.Add(t.Name & ": " & t.Text)
            Next
            For Each p In DataDefinition.ParameterFields.Items
                lines.Add(p.Name & " = " & String.Join(", ", p.CurrentValues.ConvertAll(Function(v) CStr(v.Value))))
            Next
            Return String.Join(Environment.NewLine, lines)
        End Function
    End Class
End Namespace

Namespace Global.CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl
        Private ReadOnly view As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both}
        Private source As Object
        Public ActiveViewIndex As Integer
        Public DisplayGroupTree As Boolean
        Public SelectionFormula As String
        Public ViewTimeSelectionFormula As String

        Public Sub New()
            Controls.Add(view)
        End Sub

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                ' The viewer shows the source's ToString as plain text. SelectionFormula and
                ' ViewTimeSelectionFormula are kept but never applied, whereas Crystal's viewer
                ' renders the report and filters it.
                view.Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
    End Class
End Namespace

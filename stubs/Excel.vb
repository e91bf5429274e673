' Stand-in for Excel (a host program, reached by CreateObject("excel.Application")).
' A workbook writes each sheet's cells as tab-separated text into the file it is saved as,
' one block a sheet, headed by the sheet's name in brackets.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.ExcelStandIn
    <ProgId("excel.Application")>
    Public Class Application
        Public Visible As Boolean
        Public ReadOnly Workbooks As New Workbooks

        ''' <summary>
        ''' Does nothing, since there is no Excel process to end.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Worksheet
        Public Name As String
        Friend ReadOnly Cells_ As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))

        Public Property Cells(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Dim r As SortedDictionary(Of Integer, Object) = Nothing
                Dim v As Object = Nothing
                If Cells_.TryGetValue(row, r) AndAlso r.TryGetValue(col, v) Then Return v
                Return Nothing
            End Get
            Set(ByVal value As Object)
                If Not Cells_.ContainsKey(row) Then Cells_(row) = New SortedDictionary(Of Integer, Object)
                Cells_(row)(col) = value
            End Set
        End Property
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
            Get
                Return Items(index - 1)
            End Get
        End Property

        Public Function Add() As Worksheet
            Dim s As New Worksheet With {.Name = "Sheet" & (Items.Count + 1)}
            Items.Insert(0, s)
            Return s
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Sheets As New Sheets
        Private file As String

        Public Sub New()
            Sheets.Items.Add(New Worksheet With {.Name = "Sheet1"})
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Sheets
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As String)
            file = Filename
            Write()
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Boolean = False)
            If SaveChanges AndAlso file IsNot Nothing Then Write()
        End Sub

        Private Sub Write()
            ' The file gets tab-separated text whatever its extension, not Excel's workbook
            ' format.
            Using w As New StreamWriter(file, False, Text.Encoding.UTF8)
                For Each s In Sheets.Items
                    w.WriteLine("[" & s.Name & "]")
                    For Each r In s.Cells_
                        Dim cols As New List(Of String)
                        For c = 1 To r.Value.Keys.Max()
                            cols.Add(If(r.Value.ContainsKey(c), Convert.ToString(r.Value(c)), ""))
                        Next
                        w.WriteLine(r.Key & ControlChars.Tab & String.Join(ControlChars.Tab, cols))
                    Next
                Next
            End Using
        End Sub
    End Class
End Namespace

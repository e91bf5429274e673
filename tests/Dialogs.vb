' Answers the program's message boxes and drives its modal dialogs while a test waits on them.
Imports System.Reflection

Public Module Dialogs
    ''' <summary>The text of each message box shown, in order.</summary>
    Public Shown As New List(Of String)
    ''' <summary>The answers to give, in order; with none left a box is answered Yes/OK.</summary>
    Public Answers As New Queue(Of DialogResult)
    Private ReadOnly actions As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private WithEvents timer As New Timer With {.Interval = 20}

    Public Sub Start()
        timer.Start()
    End Sub

    Public Sub Reset()
        Shown.Clear()
        Answers.Clear()
        actions.Clear()
        files.Clear()
    End Sub

    ''' <summary>Runs the action on the next form of type T that opens (a modal dialog).</summary>
    Public Sub OnOpen(Of T As Form)(ByVal action As Action(Of T))
        actions.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(DirectCast(f, T))))
    End Sub

    ''' <summary>Answers the next file dialog of the dialog d with the file path.</summary>
    Public Sub OnFile(ByVal d As FileDialog, ByVal path As String)
        files.Add(New KeyValuePair(Of FileDialog, String)(d, path))
    End Sub
    Private ReadOnly files As New List(Of KeyValuePair(Of FileDialog, String))

    Private Sub Tick(sender As Object, e As EventArgs) Handles timer.Tick
        ' Message boxes first: a form's action waits until the box open on it is answered.
        For Each f In Application.OpenForms.Cast(Of Form)().OrderBy(Function(x) x.GetType().Name <> "MessageBoxForm").ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                Shown.Add(CStr(text))
                Dim answer = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Yes)
                Dim buttons = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), MessageBoxButtons)
                If buttons = MessageBoxButtons.OK Then answer = DialogResult.OK
                f.DialogResult = answer
                Return
            End If
            If f.GetType().Name = "DialogForm" AndAlso files.Count > 0 Then
                ' Types the path into the dialog's file name box and clicks its Open button.
                Dim d = files(0).Key, flags = BindingFlags.Instance Or BindingFlags.NonPublic
                DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(d), ComboBox).Text = files(0).Value
                files.RemoveAt(0)
                DirectCast(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(d), Button).PerformClick()
                Return
            End If
            Dim i = actions.FindIndex(Function(a) a.Key Is f.GetType())
            If i >= 0 Then
                Dim a = actions(i).Value
                actions.RemoveAt(i)
                ' Posted, so that this tick ends and can answer the boxes that the action opens.
                f.BeginInvoke(Sub() a(f))
                Return
            End If
        Next
    End Sub

    ''' <summary>Lets the forms handle what is waiting (events, timers).</summary>
    Public Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub
End Module

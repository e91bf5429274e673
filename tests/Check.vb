' Assertions for the tests.
Public Module Check
    Public Sub [True](ByVal condition As Boolean, ByVal what As String)
        If Not condition Then Throw New Exception("expected: " & what)
    End Sub

    Public Sub [False](ByVal condition As Boolean, ByVal what As String)
        If condition Then Throw New Exception("not expected: " & what)
    End Sub

    Public Sub Equal(ByVal expected As Object, ByVal actual As Object, Optional ByVal what As String = "")
        If Not Object.Equals(Normal(expected), Normal(actual)) Then Throw New Exception("expected " & Show(expected) & " but got " & Show(actual) & If(what = "", "", " (" & what & ")"))
    End Sub

    Private Function Normal(ByVal v As Object) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
        If TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Long Then Return Math.Round(CDbl(v), 2)
        Return v
    End Function

    Private Function Show(ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return "NULL"
        Return "'" & v.ToString() & "'"
    End Function

    ''' <summary>The rows of a query, each as its values joined by "|".</summary>
    Public Function Rows(ByVal sql As String) As List(Of String)
        Dim l As New List(Of String)
        Dim rs As New ADODB.Recordset
        rs.Open(sql, db)
        While Not rs.EOF
            Dim v As New List(Of String)
            For i = 0 To rs.Fields.Count - 1
                Dim x = rs.Fields(i).Value
                v.Add(If(IsDBNull(x), "NULL", If(TypeOf x Is Date, Format(x, "yyyy-MM-dd HH:mm"), CStr(x))))
            Next
            l.Add(String.Join("|", v))
            rs.MoveNext()
        End While
        rs.Close()
        Return l
    End Function

    Public Sub Lines(ByVal expected As String(), ByVal actual As List(Of String))
        Equal(String.Join(Environment.NewLine, expected), String.Join(Environment.NewLine, actual))
    End Sub
End Module

' Acting on forms as a user would.
Friend Module Act
    ''' <summary>Clicks a button (or any control) as the mouse would, on whichever tab it stands.</summary>
    Public Sub Press(ByVal c As Control)
        Invoke(c, "OnClick")
        Dialogs.Pump()
    End Sub

    ''' <summary>Leaves a box as Tab does: its Validated handlers run.</summary>
    Public Sub Leave(ByVal c As Control)
        Invoke(c, "OnValidated")
    End Sub

    ''' <summary>Types keys (SendKeys' codes) into the focused control of the form, as the keyboard
    ''' does once the user has clicked on the window (X gives the window the input focus). The
    ''' program's message loop takes them, as it takes a user's keys.</summary>
    Public Sub Type(ByVal f As Form, ByVal keys As String)
        Dim flags = Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim swf = GetType(Control).Assembly
        Dim hwnd = swf.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle", flags Or Reflection.BindingFlags.Public).Invoke(Nothing, {f.Handle})
        XSetInputFocus(swf.GetType("System.Windows.Forms.XplatUIX11").GetField("DisplayHandle", flags).GetValue(Nothing), hwnd.GetType().GetField("whole_window", flags).GetValue(hwnd), 2, IntPtr.Zero)
        SendKeys.Send(keys)
    End Sub
    Private Declare Function XSetInputFocus Lib "libX11" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal revert_to As Integer, ByVal time As IntPtr) As Integer

    Private Sub Invoke(ByVal c As Control, ByVal name As String)
        Try
            GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>The program's default instance of a form.</summary>
    Friend ReadOnly Property Forms As Global.Employ.My.MyProject.MyForms
        Get
            Return Global.Employ.My.MyProject.Forms
        End Get
    End Property
End Module

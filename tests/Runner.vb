' Runs every <Test> method: each on a fresh database (schema applied through db.Execute) and with
' no form of the program left open; message boxes are answered by Dialogs.
Imports System.Reflection

<AttributeUsage(AttributeTargets.Method)>
Public Class TestAttribute
    Inherits Attribute
End Class

Public Class Runner
    ''' <summary>
    ''' Data source comes from EMPLOY_DB_HOST, falling back to a fixed local host when that variable
    ''' is unset.
    ''' </summary>
    Public Shared ConnectionString As String = "Provider=SQLOLEDB.1;Password=sa;Persist Security Info=True;User ID=sa;Initial Catalog=employ;Data Source=" & If(Environment.GetEnvironmentVariable("EMPLOY_DB_HOST"), "127.0.0.1")

    <STAThread>
    Public Shared Function Main(ByVal args As String()) As Integer
        Dim passed = 0, failed = 0
        ' One admin connection is opened once and reused by every test's reset in Fresh.
        Dim admin As New ADODB.Connection
        admin.Open(ConnectionString)
        ' Started before any test runs, so message boxes raised by the program get answered
        ' instead of blocking.
        Dialogs.Start()
        ' Sorting types by name gives a stable run order across runs.
        For Each t In GetType(Runner).Assembly.GetTypes().OrderBy(Function(x) x.Name)
            For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.Static).Where(Function(x) x.GetCustomAttributes(GetType(TestAttribute), False).Length > 0)
                Dim name = t.Name & "." & m.Name
                ' With arguments, only tests whose "Type.Method" name contains one of them run, so
                ' passing "StartTests" runs every test of that class.
                If args.Length > 0 AndAlso Not args.Any(Function(a) name.Contains(a)) Then Continue For
                Try
                    Fresh(admin)
                    m.Invoke(Nothing, Nothing)
                    passed += 1
                    Console.WriteLine("ok     " & name)
                Catch ex As Exception
                    failed += 1
                    ' Invoke wraps a test's exception in TargetInvocationException, so the inner
                    ' one is reported to show the test's own message and stack.
                    Dim e = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
                    Console.WriteLine("FAILED " & name & ": " & e.Message & Environment.NewLine & e.StackTrace)
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Exit code is 1 if any test failed, so scripts can detect failure.
        Return If(failed = 0, 0, 1)
    End Function

    ''' <summary>A new dbo schema with the program's tables and its one basic row; no form open.</summary>
    Private Shared Sub Fresh(ByVal admin As ADODB.Connection)
        ' The list is copied first because disposing a form removes it from OpenForms during the
        ' loop.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Dim forms = Global.Employ.My.MyProject.Forms
        ' Default form instances live in fields of My.Forms; disposing and clearing each one makes
        ' the next access build a new form.
        For Each p In forms.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Where(Function(x) GetType(Form).IsAssignableFrom(x.FieldType))
            Dim f = DirectCast(p.GetValue(forms), Form)
            If f IsNot Nothing Then f.Dispose()
            p.SetValue(forms, Nothing)
        Next
        Dialogs.Reset()
        admin.Execute("DROP SCHEMA IF EXISTS dbo CASCADE")
        admin.Execute("CREATE SCHEMA dbo")
        ' 1 is adStateOpen; the program's connection is closed before being replaced.
        If db.State = 1 Then db.Close()
        db = New ADODB.Connection
        db.Open(ConnectionString)
        For Each line In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"))
            ' Each non-blank, non-"--" line is executed on its own, so every statement must fit on
            ' one line.
            If line.Trim() <> "" AndAlso Not line.StartsWith("--") Then db.Execute(line)
        Next
        ' Resets the program's shared globals, which an earlier test may have changed.
        xuser = "" : xuser_code = 1 : xuser_perm = New String("1"c, 254) : xu_p = 1
        xapp = "" : qver = 2025 : C_ver = qver : no_date = Now : z_t = "0" : xgenpass = ""
    End Sub
End Class

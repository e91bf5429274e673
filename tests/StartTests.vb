' The program started as its launcher starts it reaches the licence check, which refuses.
Public Class StartTests
    <Test>
    Public Shared Sub Start_reaches_licence_check_runs_activation_and_opens_no_database()
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        Dim logs = IO.Path.Combine(dir, "logs")
        ' Old logs are removed so the checks below see only this run's output.
        If IO.Directory.Exists(logs) Then IO.Directory.Delete(logs, True)
        Dim psi As New ProcessStartInfo("mono", "Employ.exe 1") With {.WorkingDirectory = dir, .UseShellExecute = False}
        ' MONO_IOMAP=all lets Mono resolve paths regardless of case and backslashes.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p = Process.Start(psi)
        Dim log = IO.Path.Combine(logs, "empl_Log.txt"), activation = IO.Path.Combine(logs, "activation.txt")
        Dim until = Now.AddSeconds(60)
        ' Polls every 200 ms, for at most 60 seconds, until the activation file appears.
        While Now < until AndAlso Not IO.File.Exists(activation)
            Threading.Thread.Sleep(200)
        End While
        ' Gives the program a moment to finish writing its log.
        Threading.Thread.Sleep(500)
        ' A process that has not exited is taken as blocked on its message; it is killed so it
        ' does not outlive the test.
        Dim stillWaiting = Not p.HasExited
        If stillWaiting Then p.Kill()
        Check.True(IO.File.Exists(activation), "the activation program ran")
        Check.Equal("started 9 -- nothing activated", IO.File.ReadAllLines(activation)(0))
        Dim text = IO.File.ReadAllText(log)
        Check.True(text.Contains("sec xxx false"), "the licence check refused")
        Check.False(text.Contains("mdi >>>>>10"), "no database was opened")
        Check.True(stillWaiting, "the program waits on its licence message")
    End Sub
End Class

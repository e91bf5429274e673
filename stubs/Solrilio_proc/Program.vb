' Stand-in for the maker's activation program, which the main program starts when the licence
' check refuses. It activates nothing: it notes its start in logs/activation.txt beside it and exits.
Module Program
    Sub Main(ByVal args As String())
        ' The program is started by a Windows path (folder\Solrilio_proc.exe): its folder is read from it.
        Dim dir = IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, "/"c)), "logs")
        IO.Directory.CreateDirectory(dir)
        IO.File.AppendAllText(IO.Path.Combine(dir, "activation.txt"), "started " & String.Join(" ", args) & " -- nothing activated" & Environment.NewLine)
    End Sub
End Module

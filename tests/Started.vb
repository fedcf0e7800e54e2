' Run as a program, the test assembly stands for a messenger started by the updater: it notes its
' arguments in the file the test names and ends.
Module Started
    Sub Main(ByVal Args As String())
        IO.File.WriteAllText(Environment.GetEnvironmentVariable("STARTED_FILE"), "started " & String.Join(" ", Args))
    End Sub
End Module

' Run as a program, the test assembly stands for a messenger started by the updater: it notes its
' arguments in started.txt in the folder it takes for its own, and ends.
Module Started
    Sub Main(ByVal Args As String())
        IO.File.WriteAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "started.txt"), "started " & String.Join(" ", Args))
    End Sub
End Module

Imports System.Diagnostics
Imports System.IO
Imports Xunit

' The update check, run as a user runs the messenger: signed in automatically against a server
' that knows a newer version, it hands over to the updater beside it, unless started with NoUpdate.
Public Class UpdateCheckTests

    Private Const Here As String = "Software\Brinotia\Tax Talk Messenger"

    ' Runs the built messenger from a folder of its own, with a registry that signs it in
    ' automatically, until it ends or Seconds pass; True when it ended.
    Private Shared Function RunMessenger(ByVal Argument As String, ByVal Seconds As Integer, ByRef Folder As String) As Boolean
        Dim Built As String = AppDomain.CurrentDomain.BaseDirectory
        Folder = Path.Combine(Path.GetTempPath(), "messenger-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        For Each Name As String In {"Tax talk Messenger.exe", "Tax talk Messenger.exe.config", "libwin32.so", "DirectShow.dll", "System.Resources.Extensions.dll", "System.Memory.dll", "System.Buffers.dll", "System.Numerics.Vectors.dll", "System.Runtime.CompilerServices.Unsafe.dll"}
            File.Copy(Path.Combine(Built, Name), Path.Combine(Folder, Name))
        Next
        ' The updater beside it: this test program, which notes how it was started.
        File.Copy(Path.Combine(Built, "Tests.exe"), Path.Combine(Folder, "Tax talk Messenger Updater.exe"))

        Dim Port As Integer = GetPortNo()
        Dim DataFile As String = Path.Combine(Folder, "directory.txt")
        File.WriteAllText(DataFile, File.ReadAllText(Path.Combine(Built, "directory.txt")) & "V|99.0.0.0|http://127.0.0.1/messenger.exe" & vbLf)
        Dim Registry As String = Path.Combine(Folder, "home", ".mono", "registry", "CurrentUser", "software", "brinotia", "tax talk messenger")
        Directory.CreateDirectory(Registry)
        File.WriteAllText(Path.Combine(Registry, "values.xml"), "<values>" &
            "<value name=""IsFirst"" type=""string"">False</value><value name=""MessengerServerIP"" type=""string"">127.0.0.1</value>" &
            "<value name=""MessengerServerPortNo"" type=""int"">" & Port & "</value><value name=""AutoLogin"" type=""string"">True</value>" &
            "<value name=""LoginIDSaveFlag"" type=""string"">True</value><value name=""LoginID"" type=""string"">alice</value>" &
            "<value name=""LoginPassword"" type=""string"">alice1</value><value name=""Today"" type=""string"">" & Format(Now, "yyyyMMdd") & "</value></values>")

        Using Server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Built, "Server.exe") & """ " & Port & " """ & DataFile & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Server.StandardOutput.ReadLine()
            For Each Pipe As String In Directory.GetFiles(Path.GetTempPath(), "CoreFxPipe_*")
                File.Delete(Pipe)
            Next
            Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "Tax talk Messenger.exe") & """ " & Argument) With {.UseShellExecute = False, .WorkingDirectory = Folder}
            Start.EnvironmentVariables("HOME") = Path.Combine(Folder, "home")
            Start.EnvironmentVariables("MONO_IOMAP") = "all"
            Start.EnvironmentVariables("STARTED_FILE") = Path.Combine(Folder, "started.txt")
            Using Messenger As Process = Process.Start(Start)
                Dim Ended As Boolean = Messenger.WaitForExit(Seconds * 1000)
                If Not Ended Then Messenger.Kill()
                Server.Kill()
                Return Ended
            End Using
        End Using
    End Function

    <Fact>
    Public Sub NewerVersionOnTheServerHandsOverToTheUpdater()
        Dim Folder As String = Nothing
        Assert.True(RunMessenger("", 60, Folder))
        For Wait As Integer = 1 To 100
            If File.Exists(Path.Combine(Folder, "started.txt")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("started Update:http://127.0.0.1/messenger.exe", File.ReadAllText(Path.Combine(Folder, "started.txt")))
        ' The updater started here holds the messenger's single-instance pipe until it ends.
        Threading.Thread.Sleep(3000)
    End Sub

    <Fact>
    Public Sub NoUpdateKeepsTheMessengerRunning()
        Dim Folder As String = Nothing
        Assert.False(RunMessenger("NoUpdate", 15, Folder))
        Assert.False(File.Exists(Path.Combine(Folder, "started.txt")))
    End Sub

End Class

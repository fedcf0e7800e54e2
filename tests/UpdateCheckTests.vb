Imports System.Diagnostics
Imports System.IO
Imports Xunit

' The update check, run as a user runs the messenger: signed in automatically against a server
' that knows a newer version, it hands over to the updater beside it, unless started with NoUpdate.
Public Class UpdateCheckTests

    Private Const Here As String = "Software\Brinotia\Tax Talk Messenger"

    ' Runs the built messenger from a folder of its own, with a registry that signs it in
    ' automatically, until it ends or Seconds pass; True when it ended. Started is what the
    ' updater beside it noted of its start (Nothing when it was not started); SignedIn, whether a
    ' second user saw the messenger come online. The folder is removed at the end.
    Private Shared Function RunMessenger(ByVal Argument As String, ByVal Seconds As Integer, ByRef Started As String, ByRef SignedIn As Boolean) As Boolean
        Dim Built As String = AppDomain.CurrentDomain.BaseDirectory
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "messenger-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Try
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
                Using Bob As New ProtocolClient(Port)
                    Bob.SignIn("bob", "bob1")
                    Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "Tax talk Messenger.exe") & """ " & Argument) With {.UseShellExecute = False, .WorkingDirectory = Folder}
                    Start.EnvironmentVariables("HOME") = Path.Combine(Folder, "home")
                    Start.EnvironmentVariables("MONO_IOMAP") = "all"
                    ' Its single-instance pipe in the folder too, where no other test's program finds it.
                    Start.EnvironmentVariables("TMPDIR") = Folder
                    Using Messenger As Process = Process.Start(Start)
                        SignedIn = Bob.WaitFrame("MSAE1alice" & ChrW(2) & "1") IsNot Nothing
                        Dim Ended As Boolean = Messenger.WaitForExit(Seconds * 1000)
                        If Not Ended Then Messenger.Kill()
                        Server.Kill()
                        For Wait As Integer = 1 To 100
                            If Not Ended OrElse File.Exists(Path.Combine(Folder, "started.txt")) Then Exit For
                            Threading.Thread.Sleep(100)
                        Next
                        If File.Exists(Path.Combine(Folder, "started.txt")) Then Started = File.ReadAllText(Path.Combine(Folder, "started.txt"))
                        Return Ended
                    End Using
                End Using
            End Using
        Finally
            Directory.Delete(Folder, True)
        End Try
    End Function

    <Fact>
    Public Sub NewerVersionOnTheServerHandsOverToTheUpdater()
        Dim Started As String = Nothing
        Assert.True(RunMessenger("", 60, Started, False))
        Assert.Equal("started Update:http://127.0.0.1/messenger.exe", Started)
    End Sub

    <Fact>
    Public Sub NoUpdateKeepsTheMessengerRunning()
        Dim Started As String = Nothing, SignedIn As Boolean
        Assert.False(RunMessenger("NoUpdate", 15, Started, SignedIn))
        Assert.True(SignedIn)
        Assert.Null(Started)
    End Sub

End Class

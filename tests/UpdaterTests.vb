Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports Xunit

' The updater (002_My), run as a user runs it: "<updater> Update:<url>" in a folder that holds
' the messenger.
Public Class UpdaterTests

    Private Shared ReadOnly Messenger As String = "Tax talk Messenger.exe"

    ' A folder with the built updater and, as the installed messenger, this test program.
    Private Shared Function Install() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "updater-" & Guid.NewGuid().ToString("N"))
        Dim Built As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "002_My", "src", "bin", "Debug"))
        My.Computer.FileSystem.CopyDirectory(Built, Folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tests.exe"), Path.Combine(Folder, Messenger), True)
        Return Folder
    End Function

    Private Shared Sub RunUpdater(ByVal Folder As String, ByVal Url As String)
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "Tax talk Messenger Updater.exe") & """ ""Update:" & Url & """") With {.UseShellExecute = False}
        Start.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Its single-instance pipe in the folder too, where no other updater finds it.
        Start.EnvironmentVariables("TMPDIR") = Folder
        Using Updater As Process = Process.Start(Start)
            Assert.True(Updater.WaitForExit(60000))
        End Using
        For Wait As Integer = 1 To 200
            If File.Exists(Path.Combine(Folder, "started.txt")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
    End Sub

    <Fact>
    Public Sub DownloadReplacesTheMessengerAndStartsIt()
        Dim Folder As String = Install()
        Dim NewBuild() As Byte = File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tests.exe"))
        NewBuild = NewBuild.Concat(New Byte() {0, 1, 2, 3}).ToArray()

        Dim Listener As New HttpListener()
        Dim Port As Integer = GetPortNo()
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Dim Serve As AsyncCallback = Nothing
        Serve = Sub(Result)
                    Try
                        Dim Context As HttpListenerContext = Listener.EndGetContext(Result)
                        Listener.BeginGetContext(Serve, Nothing)
                        Context.Response.ContentLength64 = NewBuild.Length
                        Context.Response.OutputStream.Write(NewBuild, 0, NewBuild.Length)
                        Context.Response.Close()
                    Catch
                    End Try
                End Sub
        Listener.BeginGetContext(Serve, Nothing)
        Try
            RunUpdater(Folder, "http://127.0.0.1:" & Port & "/messenger.exe")
            Assert.Equal(NewBuild, File.ReadAllBytes(Path.Combine(Folder, Messenger)))
            Assert.Equal("started ", File.ReadAllText(Path.Combine(Folder, "started.txt")))
        Finally
            Listener.Close()
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub FailedDownloadStartsTheOldMessengerWithNoUpdate()
        Dim Folder As String = Install()
        Dim OldBuild() As Byte = File.ReadAllBytes(Path.Combine(Folder, Messenger))

        Try
            RunUpdater(Folder, "http://127.0.0.1:1/messenger.exe")
            Assert.Equal(OldBuild, File.ReadAllBytes(Path.Combine(Folder, Messenger)))
            Assert.Equal("started NoUpdate", File.ReadAllText(Path.Combine(Folder, "started.txt")))
        Finally
            Directory.Delete(Folder, True)
        End Try
    End Sub

End Class

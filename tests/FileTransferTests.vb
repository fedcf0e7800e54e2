Imports System.IO
Imports Xunit

' A file offered in a 1:1 chat, fetched through the server in 8 KB chunks.
Public Class FileTransferTests
    Inherits Messenger

    Private Const STX As String = ChrW(2)
    Private Const ETX As String = ChrW(3)

    <Fact>
    Public Sub OfferedFileIsDownloadedToTheReceiveFolderByteForByte()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Dim Content(300 * 1024 - 1) As Byte
                   Dim Random As New Random(7)
                   Random.NextBytes(Content)
                   Dim Guid As String = "g-file-bob"
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Bob.Send("BD" & Guid & STX & "bob" & STX & "alice" & ETX & "bob" & ETX & STX & STX & "report.bin" & ETX & Content.Length & ETX & "1" & ETX)
                       Assert.True(UI.WaitFor(Function() UserDialogList.ContainsKey(Guid)))
                       Dim Dialog As Form_Dialog = UserDialogList(Guid)
                       Assert.Contains("report.bin", Dialog.RichTextBox.Text)

                       ' The download link, as the chat text hands it over when clicked.
                       ChatTests.Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs("(다운로드)" & Chr(1) & "B001"))
                       Assert.NotNull(Bob.WaitFrame("MSBG11" & STX & "alice" & STX & "bob" & STX & Guid & STX & "1"))
                       For Asked As Integer = 1 To 100
                           Dim Request As String = Bob.WaitFrame("MSBG13", Asked)
                           Assert.True(Request IsNot Nothing, "request " & Asked & ": " & Dialog.RichTextBox.Text.Replace(vbLf, "|"))
                           Dim Offset As Integer = CInt(Request.Split(ChrW(2))(5))
                           Dim Size As Integer = Math.Min(8192, Content.Length - Offset)
                           Bob.Send("BG4" & STX & "bob" & STX & "alice" & STX & Guid & STX & "1" & STX & Offset & ETX & Convert.ToBase64String(Content, Offset, Size))
                           If Offset + Size >= Content.Length Then Exit For
                       Next
                       Dim Saved As String = Path.Combine(EnvironmentInfo.FileReceivePath, "report.bin")
                       Assert.True(UI.WaitFor(Function() File.Exists(Saved) AndAlso New FileInfo(Saved).Length = Content.Length AndAlso Not UserDialogList(Guid).RichTextBox.Text.Contains("다운로드를 시작합니다")))
                       UI.WaitFor(Function() False, 1)
                       Assert.Equal(Content, File.ReadAllBytes(Saved))
                   End Using
               End Sub)
    End Sub

End Class

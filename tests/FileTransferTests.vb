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
                       Assert.Contains("(다운로드)" & Chr(1) & "B001 (다른이름으로)" & Chr(1) & "H001 (취소)" & Chr(1) & "C001", Dialog.RichTextBox.Text)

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

    <Fact>
    Public Sub OfferedFileGoesStraightToAConnectedPeerUntilItCancels()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Dim Content(100 * 1024 - 1) As Byte
                   Call New Random(3).NextBytes(Content)
                   Dim Offered As String = Path.Combine(Path.GetTempPath(), "plan-" & Guid.NewGuid().ToString("N") & ".bin")
                   File.WriteAllBytes(Offered, Content)

                   ' Bob takes direct connections on a port of his own.
                   Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                   Listener.Start()
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1", CType(Listener.LocalEndpoint, Net.IPEndPoint).Port)
                       ChatTests.Raise(Window.Picture_Company, "OnClick", EventArgs.Empty)
                       Pick(Window.CompanyTree, CompanyTreeNodeList("Ubob"))
                       Window.PopupMenu_대화하기.PerformClick()
                       Dim Dialog As Form_Dialog = UserDialogList.Values.First()
                       Dim Accepting = Listener.AcceptTcpClientAsync()
                       Assert.True(UI.WaitFor(Function() Accepting.IsCompleted))
                       Using Peer As New ProtocolClient(Accepting.Result)
                           Assert.NotNull(Peer.WaitFrame("MCAAalice"))
                           Assert.True(UI.WaitFor(Function() Window.Socket.UserSocketList("bob").IsConnect))

                           ' Dropped on the chat text: the offer goes out through the server.
                           ChatTests.Raise(Dialog.RichTextBox, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {Offered}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                           Dim Offer() As String = Bob.WaitFrame("MSBD1" & Dialog.DialogGuid).Split(ChrW(2))
                           Dim Handle As String = Offer(4).Split(ChrW(3))(2)
                           Assert.EndsWith(Path.GetFileName(Offered), Offer(4).Split(ChrW(3))(0))
                           Assert.Equal(CStr(Content.Length), Offer(4).Split(ChrW(3))(1))

                           ' Bob starts and asks for chunks over the direct connection.
                           Dim Head As String = "BG{0}" & STX & "bob" & STX & "alice" & STX & Dialog.DialogGuid & STX & Handle & STX
                           Peer.Send(String.Format(Head, 1))
                           Peer.Send(String.Format(Head, 3) & "0")
                           Dim Chunk() As String = Peer.WaitFrame("MCBG4").Split(ChrW(2))
                           Assert.Equal("0", Chunk(5).Split(ChrW(3))(0))
                           Assert.Equal(Content.Take(8192).ToArray(), Convert.FromBase64String(Chunk(5).Split(ChrW(3))(1)))
                           Peer.Send(String.Format(Head, 3) & "8192")
                           Chunk = Peer.WaitFrame("MCBG4", 2).Split(ChrW(2))
                           Assert.Equal(Content.Skip(8192).Take(8192).ToArray(), Convert.FromBase64String(Chunk(5).Split(ChrW(3))(1)))

                           ' Bob cancels: the window says so and sends no more.
                           Peer.Send(String.Format(Head, 5))
                           Assert.True(UI.WaitFor(Function() Dialog.RichTextBox.Text.Contains("취소")))
                       End Using
                   End Using
                   Listener.Stop()
               End Sub)
    End Sub

    ' A file sent to several users is offered in the chat just opened for them, also when a closed
    ' chat has left room before the others in the list of open ones.
    <Fact>
    Public Sub FileToSeveralIsOfferedInTheChatJustOpenedForThem()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port), Carol As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Carol.SignIn("carol", "carol1")
                       Dim First As Form_Dialog = ChatTests.OpenChat(Window, "bob")
                       PickUsers(Window, "carol")
                       Window.PopupMenu_대화하기.PerformClick()
                       MainWindowTests.WhenShown(Of Form_QuetionBox)(Sub(Box) Box.Close())
                       First.Close()

                       MainWindowTests.WhenShown(ChatTests.CommonDialog, Sub(Shown) Shown.DialogResult = DialogResult.Cancel)
                       PickUsers(Window, "bob", "carol")
                       Window.PopupMenu_파일보내기.PerformClick()
                       Dim Asked As Form_Dialog = UserDialogList.Values.Single(Function(Dialog) Dialog.OpenFileDialog.Title = "파일")
                       Assert.Equal(3, Asked.List_Dialog.Count)
                   End Using
               End Sub)
    End Sub

    ' Two files dropped with one send slot free: the first is offered, the second is shown as not sent.
    <Fact>
    Public Sub AFilePastTheFreeSendSlotsIsShownAsNotSent()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Dim Dialog As Form_Dialog = ChatTests.OpenChat(Window, "bob")
                       Dim Slots() As FileSendInfoType = GetType(Form_Dialog).GetField("FileSendInfoList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog)
                       For Slot As Integer = 2 To UBound(Slots)
                           Slots(Slot).IsUse = True
                       Next
                       Dim Files() As String = {Path.GetTempFileName(), Path.GetTempFileName()}
                       Array.ForEach(Files, Sub(Name) File.WriteAllBytes(Name, {1}))
                       ChatTests.Raise(Dialog.RichTextBox, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, Files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                       Dim Triples() As String = Bob.WaitFrame("MSBD1" & Dialog.DialogGuid).Split(ChrW(2))(4).Split(ChrW(3))
                       Assert.Equal(4, Triples.Length)
                       Assert.EndsWith(Path.GetFileName(Files(0)), Triples(0))
                       Assert.Contains("전송 버퍼 초과로 파일 전송을 할 수 없습니다.", Dialog.RichTextBox.Text)
                   End Using
               End Sub)
    End Sub

    ' Bob offers a small file; the chat window that shows the offer.
    Private Function Offer(ByVal Bob As ProtocolClient, ByVal Guid As String, ByVal Size As Integer) As Form_Dialog
        Bob.Send("BD" & Guid & STX & "bob" & STX & "alice" & ETX & "bob" & ETX & STX & STX & "notes.txt" & ETX & Size & ETX & "1" & ETX)
        Assert.True(UI.WaitFor(Function() UserDialogList.ContainsKey(Guid)))
        Return UserDialogList(Guid)
    End Function

    <Fact>
    Public Sub SaveAsWritesWhereChosenAndTheSendersCancelIsShown()
        UI.Run(Sub()
                   SignIn("alice", "alice1")
                   Dim Chosen As String = Path.Combine(Path.GetTempPath(), "chosen-" & Guid.NewGuid().ToString("N") & ".txt")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Dim Dialog As Form_Dialog = Offer(Bob, "g-save", 5)

                       ' The save dialog: the chosen name typed and confirmed.
                       Dim Poll As New Timer With {.Interval = 100}
                       AddHandler Poll.Tick, Sub()
                                                 Dim Box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(Open) Open.Text = "다른 이름으로 저장")
                                                 If Box Is Nothing Then Return
                                                 Poll.Stop()
                                                 Dim Owner As Object = Dialog.SaveFileDialog1
                                                 Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Owner)
                                                 CType(Field("fileNameComboBox"), ComboBox).Text = Chosen
                                                 CType(Field("openSaveButton"), Button).PerformClick()
                                             End Sub
                       Poll.Start()
                       ChatTests.Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs("(다른이름으로)" & Chr(1) & "H001"))
                       Bob.WaitFrame("MSBG13" & STX & "alice")
                       Bob.Send("BG4" & STX & "bob" & STX & "alice" & STX & "g-save" & STX & "1" & STX & "0" & ETX & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("hello")))
                       Assert.True(UI.WaitFor(Function() File.Exists(Chosen) AndAlso New FileInfo(Chosen).Length = 5))
                       UI.WaitFor(Function() False, 1)
                       Assert.Equal("hello", File.ReadAllText(Chosen))

                       ' A second offer that Bob takes back before it is fetched.
                       Dim Second As Form_Dialog = Offer(Bob, "g-cancel", 5)
                       Bob.Send("BG2" & STX & "bob" & STX & "alice" & ETX & "bob" & ETX & STX & "g-cancel" & STX & "1" & STX)
                       Assert.True(UI.WaitFor(Function() Second.RichTextBox.Text.Contains("취소")))
                   End Using
               End Sub)
    End Sub

    ' Of an offer of three files, one is cancelled before it is fetched, one while it runs and one
    ' is taken back by the sender: each status line says so and the other lines stay whole, the
    ' hidden link targets and the progress control counting in the positions as the status lines
    ' expect. Alice's own offer, cancelled, says so in the text's colour.
    <Fact>
    Public Sub CancelledFilesLeaveTheOtherLinesWhole()
        UI.Run(Sub()
                   SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Bob.Send("BD" & "g-three" & STX & "bob" & STX & "alice" & ETX & "bob" & ETX & STX & STX & "one.bin" & ETX & "5" & ETX & "1" & ETX & "two.bin" & ETX & "5" & ETX & "2" & ETX & "three.bin" & ETX & "5" & ETX & "3" & ETX)
                       Assert.True(UI.WaitFor(Function() UserDialogList.ContainsKey("g-three")))
                       Dim Dialog As Form_Dialog = UserDialogList("g-three")
                       Dim Before() As String = Dialog.RichTextBox.Lines
                       ChatTests.Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs("(취소)" & Chr(1) & "C001"))
                       ChatTests.Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs("(다운로드)" & Chr(1) & "B002"))
                       Bob.WaitFrame("MSBG13")
                       Bob.Send("BG4" & STX & "bob" & STX & "alice" & STX & "g-three" & STX & "2" & STX & "0" & ETX & Convert.ToBase64String({1, 2}))
                       Assert.True(UI.WaitFor(Function() Dialog.RichTextBox.Text.Contains(Chr(1) & "D002")))
                       ChatTests.Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs("(취소)" & Chr(1) & "D002"))
                       Bob.Send("BG2" & STX & "bob" & STX & "alice" & ETX & "bob" & ETX & STX & "g-three" & STX & "3" & STX)
                       Assert.True(UI.WaitFor(Function() Dialog.RichTextBox.Text.Contains("되었습니다")))
                       Dim After() As String = Dialog.RichTextBox.Lines
                       Assert.Equal(Before.Length, After.Length)
                       For Index As Integer = 0 To Before.Length - 1
                           If Before(Index).Contains(Chr(1)) Then
                               Assert.StartsWith(If(Before(Index).Contains("C003"), "파일 다운로드가 취소 되었습니다.", "파일 다운로드를 취소 했습니다."), After(Index))
                           Else
                               Assert.Equal(Before(Index), After(Index))
                           End If
                       Next

                       Dim Sent As String = Path.Combine(Path.GetTempPath(), "sent-" & Guid.NewGuid().ToString("N") & ".bin")
                       File.WriteAllBytes(Sent, {1, 2})
                       ChatTests.Raise(Dialog.RichTextBox, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {Sent}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                       ChatTests.Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs("(취소)" & Chr(1) & "A001"))
                       Dim Cancelled As Integer = Dialog.RichTextBox.Text.IndexOf("파일 전송을 취소 했습니다.")
                       Assert.True(Cancelled >= 0)
                       Dialog.RichTextBox.Select(Cancelled, 4)
                       Assert.NotEqual(Dialog.RichTextBox.BackColor, Dialog.RichTextBox.SelectionColor)
                       File.Delete(Sent)
                   End Using
               End Sub)
    End Sub

End Class
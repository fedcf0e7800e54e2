Imports System.IO
Imports System.Net.Sockets
Imports Xunit

' Video calls and remote control, asked for in a 1:1 chat and answered by the links in its text.
Public Class VideoCallTests
    Inherits Messenger

    Private Const STX As String = ChrW(2)
    Private Const ETX As String = ChrW(3)

    Private Shared Sub Click(ByVal Dialog As Form_Dialog, ByVal Tag As String)
        ChatTests.Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs("(링크)" & Chr(1) & Tag))
    End Sub

    ' Bob asks Alice by a request frame (SA or RA); her chat window shows it.
    Private Shared Function Asked(ByVal Bob As ProtocolClient, ByVal Command As String, ByVal Guid As String) As Form_Dialog
        Bob.Send(Command & Guid & STX & "bob" & STX & "alice" & ETX & "bob" & ETX & STX & STX & If(Command = "SA", "VideoAudio", "RemoteControl"))
        Assert.True(UI.WaitFor(Function() UserDialogList.ContainsKey(Guid)))
        Return UserDialogList(Guid)
    End Function

    Private Shared Function BlankJpeg() As Byte()
        Using Picture As New Bitmap(160, 120), Stream As New MemoryStream()
            Picture.Save(Stream, Imaging.ImageFormat.Jpeg)
            Return Stream.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub RequestsAreDeniedOnEitherSide()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Dim Dialog As Form_Dialog = Asked(Bob, "SA", "g-video")
                       Assert.Contains("화상채팅 허용을 요청했습니다", Dialog.RichTextBox.Text)
                       Assert.Contains("(허용)" & Chr(1) & "M000 (거부)" & Chr(1) & "N000", Dialog.RichTextBox.Text)
                       Click(Dialog, "N000")
                       Assert.NotNull(Bob.WaitFrame("MSSB13" & STX & "alice" & STX & "bob" & STX & "g-video"))
                       Assert.Contains("화상채팅 요청을 거부 했습니다", Dialog.RichTextBox.Text)

                       Dialog.MainMenu_원격제어요청.PerformClick()
                       Assert.NotNull(Bob.WaitFrame("MSRA1g-video" & STX & "alice"))
                       Bob.Send("RB3" & STX & "bob" & STX & "alice" & STX & "g-video" & STX)
                       Assert.True(UI.WaitFor(Function() Dialog.RichTextBox.Text.Contains("원격제어 요청을 거부 했습니다")))
                       Assert.Null(UI.OpenForm(Of Form_Control)())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AcceptedCallShowsThePartnersFramesSavesOneAndEndsFromThePartner()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Dim Dialog As Form_Dialog = Asked(Bob, "SA", "g-call")
                       Click(Dialog, "M000")
                       Assert.NotNull(Bob.WaitFrame("MSSB12" & STX & "alice"))
                       Dim Listening As String = Bob.WaitFrame("MSSB15" & STX & "alice" & STX & "bob" & STX & "g-call" & STX)
                       Assert.NotNull(UI.OpenForm(Of Form_Video)())

                       ' Bob's camera connects straight to the port Alice announced.
                       Using Camera As New CallPeer(CInt(Listening.Split(ChrW(2))(4)))
                           Assert.Equal("alice" & STX & "bob", Text.Encoding.UTF8.GetString(Camera.Receive(23)))
                           Camera.Send(23, Text.Encoding.UTF8.GetBytes("bob" & STX & "alice"))
                           Assert.NotNull(Camera.Receive(25))
                           Camera.Send(24, BlankJpeg())
                           Assert.NotNull(Camera.Receive(25))

                           ' Saved in the receive folder as Chat_<time>.Jpg.
                           Dim Saved As Integer = Directory.GetFiles(EnvironmentInfo.FileReceivePath, "Chat_*.Jpg").Length
                           UI.OpenForm(Of Form_Video)().MainMenu_이미지저장.PerformClick()
                           Assert.Equal(Saved + 1, Directory.GetFiles(EnvironmentInfo.FileReceivePath, "Chat_*.Jpg").Length)
                           Dim Picture As String = Directory.GetFiles(EnvironmentInfo.FileReceivePath, "Chat_*.Jpg").OrderBy(Function(Name) File.GetLastWriteTime(Name)).Last()
                           Using Image As New Bitmap(Picture)
                               Assert.Equal(160, Image.Width)
                           End Using

                           Bob.Send("SB4" & STX & "bob" & STX & "alice" & STX & "g-call" & STX)
                           Assert.True(UI.WaitFor(Function() UI.OpenForm(Of Form_Video)() Is Nothing))
                           Assert.Contains("화상채팅 연결이 종료 되었습니다", Dialog.RichTextBox.Text)
                           Assert.NotNull(Bob.WaitFrame("MSSB14" & STX & "alice"))
                       End Using
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CallerGoesThroughTheRelayWhenTheDirectConnectionIsRefusedAndHangsUp()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Dim Dialog As Form_Dialog = ChatTests.OpenChat(Window, "bob")
                       Dialog.MainMenu_화상채팅요청.PerformClick()
                       Assert.NotNull(Bob.WaitFrame("MSSA1" & Dialog.DialogGuid & STX & "alice"))
                       Bob.Send("SB2" & STX & "bob" & STX & "alice" & STX & Dialog.DialogGuid & STX)
                       Assert.True(UI.WaitFor(Function() UI.OpenForm(Of Form_Video)() IsNot Nothing))

                       ' Nothing listens on the port Bob names, so Alice turns to the relay.
                       Bob.Send("SB5" & STX & "bob" & STX & "alice" & STX & Dialog.DialogGuid & STX & GetPortNo())
                       Assert.NotNull(Bob.WaitFrame("MSSB16" & STX & "alice"))
                       Using Camera As New CallPeer(Port + 1)
                           Camera.Send(0, Text.Encoding.UTF8.GetBytes("AAbob" & STX & "alice"))
                           Assert.Equal("AAalice" & STX & "bob", Text.Encoding.UTF8.GetString(Camera.Receive(0)))
                           Assert.NotNull(Camera.Receive(25))
                           Camera.Send(24, BlankJpeg())
                           Assert.NotNull(Camera.Receive(25))

                           UI.OpenForm(Of Form_Video)().MainMenu_창닫기.PerformClick()
                           Assert.NotNull(Bob.WaitFrame("MSSB14" & STX & "alice" & STX & "bob" & STX & Dialog.DialogGuid))
                           Assert.Null(UI.OpenForm(Of Form_Video)())
                       End Using
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoteControlIsAcceptedAndEndedOnEitherSide()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       ' Bob asks to control Alice's machine: she allows it, her agent starts and says so.
                       Dim Dialog As Form_Dialog = Asked(Bob, "RA", "g-remote")
                       Click(Dialog, "J000")
                       Assert.NotNull(Bob.WaitFrame("MSRB12" & STX & "alice" & STX & "bob" & STX & "g-remote"))
                       Assert.NotNull(Bob.WaitFrame("MSRB15" & STX & "alice" & STX & "bob" & STX & "g-remote"))
                       Assert.True(xAgent.IsStarted)
                       Bob.Send("RB4" & STX & "bob" & STX & "alice" & STX & "g-remote" & STX)
                       Assert.True(UI.WaitFor(Function() Dialog.RichTextBox.Text.Contains("원격제어 연결이 종료 되었습니다")))
                       Assert.False(xAgent.IsStarted)
                       Assert.NotNull(Bob.WaitFrame("MSRB14" & STX & "alice"))

                       ' Alice asks to control Bob's: his acceptance opens her viewer, and closing it ends the session.
                       Dialog.MainMenu_원격제어요청.PerformClick()
                       Assert.NotNull(Bob.WaitFrame("MSRA1g-remote" & STX & "alice"))
                       Bob.Send("RB2" & STX & "bob" & STX & "alice" & STX & "g-remote" & STX)
                       Assert.True(UI.WaitFor(Function() UI.OpenForm(Of Form_Control)() IsNot Nothing))
                       Assert.Equal(7, MyInfo.LoginState)
                       UI.OpenForm(Of Form_Control)().Close()
                       Assert.NotNull(Bob.WaitFrame("MSRB14" & STX & "alice", 2))
                   End Using
               End Sub)
    End Sub

    ' Settings opened from the call window and cancelled while a partner's frame is drawn (its
    ' Delay pumps the messages): the dialog ends and is gone. Were its loop left running, a quit
    ' message (WM_QUIT, Mono's internal PostMessage) ends it after two seconds and the test fails.
    <Fact>
    Public Sub SettingsFromTheCallWindowEndWhileAFrameIsDrawn()
        UI.Run(Sub()
                   SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Click(Asked(Bob, "SA", "g-settings"), "M000")
                       Assert.True(UI.WaitFor(Function() UI.OpenForm(Of Form_Video)() IsNot Nothing))
                       Dim Video As Form_Video = UI.OpenForm(Of Form_Video)()
                       Dim Shown As Form_Setting = Nothing
                       Dim Returned As Boolean = False
                       MainWindowTests.WhenShown(Of Form_Setting)(Sub(Settings)
                                                                       Shown = Settings
                                                                       Video.BeginInvoke(New MethodInvoker(AddressOf Settings.Cancel_Button1.PerformClick))
                                                                       Video.Delay(300)
                                                                       Dim Watch As New Timer With {.Interval = 2000}
                                                                       AddHandler Watch.Tick, Sub()
                                                                                                  Watch.Stop()
                                                                                                  If Returned Then Return
                                                                                                  Dim Post As Reflection.MethodInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).First(Function(Method) Method.Name = "PostMessage" AndAlso Method.GetParameters().Length = 4)
                                                                                                  Post.Invoke(Nothing, {Video.Handle, [Enum].ToObject(Post.GetParameters()(1).ParameterType, 18), IntPtr.Zero, IntPtr.Zero})
                                                                                              End Sub
                                                                       Watch.Start()
                                                                   End Sub)
                       Dim Started As Date = Now
                       Video.MainMenu_환경설정.PerformClick()
                       Returned = True
                       Assert.True(Now - Started < TimeSpan.FromSeconds(2))
                       Assert.True(Shown.IsDisposed)
                   End Using
               End Sub)
    End Sub

End Class

' The other end of a call, scripted: it speaks the call socket's messages (instruction, length, bytes).
Public Class CallPeer
    Implements IDisposable

    Private ReadOnly Connection As New TcpClient()

    Public Sub New(ByVal Port As Integer)
        Connection.Connect("127.0.0.1", Port)
    End Sub

    Public Sub Send(ByVal Inst As Int16, ByVal Data As Byte())
        Dim Frame As Byte() = BitConverter.GetBytes(Inst).Concat(BitConverter.GetBytes(Data.Length)).Concat(Data).ToArray()
        Connection.GetStream().Write(Frame, 0, Frame.Length)
    End Sub

    ' The data of the next message with this instruction (others, such as sound, are passed over).
    Public Function Receive(ByVal Inst As Int16) As Byte()
        Do
            Dim Header() As Byte = Read(6)
            If Header Is Nothing Then Return Nothing
            Dim Data() As Byte = Read(BitConverter.ToInt32(Header, 2))
            If BitConverter.ToInt16(Header, 0) = Inst Then Return Data
        Loop
    End Function

    ' Count bytes, waiting up to 10 seconds while the program's windows go on.
    Private Function Read(ByVal Count As Integer) As Byte()
        Dim Buffer(Count - 1) As Byte
        Dim Offset As Integer = 0
        Dim Limit As Date = Now.AddSeconds(10)
        Do While Offset < Count
            If Now > Limit Then Return Nothing
            If Connection.GetStream().DataAvailable Then
                Offset += Connection.GetStream().Read(Buffer, Offset, Count - Offset)
            Else
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End If
        Loop
        Return Buffer
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Connection.Close()
    End Sub

End Class

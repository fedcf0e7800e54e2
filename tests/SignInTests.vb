Imports Xunit

' Signing in against the server stand-in: login, presence, trees, profiles, notices.
Public Class SignInTests
    Inherits Messenger

    Private Shared Function Info(ByVal ID As String) As UserInfoType
        Return CType(CompanyTreeNodeList("U" & ID).Tag, UserInfoType)
    End Function

    <Fact>
    Public Sub WrongPasswordIsRefusedWithAMessage()
        UI.Run(Sub()
                   Dim Window As Form_Main = Main()
                   Window.LoginID.Text = "alice"
                   Window.LoginPassword.Text = "wrong"
                   Window.Button_Login.PerformClick()
                   Assert.Equal("아이디 또는 비밀번호가 맞지 않습니다.\n", MessageShown())
                   Assert.True(Window.LoginPanel.Visible)
                   Assert.False(Window.Panel_Main.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub SigningInShowsTheOrgChartWithStates()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn(" Alice ", "alice1")
                   Assert.Equal("[대리] 김민지", Window.MyName.Text)
                   UI.WaitFor(Function() Info("alice").LoginState = 1)
                   Dim Top As TreeNode = Window.CompanyTree.Nodes(0)
                   Assert.Equal("본사 (1/4)", Top.Text)
                   Assert.Equal("[부장] 최영수 ", Top.Nodes(0).Text)
                   Assert.Equal("개발팀 (1/2)", Top.Nodes(1).Text)
                   Assert.Equal("[대리] 김민지 [온라인]", CompanyTreeNodeList("Ualice").Text)
                   Assert.Equal(3, CompanyTreeNodeList("Ualice").ImageIndex)
                   Assert.Equal(0, Info("bob").LoginState)
               End Sub)
    End Sub

    <Fact>
    Public Sub ColleagueSigningInTurnsOnlineAndHisChangesShow()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Assert.True(UI.WaitFor(Function() Info("bob").LoginState = 1))
                       Assert.Equal("127.0.0.1", Info("bob").PrivateUserIP)
                       Assert.Equal("개발팀 (2/2)", Window.CompanyTree.Nodes(0).Nodes(1).Text)
                       Assert.True(UI.WaitFor(Function() UI.OpenForm(Of Form_Popup)() IsNot Nothing))
                       Assert.Equal("[과장] 이준호 님이 로그인 했습니다.", UI.OpenForm(Of Form_Popup)().PromptLabel.Text)
                       Bob.Send("AE3")
                       Assert.True(UI.WaitFor(Function() Info("bob").LoginState = 3))
                       Assert.EndsWith("[다른 작업 중]", CompanyTreeNodeList("Ubob").Text)
                       Bob.Send("AD바쁨")
                       Assert.True(UI.WaitFor(Function() Info("bob").NickName = "바쁨"))
                       Assert.Equal("[과장] 이준호 (바쁨) [다른 작업 중]", CompanyTreeNodeList("Ubob").Text)
                   End Using
                   Assert.True(UI.WaitFor(Function() Info("bob").LoginState = 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub OnlyThoseSignedInShowWhenAskedAndReturnWhenTheySignIn()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Window.PopupMenu_접속한사원만보기.PerformClick()
                   Assert.True(UI.WaitFor(Function() CompanyTreeNodeList.ContainsKey("Ubob") AndAlso CompanyTreeNodeList("Ubob").TreeView Is Nothing))
                   Assert.Equal("개발팀 (1/1)", CompanyTreeNodeList("G110").Text)
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Assert.True(UI.WaitFor(Function() CompanyTreeNodeList("Ubob").TreeView IsNot Nothing))
                       Assert.Same(CompanyTreeNodeList("G110"), CompanyTreeNodeList("Ubob").Parent)
                   End Using
                   Window.PopupMenu_모든사원보기.PerformClick()
                   Assert.True(UI.WaitFor(Function() CompanyTreeNodeList.ContainsKey("Ucarol") AndAlso CompanyTreeNodeList("Ucarol").TreeView IsNot Nothing))
               End Sub)
    End Sub

    <Fact>
    Public Sub MyStateGoesToOthersAndGoesAwayWhenIdle()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Window.MiniPopupMenu_회의중.PerformClick()
                       Assert.NotNull(Bob.WaitFrame("MSAE1alice" & ChrW(2) & "5"))
                       Assert.True(Window.MiniPopupMenu_회의중.Checked)
                       Assert.False(Window.MiniPopupMenu_온라인.Checked)
                       Assert.True(UI.WaitFor(Function() Info("alice").LoginState = 5))

                       ' Idle: no key and no mouse movement between two checks, then the minutes run out.
                       Window.MiniPopupMenu_온라인.PerformClick()
                       EnvironmentInfo.WaitFlag = True
                       EnvironmentInfo.WaitFlagMinute = 1
                       Dim Tick = Sub(Clock As Timer) GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Clock, {EventArgs.Empty})
                       Tick(Window.StateTimer)
                       Tick(Window.StateTimer)
                       Assert.True(Window.WaitTimer.Enabled)
                       Tick(Window.WaitTimer)
                       Assert.NotNull(Bob.WaitFrame("MSAE1alice" & ChrW(2) & "2"))
                       Assert.True(Window.MiniPopupMenu_자리비움.Checked)

                       ' Back: the mouse moves.
                       Cursor.Position = New Point(Cursor.Position.X + 5, Cursor.Position.Y + 5)
                       Tick(Window.StateTimer)
                       Assert.True(Window.MiniPopupMenu_온라인.Checked)
                       Assert.NotNull(Bob.WaitFrame("MSAE1alice" & ChrW(2) & "1", 2))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SigningInElsewhereLogsTheFirstOutWithItsNotice()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Elsewhere As New ProtocolClient(Port)
                       Elsewhere.SignIn("alice", "alice1")
                       Assert.True(UI.WaitFor(Function() Window.LoginPanel.Visible))
                       Assert.Equal("다른 곳에서 같은 아이디로 로그인 했습니다.\n로그아웃 합니다.", MessageShown())
                       Threading.Thread.Sleep(500)
                       UI.WaitFor(Function() False, 1)
                       Assert.False(Window.ReLoginTimer.Enabled)
                       Assert.False(Window.Panel_Main.Visible)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub LostServerShowsReconnectingAndSignsInAgainWhenBack()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   StopServer()
                   Assert.True(UI.WaitFor(Function() Window.Label_Relogin1.Visible))
                   Assert.True(Window.LoginPanel.Visible)
                   Assert.True(Window.ReLoginTimer.Enabled)
                   ' Away longer than the first retry: the refused retry keeps reconnecting.
                   UI.WaitFor(Function() False, 7)
                   Assert.True(Window.ReLoginTimer.Enabled)
                   StartServer()
                   Assert.True(UI.WaitFor(Function() Window.Panel_Main.Visible, 20))
                   Assert.False(Window.ReLoginTimer.Enabled)
               End Sub)
    End Sub

    ' A server lost in the middle of a message: what came of it is not joined to the first message
    ' of the next connection.
    <Fact>
    Public Sub AReconnectStartsWithoutTheLostConnectionsHalfMessage()
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        Dim Socket As New Class_Socket With {.RemoteHost = "127.0.0.1", .RemotePort = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port}
        Dim Received As New Concurrent.BlockingCollection(Of String)
        AddHandler Socket.SocketDataArrival, Sub(Work, Data) Received.Add(Data)
        Dim Closed As New Threading.ManualResetEvent(False)
        AddHandler Socket.SocketClose, Sub(Code) Closed.Set()
        Socket.Connect()
        Using Lost As Net.Sockets.TcpClient = Listener.AcceptTcpClient()
            Lost.GetStream().Write(Text.Encoding.UTF8.GetBytes("MSAA1"), 0, 5)
            Threading.Thread.Sleep(200)
        End Using
        Assert.True(Closed.WaitOne(5000))
        Socket.Connect()
        Using Back As Net.Sockets.TcpClient = Listener.AcceptTcpClient()
            Back.GetStream().Write(Text.Encoding.UTF8.GetBytes("MSAA12" & ChrW(&H7F)), 0, 7)
            Dim Data As String = Nothing
            Assert.True(Received.TryTake(Data, 5000))
            Assert.Equal("MSAA12", Data)
        End Using
        Socket.Close()
        Listener.Stop()
    End Sub

    <Fact>
    Public Sub LogoutBringsBackTheLoginPanel()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Window.Menu_로그아웃.PerformClick()
                   Assert.True(Window.LoginPanel.Visible)
                   Assert.False(Window.Panel_Main.Visible)
                   Assert.Empty(CompanyTreeNodeList)
                   Assert.Equal(0, Window.CompanyTree.Nodes.Count)
                   Assert.False(MyInfo.LoginFlag)
               End Sub)
    End Sub

    <Fact>
    Public Sub ProfileFromTheContextMenuShowsThatUsersFields()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   ChatTests.Raise(Window.Picture_Company, "OnClick", EventArgs.Empty)
                   Pick(Window.CompanyTree, CompanyTreeNodeList("Ucarol"))
                   Window.PopupMenu_프로필.PerformClick()
                   Assert.Equal("[사원] 박서연\n영업팀  전화 02-100-2001  휴대폰 010-1000-2001", MessageShown())
               End Sub)
    End Sub

    ' Auto-login ticked in Settings and the password changed twice in one session; started again,
    ' the program signs in by itself with the newest password.
    <Fact>
    Public Sub PasswordChangesTwiceAndAutoLoginFromSettingsUsesTheNewest()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Try
                       For Each Change As String() In {({"alice1", "alice2"}), ({"alice2", "alice3"})}
                           MainWindowTests.WhenShown(Of Form_Setting)(Sub(Settings)
                                                                          Settings.AutoLoginCheck.UxCheck = True
                                                                          Settings.TextBox_PrevPassword.Text = Change(0)
                                                                          Settings.TextBox_ChangePassword.Text = Change(1)
                                                                          Settings.Ok_Button1.PerformClick()
                                                                      End Sub)
                           Window.Menu_환경설정.PerformClick()
                           Assert.Equal("비밀번호를 변경 했습니다.\n", MessageShown())
                           UI.OpenForm(Of Form_MessageBox)().Dispose()
                           ' The session's own check of the current password now takes the new one.
                           Assert.Equal(Change(1), MyInfo.LoginPassword)
                       Next
                       Window.Menu_로그아웃.PerformClick()
                       WriteRegKey(Key, "MessengerServerIP", "127.0.0.1")
                       WriteRegKey(Key, "MessengerServerPortNo", Port)
                       My.MyProject.Forms.Form_Main = Nothing
                       Window = My.MyProject.Forms.Form_Main
                       Window.Show()
                       Assert.True(UI.WaitFor(Function() Window.Panel_Main.Visible))
                   Finally
                       WriteRegKey(Key, "AutoLogin", False)
                       WriteRegKey(Key, "LoginPassword", "")
                       EnvironmentInfo.AutoLogin = False
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TheServersNoticeAndAdsAppear()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Assert.True(UI.WaitFor(Function() UI.OpenForm(Of Form_Notice)() IsNot Nothing))
                   Dim Notice As Form_Notice = UI.OpenForm(Of Form_Notice)()
                   Assert.Equal("메신저 점검은 매주 금요일 오후 6시입니다.", Notice.RichTextBox1.Text)
                   Assert.Equal("http://127.0.0.1/notice", Notice.ExtraData)
                   Assert.Equal("http://127.0.0.1/ad1", Window.Picture_Ad1.Tag)
               End Sub)
    End Sub

End Class

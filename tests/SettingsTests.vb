Imports Xunit

' The main window's other jobs: settings and the daily notice.
Public Class SettingsTests
    Inherits Messenger

    <Fact>
    Public Sub ViewSettingRelabelsTheTreeAndSurvivesARestart()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Try
                       MainWindowTests.WhenShown(Of Form_Setting)(Sub(Settings)
                                                                      Settings.UserViewTypeCombo.SelectedIndex = 2
                                                                      Settings.Ok_Button1.PerformClick()
                                                                  End Sub)
                       Window.Menu_환경설정.PerformClick()
                       Assert.Equal("이준호 ", CompanyTreeNodeList("Ubob").Text)
                       EnvironmentInfo.UserViewType = 0
                       ReadEnvironmentInfo()
                       Assert.Equal(2, EnvironmentInfo.UserViewType)
                   Finally
                       WriteRegKey(Key, "UserViewType", 0)
                       EnvironmentInfo.UserViewType = 0
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub OtherTabsKeepTheirChoicesAcrossARestartAndTakeEffect()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "received-" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
                   Dim OldFolder As String = EnvironmentInfo.FileReceivePath
                   Dim Resolutions As New List(Of String)
                   Try
                       MainWindowTests.WhenShown(Of Form_Setting)(Sub(Settings)
                                                                      Settings.WaitFlagCheck.UxCheck = True
                                                                      Settings.WaitFlagMinute.SelectedItem = "8"
                                                                      Settings.FileReceivePath.Text = Folder
                                                                      Settings.AutoStartCheck.UxCheck = True
                                                                      Settings.Ux_Radio1.UxCheck = False
                                                                      Settings.ComboBox1.SelectedItem = "Stand-in Camera"
                                                                      Resolutions.AddRange(Settings.ComboBox2.Items.Cast(Of String)())
                                                                      Settings.ComboBox2.SelectedItem = "640 x 480"
                                                                      Settings.Ok_Button1.PerformClick()
                                                                  End Sub)
                       Window.Menu_환경설정.PerformClick()
                       Assert.Equal({"기본값", "320 x 240", "640 x 480"}, Resolutions)
                       Assert.NotEqual("", ReadRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Tax Talk Messenger", ""))

                       EnvironmentInfo = Nothing
                       ReadEnvironmentInfo()
                       Assert.Equal(8, EnvironmentInfo.WaitFlagMinute)
                       Assert.Equal("640 x 480", EnvironmentInfo.Resolution)
                       Assert.True(EnvironmentInfo.AutoStart)
                       Assert.True(GetDragAuth())
                       Assert.True(IO.Directory.Exists(Folder))
                       Dim Tick = Sub(Clock As Timer) GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Clock, {EventArgs.Empty})
                       Tick(Window.StateTimer)
                       Tick(Window.StateTimer)
                       Assert.Equal(8, CInt(Window.WaitTimer.Tag))
                   Finally
                       For Each Setting As String() In {({"FileReceivePath", OldFolder}), ({"VideoCaptureDevice", "장치 없음"}), ({"Resolution", "기본값"}), ({"WaitFlag", "False"}), ({"AutoStart", "False"}), ({"DragAuth", "False"})}
                           WriteRegKey(Key, Setting(0), Setting(1))
                       Next
                       ReadEnvironmentInfo()
                   End Try
               End Sub)
    End Sub

    ' A receive folder that cannot be made: saving says so, and the window stays open.
    <Fact>
    Public Sub SettingsThatCannotBeSavedSaySo()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Dim OldFolder As String = EnvironmentInfo.FileReceivePath
                   Dim StillOpen As Boolean
                   Try
                       MainWindowTests.WhenShown(Of Form_Setting)(Sub(Settings)
                                                                      Settings.FileReceivePath.Text = IO.Path.Combine(IO.Path.GetTempFileName(), "received")
                                                                      Settings.Ok_Button1.PerformClick()
                                                                      StillOpen = Settings.Visible
                                                                      Settings.Close()
                                                                  End Sub)
                       Window.Menu_환경설정.PerformClick()
                       Assert.True(StillOpen)
                       Assert.Equal("환경 설정 저장 중 오류가 발생 했습니다.\n", MessageShown())
                   Finally
                       WriteRegKey(Key, "FileReceivePath", OldFolder)
                       ReadEnvironmentInfo()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ServerAddressChangedWhileSignedOutIsUsedAndKept()
        UI.Run(Sub()
                   Dim Window As Form_Main = Main()
                   MessengerServerIP = ""
                   Try
                       MainWindowTests.WhenShown(Of Form_Setting)(Sub(Settings)
                                                                      Assert.True(Settings.MessengerServerIPText.Enabled)
                                                                      Settings.MessengerServerIPText.Text = "localhost"
                                                                      Settings.Ok_Button1.PerformClick()
                                                                  End Sub)
                       Window.Menu_환경설정.PerformClick()
                       Assert.Equal("localhost", ReadRegKey(Key, "MessengerServerIP", ""))
                       Window.LoginID.Text = "alice"
                       Window.LoginPassword.Text = "alice1"
                       Window.Button_Login.PerformClick()
                       Assert.True(UI.WaitFor(Function() Window.Panel_Main.Visible))
                   Finally
                       WriteRegKey(Key, "MessengerServerIP", "127.0.0.1")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DailyNoticeShowsOnceADay()
        UI.Run(Sub()
                   Dim Window As Form_Main = Main()
                   EnvironmentInfo.Today = ""
                   Dim Shown As Integer
                   MainWindowTests.WhenShown(Of Form_gonji3)(Sub(Notice)
                                                                 Shown += 1
                                                                 Notice.Ux_Check.UxCheck = True
                                                                 Notice.Close()
                                                             End Sub)
                   Window.LoginID.Text = "alice"
                   Window.LoginPassword.Text = "alice1"
                   ChatTests.Raise(Window.LoginPassword, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.Equal(1, Shown)
                   Assert.Equal(Format(Now, "yyyyMMdd"), ReadRegKey(Key, "Today", ""))
                   Assert.True(UI.WaitFor(Function() Window.Panel_Main.Visible))

                   Window.Menu_로그아웃.PerformClick()
                   Window.LoginPassword.Text = "alice1"
                   ChatTests.Raise(Window.LoginPassword, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.True(UI.WaitFor(Function() Window.Panel_Main.Visible))
                   Assert.Null(UI.OpenForm(Of Form_gonji3)())
               End Sub)
    End Sub

    ' The favourites of the main window's favourites tree, by name.
    <Fact>
    Public Sub ThirtyTwoFavouritesAreTheMost()
        UI.Run(Sub()
                   Using Earlier As New ProtocolClient(Port)
                       Earlier.SignIn("alice", "alice1")
                       Earlier.Send("CA" & String.Concat(Enumerable.Range(1, 32).Select(Function(N) "링크" & N & ChrW(3) & "http://127.0.0.1/" & N & ChrW(3))))
                       Assert.NotNull(Earlier.WaitFrame("MSCA1"))
                   End Using
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Assert.True(UI.WaitFor(Function() Favourites(Window).Length = 32))
                   Window.Menu_즐겨찾기.PerformClick()
                   My.MyProject.Forms.Form_Favor.Ok_Button1.PerformClick()
                   Assert.Contains("최대 32개", MessageShown())
                   Assert.Null(UI.OpenForm(Of Form_FavorAdd)())
               End Sub)
    End Sub

    Private Shared Function Favourites(ByVal Window As Form_Main) As String()
        Return Window.FavoriteTree.Nodes("G00001").Nodes.Cast(Of TreeNode)().Select(Function(Node) Node.Text).ToArray()
    End Function

    <Fact>
    Public Sub FavouriteAddedShowsInBothViewsAndIsKept()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Window.Menu_즐겨찾기.PerformClick()
                   Dim Favor As Form_Favor = My.MyProject.Forms.Form_Favor
                   MainWindowTests.WhenShown(Of Form_FavorAdd)(Sub(Add)
                                                                   Add.LinkText.Text = "사내 게시판"
                                                                   Add.LinkURLText.Text = "http://127.0.0.1/board"
                                                                   AnswerYes()
                                                                   Add.Ok_Button1.PerformClick()
                                                               End Sub)
                   Favor.Ok_Button1.PerformClick()
                   Assert.Contains("사내 게시판", Favor.FavoriteTree.Nodes("G00001").Nodes.Cast(Of TreeNode)().Select(Function(Node) Node.Text))
                   Assert.True(UI.WaitFor(Function() Favourites(Window).Contains("사내 게시판")))
                   ' Found by search in the window it was added in.
                   Favor.SearchTextBox.Text = "사내"
                   ChatTests.Raise(Favor.SearchButton, "OnClick", EventArgs.Empty)
                   Assert.Equal("사내 게시판", Favor.FavoriteTree.SelectedNode.Text)

                   ' Kept across a new sign-in.
                   Favor.Close()
                   Window.Menu_로그아웃.PerformClick()
                   SignIn("alice", "alice1")
                   Assert.True(UI.WaitFor(Function() Favourites(Window).SequenceEqual({"사내 게시판"})))

                   ' Found by a part of its name.
                   Window.Menu_즐겨찾기.PerformClick()
                   Favor = My.MyProject.Forms.Form_Favor
                   Favor.SearchTextBox.Text = "게시판"
                   ChatTests.Raise(Favor.SearchButton, "OnClick", EventArgs.Empty)
                   Assert.Equal("사내 게시판", Favor.FavoriteTree.SelectedNode.Text)

                   ' Edited in place of the old one, then deleted; each change kept across a sign-in.
                   MainWindowTests.WhenShown(Of Form_FavorAdd)(Sub(Add)
                                                                   Add.LinkText.Text = "게시판"
                                                                   AnswerYes()
                                                                   Add.Ok_Button1.PerformClick()
                                                               End Sub)
                   Favor.Menu_즐겨찾기수정.PerformClick()
                   Assert.True(UI.WaitFor(Function() Favourites(Window).SequenceEqual({"게시판"})))
                   Favor.Close()
                   Window.Menu_로그아웃.PerformClick()
                   SignIn("alice", "alice1")
                   Assert.True(UI.WaitFor(Function() Favourites(Window).SequenceEqual({"게시판"})))
                   Window.Menu_즐겨찾기.PerformClick()
                   Favor = My.MyProject.Forms.Form_Favor
                   Favor.FavoriteTree.SelectedNode = Favor.FavoriteTree.Nodes("G00001").Nodes(0)
                   AnswerYes()
                   Favor.Cancel_Button1.PerformClick()
                   Assert.True(UI.WaitFor(Function() Favourites(Window).Length = 0))
                   Favor.Close()
                   Window.Menu_로그아웃.PerformClick()
                   SignIn("alice", "alice1")
                   UI.WaitFor(Function() False, 1)
                   Assert.Empty(Favourites(Window))
               End Sub)
    End Sub

End Class

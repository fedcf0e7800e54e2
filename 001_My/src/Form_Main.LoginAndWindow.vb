' Runs the main window's sign-in screen, window life cycle, menus and group editing, and routes
' every text packet from the socket to a handler. Incoming packets go through
' SocketDataArrivalProcess, which reads fixed-position codes and calls a Result* method. Socket
' failures go through SocketErrorProcess, which uses ReLoginFlag, LoginCancelFlag and
' MyInfo.LoginFlag to choose between a timed re-login, a silent logout or an error box. User
' actions such as profile lookup, refresh, and group create, rename or delete only send a coded
' request; replies with the same two-letter code come back through the dispatcher. The load
' handler restores saved geometry and settings and may sign in automatically; closing either hides
' the window to the tray or saves geometry and ends the process.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "소캣 데이터 수신 처리"

    ''' <summary>
    ''' Only close codes 1 and 2 are handled; any other value does nothing. Code 1 is a failed
    ''' connect: during a re-login cycle it keeps the timer and the re-login panel running,
    ''' otherwise it logs out and warns the user.
    ''' </summary>
    Private Sub SocketErrorProcess(ByVal CloseCode As Integer)
        Select Case CloseCode
            Case 1
                If ReLoginFlag = True Then
                    ReLoginTimer.Enabled = True
                    Label_Relogin1.Visible = True
                    Label_Relogin2.Visible = True
                    LoggingPanel.Visible = True
                    Return
                Else
                    LogoutProcess()
                    ' LoginCancelFlag is set by Button_LoginCancel_Click before it calls
                    ' LogoutProcess, so a connect failure after the user pressed cancel ends
                    ' quietly with no error box.
                    If LoginCancelFlag = True Then Return
                    ShowMessageBox("텍스톡 메신저", "서버에 접속할 수 없습니다.\n잠시 후 다시 시도해 주세요.", True)
                End If
            Case 2
                ' Code 2 is a lost connection. If the user was signed in, the client logs out and
                ' then starts the re-login timer. The flag and labels are set after LogoutProcess,
                ' so these values win over anything that call changes. If nobody was signed in, it
                ' only logs out.
                If MyInfo.LoginFlag = True Then
                    LogoutProcess()
                    ReLoginTimer.Enabled = True
                    ReLoginFlag = True
                    Label_Relogin1.Visible = True
                    Label_Relogin2.Visible = True
                    LoggingPanel.Visible = True
                Else
                    LogoutProcess()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Packets are read by 1-based Mid positions: characters 1-2 are the type, 3-4 the command. For
    ''' example, "MSAB1xyz" gives type "MS", command "AB", comm "1" and data "xyz", and calls
    ''' ResultLogin("1", "xyz"). A string shorter than four characters yields empty codes, so it
    ''' matches no case and is dropped. Unknown types or commands are ignored in the same way.
    ''' </summary>
    Public Sub SocketDataArrivalProcess(ByVal WorkClass As Object, ByVal SocketData As String)
        Dim StrType As String = Mid(SocketData, 1, 2)
        Dim StrCommand As String = Mid(SocketData, 3, 2)

        Select Case StrType
            Case "MS"
                ' For "MS" packets, the single character at position 5 is passed to every handler
                ' as its first argument, and everything from position 6 on is the payload.
                Dim StrComm As String = Mid(SocketData, 5, 1)
                Dim StrData As String = Mid(SocketData, 6)
                Select Case StrCommand
                    Case "AA"
                        ResultRefresh(StrComm, StrData)
                    Case "AB"
                        ResultLogin(StrComm, StrData)
                    Case "AD"
                        ResultUserNickNameChange(StrComm, StrData)
                    Case "AE"
                        ResultUserStateChange(StrComm, StrData)
                    Case "AG"
                        ResultRefreshUserList(StrComm, StrData)
                    Case "AI"
                        ResultPrivateGroupCreate(StrComm, StrData)
                    Case "AJ"
                        ResultPrivateGroupRename(StrComm, StrData)
                    Case "AK"
                        ResultPrivateGroupDelete(StrComm, StrData)
                    Case "AN"
                        ResultPrivateFriendAdd(StrComm, StrData)
                    Case "AO"
                        ResultPrivateFriendDelete(StrComm, StrData)
                    Case "AP"
                        ResultPrivateFriendReplace(StrComm, StrData)
                    Case "AQ"
                        ' Several commands share ResultReceiveMessage; only the MessageDataType
                        ' argument tells them apart (chat, online chat, preserved message, remote
                        ' message, video/audio).
                        ResultReceiveMessage(StrComm, StrData, MessageDataType.ChatMessage)
                    Case "AS"
                        ResultReceiveMemo(StrComm, StrData)
                    Case "AZ"
                        ResultSendMemoCheck(StrComm, StrData)
                    Case "AV"
                        ResultReceiveMessage(StrComm, StrData, MessageDataType.ChatMessageOnline)
                    Case "AX"
                        ResultMemoDelete(StrComm, StrData)
                    Case "AR"
                        ResultDuplicationLogout()
                    Case "AT"
                        ResultUserProfile(StrComm, StrData)
                    Case "EA"
                        ResultUserImage(StrComm, StrData)
                    Case "BA"
                        ResultGetMemoBox(StrComm, StrData)
                    Case "BB"
                        ResultSendMemoBox(StrComm, StrData)
                    Case "BC"
                        ResultMemoDelete(StrComm, StrData)
                    Case "BD"
                        ResultReceiveMessage(StrComm, StrData, MessageDataType.ReceivePresv)
                    Case "BE"
                        ResultMultiDialogExit(StrComm, StrData)
                    Case "BF"
                        ResultMessageInput(StrComm, StrData)
                    Case "BG"
                        ResultFileControllMessage(StrComm, StrData)
                    Case "BI"
                        ResultMemoFileData(StrComm, StrData)
                    Case "BK"
                        ResultMemoDownFileData(StrComm, StrData)
                    Case "CA"
                        ResultLinkUpdate(StrComm, StrData)
                    Case "CB"
                        ResultProfileImage(StrComm)
                    Case "CC"
                        ResultPasswordChange(StrComm)
                    Case "DB"
                        ResultDialogBox(StrComm, StrData)
                    Case "DE"
                        ResultPrevDialog(StrComm, StrData)
                    Case "DC"
                        ResultDialogDelete(StrComm, StrData)
                    Case "RA"
                        ResultReceiveMessage(StrComm, StrData, MessageDataType.RemoteMessage)
                    Case "RB"
                        ResultRemoteControlMessage(StrComm, StrData)
                    Case "SA"
                        ResultReceiveMessage(StrComm, StrData, MessageDataType.VideoAudioMessage)
                    Case "SB"
                        ResultVideoAudioMessage(StrComm, StrData)
                    Case "EB"
                        ResultNotice(StrComm, StrData)
                    Case "EC"
                        ResultAd(StrComm, StrData)
                End Select
            Case "MC"
                ' For "MC" packets, everything after the command is passed as one string. For
                ' "BG", the fixed "1" takes the place that the per-packet comm character fills in
                ' the "MS" branch.
                Dim StrUserLoginID As String = "1"
                Dim StrComm As String = Mid(SocketData, 5)
                Select Case StrCommand
                    Case "AA"
                        ResultConnect(WorkClass, StrComm)
                    Case "AB"
                        ResultDisConnect(WorkClass, StrComm)
                    Case "BG"
                        ResultFileControllMessage(StrUserLoginID, StrComm)
                End Select
        End Select
    End Sub

#End Region

#Region "마이 이미지를 클릭 했을 경우"

    Private Sub MyImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyImage.Click
        Dim SendingData As String

        ' Requests the user's own profile; the reply comes back with the same "AT" code and is
        ' routed to ResultUserProfile.
        SendingData = "AT" & MyInfo.LoginID
        Socket.SendData(SendingData)
    End Sub

#End Region

#Region "로그인 취소"

    Private Sub Button_LoginCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_LoginCancel.Click
        ' The timer and flag are cleared first so no new re-login attempt starts while
        ' LogoutProcess runs. LoginCancelFlag stays set for SocketErrorProcess to read.
        ReLoginTimer.Enabled = False
        ReLoginFlag = False
        LoginCancelFlag = True
        LogoutProcess()
    End Sub

#End Region

#Region "로그인 아이디에서 포커스 및 키 이벤트"

    Private Sub LoginID_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles LoginID.GotFocus
        ' Selecting the whole text on focus and on click lets a typed value replace the old one at
        ' once.
        LoginID.SelectionStart = 0
        LoginID.SelectionLength = LoginID.Text.Length
    End Sub

    Private Sub LoginID_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles LoginID.KeyDown
        ' Enter moves focus to the password box; sign-in itself starts from the password box.
        If e.KeyCode = Keys.Enter Then LoginPassword.Focus()
    End Sub

    Private Sub LoginID_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginID.MouseClick
        LoginID.SelectionStart = 0
        LoginID.SelectionLength = LoginID.Text.Length
    End Sub

#End Region

#Region "로그인 비밀번호에서 키 이벤트 및 포커스"

    Private Sub LoginPassword_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles LoginPassword.GotFocus
        LoginPassword.SelectionStart = 0
        LoginPassword.SelectionLength = LoginPassword.Text.Length
    End Sub

    Private Sub LoginPassword_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles LoginPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A visible LoggingPanel means a connect or re-login is already in progress, so Enter
            ' does not start a second one.
            If LoggingPanel.Visible = False Then
                ServerConnectProcess()
                ' EnvironmentInfo.Today is compared with today's date as a yyyyMMdd string. When
                ' they differ, the notice dialog opens modally after the connect call. The same
                ' check follows auto-login in the load handler.
                If EnvironmentInfo.Today <> Format(Now, "yyyyMMdd") Then
                    Form_gonji3.ShowDialog(Me)
                End If
            End If
        End If
    End Sub

    Private Sub LoginPassword_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginPassword.MouseClick
        LoginPassword.SelectionStart = 0
        LoginPassword.SelectionLength = LoginPassword.Text.Length
    End Sub

#End Region

#Region "메인 폼을 종료할 경우"

    Private Sub MessengerMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close (title bar button, or Escape through MessengerMain_KeyDown) is
        ' cancelled and turned into hiding to the tray. Application.Exit from the exit menus gives
        ' a different CloseReason and falls through to the full shutdown branch.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
            ReduceMemory()
            TrayIcon.Visible = True
        Else
            LogoutProcess()

            ' Registry or tray errors are swallowed so that the End statement below is always
            ' reached and the process terminates.
            Try
                Dim DummyWidth As Integer = Width
                ' While Panel7 is shown, 52 pixels are taken off the stored width, so the saved
                ' width excludes that panel.
                If Panel7.Visible = True Then DummyWidth = Width - 52
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerMainLeft", Left)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerMainTop", Top)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerMainWidth", DummyWidth)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerMainHeight", Height)
                TrayIcon.Dispose()
            Catch
            End Try

            End
        End If
    End Sub

#End Region

#Region "메신저 메인 폼에서 키 입력을 받았을 경우의 처리"

    Private Sub MessengerMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F9 Then
            If Form_Setting.Visible = False Then
                Form_Setting.Button_01_Click(Form_Setting.Button_01, Nothing)
                Form_Setting.ShowDialog(Me)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.Control = True And e.KeyCode = Keys.F Then
            SearchTextBox.Focus()
        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 sends a bare "DE" request; its reply is routed by the dispatcher to
            ' ResultPrevDialog.
            Socket.SendData("DE")
        End If
    End Sub

#End Region

#Region "폼 로드"

    Private Sub MessengerMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim WorkingArea As System.Drawing.Rectangle

        '최초 실행이면 위치를 가운데로 조정하고, 화면 밖으로 나가지 않도록 조정을 해 준다.
        WorkingArea = Screen.PrimaryScreen.WorkingArea
        Left = (WorkingArea.Width \ 2) - (Width \ 2)
        Top = (WorkingArea.Height \ 2) - (Height \ 2)
        Width = 350
        Height = 536

        ' Each saved value falls back to the centred position or the default 350x536 size when the
        ' registry has no entry.
        Left = ReadRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerMainLeft", (WorkingArea.Width \ 2) - (Width \ 2))
        Top = ReadRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerMainTop", (WorkingArea.Height \ 2) - (Height \ 2))
        Width = ReadRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerMainWidth", Width)
        Height = ReadRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerMainHeight", Height)

        ' The restored window is clamped to the primary screen's working area, first by position
        ' and then by size. For example, with a 1920-pixel-wide area, a saved Left of 1800 and a
        ' Width of 350, Left becomes 1570. A saved Width of 2000 first drives Left negative, then
        ' Left is set to 0, and finally Width is cut to 1920.
        If Left + Width > WorkingArea.Width Then Left = WorkingArea.Width - Width
        If Top + Height > WorkingArea.Height Then Top = WorkingArea.Height - Height
        If Left < 0 Then Left = 0
        If Top < 0 Then Top = 0
        If Width > WorkingArea.Width Then Width = WorkingArea.Width
        If Height > WorkingArea.Height Then Height = WorkingArea.Height

        MemoLabel.Top = MemoLabel.Top

        MyImage.SizeMode = PictureBoxSizeMode.StretchImage
        MyImage.Region = GetRegion(MyImage.Image, False)

        Picture_Memo.Region = GetRegion(Picture_Memo.Image, False)

        '트레이아이콘 디폴트
        TrayIcon.Icon = Resource_Messenger.오프라인아이콘

        ' VB precedence makes this (style And Not &H100000) Or &H8000: one style bit is cleared
        ' and another set on each tree. The trees' panels are hidden until sign-in: their windows
        ' are made first, so that each tree's window is made inside them.
        Dim TreeParents() As IntPtr = {Panel_Main.Handle, TreePanel.Handle}
        ' Index -16 is the Win32 window-style slot (GWL_STYLE), read and written back for each of
        ' the three trees.
        SetWindowLong(CompanyTree.Handle, -16, GetWindowLong(CompanyTree.Handle, -16) And Not &H100000 Or &H8000)
        SetWindowLong(PrivateTree.Handle, -16, GetWindowLong(PrivateTree.Handle, -16) And Not &H100000 Or &H8000)
        SetWindowLong(FavoriteTree.Handle, -16, GetWindowLong(FavoriteTree.Handle, -16) And Not &H100000 Or &H8000)

        ' Binds the dialog list grid to DialogList, so changes to that list show up in the grid.
        Data_A01.DataSource = DialogList

        '환경설정을 읽는다.
        Call ReadEnvironmentInfo()

        '서버정보를 읽어서 로그인창에 출력해 준다.
        If EnvironmentInfo.IsFirst = True Then
            Form_ServerInfo.ShowDialog(Me)
        End If

        IDSaveCheckBox.UxCheck = EnvironmentInfo.LoginIDSaveFlag
        If EnvironmentInfo.LoginIDSaveFlag = True Then
            LoginID.Text = MyInfo.LoginID
        End If

        AutoLoginCheckBox.UxCheck = EnvironmentInfo.AutoLogin
        ' Auto-login overwrites the ID set above with a trimmed copy. It connects only when both
        ' the ID and the password are non-empty after trimming.
        If EnvironmentInfo.AutoLogin = True Then
            LoginID.Text = Trim(MyInfo.LoginID)
            LoginPassword.Text = Trim(MyInfo.LoginPassword)
            If LoginID.Text.Length > 0 And LoginPassword.Text.Length > 0 Then
                ServerConnectProcess()
                If EnvironmentInfo.Today <> Format(Now, "yyyyMMdd") Then
                    Form_gonji3.ShowDialog(Me)
                End If
            End If
        End If

        ' The form property, the menu check mark and SetAlwaysOnTop are all set from the same
        ' saved flag, so they start in agreement.
        TopMost = EnvironmentInfo.AlwaysOnTopFlag
        Menu_항상위.Checked = TopMost
        SetAlwaysOnTop(Menu_항상위.Checked)
    End Sub

#End Region

#Region "폼이 새로 출력될 때"

    Private Sub MessengerMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Focus goes to the ID box only before sign-in; once signed in, whatever control has focus
        ' keeps it.
        If MyInfo.LoginFlag = False Then LoginID.Focus()
    End Sub

#End Region

#Region "로그아웃 메뉴가 선택 될 경우"

    Private Sub Menu_로그아웃_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_로그아웃.Click
        LogoutProcess()
    End Sub

#End Region

#Region "쪽지보관함 열기"

    Private Sub Menu_쪽지보관함열기_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' MemoIndex is reset only when the memo box is opened fresh. An already open box keeps its
        ' state and is just restored, raised and activated.
        If Form_MemoBox.Visible = False Then
            Form_MemoBox.MemoIndex = 0
            Form_MemoBox.Show()
        End If
        Form_MemoBox.WindowState = FormWindowState.Normal
        Form_MemoBox.BringToFront()
        Form_MemoBox.Activate()
    End Sub

#End Region

#Region "받은파일 폴더열기"

    Private Sub Menu_받은파일폴더열기_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The folder is created first so that opening it in the shell does not fail on a
            ' missing path; any error is ignored.
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
            Process.Start(EnvironmentInfo.FileReceivePath)
        Catch
        End Try
    End Sub

#End Region

#Region "숨기기 메뉴가 선택 될 경우"

    Private Sub Menu_숨기기_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Hide()
        TrayIcon.Visible = True
        ReduceMemory()
    End Sub

#End Region

#Region "종료 메뉴가 선택 될 경우"

    Private Sub Menu_종료_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_종료.Click
        Application.Exit()
    End Sub

#End Region

#Region "환경설정 메뉴가 선택 될 경우"

    Private Sub Menu_환경설정_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_환경설정.Click
        If Form_Setting.Visible = False Then
            Form_Setting.Button_01_Click(Form_Setting.Button_01, Nothing)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

#End Region

#Region "홈페이지 가기"

    Private Sub TrayPopupMenu_홈페이지가기_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TrayPopupMenu_홈페이지가기.Click
        Process.Start(CompanyWebSite)
    End Sub

#End Region

#Region "항상위 메뉴가 선택 될 경우"

    Private Sub Menu_항상위_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_항상위.Click
        ' The menu item is toggled by hand, and TopMost and SetAlwaysOnTop then follow its new
        ' state.
        Menu_항상위.Checked = Not Menu_항상위.Checked

        If Menu_항상위.Checked = True Then
            TopMost = True
        Else
            TopMost = False
        End If

        SetAlwaysOnTop(Menu_항상위.Checked)
    End Sub

#End Region

#Region "환경설정 팝업 메뉴가 선택 될 경우"

    Private Sub TrayPopupMenu_환경설정_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TrayPopupMenu_환경설정.Click
        If Form_Setting.Visible = False Then
            Form_Setting.Button_01_Click(Form_Setting.Button_01, Nothing)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

#End Region

#Region "메신저 열기 팝업 메뉴가 선택 될 경우"

    Private Sub TrayPopupMenu_메신저열기_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TrayPopupMenu_메신저열기.Click
        WindowState = FormWindowState.Normal
        MyBase.Show()
        Me.BringToFront()
        Activate()
        LoginID.Focus()
    End Sub

#End Region

#Region "끝내기 팝업 메뉴가 선택 될 경우"

    Private Sub TrayPopupMenu_끝내기_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TrayPopupMenu_끝내기.Click
        Application.Exit()
    End Sub

#End Region

#Region "로그인전 끝내기가 선택 될 경우"

    Private Sub MiniPopupMenu_끝내기_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MiniPopupMenu_끝내기.Click
        Application.Exit()
    End Sub

#End Region

#Region "그룹 추가가 선택 될 경우"

    Private Sub Menu_그룹추가_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_그룹추가.Click
        Dim InfoData As UserInfoType
        Dim GroupIndex As Integer
        Dim NewName As String
        Dim SameData As Boolean
        Dim AddGroupIndex As Integer

        ' Tries "새 그룹 #1", "#2" and so on against the existing group nodes (LoginID starting with
        ' "G") until a name is free. For example, if #1 and #2 exist, the request is "AI새 그룹 #3".
        Do
            SameData = False
            GroupIndex = GroupIndex + 1
            NewName = "새 그룹 #" & GroupIndex.ToString

            For Each Node As TreeNode In PrivateTreeNodeList
                InfoData = CType(Node.Tag, UserInfoType)
                If Mid(InfoData.LoginID, 1, 1) = "G" And InfoData.LoginName = NewName Then
                    SameData = True
                    Exit For
                End If
            Next

            If SameData = True Then
                AddGroupIndex = AddGroupIndex + 1
                ' AddGroupIndex counts collisions; after 100 taken names the user is warned and
                ' nothing is sent.
                If AddGroupIndex >= 100 Then
                    ShowMessageBox("텍스톡 메신저", "그룹 생성을 실패 했습니다.\n비슷한 그룹명이 너무 많습니다.", True)
                    Exit Sub
                End If
            Else
                Exit Do
            End If
        Loop

        Dim SendingData As String
        SendingData = "AI" & NewName

        ' The group is not added to the tree here; the server's "AI" reply goes to
        ' ResultPrivateGroupCreate.
        Socket.SendData(SendingData)
    End Sub

#End Region

#Region "그룹 이름변경이 선택 될 경우"

    Private Sub Menu_그룹이름변경_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_그룹이름변경.Click
        Dim InfoData As New UserInfoType

        If PrivateTree.SelectedNode IsNot Nothing Then
            InfoData = CType(PrivateTree.SelectedNode.Tag, UserInfoType)
            ' Only group nodes, whose LoginID starts with "G", can be renamed. Label editing is
            ' turned on for the tree just for this edit and turned off again in
            ' PrivateTree_AfterLabelEdit.
            If Mid(InfoData.LoginID, 1, 1) = "G" Then
                PrivateTree.LabelEdit = True
                If PrivateTree.SelectedNode.IsEditing = False Then
                    ' The node text is reset to the stored LoginName first, so the edit starts
                    ' from the bare group name rather than whatever the node currently shows.
                    PrivateTree.SelectedNode.Text = InfoData.LoginName
                    PrivateTree.SelectedNode.BeginEdit()
                End If
            End If
        End If
    End Sub

#End Region

#Region "트리뷰 노드를 열고 닫음"

    Private Sub PrivateTree_AfterCollapse(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles PrivateTree.AfterCollapse
        ' Image index 1 is used for collapsed nodes and 0 for expanded ones, in both trees, for
        ' both the normal and the selected image.
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub PrivateTree_AfterExpand(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles PrivateTree.AfterExpand
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    Private Sub FavoriteTree_AfterCollapse(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles FavoriteTree.AfterCollapse
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub FavoriteTree_AfterExpand(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles FavoriteTree.AfterExpand
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

#End Region

#Region "트리뷰 라벨 편집 후"

    Private Sub PrivateTree_AfterLabelEdit(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles PrivateTree.AfterLabelEdit
        Dim InfoData As New UserInfoType
        Dim SendingData As String

        ' A Nothing label means the edit ended without a change, so nothing is sent. An empty
        ' label cancels the edit and restores the old text.
        If e.Label IsNot Nothing Then
            If e.Label.Length > 0 Then
                e.Node.EndEdit(False)
                PrivateTree.LabelEdit = False
                InfoData = CType(PrivateTree.SelectedNode.Tag, UserInfoType)
                ' The request joins the group ID (without its "G"), the old name and the new name
                ' with Chr(2) separators. For LoginID "G12" renamed from "A" to "B", it sends
                ' "AJ12", Chr(2), "A", Chr(2), "B". The record is read from the tree's selected
                ' node.
                SendingData = "AJ" & Mid(InfoData.LoginID, 2) & Chr(2) & InfoData.LoginName & Chr(2) & e.Label
                Socket.SendData(SendingData)
            Else
                e.CancelEdit = True
                PrivateTree.LabelEdit = False
            End If
        End If
    End Sub

#End Region

#Region "그룹 삭제가 선택 될 경우"

    Private Sub Menu_그룹삭제_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_그룹삭제.Click
        Dim InfoData As New UserInfoType
        Dim SendingData As String

        If PrivateTree.SelectedNode IsNot Nothing Then
            InfoData = CType(PrivateTree.SelectedNode.Tag, UserInfoType)
            If Mid(InfoData.LoginID, 1, 1) = "G" Then
                ' Deletion needs the user to confirm in a question box. The request sends the
                ' group ID without its leading "G", so "G12" becomes "AK12".
                If ShowQuestionBox("텍스톡 메신저", InfoData.LoginName & "\n그룹을 목록에서 삭제합니다.", False) = True Then
                    SendingData = "AK" & Mid(InfoData.LoginID, 2)
                    ' The tree is not changed locally; the server's "AK" reply is routed to
                    ' ResultPrivateGroupDelete.
                    Socket.SendData(SendingData)
                End If
            End If
        End If
    End Sub

#End Region

End Class

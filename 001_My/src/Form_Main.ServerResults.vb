Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ' Company-tree users hidden while only those signed in are shown, with the group each belongs in.
    Private HiddenUserNodes As New Dictionary(Of TreeNode, TreeNode)

#Region "로그인 / 로그아웃"

    ' AB: signed in (id, name, position, part, phone, hp, nickname, state), or refused with the
    ' server's reason.
    Private Sub ResultLogin(ByVal ResultCode As String, ByVal Data As String)
        If ResultCode <> "1" Then
            LogoutProcess()
            ShowMessageBox("텍스톡 메신저", Data, True)
            Exit Sub
        End If

        Dim Items() As String = Split(Data, Chr(2))

        ' A newer messenger on the server: the updater beside this one fetches and starts it.
        Dim Latest As Version = Nothing
        If UpdateFlag AndAlso Items.Length > 9 AndAlso Version.TryParse(Items(8), Latest) AndAlso Latest > New Version(MessengerVersion) Then
            Process.Start(IO.Path.Combine(Application.StartupPath, "Tax talk Messenger Updater.exe"), "Update:" & Items(9))
            End
        End If

        With MyInfo
            .LoginName = Items(1)
            .Position = Items(2)
            .Part = Items(3)
            .Phone = Items(4)
            .HP = Items(5)
            .NickName = Items(6)
            .LoginFlag = True
        End With
        If EnvironmentInfo.LoginIDSaveFlag Then WriteRegKey("Software\Brinotia\Tax Talk Messenger", "LoginID", MyInfo.LoginID)
        If EnvironmentInfo.AutoLogin Then KeepAutoLogin()

        MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName
        MyNickNameLabel.Text = MyInfo.NickName
        LoggingPanel.Visible = False
        LoginPanel.Visible = False
        Panel_Main.Visible = True
        TrayPopupMenu_로그인.Enabled = False
        TrayPopupMenu_로그아웃.Enabled = True
        TrayPopupMenu_내상태설정.Enabled = True
        ShowMyState(1)

        ActionTimer.Start()
        If EnvironmentInfo.WaitFlag Then StateTimer.Start()
        ' Other messengers connect here directly, on the address this one gave the server.
        Socket.Listen()
    End Sub

    Private Sub LogoutProcess()
        Socket.Close()
        ActionTimer.Stop()
        StateTimer.Stop()
        WaitTimer.Stop()

        LogoutProcessFlag = True
        For Each Dialog As Form_Dialog In UserDialogList.Values.ToList()
            Dialog.Close()
        Next
        LogoutProcessFlag = False

        MyInfo.LoginFlag = False
        MyInfo.LoginState = ONOFF_OFFLINE
        ClearTrees()
        DialogList.Clear()
        List_A.Clear()
        Menu_친구추가.DropDownItems.Clear()
        PopupMenu_친구추가.DropDownItems.Clear()

        Panel_Main.Visible = False
        LoginPanel.Visible = True
        LoggingPanel.Visible = False
        TrayPopupMenu_로그인.Enabled = True
        TrayPopupMenu_로그아웃.Enabled = False
        TrayPopupMenu_내상태설정.Enabled = False
        ShowMyState(0)
    End Sub

    ' AR: the same ID signed in elsewhere.
    Private Sub ResultDuplicationLogout()
        ReLoginTimer.Enabled = False
        ReLoginFlag = False
        LogoutProcess()
        ShowMessageBox("텍스톡 메신저", "다른 곳에서 같은 아이디로 로그인 했습니다.\n로그아웃 합니다.", False)
    End Sub

#End Region

#Region "상태"

    ' Changes my own state (1 to 7); IsAuto marks the change made by the idle timer.
    Public Sub MyStateProcess(ByVal State As Integer, ByVal IsAuto As Boolean)
        If MyInfo.LoginFlag = False Then Exit Sub
        If IsAuto = False Then TimerWaitFlag = False
        SendData("AE" & State)
        ShowMyState(State)
    End Sub

    ' The state menus' checks and the tray icon.
    Private Sub ShowMyState(ByVal State As Integer)
        Dim MiniItems() As ToolStripMenuItem = {MiniPopupMenu_온라인, MiniPopupMenu_자리비움, MiniPopupMenu_다른작업중, MiniPopupMenu_통화중, MiniPopupMenu_회의중, MiniPopupMenu_외근중}
        Dim TrayItems() As ToolStripMenuItem = {TrayPopupMenu_온라인, TrayPopupMenu_자리비움, TrayPopupMenu_다른작업중, TrayPopupMenu_통화중, TrayPopupMenu_회의중, TrayPopupMenu_외근중}
        MyInfo.LoginState = State
        For I As Integer = 0 To 5
            MiniItems(I).Checked = (I + 1 = State)
            TrayItems(I).Checked = (I + 1 = State)
        Next
        Dim Icons() As Icon = {Resource_Messenger.오프라인아이콘, Resource_Messenger.온라인아이콘, Resource_Messenger.자리비움아이콘, Resource_Messenger.다른작업중아이콘, Resource_Messenger.통화중아이콘, Resource_Messenger.회의중아이콘, Resource_Messenger.외근중아이콘, Resource_Messenger.원격제어중아이콘}
        TrayIcon.Icon = Icons(Math.Max(0, Math.Min(7, State)))
    End Sub

    ' AE: a user's state (id, state, address, port).
    Private Sub ResultUserStateChange(ByVal ResultCode As String, ByVal Data As String)
        If ResultCode <> "1" Then Exit Sub
        Dim Items() As String = Split(Data, Chr(2))
        If Items.Length < 4 Then Exit Sub
        Dim WasOffline As Boolean = (GetUserInfo(Items(0)).LoginState = ONOFF_OFFLINE)

        For Each Node As TreeNode In UserNodes(Items(0))
            Dim Info As UserInfoType = CType(Node.Tag, UserInfoType)
            Info.LoginState = Val(Items(1))
            Info.PrivateUserIP = Items(2)
            Info.PrivateUserPort = Val(Items(3))
            SetUserNode(Node, Info)
        Next
        ShowOnlineOnly()
        DisplayLoginCount()
        DisplayPrivateCount()

        If Items(0) = MyInfo.LoginID Then Exit Sub
        If WasOffline AndAlso Val(Items(1)) > 0 AndAlso EnvironmentInfo.UserLoginAlarm Then
            Dim Info As UserInfoType = GetUserInfo(Items(0))
            Dim Alarm As New Form_Popup
            Alarm.ExtraFlag = 1
            Alarm.ExtraData = Items(0)
            Alarm.DelayTime = EnvironmentInfo.AlarmWindowHideSecond * 1000
            Alarm.TitleLabel.Text = "로그인 알림"
            Alarm.PromptLabel.Text = "[" & Info.Position & "] " & Info.LoginName & " 님이 로그인 했습니다."
            Alarm.Show()
        End If
    End Sub

    ' AD: a user's nickname (id, nickname).
    Private Sub ResultUserNickNameChange(ByVal ResultCode As String, ByVal Data As String)
        If ResultCode <> "1" Then Exit Sub
        Dim Items() As String = Split(Data, Chr(2))
        If Items.Length < 2 Then Exit Sub
        For Each Node As TreeNode In UserNodes(Items(0))
            Dim Info As UserInfoType = CType(Node.Tag, UserInfoType)
            Info.NickName = Items(1)
            SetUserNode(Node, Info)
        Next
        If Items(0) = MyInfo.LoginID Then
            MyInfo.NickName = Items(1)
            MyNickNameLabel.Text = Items(1)
        End If
    End Sub

#End Region

#Region "사용자 목록"

    ' Every tree node of a user: the company tree's (hidden or not) and the private groups'.
    Private Function UserNodes(ByVal UserID As String) As List(Of TreeNode)
        Dim Nodes As New List(Of TreeNode)
        If CompanyTreeNodeList.ContainsKey("U" & UserID) Then Nodes.Add(CompanyTreeNodeList("U" & UserID))
        Nodes.AddRange(PrivateTreeNodeList.Where(Function(Node) CType(Node.Tag, UserInfoType).LoginID = "U" & UserID))
        Return Nodes
    End Function

    ' AG: "0" starts the list, "1" is one node (tree, kind, id, parent, name, position, part,
    ' phone, hp, nickname, state, address, port), "2" or "4" ends it.
    Private Sub ResultRefreshUserList(ByVal ResultCode As String, ByVal Data As String)
        Select Case ResultCode
            Case "0"
                ClearTrees()
                For Each Group As String In {"G00000", "G00001"}
                    Dim GroupInfo As New UserInfoType With {.LoginID = Group, .LoginName = If(Group = "G00000", "바로가기", "즐겨찾기")}
                    AddGroupNode(FavoriteTree.Nodes, GroupInfo)
                Next
            Case "1"
                Dim Items() As String = Split(Data, Chr(2))
                If Items.Length < 13 Then Exit Sub
                Dim Info As New UserInfoType
                Info.LoginID = Items(1) & Items(2)
                Info.LoginName = Items(4)
                Info.Position = Items(5)
                Info.Part = Items(6)
                Info.Phone = Items(7)
                Info.HP = Items(8)
                Info.NickName = Items(9)
                Info.LoginState = Val(Items(10))
                Info.PrivateUserIP = Items(11)
                Info.PrivateUserPort = Val(Items(12))

                Select Case Items(0)
                    Case "C"
                        Dim Parent As TreeNode = Nothing
                        Dim Nodes As TreeNodeCollection = If(CompanyTreeNodeList.TryGetValue("G" & Items(3), Parent), Parent.Nodes, CompanyTree.Nodes)
                        If CompanyTreeNodeList.ContainsKey(Info.LoginID) Then Exit Sub
                        If Items(1) = "G" Then
                            CompanyTreeNodeList.Add(Info.LoginID, AddGroupNode(Nodes, Info))
                        Else
                            Dim Node As TreeNode = Nodes.Insert(GetLastUserIndex(If(Parent, New TreeNode)), "")
                            SetUserNode(Node, Info)
                            CompanyTreeNodeList.Add(Info.LoginID, Node)
                        End If
                    Case "P"
                        If Items(1) = "G" Then
                            PrivateTreeNodeList.Add(AddGroupNode(PrivateTree.Nodes, Info))
                        Else
                            Dim Group As TreeNode = PrivateTreeNodeList.Find(Function(Item) CType(Item.Tag, UserInfoType).LoginID = "G" & Items(3))
                            If Group Is Nothing Then Exit Sub
                            Dim Node As TreeNode = Group.Nodes.Add("")
                            SetUserNode(Node, Info)
                            PrivateTreeNodeList.Add(Node)
                        End If
                    Case "F"
                        Dim Group As TreeNode = FavoriteTree.Nodes(If(Info.Position = "0", "G00000", "G00001"))
                        Dim Node As TreeNode = Group.Nodes.Add(Items(2))
                        Node.Tag = Info
                        Node.ImageIndex = 10
                        Node.SelectedImageIndex = 10
                        FavoriteTreeNodeList.Add(Node)
                End Select
            Case "2", "3", "4"
                ShowOnlineOnly()
                DisplayLoginCount()
                DisplayPrivateCount()
                If EnvironmentInfo.AutoOrgnExpandAll Then
                    CompanyTree.ExpandAll()
                ElseIf CompanyTree.Nodes.Count > 0 Then
                    CompanyTree.Nodes(0).Expand()
                End If
                PrivateTree.ExpandAll()
                FavoriteTree.ExpandAll()
                BuildFriendAddMenus()
        End Select
    End Sub

    ' The three trees and their node lists, emptied.
    Private Sub ClearTrees()
        CompanyTree.Nodes.Clear()
        PrivateTree.Nodes.Clear()
        FavoriteTree.Nodes.Clear()
        CompanyTreeNodeList.Clear()
        PrivateTreeNodeList.Clear()
        FavoriteTreeNodeList.Clear()
        HiddenUserNodes.Clear()
    End Sub

    Private Function AddGroupNode(ByVal Nodes As TreeNodeCollection, ByVal Info As UserInfoType) As TreeNode
        Dim Node As TreeNode = Nodes.Add(Info.LoginID, Info.LoginName, 1, 1)
        Node.Tag = Info
        Node.ForeColor = Color.FromArgb(0, 128, 200)
        Node.NodeFont = New Font("돋움", 9, FontStyle.Bold)
        Return Node
    End Function

    ' One add-friend item per private group, the group in its Tag, in the main and the tree menu.
    Private Sub BuildFriendAddMenus()
        Menu_친구추가.DropDownItems.Clear()
        PopupMenu_친구추가.DropDownItems.Clear()
        For Each Node As TreeNode In PrivateTreeNodeList
            Dim Info As UserInfoType = CType(Node.Tag, UserInfoType)
            If Mid(Info.LoginID, 1, 1) <> "G" Then Continue For
            Menu_친구추가.DropDownItems.Add(New ToolStripMenuItem(Info.LoginName, Nothing, AddressOf Menu_친구추가_Click) With {.Tag = Info})
            PopupMenu_친구추가.DropDownItems.Add(New ToolStripMenuItem(Info.LoginName, Nothing, AddressOf Menu_친구추가_Click) With {.Tag = Info})
        Next
    End Sub

    ' Each private group's caption: "name (online/total)", or the name alone when it is empty.
    Private Sub DisplayPrivateCount()
        For Each Group As TreeNode In PrivateTreeNodeList.Where(Function(Node) Node.Parent Is Nothing).ToList()
            Dim Info As UserInfoType = CType(Group.Tag, UserInfoType)
            Info.TotalCount = Group.Nodes.Count
            Info.LoginCount = Group.Nodes.Cast(Of TreeNode)().Count(Function(Node) CType(Node.Tag, UserInfoType).LoginState > ONOFF_OFFLINE)
            Group.Tag = Info
            Group.Text = If(Info.TotalCount > 0, Info.LoginName & " (" & Info.LoginCount & "/" & Info.TotalCount & ")", Info.LoginName)
        Next
    End Sub

    ' With "접속한 사원만 보기", signed-out users leave the company tree until they sign in.
    Private Sub ShowOnlineOnly()
        For Each Node As TreeNode In CompanyTreeNodeList.Values
            Dim Info As UserInfoType = CType(Node.Tag, UserInfoType)
            If Mid(Info.LoginID, 1, 1) <> "U" Then Continue For
            Dim Hide As Boolean = (TreeViewUserType = False AndAlso Info.LoginState = ONOFF_OFFLINE)
            If Hide AndAlso Not HiddenUserNodes.ContainsKey(Node) Then
                HiddenUserNodes.Add(Node, Node.Parent)
                Node.Remove()
            ElseIf Not Hide AndAlso HiddenUserNodes.ContainsKey(Node) Then
                Dim Parent As TreeNode = HiddenUserNodes(Node)
                HiddenUserNodes.Remove(Node)
                If Parent Is Nothing Then
                    CompanyTree.Nodes.Add(Node)
                Else
                    Parent.Nodes.Insert(GetLastUserIndex(Parent), Node)
                End If
            End If
        Next
    End Sub

#End Region

#Region "친구 그룹"

    Private Function PrivateGroupNode(ByVal GroupID As String) As TreeNode
        Return PrivateTreeNodeList.Find(Function(Node) Node.Parent Is Nothing AndAlso CType(Node.Tag, UserInfoType).LoginID = "G" & GroupID)
    End Function

    ' AI: a new group (id, name).
    Private Sub ResultPrivateGroupCreate(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        If ResultCode <> "1" OrElse Items.Length < 2 Then
            ShowMessageBox("텍스톡 메신저", "그룹 생성을 실패 했습니다.", True)
            Exit Sub
        End If
        PrivateTreeNodeList.Add(AddGroupNode(PrivateTree.Nodes, New UserInfoType With {.LoginID = "G" & Items(0), .LoginName = Items(1)}))
        BuildFriendAddMenus()
    End Sub

    ' AJ: a group renamed (id, old name, new name); on failure the old name comes back.
    Private Sub ResultPrivateGroupRename(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        Dim Group As TreeNode = PrivateGroupNode(Items(0))
        If Group Is Nothing OrElse Items.Length < 3 Then Exit Sub
        If ResultCode = "1" Then
            Dim Info As UserInfoType = CType(Group.Tag, UserInfoType)
            Info.LoginName = Items(2)
            Group.Tag = Info
        End If
        DisplayPrivateCount()
        BuildFriendAddMenus()
    End Sub

    ' AK: a group deleted with its friends (id).
    Private Sub ResultPrivateGroupDelete(ByVal ResultCode As String, ByVal Data As String)
        Dim Group As TreeNode = PrivateGroupNode(Data)
        If ResultCode <> "1" OrElse Group Is Nothing Then Exit Sub
        For Each Member As TreeNode In Group.Nodes
            PrivateTreeNodeList.Remove(Member)
        Next
        PrivateTreeNodeList.Remove(Group)
        Group.Remove()
        BuildFriendAddMenus()
    End Sub

    ' AN: a friend added (group id, user id); 2 when already in that group.
    Private Sub ResultPrivateFriendAdd(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        Select Case ResultCode
            Case "1"
                Dim Group As TreeNode = PrivateGroupNode(Items(0))
                If Group Is Nothing OrElse Items.Length < 2 Then Exit Sub
                Dim Node As TreeNode = Group.Nodes.Add("")
                PrivateTreeNodeList.Add(Node)
                SetUserNode(Node, GetUserInfo(Items(1)))
                Group.Expand()
                DisplayPrivateCount()
            Case "2"
                ShowMessageBox("텍스톡 메신저", "이미 그룹에 있는 친구입니다.", True)
            Case Else
                ShowMessageBox("텍스톡 메신저", "친구 추가를 실패 했습니다.", True)
        End Select
    End Sub

    ' AO: a friend removed (group id, user id).
    Private Sub ResultPrivateFriendDelete(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        Dim Group As TreeNode = PrivateGroupNode(Items(0))
        If ResultCode <> "1" OrElse Group Is Nothing OrElse Items.Length < 2 Then Exit Sub
        For Each Node As TreeNode In Group.Nodes.Cast(Of TreeNode)().ToList()
            If CType(Node.Tag, UserInfoType).LoginID = "U" & Items(1) Then
                PrivateTreeNodeList.Remove(Node)
                Node.Remove()
            End If
        Next
        DisplayPrivateCount()
    End Sub

    ' AP: a friend moved; the tree moved already, so only a refusal needs the list again.
    Private Sub ResultPrivateFriendReplace(ByVal ResultCode As String, ByVal Data As String)
        If ResultCode <> "1" Then SendData("AG")
    End Sub

#End Region

#Region "쪽지"

    ' A memo to what the tree has selected: its users, or every member of a group, signed in or not.
    Private Sub ProcessMemoSend(ByVal FromMenu As Boolean)
        Dim Users As List(Of String) = SelectedUsers(False)
        If Users.Count > 0 Then ShowMemoSend(String.Join(Chr(3), Users) & Chr(3))
    End Sub

    ' The memo box's list again: the sent box first, as its first reply empties the list.
    Private Sub RefreshMemoBox()
        If Not My.Forms.Form_MemoBox.Visible Then Exit Sub
        SendData("BB")
        SendData("BA")
    End Sub

    ' AS: a memo (id, sender, time, body, font, files, read); the unread count is asked for again,
    ' and the memo is announced by a toast or shown in the memo box, as the settings say.
    Private Sub ResultReceiveMemo(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        If ResultCode <> "1" OrElse Items.Length < 7 Then Exit Sub
        SendData("AA" & MyInfo.LoginID)
        If EnvironmentInfo.MemoReceiveType = 0 Then
            Dim Sender As UserInfoType = GetUserInfo(Items(1))
            Dim Alarm As New Form_Popup
            Alarm.DestinationForm = My.Forms.Form_MemoBox
            Alarm.DelayTime = EnvironmentInfo.MemoReceiveHideSecond * 1000
            Alarm.TitleLabel.Text = "쪽지"
            Alarm.PromptLabel.Text = "[" & Sender.Position & "] " & Sender.LoginName & " 님의 쪽지가 도착했습니다."
            Alarm.Show()
            RefreshMemoBox()
        ElseIf My.Forms.Form_MemoBox.Visible Then
            RefreshMemoBox()
        Else
            My.Forms.Form_MemoBox.MemoIndex = 0
            My.Forms.Form_MemoBox.Show()
        End If
    End Sub

    ' AZ: a memo I sent was read; BA: my received memos, listed like the sent ones.
    Private Sub ResultSendMemoCheck(ByVal ResultCode As String, ByVal Data As String)
        RefreshMemoBox()
    End Sub

    ' AX, BC: memos left a box.
    Private Sub ResultMemoDelete(ByVal ResultCode As String, ByVal Data As String)
        If ResultCode = "1" Then RefreshMemoBox()
    End Sub

    Private Sub ResultGetMemoBox(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        With My.Forms.Form_MemoBox
            Select Case ResultCode
                Case "0"
                    .ReceiveMemoList.Clear()
                Case "1"
                    If Items.Length < 7 Then Exit Sub
                    Dim Memo As New MemoInfoType
                    Memo.GuID = Items(0)
                    Memo.SenderID = Items(1)
                    Memo.ReceiveTime = Mid$(Items(2), 1, 4) & "년" & Mid$(Items(2), 5, 2) & "월" & Mid$(Items(2), 7, 2) & "일 " & Mid$(Items(2), 9, 2) & "시" & Mid$(Items(2), 11, 2) & "분" & Mid$(Items(2), 13, 2) & "초"
                    Memo.ReadCheck = Val(Items(6))
                    Memo.MemoData = Items(3)
                    Memo.FileName = If(Items(5) = Chr(3), "", Items(5))
                    .TempRichTextBox.Rtf = Items(3)
                    Memo.RealData = .TempRichTextBox.Text
                    Dim Sender As UserInfoType = GetUserInfo(Items(1))
                    Dim Item As New ListViewItem({If(Memo.ReadCheck = 0, "확인안함", "확인"), "[" & Sender.Position & "] " & Sender.LoginName, Trim(.TempRichTextBox.Lines.FirstOrDefault()), Memo.ReceiveTime, If(Memo.FileName = "", "", "b")})
                    Item.Tag = Memo
                    .ReceiveMemoList.Add(Item)
                    If .MemoIndex = 0 AndAlso .ComboBox.SelectedIndex <> 2 Then .ListView.Items.Add(Item)
                Case Else
                    .LabelInfo.Text = "받은 쪽지함에 " & .ReceiveMemoList.Count & "개의 쪽지가 있습니다."
                    .ListView.ListViewItemSorter = New ListViewItemComparer(3, 0, SortOrder.Descending)
            End Select
        End With
    End Sub

#End Region

#Region "대화"

    ' Opens a chat with what the tree has selected: 1:1 with one user, a group chat with the
    ' online members of a group or of several users; SendFile then offers a file in it.
    Private Sub ShowDialogWindow(ByVal FromMenu As Boolean, ByVal SendFile As Boolean)
        Dim Tree As ExtensionTreeview = If(CompanyTree.Visible, CompanyTree, PrivateTree)
        Dim Users As List(Of String) = SelectedUsers(True)
        If Users.Count = 0 Then Exit Sub

        Dim Opened As Form_Dialog
        If Tree.SelectedNodes.Count = 1 AndAlso Mid(CType(Tree.SelectedNode.Tag, UserInfoType).LoginID, 1, 1) = "U" Then
            Form_PreDialog.PeerDialog(GetUserInfo(Users(0)))
            Opened = UserDialogList.Values.FirstOrDefault(Function(Dialog) Dialog.DestinationID = Users(0))
        Else
            Dim Open() As Form_Dialog = UserDialogList.Values.ToArray()
            Form_PreDialog.GroupDialog(Users.ToArray())
            ' The window just made: after removals the list does not keep it last.
            Opened = UserDialogList.Values.Except(Open).FirstOrDefault()
        End If
        If SendFile AndAlso Opened IsNot Nothing Then Opened.MainMenu_파일보내기.PerformClick()
    End Sub

    ' The users the shown tree has selected, a group standing for its members at every depth,
    ' without me; OnlineOnly leaves out those signed out.
    Private Function SelectedUsers(ByVal OnlineOnly As Boolean) As List(Of String)
        Dim Tree As ExtensionTreeview = If(CompanyTree.Visible, CompanyTree, PrivateTree)
        Dim Users As New List(Of String)
        If Tree.SelectedNode IsNot Nothing Then
            For Each Node As TreeNode In Tree.SelectedNodes
                CollectUsers(Node, Users, OnlineOnly)
            Next
        End If
        Return Users
    End Function

    Private Sub CollectUsers(ByVal Node As TreeNode, ByVal Users As List(Of String), ByVal OnlineOnly As Boolean)
        Dim Info As UserInfoType = CType(Node.Tag, UserInfoType)
        If Mid(Info.LoginID, 1, 1) = "G" Then
            For Each Member As TreeNode In Node.Nodes
                CollectUsers(Member, Users, OnlineOnly)
            Next
        ElseIf (Info.LoginState <> ONOFF_OFFLINE OrElse Not OnlineOnly) AndAlso Mid(Info.LoginID, 2) <> MyInfo.LoginID AndAlso Not Users.Contains(Mid(Info.LoginID, 2)) Then
            Users.Add(Mid(Info.LoginID, 2))
        End If
    End Sub

    ' AQ chat, AV notice, BD file offer, RA remote-control and SA video requests: dialog id,
    ' sender, participants, font (name, size, style, colour) and text. The line goes to that
    ' dialog's window, opened minimized when there is none; a window not in front alerts.
    Private Sub ResultReceiveMessage(ByVal ResultCode As String, ByVal Data As String, ByVal Type As MessageDataType)
        Dim Items() As String = Split(Data, Chr(2))
        If ResultCode <> "1" OrElse Items.Length < 5 Then Exit Sub
        Dim Sender As UserInfoType = GetUserInfo(Items(1))
        Dim Dialog As Form_Dialog = Nothing

        Dim Created As Boolean = Not UserDialogList.TryGetValue(Items(0), Dialog)
        If Created Then
            Dialog = New Form_Dialog
            Dialog.DialogGuid = Items(0)
            UserDialogList.Add(Items(0), Dialog)
        End If
        ' The participants named; those the partner has invited join a window already open.
        Dim Known As Integer = Dialog.List_Dialog.Count
        For Each ID As String In Split(Items(2), Chr(3))
            If ID = "" OrElse Dialog.List_Dialog.ContainsKey(ID) Then Continue For
            Dialog.List_Dialog.Add(ID, Nothing)
            Dialog.List_User.Add(ID, Nothing)
            If ID = MyInfo.LoginID Then Continue For
            If Not Socket.UserSocketList.ContainsKey(ID) Then Socket.UserSocketList.Add(ID, New Class_User)
            If Not Socket.UserSocketList(ID).IsConnect Then Socket.UserSocketList(ID).Connect(Socket, ID)
        Next
        If Dialog.List_Dialog.Count <> Known Then
            Dialog.Label4.Text = Dialog.List_Dialog.Count & "명"
            If Dialog.List_Dialog.Count > 2 Then
                Dialog.DialogType = 1
                Dialog.DestinationID = ""
                Dialog.Text = "다중 대화방"
                Dialog.Panel5.Visible = True
                Dialog.Panel_Main.Visible = False
                Dialog.MainMenu_원격제어요청.Enabled = False
                Dialog.MainMenu_화상채팅요청.Enabled = False
            Else
                Dialog.DestinationID = Items(1)
                Dialog.Text = "[" & Sender.Position & "] " & Sender.LoginName & " 님과의 대화"
                Dialog.Label_01.Text = Sender.NickName
                Dialog.Label_02.Text = "[" & Sender.Position & "] " & Sender.LoginName
            End If
            Dialog.Label_Title.Text = Dialog.Text
        End If
        If Created Then
            Dialog.WindowState = FormWindowState.Minimized
            Dialog.Show()
        End If

        Dim DisplayFont As New Font("돋움", 9)
        Dim DisplayColor As Integer = Color.Black.ToArgb()
        Dim FontItems() As String = Split(Items(3), Chr(3))
        If FontItems.Length >= 4 Then
            Try
                DisplayFont = New Font(FontItems(0), CSng(FontItems(1)), CType(CInt(FontItems(2)), FontStyle))
                DisplayColor = CInt(FontItems(3))
            Catch
            End Try
        End If
        Dialog.OutternalDisplayMessage(Items(1), Items(4), DisplayFont, DisplayColor, Type)

        If Form.ActiveForm IsNot Dialog AndAlso EnvironmentInfo.DialogAlarm Then
            Dim Prompts() As String = {Items(4), Items(4), "파일을 보내려고 합니다.", "원격제어를 요청 합니다.", "화상채팅을 요청 합니다."}
            Dim Alarm As New Form_Popup
            Alarm.DestinationForm = Dialog
            Alarm.DelayTime = EnvironmentInfo.AlarmWindowHideSecond * 1000
            Alarm.TitleLabel.Text = "[" & Sender.Position & "] " & Sender.LoginName
            Alarm.PromptLabel.Text = Prompts(Type)
            Alarm.Show()
            Dialog.Timer.Start()
        End If
    End Sub

#End Region

#Region "프로필 / 알림"

    ' AT: a user's profile (id, name, position, part, phone, hp, nickname, state, picture).
    Private Sub ResultUserProfile(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        If ResultCode <> "1" OrElse Items.Length < 7 Then
            ShowMessageBox("텍스톡 메신저", "사용자 정보를 찾을 수 없습니다.", True)
            Exit Sub
        End If
        ShowMessageBox("프로필 - " & Items(0), "[" & Items(2) & "] " & Items(1) & If(Items(6) <> "", " (" & Items(6) & ")", "") & "\n" & Items(3) & "  전화 " & Items(4) & "  휴대폰 " & Items(5), False)
    End Sub

    ' EA: the partner's picture for the 1:1 chat windows with that user.
    Private Sub ResultUserImage(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        If ResultCode <> "1" OrElse Items.Length < 2 Then Exit Sub
        Try
            Dim Picture As Image = Image.FromStream(New IO.MemoryStream(Convert.FromBase64String(Items(1))))
            For Each Dialog As Form_Dialog In UserDialogList.Values
                If Dialog.DestinationID = Items(0) Then Dialog.MyImage.Image = Picture
            Next
        Catch
        End Try
    End Sub

    ' CB: my picture was stored.
    Private Sub ResultProfileImage(ByVal ResultCode As String)
        ShowMessageBox("텍스톡 메신저", If(ResultCode = "1", "내 사진을 변경 했습니다.", "내 사진을 변경하지 못했습니다."), True)
    End Sub

    ' The new password of the change the server has not yet answered (Form_Setting).
    Friend ChangedPassword As String

    ' CC: the password change; once made, the session and auto-login use the new password.
    Private Sub ResultPasswordChange(ByVal ResultCode As String)
        If ResultCode = "1" Then
            MyInfo.LoginPassword = ChangedPassword
            If EnvironmentInfo.AutoLogin Then KeepAutoLogin()
            ShowMessageBox("텍스톡 메신저", "비밀번호를 변경 했습니다.", True)
        Else
            ShowMessageBox("텍스톡 메신저", "비밀번호를 변경하지 못했습니다.\n현재 비밀번호를 확인해 주세요.", True)
        End If
    End Sub

    ' EB: a notice (type, title, content, link, time shown in ms).
    Private Sub ResultNotice(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        If ResultCode <> "1" OrElse Items.Length < 5 Then Exit Sub
        Dim Notice As New Form_Notice
        Notice.Type = Items(0)
        Notice.Label_Title.Text = Items(1)
        Notice.PromptLabel.Text = Items(1)
        If Items(0) = "2" Then
            Notice.Picture_Ad1.ImageLocation = Items(2)
        ElseIf Items(2).StartsWith("{\rtf") Then
            Notice.RichTextBox1.Rtf = Items(2)
        Else
            Notice.RichTextBox1.Text = Items(2)
        End If
        Notice.ExtraData = Items(3)
        Notice.DelayTime = Val(Items(4))
        Notice.Show()
    End Sub

    ' EC: an ad (slot 1 to 3, picture address, link).
    Private Sub ResultAd(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        If ResultCode <> "1" OrElse Items.Length < 3 Then Exit Sub
        Dim Slots() As PictureBox = {Picture_Ad1, Picture_Ad2, Picture_Ad3}
        Dim Slot As Integer = Val(Items(0))
        If Slot < 1 OrElse Slot > 3 Then Exit Sub
        Slots(Slot - 1).Tag = Items(2)
        Try
            Slots(Slot - 1).LoadAsync(Items(1))
        Catch
        End Try
    End Sub

#End Region

End Class

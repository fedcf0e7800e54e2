''' <summary>
''' Shows the organisation tree as a checkbox list so the user can pick recipients, and returns the
''' picks through the shared MemoSendUserList string. PreUserList comes in as IDs without their
''' one-letter prefix, separated by Chr(3); matching users start checked. LoadTreeView builds the
''' full tree, and LoadTreeView2 builds one group's subtree. Both copy source nodes into CompanyTree
''' and record each copy in TreeNodeList, which the group counts, search and OK handlers then walk.
''' On OK, the checked users are written to MemoSendUserList and UserListCloseFlag is set True. Any
''' close that leaves the flag False restores PreUserList instead.
''' </summary>
Public Class Form_UserList

    ''' <summary>
    ''' Maps each LoginID to the node built for it in this form's tree. The build loops look up
    ''' parents here, so a parent must be added before its children. The dictionary is rebuilt from
    ''' scratch on every load.
    ''' </summary>
    Dim TreeNodeList As New Dictionary(Of String, TreeNode)
    ''' <summary>
    ''' Chr(3)-separated IDs without their "U" prefix, such as "1001" &amp; Chr(3) &amp; "1002"
    ''' &amp; Chr(3). It decides which users start checked, and the closing handler restores it when
    ''' the dialog is not confirmed.
    ''' </summary>
    Public PreUserList As String
    ''' <summary>
    ''' When True, OK returns checked users whatever their state; when False, only users whose
    ''' LoginState is above ONOFF_OFFLINE are returned.
    ''' </summary>
    Public IsOffLineFind As Boolean

    Private Sub Form_UserList_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        SearchText.Focus()
    End Sub

    Private Sub UserList_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        SearchText.Focus()
    End Sub

    Private Sub UserList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A False flag means Escape or Cancel set it, or it still holds its earlier value, so the
        ' caller's original list is put back rather than a partial one.
        If UserListCloseFlag = False Then
            MemoSendUserList = PreUserList
        End If

        ReduceMemory()
        MyBase.Dispose()
    End Sub

    Private Sub UserList_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            UserListCloseFlag = False
            Me.Close()
        End If
    End Sub

    Private Sub UserList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Label_Title is made a child of the title picture so it is drawn over the title image,
        ' and the icon's shape is taken from its image through GetRegion.
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        Label_Title.Parent = PictureBox_Title
        PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)

        CompanyTree.ImageList = Form_Main.ImageList

        SearchText.Text = ""

        LoadTreeView()

        ' Cleared here because Ok_Button_Click appends to MemoSendUserList instead of assigning
        ' it.
        MemoSendUserList = ""

        SearchText.Focus()
    End Sub

    Private Sub LoadTreeView()
        Dim Companynode As TreeNode
        Dim UserInfoNode, CompanyTreeNode, TempNode As TreeNode
        Dim InfoList As UserInfoType
        Dim TempStr As String = ""
        Dim UserList() As String

        ' A trailing Chr(3) gives a last empty element. It matches nothing, because a user ID is
        ' checked against the text after its prefix letter.
        UserList = Split(PreUserList, Chr(3))

        '// TreeNodeList 클리어
        TreeNodeList.Clear()

        CompanyTree.BeginUpdate()

        '// 트리목록 모두 삭제
        CompanyTree.Nodes.Clear()

        ' Walks the shared source nodes in the dictionary's enumeration order. A parent must come
        ' before its children, or the TreeNodeList lookups below throw KeyNotFoundException.
        For Each CompanyTreeNode In CompanyTreeNodeList.Values
            InfoList = CType(CompanyTreeNode.Tag, UserInfoType)

            '// 접속 사원만 리스트에 추가 / 그룹은 항상
            If TreeViewUserType = True Or (TreeViewUserType = False And Mid(InfoList.LoginID, 1, 1) = "G") Or (TreeViewUserType = False And Mid(InfoList.LoginID, 1, 1) = "U" And InfoList.LoginState <> "0") Then
                '// 최상위 그룹인경우
                If CompanyTreeNode.Parent Is Nothing Then
                    InfoList = CType(CompanyTreeNode.Tag, UserInfoType)

                    '// 최상위 그룹이 아닌경우
                    If InfoList.CompanyGroupNode IsNot Nothing Then
                        Companynode = InfoList.CompanyGroupNode
                        InfoList = CType(Companynode.Tag, UserInfoType)
                        Companynode = TreeNodeList(InfoList.LoginID)
                        InfoList = CType(CompanyTreeNode.Tag, UserInfoType)

                        UserInfoNode = Companynode.Nodes.Add(CompanyTreeNode.Text)
                    Else
                        UserInfoNode = CompanyTree.Nodes.Add(CompanyTreeNode.Text)
                    End If

                    With UserInfoNode
                        .Tag = InfoList
                        .ImageIndex = CompanyTreeNode.ImageIndex
                        .SelectedImageIndex = CompanyTreeNode.SelectedImageIndex

                        If Mid(InfoList.LoginID, 1, 1) = "U" Then
                            ' The ID is compared without its first letter. For example, "U1001" is
                            ' checked when PreUserList contains "1001".
                            If Array.IndexOf(UserList, Mid(InfoList.LoginID, 2)) > -1 Then
                                .Checked = True
                            End If

                            .ForeColor = Color.Black
                            .NodeFont = New Font("돋움", 9)

                            ' A LoginState outside 0–7 matches no case, so TempStr keeps the label
                            ' set for the previous user.
                            Select Case InfoList.LoginState
                                Case 0
                                    TempStr = ""
                                Case 1
                                    TempStr = "[온라인]"
                                Case 2
                                    TempStr = "[자리비움]"
                                Case 3
                                    TempStr = "[다른 작업 중]"
                                Case 4
                                    TempStr = "[통화 중]"
                                Case 5
                                    TempStr = "[회의 중]"
                                Case 6
                                    TempStr = "[외근 중]"
                                Case 7
                                    TempStr = "[원격제어 중]"
                            End Select

                            '// 사원 정보 보기 설정
                            Select Case EnvironmentInfo.UserViewType
                                ' For Position "과장", name "홍길동", nickname "길동" with nickname
                                ' display on, and state 1, the result is "[과장] 홍길동 (길동) [온라인]".
                                ' Case 1 puts the ID without its prefix in the brackets, and case
                                ' 2 drops the bracket.
                                Case 0
                                    .Text = "[" & InfoList.Position & "] " & InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                Case 1
                                    .Text = "[" & Mid(InfoList.LoginID, 2) & "] " & InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                Case 2
                                    .Text = InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                            End Select
                        Else
                            .ForeColor = Color.FromArgb(0, 128, 200)
                            .NodeFont = New Font("돋움", 9, FontStyle.Bold)
                            ' Group text is only the name here; DisplayLoginCount adds the
                            ' online/total counts once the whole tree exists.
                            .Text = InfoList.LoginName
                        End If
                    End With
                    ' Add throws on a duplicate LoginID, so each ID may appear only once in the
                    ' source list.
                    TreeNodeList.Add(InfoList.LoginID, UserInfoNode)
                Else
                    TempNode = CompanyTreeNode.Parent
                    InfoList = CType(TempNode.Tag, UserInfoType)
                    ' The indexer throws if the parent's copy was not added earlier, for example
                    ' when the parent failed the filter above.
                    TempNode = TreeNodeList(InfoList.LoginID)
                    InfoList = CType(CompanyTreeNode.Tag, UserInfoType)

                    '// 그룹일 경우 그룹이라는 글씨가 있는 사원번호에 추가해준다.
                    If Mid(InfoList.LoginID, 1, 1) = "G" Then
                        ' Add with two arguments always appends and uses the first argument as the
                        ' node's key, so a group lands after its parent's existing children. Users
                        ' below are inserted at the index GetLastUserIndex returns.
                        UserInfoNode = TempNode.Nodes.Add(GetLastUserIndex(TempNode), CompanyTreeNode.Text)
                    Else
                        UserInfoNode = TempNode.Nodes.Insert(GetLastUserIndex(TempNode), CompanyTreeNode.Text)
                    End If
                    With UserInfoNode
                        .Tag = InfoList
                        .ImageIndex = CompanyTreeNode.ImageIndex
                        .SelectedImageIndex = CompanyTreeNode.SelectedImageIndex

                        If Mid(InfoList.LoginID, 1, 1) = "U" Then
                            If Array.IndexOf(UserList, Mid(InfoList.LoginID, 2)) > -1 Then
                                .Checked = True
                            End If

                            .ForeColor = Color.Black
                            .NodeFont = New Font("돋움", 9)

                            Select Case InfoList.LoginState
                                Case 0
                                    TempStr = ""
                                Case 1
                                    TempStr = "[온라인]"
                                Case 2
                                    TempStr = "[자리비움]"
                                Case 3
                                    TempStr = "[다른 작업 중]"
                                Case 4
                                    TempStr = "[통화 중]"
                                Case 5
                                    TempStr = "[회의 중]"
                                Case 6
                                    TempStr = "[외근 중]"
                                Case 7
                                    TempStr = "[원격제어 중]"
                            End Select

                            '// 사원 정보 보기 설정
                            Select Case EnvironmentInfo.UserViewType
                                Case 0
                                    .Text = "[" & InfoList.Position & "] " & InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                Case 1
                                    .Text = "[" & Mid(InfoList.LoginID, 2) & "] " & InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                Case 2
                                    .Text = InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                            End Select
                        Else
                            .ForeColor = Color.FromArgb(0, 128, 200)
                            .NodeFont = New Font("돋움", 9, FontStyle.Bold)
                            .Text = InfoList.LoginName
                        End If
                    End With

                    TreeNodeList.Add(InfoList.LoginID, UserInfoNode)
                End If
            End If
        Next

        ' Runs after the loop because each group's counts cover its nested subgroups, which must
        ' be built first.
        DisplayLoginCount()

        ' The rest of the tree stays collapsed unless full expansion is configured; only the first
        ' root is expanded.
        If EnvironmentInfo.AutoOrgnExpandAll = True Then
            CompanyTree.ExpandAll()
        ElseIf CompanyTree.Nodes.Count > 0 Then
            CompanyTree.Nodes(0).Expand()
        End If

        If CompanyTree.Nodes.Count > 0 Then
            CompanyTree.SelectedNode = CompanyTree.Nodes(0)
        End If

        CompanyTree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Same node building as LoadTreeView, but from PrivateTreeNodeList and kept to the root whose
    ''' LoginID equals GroupID plus its descendants. CompanyGroupNode is not consulted here.
    ''' </summary>
    Private Sub LoadTreeView2(ByVal GroupID As String)
        Dim UserInfoNode, CompanyTreeNode, TempNode As TreeNode
        Dim InfoList As UserInfoType
        Dim TempStr As String = ""

        Dim UserList() As String

        UserList = Split(PreUserList, Chr(3))

        '// TreeNodeList 클리어
        TreeNodeList.Clear()

        CompanyTree.BeginUpdate()

        '// 트리목록 모두 삭제
        CompanyTree.Nodes.Clear()

        For Each CompanyTreeNode In PrivateTreeNodeList
            InfoList = CType(CompanyTreeNode.Tag, UserInfoType)

            '// 접속 사원만 리스트에 추가 / 그룹은 항상
            If TreeViewUserType = True Or (TreeViewUserType = False And Mid(InfoList.LoginID, 1, 1) = "G") Or (TreeViewUserType = False And Mid(InfoList.LoginID, 1, 1) = "U" And InfoList.LoginState <> "0") Then

                '// 최상위 그룹인경우
                If CompanyTreeNode.Parent Is Nothing Then
                    InfoList = CType(CompanyTreeNode.Tag, UserInfoType)

                    ' Other roots are skipped, so their children find no parent in TreeNodeList
                    ' and are skipped too.
                    If InfoList.LoginID = GroupID Then
                        UserInfoNode = CompanyTree.Nodes.Add(CompanyTreeNode.Text)

                        With UserInfoNode
                            .Tag = InfoList
                            .ImageIndex = CompanyTreeNode.ImageIndex
                            .SelectedImageIndex = CompanyTreeNode.SelectedImageIndex

                            If Mid(InfoList.LoginID, 1, 1) = "U" Then
                                If Array.IndexOf(UserList, Mid(InfoList.LoginID, 2)) > -1 Then
                                    .Checked = True
                                End If

                                .ForeColor = Color.Black
                                .NodeFont = New Font("돋움", 9)

                                Select Case InfoList.LoginState
                                    Case 0
                                        TempStr = ""
                                    Case 1
                                        TempStr = "[온라인]"
                                    Case 2
                                        TempStr = "[자리비움]"
                                    Case 3
                                        TempStr = "[다른 작업 중]"
                                    Case 4
                                        TempStr = "[통화 중]"
                                    Case 5
                                        TempStr = "[회의 중]"
                                    Case 6
                                        TempStr = "[외근 중]"
                                    Case 7
                                        TempStr = "[원격제어 중]"
                                End Select

                                '// 사원 정보 보기 설정
                                Select Case EnvironmentInfo.UserViewType
                                    Case 0
                                        .Text = "[" & InfoList.Position & "] " & InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                    Case 1
                                        .Text = "[" & Mid(InfoList.LoginID, 2) & "] " & InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                    Case 2
                                        .Text = InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                End Select
                            Else
                                .ForeColor = Color.FromArgb(0, 128, 200)
                                .NodeFont = New Font("돋움", 9, FontStyle.Bold)
                                .Text = InfoList.LoginName
                            End If
                        End With
                        TreeNodeList.Add(InfoList.LoginID, UserInfoNode)
                    End If
                Else
                    TempNode = CompanyTreeNode.Parent
                    InfoList = CType(TempNode.Tag, UserInfoType)

                    ' ContainsKey is what limits the result to the chosen group's subtree. Any
                    ' node whose parent copy was never made is dropped instead of throwing.
                    If TreeNodeList.ContainsKey(InfoList.LoginID) Then
                        TempNode = TreeNodeList.Item(InfoList.LoginID)
                        InfoList = CType(CompanyTreeNode.Tag, UserInfoType)

                        '// 그룹일 경우 그룹이라는 글씨가 있는 사원번호에 추가해준다.
                        If Mid(InfoList.LoginID, 1, 1) = "G" Then
                            UserInfoNode = TempNode.Nodes.Add(GetLastUserIndex(TempNode), CompanyTreeNode.Text)
                        Else
                            UserInfoNode = TempNode.Nodes.Insert(GetLastUserIndex(TempNode), CompanyTreeNode.Text)
                        End If
                        With UserInfoNode
                            .Tag = InfoList
                            .ImageIndex = CompanyTreeNode.ImageIndex
                            .SelectedImageIndex = CompanyTreeNode.SelectedImageIndex

                            If Mid(InfoList.LoginID, 1, 1) = "U" Then
                                If Array.IndexOf(UserList, Mid(InfoList.LoginID, 2)) > -1 Then
                                    .Checked = True
                                End If

                                .ForeColor = Color.Black
                                .NodeFont = New Font("돋움", 9)

                                Select Case InfoList.LoginState
                                    Case 0
                                        TempStr = ""
                                    Case 1
                                        TempStr = "[온라인]"
                                    Case 2
                                        TempStr = "[자리비움]"
                                    Case 3
                                        TempStr = "[다른 작업 중]"
                                    Case 4
                                        TempStr = "[통화 중]"
                                    Case 5
                                        TempStr = "[회의 중]"
                                    Case 6
                                        TempStr = "[외근 중]"
                                    Case 7
                                        TempStr = "[원격제어 중]"
                                End Select

                                '// 사원 정보 보기 설정
                                Select Case EnvironmentInfo.UserViewType
                                    Case 0
                                        .Text = "[" & InfoList.Position & "] " & InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                    Case 1
                                        .Text = "[" & Mid(InfoList.LoginID, 2) & "] " & InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                    Case 2
                                        .Text = InfoList.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(InfoList.NickName = "", "", "(" & InfoList.NickName & ") "), "") & TempStr
                                End Select
                            Else
                                .ForeColor = Color.FromArgb(0, 128, 200)
                                .NodeFont = New Font("돋움", 9, FontStyle.Bold)
                                .Text = InfoList.LoginName
                            End If
                        End With

                        TreeNodeList.Add(InfoList.LoginID, UserInfoNode)
                    End If
                End If
            End If
        Next

        DisplayLoginCount()

        If EnvironmentInfo.AutoOrgnExpandAll = True Then
            CompanyTree.ExpandAll()
        Else
            If CompanyTree.Nodes.Count > 0 Then
                CompanyTree.Nodes(0).Expand()
            End If
        End If

        If CompanyTree.Nodes.Count > 0 Then
            CompanyTree.SelectedNode = CompanyTree.Nodes(0)
        End If
        CompanyTree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Rewrites every group node's text as "Name (online/total)". For example, a group with three
    ''' users in all its subgroups, two of them above ONOFF_OFFLINE, shows "Team (2/3)". A group
    ''' with no users keeps just its name.
    ''' </summary>
    Private Sub DisplayLoginCount()
        Dim ResultNode As TreeNode
        Dim InfoList As UserInfoType

        For Each ResultNode In TreeNodeList.Values
            InfoList = CType(ResultNode.Tag, UserInfoType)

            If Mid(InfoList.LoginID, 1, 1) = "G" Then
                ' Both counters are form fields that LoginCounting increments while it recurses,
                ' so they must be reset for each group.
                LoginCounter = 0
                UserCounter = 0

                LoginCounting(ResultNode)

                If UserCounter > 0 Then
                    ResultNode.Text = InfoList.LoginName & " (" & LoginCounter & "/" & UserCounter & ")"
                Else
                    ResultNode.Text = InfoList.LoginName
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shared accumulators between DisplayLoginCount and the recursive LoginCounting; they are only
    ''' meaningful during one group's count.
    ''' </summary>
    Private LoginCounter, UserCounter As Integer

    ''' <summary>
    ''' Recurses into child groups, so each user is counted once for every ancestor group that
    ''' DisplayLoginCount processes.
    ''' </summary>
    Private Sub LoginCounting(ByVal TempNode As TreeNode)
        Dim ResultNode As TreeNode
        Dim InfoList As UserInfoType

        With TempNode
            For Each ResultNode In .Nodes
                InfoList = CType(ResultNode.Tag, UserInfoType)

                If Mid(InfoList.LoginID, 1, 1) = "G" Then
                    LoginCounting(ResultNode)
                Else
                    ' Only states above ONOFF_OFFLINE count as logged in; every non-group child
                    ' counts toward the total.
                    If InfoList.LoginState > ONOFF_OFFLINE Then
                        LoginCounter += 1
                    End If
                    UserCounter += 1
                End If
            Next
        End With
    End Sub

    Private Sub CompanyTree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterCheck
        Dim ResultNode As TreeNode

        '// 체크된 그룹의 하위 사원을 체크해준다
        For Each ResultNode In e.Node.Nodes
            ResultNode.Checked = e.Node.Checked
        Next

        ' Expanding makes the newly checked or unchecked descendants visible.
        e.Node.ExpandAll()
    End Sub

    Private Sub CompanyTree_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterCollapse
        ' Image 1 is the collapsed picture and image 0 the expanded one, taken from
        ' Form_Main.ImageList assigned at load.
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub CompanyTree_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterExpand
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    ''' <summary>
    ''' Each search moves to the next node whose text contains the search string, counted in
    ''' TreeNodeList order. For matches at positions 3 and 7, the first search selects 3, the second
    ''' selects 7, and the third finds nothing and resets. The fourth then selects 3 again.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Dim FoundResult As Boolean = False
        Dim SearchCount As Integer
        Dim ResultNode As TreeNode

        Dim TempData As String = SearchText.Text

        ' SearchData and SearchIndex live outside this form. Changing the text restarts the scan
        ' from the first node.
        If SearchData <> TempData Then
            SearchData = TempData
            SearchIndex = 0
        End If

        For Each ResultNode In TreeNodeList.Values
            '// 노드 번호
            SearchCount += 1
            ' SearchIndex < SearchCount skips matches at or before the last hit. Node text
            ' includes the state labels and counts, so those can match as well.
            If InStr(ResultNode.Text, SearchText.Text) > 0 And SearchIndex < SearchCount Then
                SearchIndex = SearchCount
                '// 탐색된 노드 지정 및 포커스
                CompanyTree.SelectedNode = ResultNode
                CompanyTree.SelectedNode.EnsureVisible()

                '// 포커싱
                SendMessage(CompanyTree.Handle, &H114, 6, 0)

                FoundResult = True

                Exit For
            End If
        Next

        '// 다음 검색을 위해 값 초기화
        If FoundResult = False Then
            SearchIndex = 0
        End If
    End Sub

    Private Sub SearchText_GotFocus(sender As Object, e As System.EventArgs) Handles SearchText.GotFocus
        ' The search box holds hint text while unfocused and is emptied on focus, so the focus
        ' calls from Shown, Activated and Load leave it blank.
        SearchText.Text = ""
    End Sub

    Private Sub SearchText_LostFocus(sender As System.Object, e As System.EventArgs) Handles SearchText.LostFocus
        SearchText.Text = "그룹 또는 사원을 검색합니다."
    End Sub

    Private Sub SearchText_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SearchText.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter searches while the box keeps focus, so the typed text is what gets searched.
            SearchButton_Click(sender, e)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' A False flag makes the closing handler restore PreUserList.
        UserListCloseFlag = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Collects checked user nodes into MemoSendUserList as IDs without prefix, each followed by
    ''' Chr(3). With U1001 online and U1002 offline, both checked and IsOffLineFind False, the
    ''' result is "1001" &amp; Chr(3). Only users present in the current tree are seen, so
    ''' preselected users outside the shown group are not returned.
    ''' </summary>
    Private Sub Ok_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click
        Dim ResultNode As TreeNode
        Dim InfoList As UserInfoType

        For Each ResultNode In TreeNodeList.Values
            InfoList = CType(ResultNode.Tag, UserInfoType)

            If Mid(InfoList.LoginID, 1, 1) = "U" AndAlso ResultNode.Checked = True Then
                If IsOffLineFind = True Then
                    MemoSendUserList += Mid(InfoList.LoginID, 2) & Chr(3)
                Else
                    If InfoList.LoginState > ONOFF_OFFLINE Then
                        MemoSendUserList += Mid(InfoList.LoginID, 2) & Chr(3)
                    End If
                End If
            End If
        Next

        ' Set before Close so the closing handler keeps the new list instead of restoring
        ' PreUserList.
        UserListCloseFlag = True
        Me.Close()
    End Sub

    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        ' The close picture swaps images for pressed, hover and normal states.
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        ' Closes without touching UserListCloseFlag, so the closing handler acts on whatever value
        ' the flag already holds.
        Me.Close()
    End Sub

    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' ControlDrag receives the form handle while the left button is held, so dragging the
            ' title moves the whole form.
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Dragging the resize grip calls ControlResize with the form handle in the same way.
            ControlResize(Me.Handle)
        End If
    End Sub

    Private Sub LinkLabel_Ok_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Ok.LinkClicked
        Ok_Button_Click(sender, e)
    End Sub

    Private Sub LinkLabel_Cancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Cancel.LinkClicked
        Cancel_Button_Click(sender, e)
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Fills the panel white and draws a one-colour border straight onto a Graphics taken from
        ' the control. The Resize handler repeats this so the border follows a size change.
        Dim g As Graphics = Panel1.CreateGraphics()

        g.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(g, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub

    Private Sub Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        Dim g As Graphics = Panel1.CreateGraphics()

        g.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(g, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(sender As System.Object, e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the group menu on each click. Item 0 shows all groups with an empty Tag, item 1 is
    ''' a separator, and groups from PrivateTreeNodeList whose LoginID length is not 6 follow.
    ''' </summary>
    Private Sub Icon1_Click(sender As System.Object, e As System.EventArgs) Handles Icon1.Click
        Dim i As Integer
        Dim MenuHandler As New EventHandler(AddressOf Group_Button_Click)
        Dim Location As Point
        Dim InfoList As UserInfoType

        GroupListMenu.Items.Clear()
        GroupListMenu.Items.Add("전체 그룹 보기", Nothing, MenuHandler)
        GroupListMenu.Items(0).Tag = ""
        GroupListMenu.Items.Add("-")

        ' Starts at 2 so each Tag goes on the item just added after the two fixed entries.
        i = 2
        For Each TempNode As TreeNode In PrivateTreeNodeList
            InfoList = CType(TempNode.Tag, UserInfoType)

            If Mid(InfoList.LoginID, 1, 1) = "G" AndAlso Len(InfoList.LoginID) <> 6 Then
                GroupListMenu.Items.Add(InfoList.LoginName, Nothing, MenuHandler)
                GroupListMenu.Items(i).Tag = InfoList.LoginID
                i += 1
            End If
        Next

        Location.X = 2
        Location.Y = 22

        ' The menu opens at offset (2, 22) inside Icon1.
        GroupListMenu.Show(Icon1, Location)
    End Sub

    Private Sub Group_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Tag is read late-bound. An empty Tag (the all-groups item) rebuilds the full tree, and
        ' any other Tag shows only that group.
        If sender.tag <> "" Then
            LoadTreeView2(sender.tag)
        Else
            LoadTreeView()
        End If
    End Sub
End Class

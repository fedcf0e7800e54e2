' Handles the main window's tree interactions: the company and personal trees, drag and drop
' between personal groups, the search box, and the view and status menus. Most actions become
' short text commands passed to SendData. Each command is a two-letter prefix followed by IDs with
' their first character removed, and Chr(2) separates the fields. Every node keeps a UserInfoType
' in Tag, and the checks here treat a LoginID starting with "U" as a user and "G" as a group.
' Multi-select handlers build a Chr(127)-joined batch, ask for confirmation once, and then send
' each command separately. Drag and drop depends on ItemDrag storing DragTreeNode before DragDrop
' reads it, and search keeps SearchData and SearchIndex between clicks so that repeated searches
' step through the matches.
Imports System.Diagnostics.Process
Imports System.Enum
Imports System.Math

''' <summary>
''' 텍스톡 메신저 v6.0
''' </summary>
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "개인 조직도 이벤트"
    ''' <summary>
    ''' Removes friends from their personal-tree groups after confirmation, with separate paths for
    ''' a single selection and a multiple selection; both the popup and the main menu item run this
    ''' handler.
    ''' </summary>
    Private Sub Menu_친구삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_친구삭제.Click, Menu_친구삭제.Click
        Dim sData As String = ""
        Dim tempUserInfo As UserInfoType
        Dim tempGroupInfo As UserInfoType
        Dim count As Integer
        Dim inviteUserName As String = ""

        If PrivateTree.SelectedNode IsNot Nothing Then
            If PrivateTree.SelectedNodes.Count = 1 Then
                tempUserInfo = PrivateTree.SelectedNode.Tag
                ' Only a node whose LoginID starts with "U" is removed; a selected group node does
                ' nothing here.
                If Mid$(tempUserInfo.LoginID, 1, 1) = "U" Then
                    If ShowQuestionBox("텍스톡 메신저", "[" & tempUserInfo.Position & "] " & tempUserInfo.LoginName & "\n님을 친구 목록에서 삭제합니다.", False) = True Then
                        ' The group is read from the selected node's parent, so the friend node
                        ' must sit directly under its group node.
                        tempGroupInfo = PrivateTree.SelectedNode.Parent.Tag
                        ' The command is "AO" + group ID + Chr(2) + user ID, both without their
                        ' first character; group "G7" and user "Ukim" give "AO7", Chr(2), "kim".
                        sData = "AO" + Mid$(tempGroupInfo.LoginID, 2) + Chr(2) + Mid$(tempUserInfo.LoginID, 2)
                        SendData(sData)
                    End If
                End If
            ElseIf PrivateTree.SelectedNodes.Count > 1 Then
                'SelectedNodes
                For Each tempNode As TreeNode In PrivateTree.SelectedNodes
                    tempUserInfo = tempNode.Tag
                    If Mid$(tempUserInfo.LoginID, 1, 1) = "U" Then
                        ' In the multi-select path the user's own node is skipped and not counted,
                        ' by comparing the stripped ID with MyInfo.LoginID.
                        If Mid$(tempUserInfo.LoginID, 2) <> MyInfo.LoginID Then
                            count = count + 1
                            ' Only the first accepted user is named in the prompt; the others are
                            ' reported as a count.
                            If count = 1 Then
                                inviteUserName = "[" & tempUserInfo.Position & "] " & tempUserInfo.LoginName
                            End If

                            tempGroupInfo = tempNode.Parent.Tag
                            ' Each entry ends with Chr(127) so the batch can be split after a
                            ' single confirmation, and each node's own parent supplies its group,
                            ' so friends from different groups can be removed together.
                            sData = sData + "AO" + Mid$(tempGroupInfo.LoginID, 2) + Chr(2) + Mid$(tempUserInfo.LoginID, 2) + Chr(127)
                        End If
                    End If
                Next
                ' With three accepted users, the prompt names the first one and says 2 others
                ' (count - 1); if no node was accepted, count stays 0 and no prompt appears.
                If count > 1 Then
                    If ShowQuestionBox("텍스톡 메신저", inviteUserName & " 님 외에 " & count - 1 & " 명을\n친구 목록에서 삭제합니다.", False) = True Then
                        Dim sItems() As String
                        ' The trailing Chr(127) leaves an empty last element after Split, and the
                        ' sItem <> "" test skips it, so each user goes out as a separate command.
                        sItems = Split(sData, Chr(127))
                        For Each sItem As String In sItems
                            If sItem <> "" Then SendData(sItem)
                        Next
                    End If
                ElseIf count = 1 Then
                    ' One user among the selected nodes: asked and sent as a single removal.
                    If ShowQuestionBox("텍스톡 메신저", inviteUserName & "\n님을 친구 목록에서 삭제합니다.", False) = True Then SendData(Replace(sData, Chr(127), ""))
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds the users selected in the company tree to a personal group, which is taken from the Tag
    ''' of the clicked item, so that item must carry the group's UserInfoType.
    ''' </summary>
    Private Sub Menu_친구추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_친구추가.Click
        Dim sData As String = ""
        Dim tempUserInfo As UserInfoType
        Dim targetUserInfo As UserInfoType
        Dim count As Integer
        Dim inviteUserName As String = ""

        ' sender is typed as Object, so .tag is resolved late-bound at run time.
        targetUserInfo = sender.tag

        ' If the target has an empty LoginID, nothing happens.
        If targetUserInfo.LoginID <> "" Then
            If CompanyTree.SelectedNode IsNot Nothing Then

                If CompanyTree.SelectedNodes.Count = 1 Then
                    tempUserInfo = CompanyTree.SelectedNode.Tag
                    If Mid$(tempUserInfo.LoginID, 1, 1) = "U" Then
                        ' With a single selection, choosing yourself shows a message and stops;
                        ' with a multiple selection, yourself is skipped without a message.
                        If Mid$(tempUserInfo.LoginID, 2) = MyInfo.LoginID Then
                            ShowMessageBox("텍스톡 메신저", "내 자신은 친구로 추가할 수 없습니다.", True)
                            Exit Sub
                        End If

                        If ShowQuestionBox("텍스톡 메신저", "[" & tempUserInfo.Position & "] " & tempUserInfo.LoginName & " 님을\n" & targetUserInfo.LoginName & " 그룹에 추가 합니다.", False) = True Then
                            ' Same layout as removal but with "AN": target group ID and user ID,
                            ' first characters stripped, joined by Chr(2).
                            sData = "AN" + Mid$(targetUserInfo.LoginID, 2) + Chr(2) + Mid$(tempUserInfo.LoginID, 2)
                            SendData(sData)
                        End If
                    End If
                ElseIf CompanyTree.SelectedNodes.Count > 1 Then
                    'SelectedNodes
                    For Each tempNode As TreeNode In CompanyTree.SelectedNodes
                        tempUserInfo = tempNode.Tag
                        If Mid$(tempUserInfo.LoginID, 1, 1) = "U" Then
                            If Mid$(tempUserInfo.LoginID, 2) <> MyInfo.LoginID Then
                                count = count + 1
                                If count = 1 Then
                                    inviteUserName = "[" & tempUserInfo.Position & "] " & tempUserInfo.LoginName
                                End If
                                ' The target group is the same for every entry and only the user
                                ' ID changes; each entry is terminated by Chr(127) for the split
                                ' below.
                                sData = sData + "AN" + Mid$(targetUserInfo.LoginID, 2) + Chr(2) + Mid$(tempUserInfo.LoginID, 2) + Chr(127)
                            End If
                        End If
                    Next
                    If count > 1 Then
                        ' For five accepted users the prompt names the first user and says 4
                        ' others, then sends five separate "AN" commands.
                        If ShowQuestionBox("텍스톡 메신저", inviteUserName & " 님 외에 " & count - 1 & " 명을\n" & targetUserInfo.LoginName & " 그룹에 추가합니다.", False) = True Then
                            Dim sItems() As String
                            sItems = Split(sData, Chr(127))
                            For Each sItem As String In sItems
                                If sItem <> "" Then SendData(sItem)
                            Next
                        End If
                    ElseIf count = 1 Then
                        ' For a single accepted user, the Chr(127) terminator is removed so
                        ' exactly one command is sent.
                        If ShowQuestionBox("텍스톡 메신저", inviteUserName & " 님을\n" & targetUserInfo.LoginName & " 그룹에 추가 합니다.", False) = True Then SendData(Replace(sData, Chr(127), ""))
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves a dropped friend node into another personal group on the client, rebuilds the
    ''' online/total counters of both groups, and then reports the move; e.X and e.Y are screen
    ''' coordinates, which is why they are converted before GetNodeAt.
    ''' </summary>
    Private Sub PrivateTree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragDrop
        '대상 검사
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = True Then

            '드롭된 좌표를 대상 트리뷰 기준 좌표로 변환
            Dim ePoint As Point = PrivateTree.PointToClient(New Point(e.X, e.Y))

            '드롭된 좌표에 위치하는 노드 취득
            Dim targetNode As TreeNode = PrivateTree.GetNodeAt(ePoint)

            ' A drop that lands on no node is ignored.
            If targetNode IsNot Nothing Then

                '드롭대상이 그룹인지 체크
                Dim tempUserInfo As UserInfoType = targetNode.Tag


                ' A drop onto a node that is not a group, such as another friend, is ignored.
                If Mid$(tempUserInfo.LoginID, 1, 1) = "G" Then
                    ' DragTreeNode was set in ItemDrag, and its LoginID is compared with each
                    ' child of the target group, so a friend already in that group ends the drop
                    ' unchanged.
                    Dim temptargetUserInfo As UserInfoType = DragTreeNode.Tag

                    '중복 체크
                    For Each tempNode As TreeNode In targetNode.Nodes
                        Dim targetUserInfo As UserInfoType = tempNode.Tag
                        If targetUserInfo.LoginID = temptargetUserInfo.LoginID Then Exit Sub
                    Next

                    ' The parent is captured before the node is removed below, because a removed
                    ' node no longer has a parent.
                    Dim parentNode As TreeNode = DragTreeNode.Parent
                    ' This is the node that ItemDrag passed to DoDragDrop, taken back out of the
                    ' drag data.
                    Dim clientNode As TreeNode = DirectCast(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                    Dim sData As String = ""
                    Dim tempClientUserInfo As UserInfoType = clientNode.Tag
                    Dim msg As String = ""


                    ' Turns LoginState 1 to 7 into a status label for the node text; 0 and any
                    ' other value give no label.
                    Select Case tempClientUserInfo.LoginState
                        Case 0 : msg = ""
                        Case 1 : msg = "[온라인]"
                        Case 2 : msg = "[자리비움]"
                        Case 3 : msg = "[다른 작업 중]"
                        Case 4 : msg = "[통화 중]"
                        Case 5 : msg = "[회의 중]"
                        Case 6 : msg = "[외근 중]"
                        Case 7 : msg = "[원격제어 중]"
                    End Select

                    '상태 추가
                    Dim newNode As TreeNode

                    ' The text is "[Position] Name label", with the nickname added in parentheses
                    ' when there is one.
                    If tempClientUserInfo.NickName = "" Then
                        newNode = targetNode.Nodes.Add("[" & tempClientUserInfo.Position & "] " & tempClientUserInfo.LoginName & " " & msg)
                    Else
                        newNode = targetNode.Nodes.Add("[" & tempClientUserInfo.Position & "] " & tempClientUserInfo.LoginName & " (" & tempClientUserInfo.NickName & ") " & msg)
                    End If
                    newNode.Tag = tempClientUserInfo
                    ' The icon index is LoginState plus 2, so state 0 uses image 2 and state 3
                    ' uses image 5.
                    newNode.ImageIndex = tempClientUserInfo.LoginState + 2
                    newNode.SelectedImageIndex = tempClientUserInfo.LoginState + 2

                    'TempClientSource 노드 제거
                    clientNode.Remove()
                    ' PrivateTreeNodeList is kept in step with the tree, so search finds the
                    ' friend at its new place instead of the removed node.
                    PrivateTreeNodeList.Remove(clientNode)
                    PrivateTreeNodeList.Add(newNode)

                    '정보 갱신 및 서버 전송
                    Dim groupInfo As UserInfoType = parentNode.Tag
                    Dim userInfo As UserInfoType = newNode.Tag
                    Dim countInfo As UserInfoType
                    Dim TempGroupUserInfo As UserInfoType

                    ' Expands the target group so the moved friend is visible.
                    targetNode.ExpandAll()
                    ' The source group's counters are rebuilt from the children that remain after
                    ' the removal; with three children, two of them above ONOFF_OFFLINE, the text
                    ' becomes "Name (2/3)".
                    countInfo = parentNode.Tag
                    countInfo.TotalCount = 0
                    countInfo.LoginCount = 0
                    For Each tempNode As TreeNode In parentNode.Nodes
                        TempGroupUserInfo = tempNode.Tag
                        countInfo.TotalCount += 1
                        If TempGroupUserInfo.LoginState > ONOFF_OFFLINE Then
                            countInfo.LoginCount += 1
                        End If
                    Next

                    ' A group left empty shows only its name, without "(0/0)".
                    If countInfo.TotalCount > 0 Then
                        parentNode.Text = countInfo.LoginName & " (" & countInfo.LoginCount & "/" & countInfo.TotalCount & ")"
                    Else
                        parentNode.Text = countInfo.LoginName
                    End If
                    ' Writing countInfo back to Tag keeps the new counts on the node, where this
                    ' handler reads them.
                    parentNode.Tag = countInfo

                    '드랍 타켓 그룹
                    countInfo = targetNode.Tag
                    ' Same recount for the target group, which now includes the new node.
                    countInfo.TotalCount = 0
                    countInfo.LoginCount = 0
                    For Each tempNode As TreeNode In targetNode.Nodes
                        TempGroupUserInfo = tempNode.Tag
                        countInfo.TotalCount += 1
                        If TempGroupUserInfo.LoginState > ONOFF_OFFLINE Then
                            countInfo.LoginCount += 1
                        End If
                    Next

                    If countInfo.TotalCount > 0 Then
                        targetNode.Text = countInfo.LoginName & " (" & countInfo.LoginCount & "/" & countInfo.TotalCount & ")"
                    Else
                        targetNode.Text = countInfo.LoginName
                    End If
                    targetNode.Tag = countInfo


                    ' "AP" + old group ID + Chr(2) + user ID + Chr(2) + new group ID, each without
                    ' its first character; tempUserInfo here is the drop target's info, and only
                    ' the LoginID of groupInfo is used.
                    sData = "AP" + Mid$(groupInfo.LoginID, 2) + Chr(2) + Mid$(userInfo.LoginID, 2) + Chr(2) + Mid$(tempUserInfo.LoginID, 2)
                    SendData(sData)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Accepts every drag as a move; DragOver and DragDrop decide what actually happens.
    ''' </summary>
    Private Sub PrivateTree_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragEnter
        'ドロップを受け付ける形のカーソルに設定
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Selects the group node under the cursor so the user sees where the friend will land; a node
    ''' that is not a group leaves the selection unchanged.
    ''' </summary>
    Private Sub PrivateTree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragOver

        Dim ePoint As Point = PrivateTree.PointToClient(New Point(e.X, e.Y))
        Dim targetNode As TreeNode = PrivateTree.GetNodeAt(ePoint)

        If targetNode IsNot Nothing Then
            '드롭대상이 그룹인지 체크
            Dim tempUserInfo As UserInfoType = targetNode.Tag

            If Mid$(tempUserInfo.LoginID, 1, 1) = "G" Then

                'ドロップ先ノードを自動選択
                If PrivateTree.SelectedNode IsNot PrivateTree.GetNodeAt(ePoint) Then
                    ' Assigns only when the node differs, so the selection is not reset on every
                    ' DragOver event.
                    PrivateTree.SelectedNode = PrivateTree.GetNodeAt(ePoint)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only user nodes can be dragged; DragTreeNode is stored before DoDragDrop because DragDrop
    ''' reads it, and DoDragDrop returns only when the drag ends.
    ''' </summary>
    Private Sub PrivateTree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles PrivateTree.ItemDrag

        Dim tempUserInfo As UserInfoType = DirectCast(e.Item, TreeNode).Tag

        '그룹이 아닌 사용자만 드래그 가능 
        If Mid$(tempUserInfo.LoginID, 1, 1) = "U" Then
            DragTreeNode = DirectCast(e.Item, TreeNode)
            DoDragDrop(e.Item, DragDropEffects.Move)
        End If


    End Sub

    ''' <summary>
    ''' Opens the settings form only when it is not already shown; Button_01_Click runs first, then
    ''' the form opens modally with this window as its owner.
    ''' </summary>
    Private Sub PopupMenu_환경설정_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_환경설정.Click
        If Form_Setting.Visible = False Then
            Form_Setting.Button_01_Click(Form_Setting.Button_01, Nothing)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub
    ''' <summary>
    ''' Calls the main menu handler so the popup item and the menu item behave the same.
    ''' </summary>
    Private Sub PopupMenu_그룹추가_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹추가.Click
        Menu_그룹추가_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 개인조직도에서 그룹이름 변경
    ''' </summary>
    Private Sub PopupMenu_그룹이름변경_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹이름변경.Click
        ' For a group node, LabelEdit is turned on before BeginEdit, and the text is reset to the
        ' bare LoginName so the "(online/total)" suffix is not part of the edit.
        If PrivateTree.SelectedNode IsNot Nothing Then
            Dim tempUserInfo As UserInfoType = PrivateTree.SelectedNode.Tag
            If Mid$(tempUserInfo.LoginID, 1, 1) = "G" Then
                PrivateTree.LabelEdit = True
                ' A node that is already being edited is left alone.
                If PrivateTree.SelectedNode.IsEditing = False Then
                    PrivateTree.SelectedNode.Text = tempUserInfo.LoginName
                    PrivateTree.SelectedNode.BeginEdit()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 개인조직도에서 그룹삭제
    ''' </summary>
    Private Sub PopupMenu_그룹삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹삭제.Click
        Dim sData As String

        If PrivateTree.SelectedNode IsNot Nothing Then
            Dim tempUserInfo As UserInfoType = PrivateTree.SelectedNode.Tag
            If Mid$(tempUserInfo.LoginID, 1, 1) = "G" Then
                If ShowQuestionBox("텍스톡 메신저", tempUserInfo.LoginName & "\n그룹을 목록에서 삭제합니다.", False) = True Then
                    ' Sends "AK" + group ID without its first character after confirmation; the
                    ' tree itself is not changed here.
                    sData = "AK" & Mid$(tempUserInfo.LoginID, 2)
                    SendData(sData)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' 모든 사원 보기
    ''' </summary>
    Private Sub PopupMenu_모든사원보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_모든사원보기.Click
        ' If the item already reads as checked, only the other view items are cleared and nothing
        ' is sent; otherwise it is checked, TreeViewUserType becomes True, and "AG" requests the
        ' list again.
        Dim sData As String
        If PopupMenu_모든사원보기.Checked = True Then
            PopupMenu_접속한사원만보기.Checked = False
            Popup_접속한사원만보기.Checked = False
        Else
            PopupMenu_모든사원보기.Checked = True
            PopupMenu_접속한사원만보기.Checked = False
            Popup_접속한사원만보기.Checked = False
            '전역변수 설정
            TreeViewUserType = PopupMenu_모든사원보기.Checked

            '전체 사원리스트 요청
            sData = "AG"
            SendData(sData)
        End If
    End Sub
    ''' <summary>
    ''' 접속 사원만 보기
    ''' </summary>
    Private Sub PopupMenu_접속한사원만보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_접속한사원만보기.Click
        ' Same pattern for the connected-only view: when it becomes checked, TreeViewUserType
        ' takes the cleared all-employees state, False, and "AG" is sent.
        Dim sData As String
        If PopupMenu_접속한사원만보기.Checked = True Then
            PopupMenu_모든사원보기.Checked = False
        Else
            PopupMenu_접속한사원만보기.Checked = True
            Popup_접속한사원만보기.Checked = True
            PopupMenu_모든사원보기.Checked = False
            '전역변수 설정
            TreeViewUserType = PopupMenu_모든사원보기.Checked

            '전체 사원리스트 요청
            sData = "AG"
            SendData(sData)
        End If
    End Sub
    ''' <summary>
    ''' Each status item in the mini and tray menus passes its MyStateType to MyStateProcess, with
    ''' False as the second argument.
    ''' </summary>
    Private Sub Menu_온라인_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_온라인.Click, TrayPopupMenu_온라인.Click
        MyStateProcess(MyStateType.Online, False)
    End Sub
    Private Sub Menu_자리비움_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_자리비움.Click, TrayPopupMenu_자리비움.Click
        MyStateProcess(MyStateType.Away, False)
    End Sub
    Private Sub Menu_다른작업중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_다른작업중.Click, TrayPopupMenu_다른작업중.Click
        MyStateProcess(MyStateType.Busy, False)
    End Sub
    Private Sub Menu_통화중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_통화중.Click, TrayPopupMenu_통화중.Click
        MyStateProcess(MyStateType.Call, False)
    End Sub
    Private Sub Menu_회의중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_회의중.Click, TrayPopupMenu_회의중.Click
        MyStateProcess(MyStateType.Meeting, False)
    End Sub
    Private Sub Menu_외근중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_외근중.Click, TrayPopupMenu_외근중.Click
        MyStateProcess(MyStateType.OutSide, False)
    End Sub
#End Region

#Region "트리뷰 이벤트"
    ''' <summary>
    ''' 회사 트리 보이기
    ''' </summary>
    Private Sub CompanyTree_AfterCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterCollapse
        ' Collapsed company nodes use image 1 and expanded ones use image 0; the selected image is
        ' set too, so selecting a node does not change its icon.
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    ''' <summary>
    ''' 회사 트리 보기
    ''' </summary>
    Private Sub CompanyTree_AfterExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterExpand
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

#End Region

#Region "검색 이벤트"
    Private Sub SearchTextBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTextBox.GotFocus
        ' Clearing on focus removes the placeholder text before the user types.
        SearchTextBox.Text = ""
    End Sub

    Private Sub SearchTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchTextBox.KeyDown
        ' Enter runs the same search as the button.
        If e.KeyCode = Keys.Enter Then
            SearchButton_Click(sender, e)
        End If
    End Sub

    Private Sub SearchTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTextBox.LostFocus
        ' Restores the placeholder for whichever tree is visible, and resetting SearchIndex makes
        ' the next search start from the first node.
        If CompanyTree.Visible = True Then
            SearchTextBox.Text = "업체 또는 사원을 검색합니다."
        ElseIf PrivateTree.Visible = True Then
            SearchTextBox.Text = "업체 또는 사원을 검색합니다."
        ElseIf FavoriteTree.Visible = True Then
            SearchTextBox.Text = "바로가기 또는 즐겨찾기를 검색합니다."
        End If

        SearchIndex = 0
    End Sub
    ''' <summary>
    ''' 회사 검색
    ''' </summary>
    Private Sub Picture_Company_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture_Company.Click
        ' Shows the company tree and turns off every friend and group edit menu for this view.
        Picture_Company.Image = Resource_Messenger.메인화면_조직도활성화버튼
        Picture_Private.Image = Resource_Messenger.메인화면_그룹비활성화버튼

        PrivateTree.Visible = False
        CompanyTree.Visible = True
        FavoriteTree.Visible = False
        Menu_친구추가.Enabled = False
        Menu_친구삭제.Enabled = False
        Menu_그룹추가.Enabled = False
        Menu_그룹이름변경.Enabled = False
        Menu_그룹삭제.Enabled = False
        PopupMenu_친구추가.Enabled = False
        PopupMenu_친구삭제.Enabled = False
        PopupMenu_그룹추가.Enabled = False
        PopupMenu_그룹이름변경.Enabled = False
        PopupMenu_그룹삭제.Enabled = False
        PopupMenu_전체그룹보기.Checked = True
        PopupMenu_내그룹만보기.Checked = False

        CompanyTree.Focus()
        SearchTextBox.Text = "업체 또는 사원을 검색합니다."
    End Sub

    ''' <summary>
    ''' 개인 검색
    ''' </summary>
    Private Sub Picture_Private_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture_Private.Click
        ' Shows the personal tree; of the edit menus only group add is enabled here.
        Picture_Company.Image = Resource_Messenger.메인화면_조직도비활성화버튼
        Picture_Private.Image = Resource_Messenger.메인화면_그룹활성화버튼

        PrivateTree.Visible = True
        CompanyTree.Visible = False
        FavoriteTree.Visible = False
        Menu_친구추가.Enabled = False
        Menu_친구삭제.Enabled = False
        Menu_그룹추가.Enabled = True
        Menu_그룹이름변경.Enabled = False
        Menu_그룹삭제.Enabled = False
        PopupMenu_친구추가.Enabled = False
        PopupMenu_친구삭제.Enabled = False
        PopupMenu_그룹추가.Enabled = True
        PopupMenu_그룹이름변경.Enabled = False
        PopupMenu_그룹삭제.Enabled = False
        PopupMenu_전체그룹보기.Checked = False
        PopupMenu_내그룹만보기.Checked = True

        PrivateTree.Focus()
        SearchTextBox.Text = "업체 또는 사원을 검색합니다."
    End Sub

    ''' <summary>
    ''' 검색 버튼 클릭
    ''' 1. SearchTextBox 에 변동이 있을 경우
    '''    a. 검색어(SearchData)가 다를 경우
    '''       : SearchIndex = 0, 노드 목록을 반복하며 검색
    '''    b. 검색어가 같을 경우
    '''       : 현재 SearchIndex 보다 높은 반복순번에서 검색, 더이상 없을시 0으로 리셋
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        ' Numbers the visited nodes 1, 2, 3 with SearchMax; if the text matches nodes 2 and 5,
        ' clicks select 2, then 5, then nothing (reset to 0), then 2 again.
        Dim SearchMax As Integer
        Dim NewMode As Boolean
        Dim sData As String
        Dim tTempNode As TreeNode

        NewMode = False

        ' Nothing is searched while the tree panel is hidden.
        If TreePanel.Visible = True Then
            sData = SearchTextBox.Text
            ' A changed search term resets SearchIndex so the walk restarts from the first node.
            If SearchData <> sData Then
                SearchData = sData
                SearchIndex = 0
            End If

            If CompanyTree.Visible = True Then
                ' The company list is walked through its Values in that collection's enumeration
                ' order.
                For Each tTempNode In CompanyTreeNodeList.Values
                    SearchMax += 1
                    ' And evaluates both conditions; a node is taken only when it contains the
                    ' text and comes after the previous hit.
                    If (InStr(tTempNode.Text, sData) > 0) And (SearchIndex < SearchMax) Then
                        SearchIndex = SearchMax
                        CompanyTree.SelectedNode = tTempNode    '업체 사원 찾는다
                        CompanyTree.SelectedNode.EnsureVisible()
                        NewMode = True
                        Exit For
                    End If
                Next
            ElseIf PrivateTree.Visible = True Then
                For Each tTempNode In PrivateTreeNodeList
                    SearchMax += 1
                    If (InStr(tTempNode.Text, sData) > 0) And (SearchIndex < SearchMax) Then
                        SearchIndex = SearchMax
                        PrivateTree.SelectedNode = tTempNode
                        PrivateTree.SelectedNode.EnsureVisible()
                        NewMode = True
                        Exit For
                    End If
                Next
            ElseIf FavoriteTree.Visible = True Then
                For Each tTempNode In FavoriteTreeNodeList
                    SearchMax += 1
                    If (InStr(tTempNode.Text, sData) > 0) And (SearchIndex < SearchMax) Then
                        SearchIndex = SearchMax
                        FavoriteTree.SelectedNode = tTempNode
                        FavoriteTree.SelectedNode.EnsureVisible()
                        NewMode = True
                        Exit For
                    End If
                Next
            End If

            '더이상 없을경우 처음부터 다시
            If NewMode = False Then
                ' When no later match is found, the next click starts again from the beginning.
                SearchIndex = 0
            End If
        End If
    End Sub
#End Region

#Region "미니팝업메뉴"
    Private Sub MiniPopupMenu_로그아웃_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_로그아웃.Click, TrayPopupMenu_로그아웃.Click
        ' The mini menu and tray menu log out through the same LogoutProcess call.
        LogoutProcess()
    End Sub
#End Region

#Region "메뉴 이벤트"
    ''' <summary>
    ''' 회사 웹사이트 바로가기
    ''' </summary>
    Private Sub Menu_홈페이지_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_홈페이지.Click
        Try
            ' Start is Process.Start, available through the import; any exception is swallowed, so
            ' a failed launch shows no message.
            Start(CompanyWebSite)
        Catch
        End Try
    End Sub
#End Region

#Region "개인 조직도 팝업메뉴 이벤트"

#Region "친구"
    ''' <summary>
    ''' Requests profiles with "AT" + ID from the visible tree, the company tree if it is shown and
    ''' the personal tree otherwise; a single selection must be a "U" node, while a multiple
    ''' selection sends one request for each selected node.
    ''' </summary>
    Private Sub PopupMenu_프로필_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_프로필.Click
        Dim sData As String
        Dim tempNode As TreeNode
        Dim tempTree As ExtensionTreeview

        '선택 노드 구하기
        If CompanyTree.Visible = True Then
            tempNode = CompanyTree.SelectedNode
            tempTree = CompanyTree
        Else
            tempNode = PrivateTree.SelectedNode
            tempTree = PrivateTree
        End If


        If tempNode IsNot Nothing Then
            If tempTree.SelectedNodes.Count = 1 Then
                Dim tempUserInfo As UserInfoType = tempNode.Tag
                If Mid$(tempUserInfo.LoginID, 1, 1) = "U" Then
                    sData = "AT" & Mid$(tempUserInfo.LoginID, 2)
                    SendData(sData)
                End If
            ElseIf tempTree.SelectedNodes.Count > 1 Then
                'SelectedNodes
                For Each tempNode In tempTree.SelectedNodes
                    Dim tempUserInfo As UserInfoType = tempNode.Tag
                    sData = "AT" & Mid$(tempUserInfo.LoginID, 2)
                    SendData(sData)
                Next
            End If
        End If
    End Sub

#End Region

#End Region

#Region "트리뷰 마우스더블클릭"
    ''' <summary>
    ''' 회사 트리뷰 일반 더블클릭
    ''' </summary>
    Private Sub CompanyTree_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CompanyTree.MouseDoubleClick
        '더블클릭한 정보, 좌표를 이용해서, 해당 영역의 노드 취득
        Dim selectNode As System.Windows.Forms.TreeNode = CompanyTree.GetNodeAt(e.X, e.Y)

        ' GetNodeAt matches the whole row, so the bounds check ignores double-clicks beside the
        ' label; DoubleClickProcess 0 opens a chat window and any other value sends a memo.
        If selectNode IsNot Nothing Then

            Dim nodeBounds As Rectangle = selectNode.Bounds
            If e.X >= nodeBounds.Left And e.X <= nodeBounds.Right Then
                If EnvironmentInfo.DoubleClickProcess = 0 Then
                    '대화창 열기
                    ShowDialogWindow(False, False)
                Else
                    '쪽지 보내기
                    ProcessMemoSend(False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' 개인 트리뷰 일반 더블클릭
    ''' </summary>
    Private Sub PrivateTree_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivateTree.MouseDoubleClick
        '더블클릭한 정보, 좌표를 이용해서, 해당 영역의 노드 취득
        Dim selectNode As System.Windows.Forms.TreeNode = PrivateTree.GetNodeAt(e.X, e.Y)

        ' Same rule as in the company tree: only a double-click on the label acts, and
        ' DoubleClickProcess chooses between chat and memo.
        If selectNode IsNot Nothing Then

            Dim nodeBounds As Rectangle = selectNode.Bounds
            If e.X >= nodeBounds.Left And e.X <= nodeBounds.Right Then
                If EnvironmentInfo.DoubleClickProcess = 0 Then
                    '대화창 열기
                    ShowDialogWindow(False, False)
                Else
                    '쪽지 보내기
                    ProcessMemoSend(False)
                End If
            End If
        End If
    End Sub
#End Region

#Region "개인 조직도 팝업메뉴 이벤트"
    Private Sub PopupMenu_대화하기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_대화하기.Click
        ' Opens a chat window with True as the first argument, unlike the double-click handlers,
        ' which pass False.
        ShowDialogWindow(True, False)
    End Sub
#End Region
End Class

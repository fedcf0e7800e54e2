' Shows a window that lists web shortcuts as a two-group tree. The user can open, search, add,
' edit and delete entries, and after each change the second group is sent through
' Form_Main.Socket. On load, DisplayFavor rebuilds both the tree and the FavoriteList search list
' from FavoriteTreeNodeList. Only entries whose ID starts with U become leaves, placed under the
' first or second group by their Position. The add and edit handlers open the Form_FavorAdd
' dialog, and the add, edit and delete handlers then serialize every second-group leaf into one CA
' message. The title-bar picture boxes minimize, maximize and close the window by code, and
' WindowFormState remembers whether this form maximized itself.
Imports System.Text

Public Class Form_Favor

    ''' <summary>
    ''' Adds the Win32 minimize-box window style and the double-click class style to whatever the
    ''' base form asks for. OR-ing keeps every base bit, and CS_DBLCLKS makes the window class
    ''' receive double-click messages.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const WS_MINIMIZEBOX As Integer = &H20000
            Const CS_DBLCLKS As Integer = &H8
            Dim Params As CreateParams = MyBase.CreateParams
            Params.Style = Params.Style Or WS_MINIMIZEBOX
            Params.ClassStyle = Params.ClassStyle Or CS_DBLCLKS
            Return Params
        End Get
    End Property

    ''' <summary>
    ''' Runs ReduceMemory and then disposes the form from inside its own closing event, so closing
    ''' by any path also disposes it.
    ''' </summary>
    Private Sub Form_Favor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '메모리 해제
        ReduceMemory()

        MyBase.Dispose()

    End Sub

    '폼 KeyDown 
    Private Sub Form_Favor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes through Me.Close, the same path as the close button, so the FormClosing
        ' cleanup still runs.
        If e.KeyCode = Keys.Escape Then

            '닫기
            Me.Close()

        End If

    End Sub

#Region "타이틀"

    '아이콘 더블클릭 : 닫기
    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick

        Me.Close()

    End Sub

    '최소화 버튼
    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown

        ' The minimize box swaps between three images: suffix 3 while pressed, 2 on hover and 1 at
        ' rest. The window only minimizes on MouseUp.
        PictureBox_Min.Image = Resource_Messenger.최소화3

    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover

        PictureBox_Min.Image = Resource_Messenger.최소화2

    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave

        PictureBox_Min.Image = Resource_Messenger.최소화1

    End Sub

    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp

        ' The rest image is put back before minimizing, so the button does not still show its
        ' pressed image when the window returns.
        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized

    End Sub

    '최대화 버튼
    Private WindowFormState As Boolean = False

    ''' <summary>
    ''' WindowFormState is True only while this form has maximized itself. The button then shows the
    ''' 이전크기 images, otherwise the 최대화 images, with the same pressed, hover and rest numbering as
    ''' the minimize box.
    ''' </summary>
    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown

        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If

    End Sub

    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover

        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If

    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave

        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If

    End Sub

    ''' <summary>
    ''' Toggles between maximized and normal and flips WindowFormState. The image set here is for
    ''' the new state, so right after maximizing the button already shows 이전크기1. The title and line
    ''' double-clicks call this handler directly, so a change here changes all three.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp

        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            '창 크기 원위치 정보 저장
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            '창 크게 정보 저장
            WindowFormState = True
        End If

    End Sub

    'Load
    Private Sub Form_Favor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Applies the always-on-top setting before the tree is built, so the window's z-order
        ' follows EnvironmentInfo.AlwaysOnTopFlag from its first display.
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        '즐겨찾기 설정
        DisplayFavor()

    End Sub

    'Resize
    Private Sub Form_Favor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        '창크기 조절 그림 변환
        If WindowFormState = True AndAlso Me.WindowState = FormWindowState.Normal Then
            ' Resyncs the flag when the window returns to Normal without this form's button.
            ' Without it, the next button press would take the True branch, set Normal again and
            ' only clear the flag, so the window would not maximize.
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If

    End Sub

    '타이틀 더블클릭 : 창크기 조정
    Private Sub Label_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    '타이틀 마우스이동 : 창이동
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Dragging with the left button on the title label passes the window handle to
            ' ControlDrag; other buttons do nothing.
            ControlDrag(Me.Handle)
        End If

    End Sub

    '라인 더블클릭 : 창크기 조정
    Private Sub PictureBox_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    '라인 마우스이동 : 창이동
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If

    End Sub

    '닫기 버튼
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown

        ' Same three-image scheme as the minimize box (닫기3 pressed, 닫기2 hover, 닫기1 at rest); the
        ' form closes on MouseUp.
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
        Me.Close()

    End Sub

    '하단 리사이즈 버튼 : 창크기 조절
    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left-button drag on the bottom resize picture passes the window handle to
            ' ControlResize.
            ControlResize(Me.Handle)
        End If

    End Sub

#End Region

#Region "폼Fav"

    '즐겨찾기 설정
    Friend FavoriteList As New ArrayList()
    ''' <summary>
    ''' Rebuilds the tree from scratch. It clears the nodes and FavoriteList, creates the fixed
    ''' groups G00000 and G00001, then adds a leaf for each U entry in FavoriteTreeNodeList.
    ''' BeginUpdate and EndUpdate bracket the whole rebuild, and calling it again discards any nodes
    ''' added since.
    ''' </summary>
    Public Sub DisplayFavor()

        Dim UserInfo As New UserInfoType
        Dim LinkNode As TreeNode = Nothing
        Dim FaviNode As TreeNode = Nothing

        '즐겨찾기 설정
        FavoriteTree.BeginUpdate()
        FavoriteTree.Nodes.Clear()
        FavoriteList.Clear()

        '바로가기
        LinkNode = FavoriteTree.Nodes.Add("G00000", "바로가기")
        ' Group nodes carry a UserInfoType tag like leaves do, so the handlers below can tell them
        ' apart by the first letter of LoginID: G for groups, U for leaves.
        UserInfo.LoginID = "G00000"
        UserInfo.LoginName = "바로가기"
        UserInfo.LoginCount = 0
        UserInfo.TotalCount = 0
        LinkNode.Tag = UserInfo
        LinkNode.ImageIndex = 1
        LinkNode.SelectedImageIndex = 1
        LinkNode.ForeColor = Color.FromArgb(0, 128, 200)
        LinkNode.NodeFont = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        LinkNode.Text = UserInfo.LoginName

        '즐겨찾기
        FaviNode = FavoriteTree.Nodes.Add("G00001", "즐겨찾기")
        UserInfo.LoginID = "G00001"
        UserInfo.LoginName = "즐겨찾기"
        UserInfo.LoginCount = 0
        UserInfo.TotalCount = 0
        FaviNode.Tag = UserInfo
        FaviNode.ImageIndex = 1
        FaviNode.SelectedImageIndex = 1
        FaviNode.ForeColor = Color.FromArgb(0, 128, 200)
        FaviNode.NodeFont = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        FaviNode.Text = UserInfo.LoginName

        ' Entries whose LoginID does not start with U are skipped entirely. A leaf's text is its
        ' ID without the U and it uses image 9 in both states, while its LoginName holds the
        ' address opened on double-click.
        For Each LoopTree As TreeNode In FavoriteTreeNodeList

            UserInfo = DirectCast(LoopTree.Tag, UserInfoType)

            If Mid(UserInfo.LoginID, 1, 1) = "U" Then

                Dim Node As New TreeNode(Mid(UserInfo.LoginID, 2), 9, 9)
                Node.Tag = UserInfo
                ' Position 0 puts the leaf under the first group and 1 under the second. Any other
                ' value leaves it out of the tree, but it is still added to FavoriteList below.
                Select Case UserInfo.Position

                    Case "0" : LinkNode.Nodes.Add(Node)
                    Case "1" : FaviNode.Nodes.Add(Node)

                End Select

                ' Search walks FavoriteList in load order, not the tree; the add, edit and delete
                ' windows keep it in step with the tree.
                FavoriteList.Add(Node)

            End If

        Next

        FavoriteTree.ExpandAll()
        ' Selecting the first group leaves SelectedNode set after every rebuild.
        If FavoriteTree.Nodes.Count > 0 Then FavoriteTree.SelectedNode = FavoriteTree.Nodes(0)
        FavoriteTree.EndUpdate()

    End Sub

    '닫기 갯수
    Private Sub FavoriteTree_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FavoriteTree.AfterCollapse

        ' Collapsed nodes show image 1 and expanded ones image 0, matching the image 1 that
        ' DisplayFavor gives the groups.
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1

    End Sub

    '확정된 갯수
    Private Sub FavoriteTree_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FavoriteTree.AfterExpand

        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0

    End Sub

    '더블클릭
    Private Sub FavoriteTree_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FavoriteTree.MouseDoubleClick

        ' Acts only when the double-click lands inside a node's bounds. The entry is then read
        ' from SelectedNode, not HitNode, and group nodes (non-U IDs) are ignored.
        Dim HitNode As TreeNode = FavoriteTree.GetNodeAt(e.X, e.Y)
        If HitNode IsNot Nothing Then

            Dim Checkbox As Rectangle = HitNode.Bounds
            If e.X >= Checkbox.Left And e.X <= Checkbox.Right Then

                Dim UserInfo As UserInfoType = DirectCast(FavoriteTree.SelectedNode.Tag, UserInfoType)

                If Mid(UserInfo.LoginID, 1, 1) = "U" Then

                    ' Any failure to start the default handler for the address is swallowed, so a
                    ' bad entry simply does nothing.
                    Try
                        '해당 홈페이지로 이동
                        Dim WebUri As Uri = GetWebUri(UserInfo.LoginName)
                        If WebUri IsNot Nothing Then
                            System.Diagnostics.Process.Start(WebUri.AbsoluteUri)
                        End If
                    Catch
                    End Try

                End If

            End If

        End If

    End Sub

    '홈페이지 주소 변환 : http, https 주소만 허용
    Private Function GetWebUri(ByVal Address As String) As Uri

        If String.IsNullOrEmpty(Address) Then Return Nothing
        Address = Address.Trim()

        Dim Result As Uri = Nothing
        If Uri.TryCreate(Address, UriKind.Absolute, Result) AndAlso
           (Result.Scheme = Uri.UriSchemeHttp OrElse Result.Scheme = Uri.UriSchemeHttps) Then
            Return Result
        End If

        If Uri.TryCreate("http://" & Address, UriKind.Absolute, Result) AndAlso
           (Result.Scheme = Uri.UriSchemeHttp OrElse Result.Scheme = Uri.UriSchemeHttps) Then
            Return Result
        End If

        Return Nothing

    End Function

    '선택 : 마우스 업
    Private Sub FavoriteTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FavoriteTree.MouseUp

        ' Enables edit and delete only when every selected node is a leaf under the second group.
        ' Any group node, or any leaf under G00000, disables both and stops the loop, and edit
        ' also needs exactly one selected node. Example: two G00001 leaves give delete on and edit
        ' off; adding a G00000 leaf to that selection turns both off.
        If FavoriteTree.SelectedNode IsNot Nothing Then

            For Each Node As TreeNode In FavoriteTree.SelectedNodes

                Dim UserInfo As UserInfoType = DirectCast(Node.Tag, UserInfoType)
                If Mid(UserInfo.LoginID, 1, 1) = "U" Then
                    If DirectCast(Node.Parent.Tag, UserInfoType).LoginID = "G00000" Then
                        Menu_즐겨찾기수정.Enabled = False
                        Menu_즐겨찾기삭제.Enabled = False
                        Exit For
                    Else
                        If FavoriteTree.SelectedNodes.Count = 1 Then
                            Menu_즐겨찾기수정.Enabled = True
                        Else
                            Menu_즐겨찾기수정.Enabled = False
                        End If
                        Menu_즐겨찾기삭제.Enabled = True
                    End If
                Else
                    Menu_즐겨찾기수정.Enabled = False
                    Menu_즐겨찾기삭제.Enabled = False
                    Exit For
                End If

            Next

        Else
            Menu_즐겨찾기수정.Enabled = False
            Menu_즐겨찾기삭제.Enabled = False
        End If

        '오른쪽 마우스 클릭 시 해당 위치에 메뉴 위치 설정
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim Pos As Point
            Pos.X = e.X
            Pos.Y = e.Y
            Popup_02.Show(FavoriteTree, Pos)
        End If

    End Sub

    '즐겨찾기 추가
    Private Sub Ok_Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button1.Click, Menu_즐겨찾기추가.Click

        '최대 갯수 확인 : 32개까지
        If FavoriteTree.Nodes("G00001").Nodes.Count >= 32 Then
            ' Reached when the second group already holds 32 leaves. Leaves under G00000 do not
            ' count toward this limit, and nothing is opened or sent.
            ShowMessageBox("텍스톡 메신저", "즐겨찾기는 최대 32개까지 입력이 가능합니다.", True)
            Exit Sub
        End If

        ' The dialog is set up for adding, with empty fields, and shown modally. This handler adds
        ' no node itself; it only reads the tree after the dialog closes.
        With Form_FavorAdd
            .Text = "즐겨찾기 추가"
            .Label_Title.Text = "즐겨찾기 추가"
            .Ok_Button1.Text = "추가"
            .LinkText.Text = ""
            .LinkURLText.Text = ""
            .ShowDialog(Me)
        End With

        '즐겨찾기 설정
        Dim NewUserInfo As UserInfoType
        ' Sends the whole second group, not just the new entry: CA, then each leaf's ID without
        ' the U, Chr(3), its LoginName and Chr(3). Leaves UMail and UNews with names a and b give
        ' CA, Mail, Chr(3), a, Chr(3), News, Chr(3), b, Chr(3) run together, and an empty group
        ' sends just CA. The dialog's result is not checked, so this is sent either way.
        Dim SendMessage As New StringBuilder
        SendMessage.Append("CA")                   '즐겨찾기 추가
        For Each MessageNode As TreeNode In FavoriteTree.Nodes("G00001").Nodes
            NewUserInfo = DirectCast(MessageNode.Tag, UserInfoType)
            SendMessage.Append(Mid(NewUserInfo.LoginID, 2))
            SendMessage.Append(Chr(3))
            SendMessage.Append(NewUserInfo.LoginName)
            SendMessage.Append(Chr(3))
        Next
        Form_Main.Socket.SendData(SendMessage.ToString)

    End Sub

    '즐겨찾기 수정
    Private Sub Menu_즐겨찾기수정_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_즐겨찾기수정.Click

        ' Only the single SelectedNode is edited. The dialog gets the leaf text (ID without U),
        ' its address and the node itself.
        Dim SelectNode As TreeNode = FavoriteTree.SelectedNode
        If SelectNode IsNot Nothing Then

            Dim UserInfo As UserInfoType = DirectCast(SelectNode.Tag, UserInfoType)
            With Form_FavorAdd
                .Text = "즐겨찾기 수정"
                .Label_Title.Text = "즐겨찾기 수정"
                .Ok_Button1.Text = "수정"
                .LinkText.Text = Mid(UserInfo.LoginID, 2)
                .LinkURLText.Text = UserInfo.LoginName
                .SelectNode = SelectNode
                .ShowDialog(Me)
            End With

            '즐겨찾기 추가
            Dim NewUserInfo As UserInfoType
            ' Resends the whole second group in the same CA format as the add handler; a format
            ' change must be made in all three copies.
            Dim SendMessage As New StringBuilder
            SendMessage.Append("CA")               '즐겨찾기 추가
            For Each MessageNode As TreeNode In FavoriteTree.Nodes("G00001").Nodes
                NewUserInfo = DirectCast(MessageNode.Tag, UserInfoType)
                SendMessage.Append(Mid(NewUserInfo.LoginID, 2))
                SendMessage.Append(Chr(3))
                SendMessage.Append(NewUserInfo.LoginName)
                SendMessage.Append(Chr(3))
            Next
            Form_Main.Socket.SendData(SendMessage.ToString)

        End If

    End Sub

    '즐겨찾기 삭제
    Private Sub Cancel_Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button1.Click, Menu_즐겨찾기삭제.Click

        ' Silently does nothing if any selected node is a group or a leaf under G00000, the same
        ' rule MouseUp uses for the menus. Cancel_Button1 reaches here without passing through
        ' that menu state.
        If FavoriteTree.SelectedNode IsNot Nothing Then

            Dim UserInfo As UserInfoType
            For Each Node As TreeNode In FavoriteTree.SelectedNodes
                UserInfo = DirectCast(Node.Tag, UserInfoType)
                If Mid(UserInfo.LoginID, 1, 1) = "U" Then
                    If DirectCast(Node.Parent.Tag, UserInfoType).LoginID = "G00000" Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Next

            '확인 팝업 : 버튼선택
            If ShowQuestionBox("텍스톡 메신저", "선택한 즐겨찾기를 삭제하시겠습니까?", False) = True Then

                '즐겨찾기 설정
                For Each Node As TreeNode In FavoriteTree.SelectedNodes
                    ' Each node leaves both the tree and FavoriteList, so later searches no longer
                    ' land on it.
                    Node.Remove()
                    FavoriteList.Remove(Node)
                Next

                '즐겨찾기 추가
                Dim NewUserInfo As UserInfoType
                Dim SendMessage As New StringBuilder
                ' Sent only after a confirmed delete, listing the remaining second-group leaves in
                ' the CA format.
                SendMessage.Append("CA")               '즐겨찾기 추가
                For Each MessageNode As TreeNode In FavoriteTree.Nodes("G00001").Nodes
                    NewUserInfo = DirectCast(MessageNode.Tag, UserInfoType)
                    SendMessage.Append(Mid(NewUserInfo.LoginID, 2))
                    SendMessage.Append(Chr(3))
                    SendMessage.Append(NewUserInfo.LoginName)
                    SendMessage.Append(Chr(3))
                Next
                Form_Main.Socket.SendData(SendMessage.ToString)

            End If

        End If

    End Sub

    '검색 TextBox LostFocus
    Private Sub SearchTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchTextBox.LostFocus

        ' Losing focus restores the prompt text and restarts searching from the first entry;
        ' SearchData is left unchanged.
        SearchTextBox.Text = "바로가기 또는 즐겨찾기를 검색합니다."
        SearchIndex = 0

    End Sub

    '검색 TextBox GotFocus
    Private Sub SearchTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchTextBox.GotFocus

        ' Clears the prompt so the typed text becomes the search term.
        SearchTextBox.Text = ""

    End Sub

    '테두리 사용자 정의 : Textbox
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

        ' Paints the panel white and draws a solid border in RGB 213, 223, 229, framing the search
        ' box.
        Dim CurPanel As Panel = DirectCast(sender, Panel)
        Dim g As Graphics = CurPanel.CreateGraphics()
        Dim ForeBrush As Brush = Brushes.White

        '색상을 채우고 테두리를 그립니다.
        g.FillRectangle(ForeBrush, 0, 0, CurPanel.Width, CurPanel.Height)
        System.Windows.Forms.ControlPaint.DrawBorder(g, CurPanel.ClientRectangle, Color.FromArgb(213, 223, 229), System.Windows.Forms.ButtonBorderStyle.Solid)

        '그릴 객체를 삭제합니다.
        g.Dispose()

    End Sub

    '엔터키
    Private Sub SearchTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchTextBox.KeyDown

        ' Enter runs the same search as the button, so each Enter moves on to the next match.
        If e.KeyCode = Keys.Enter Then

            '검색 이벤트 실행
            SearchButton_Click(sender, e)

        End If

    End Sub

    '검색 버튼
    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click

        '선언
        Dim LoopTreeNode As TreeNode
        Dim LoopCount As Integer
        Dim FoundFlag As Boolean = False

        '검색 단어가 변경되었다면 처음부터 다시 재검색
        Dim tmp_str As String = SearchTextBox.Text
        ' SearchData persists between calls. A new term restarts from the first entry, while the
        ' same term continues after the last match.
        If SearchData <> tmp_str Then
            SearchData = tmp_str
            SearchIndex = 0
        End If

        '트리를 돌면서 해당 문자열이 포함된 게 있으면 해당 항목으로 선택 이동 : 선택 중 검색으로 변경
        '앞쪽 부터 해당 문자열이 포함된 항목을 찾아서 해당 위치 이후에 질의 시에는 다음으로 이동
        For Each LoopTreeNode In FavoriteList
            ' LoopCount is the 1-based position in FavoriteList and SearchIndex the position of
            ' the last hit, so a node is taken only if it contains the term (case-sensitive) and
            ' comes after that hit. With nodes ab, xb and ab2 and the term b, presses land on
            ' positions 1, 2 and 3; the fourth finds nothing and resets, so the fifth lands on 1
            ' again. An empty term matches every node, since InStr returns 1 for an empty search
            ' string.
            LoopCount += 1
            If InStr(LoopTreeNode.Text, tmp_str, CompareMethod.Binary) > 0 And SearchIndex < LoopCount Then
                SearchIndex = LoopCount
                FavoriteTree.SelectedNode = LoopTreeNode
                FavoriteTree.SelectedNode.EnsureVisible()
                FoundFlag = True
                Exit For
            End If
        Next

        '끝까지 찾았다면 다시 처음부터 검색
        If FoundFlag = False Then
            ' A press that reaches the end selects nothing new; the selection stays on the last
            ' match until the next search.
            SearchIndex = 0
        End If

    End Sub

    '우클릭 메뉴
    Private Sub Popup_02_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Popup_02.Opening

    End Sub

#End Region


End Class

''' <summary>
''' Dialog for adding or editing one favorite link, made of a name and a URL, with a borderless
''' title bar that can be dragged and a close button that swaps images on hover and press. On OK,
''' both fields must be non-blank after trimming, and the button caption picks add or edit mode. In
''' edit mode, SelectNode must have been set by the caller, because that node is taken out of the
''' tree and out of Form_Favor.FavoriteList before its replacement is built. The new node keeps the
''' trimmed name and URL in a UserInfoType tag and is appended under the "G00001" node of
''' Form_Favor.FavoriteTree and to FavoriteList. Closing disposes the form, so each use needs a new
''' instance.
''' </summary>
Public Class Form_FavorAdd

    ''' <summary>
    ''' In edit mode this must point at the node being edited, since OK removes it. Nothing here
    ''' checks it for Nothing before use.
    ''' </summary>
    Public SelectNode As TreeNode = Nothing

    '폼을 완전 종료한다.
    Private Sub Form_FavorAdd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ReduceMemory()
        Me.Dispose()
    End Sub

    '닫기
    Private Sub Form_FavorAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    '닫기
    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub
    '폼 이동
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ' While the left button is held, the window handle is passed on so the form moves with
            ' the mouse in place of a standard title bar.
            ControlDrag(Me.Handle)
        End If
    End Sub
    '폼 이동
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ControlDrag(Me.Handle)
        End If
    End Sub
    '닫기버튼
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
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

    Private Sub Panel3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
        Dim g As System.Drawing.Graphics
        g = Panel3.CreateGraphics

        ' White while LinkText is enabled and WhiteSmoke when it is disabled, then a silver
        ' border, so the panel follows the enabled state of the name box.
        If LinkText.Enabled = True Then
            g.FillRectangle(Brushes.White, 0, 0, Panel3.Width, Panel3.Height)
        Else
            g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel3.Width, Panel3.Height)
        End If

        System.Windows.Forms.ControlPaint.DrawBorder(g, Panel3.ClientRectangle, Color.Silver, System.Windows.Forms.ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub


    Private Sub Panel4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint
        Dim g As System.Drawing.Graphics
        g = Panel4.CreateGraphics

        ' Same scheme as Panel3, following the enabled state of the URL box.
        If LinkURLText.Enabled = True Then
            g.FillRectangle(Brushes.White, 0, 0, Panel4.Width, Panel4.Height)
        Else
            g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel4.Width, Panel4.Height)
        End If

        System.Windows.Forms.ControlPaint.DrawBorder(g, Panel4.ClientRectangle, Color.Silver, System.Windows.Forms.ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub

    Private Sub Cancel_Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button1.Click
        Me.Close()
    End Sub

    Private Sub Ok_Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button1.Click
        '이름
        If Trim(LinkText.Text) = "" Then
            ShowMessageBox("텍스톡 메신저", "즐겨찾기 이름을 입력하세요.", True)
            Exit Sub
        End If
        '주소
        If Trim(LinkURLText.Text) = "" Then
            ShowMessageBox("텍스톡 메신저", "즐겨찾기 주소를 입력하세요.", True)
            Exit Sub
        End If

        '버튼 종류에 따라 진행
        If Ok_Button1.Text = "추가" Then
            If ShowQuestionBox("텍스톡 메신저", "즐겨찾기를 추가하시겠습니까?", False) = False Then
                Exit Sub
            End If
        ElseIf Ok_Button1.Text = "수정" Then
            If ShowQuestionBox("텍스톡 메신저", "즐겨찾기를 수정하시겠습니까?", False) = False Then
                Exit Sub
            End If

            ' The old entry leaves both the tree and the list first, so an edit replaces it
            ' instead of duplicating it. Because the new node is always appended under G00001, an
            ' edited entry moves to the end of that group.
            SelectNode.Remove()
            Form_Favor.FavoriteList.Remove(SelectNode)
        End If

        ' Image index 9 is used for both the normal and the selected state.
        Dim StartCount As TreeNode = New TreeNode(Trim(LinkText.Text), 9, 9)
        Dim mInfo As UserInfoType
        ' LoginID is "U" plus the trimmed name, and LoginName holds the URL; for example, the name
        ' "Docs" gives LoginID "UDocs".
        mInfo.LoginID = "U" & Trim(LinkText.Text)
        mInfo.LoginName = Trim(LinkURLText.Text)
        mInfo.NickName = ""
        mInfo.LoginState = "0"
        mInfo.Position = "1"
        mInfo.Phone = ""
        mInfo.HP = ""
        mInfo.Part = ""
        StartCount.Tag = mInfo

        Form_Favor.FavoriteTree.Nodes("G00001").Nodes.Add(StartCount)
        Form_Favor.FavoriteList.Add(StartCount)
        Me.Close()
    End Sub
End Class

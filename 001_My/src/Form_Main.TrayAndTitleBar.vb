Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ' TrayIcon 더블클릭 이벤트 발생시 메신저 연다.
    Private Sub TrayIcon_DoubleClick(sender As Object, e As EventArgs) Handles TrayIcon.DoubleClick
        Me.WindowState = FormWindowState.Normal
        MyBase.Show()
        Me.BringToFront()
        Me.Activate()
        LoginID.Focus()
    End Sub

    Private Sub PopupMenu_쪽지보내기_Click(sender As Object, e As EventArgs) Handles PopupMenu_쪽지보내기.Click
        '선택한 사용자로 쪽지를 보낸다.
        Call ProcessMemoSend(True)
    End Sub

    Private Sub Socket_SocketConnect() Handles Socket.SocketConnect
        Dim SendData As String

        ReLoginTimer.Enabled = False
        ReLoginFlag = False

        '접속된 소켓에 로그인 메세지를 보낸다.
        SendData = "AB" & MyInfo.LoginID & ChrW(2) & MD5Encode(MyInfo.LoginPassword) & ChrW(2) & Socket.LocalEP.Address.ToString & ChrW(2) & Socket.LocalEP.Port.ToString
        Socket.SendData(SendData)
    End Sub

    Private Sub Socket_SocketDataArrival(WorkClass As Object, Data As String) Handles Socket.SocketDataArrival
        ' 소켓 데이터가 도착하면 발생
        Try
            Me.BeginInvoke(SocketDataProcessDelegate, WorkClass, Data)
        Catch
        End Try
    End Sub

    Private Sub Socket_SocketClose(CloseCode As Integer) Handles Socket.SocketClose
        ' 소켓이 종료됐을 때 호출
        Try
            Me.BeginInvoke(SocketErrorProcessDelegate, CloseCode)
        Catch
        End Try
    End Sub

    Private Sub Menu_내대화명설정_Click(sender As Object, e As EventArgs) Handles MiniPopupMenu_내대화명설정.Click
        If Not Form_Setting.Visible Then
            Form_Setting.Button_01_Click(Form_Setting.Button_03, Nothing)
            ' Focused when the dialog is shown.
            Form_Setting.ActiveControl = Form_Setting.MyNickNameText

            Form_Setting.ShowDialog(Me)
        End If
    End Sub

#Region "트리메뉴 관련"
    Private Sub PrivateTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivateTree.MouseUp
        Dim ptLoc As Point
        Dim SelectedNodesCount As Integer
        Dim UserInfo As UserInfoType

        If Not PrivateTree.SelectedNode Is Nothing Then
            SelectedNodesCount = PrivateTree.SelectedNodes.Count
            If SelectedNodesCount = 1 Then
                UserInfo = CType(PrivateTree.SelectedNode.Tag, UserInfoType)
                If Mid(UserInfo.LoginID, 1, 1) = "U" Then
                    PopupMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
                    PopupMenu_대화하기.Text = "대화 하기(&D)"
                    PopupMenu_파일보내기.Text = "파일 보내기(&F)"

                    If Not (UserInfo.LoginState = ONOFF_OFFLINE) Then
                        PopupMenu_대화하기.Enabled = True
                        PopupMenu_파일보내기.Enabled = True
                    Else
                        PopupMenu_대화하기.Enabled = False
                        PopupMenu_파일보내기.Enabled = False
                    End If

                    Menu_친구삭제.Enabled = True
                    Menu_그룹이름변경.Enabled = False
                    Menu_그룹삭제.Enabled = False
                    PopupMenu_쪽지보내기.Enabled = True
                    PopupMenu_친구삭제.Enabled = True
                    PopupMenu_그룹이름변경.Enabled = False
                    PopupMenu_그룹삭제.Enabled = False
                    PopupMenu_프로필.Enabled = True
                Else
                    PopupMenu_쪽지보내기.Text = "그룹으로 쪽지 보내기(&M)"
                    PopupMenu_대화하기.Text = "그룹으로 대화 하기(&D)"
                    PopupMenu_파일보내기.Text = "그룹으로 파일 보내기(&F)"

                    Menu_친구삭제.Enabled = False
                    Menu_그룹이름변경.Enabled = True
                    Menu_그룹삭제.Enabled = True
                    PopupMenu_쪽지보내기.Enabled = True
                    PopupMenu_친구삭제.Enabled = False
                    PopupMenu_그룹이름변경.Enabled = True
                    PopupMenu_그룹삭제.Enabled = True
                    PopupMenu_대화하기.Enabled = True
                    PopupMenu_파일보내기.Enabled = True
                    PopupMenu_프로필.Enabled = False
                End If
            ElseIf SelectedNodesCount > 1 Then
                PopupMenu_쪽지보내기.Text = "그룹으로 쪽지 보내기(&M)"
                PopupMenu_대화하기.Text = "그룹으로 대화하기(&D)"
                PopupMenu_파일보내기.Text = "그룹으로 파일 보내기(&F)"


                Menu_친구삭제.Enabled = True
                Menu_그룹이름변경.Enabled = False
                Menu_그룹삭제.Enabled = False
                PopupMenu_쪽지보내기.Enabled = True
                PopupMenu_친구삭제.Enabled = True
                PopupMenu_그룹이름변경.Enabled = False
                PopupMenu_그룹삭제.Enabled = False
                PopupMenu_대화하기.Enabled = True
                PopupMenu_파일보내기.Enabled = True
                PopupMenu_프로필.Enabled = True
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ptLoc.X = e.X
            ptLoc.Y = e.Y

            PopupMenu.Show(PrivateTree, ptLoc)
        End If
    End Sub

    Private Sub CompanyTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CompanyTree.MouseUp
        Dim ptLoc As Point
        Dim SelectedNodesCount As Integer
        Dim UserInfo As UserInfoType

        If Not CompanyTree.SelectedNode Is Nothing Then
            SelectedNodesCount = CompanyTree.SelectedNodes.Count
            If SelectedNodesCount = 1 Then
                UserInfo = CType(CompanyTree.SelectedNode.Tag, UserInfoType)
                If Mid(UserInfo.LoginID, 1, 1) = "U" Then
                    PopupMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
                    PopupMenu_대화하기.Text = "대화 하기(&D)"
                    PopupMenu_파일보내기.Text = "파일 보내기(&F)"

                    If Not (UserInfo.LoginState = ONOFF_OFFLINE) Then
                        PopupMenu_대화하기.Enabled = True
                        PopupMenu_파일보내기.Enabled = True
                    Else
                        PopupMenu_대화하기.Enabled = False
                        PopupMenu_파일보내기.Enabled = False
                    End If

                    Menu_친구추가.Enabled = True
                    PopupMenu_친구추가.Enabled = True
                    PopupMenu_쪽지보내기.Enabled = True
                    PopupMenu_프로필.Enabled = True
                Else
                    PopupMenu_쪽지보내기.Text = "그룹으로 쪽지 보내기(&M)"
                    PopupMenu_대화하기.Text = "그룹으로 대화 하기(&D)"
                    PopupMenu_파일보내기.Text = "그룹으로 파일 보내기(&F)"

                    PopupMenu_대화하기.Enabled = True
                    PopupMenu_파일보내기.Enabled = True
                    Menu_친구추가.Enabled = False
                    PopupMenu_친구추가.Enabled = False
                    PopupMenu_쪽지보내기.Enabled = True
                    PopupMenu_프로필.Enabled = False
                End If
            ElseIf SelectedNodesCount > 1 Then
                PopupMenu_쪽지보내기.Text = "그룹으로 쪽지 보내기(&M)"
                PopupMenu_대화하기.Text = "그룹으로 대화 하기(&D)"
                PopupMenu_파일보내기.Text = "그룹으로 파일 보내기(&F)"

                PopupMenu_대화하기.Enabled = True
                PopupMenu_파일보내기.Enabled = True
                Menu_친구추가.Enabled = True
                PopupMenu_친구추가.Enabled = True
                PopupMenu_쪽지보내기.Enabled = True
                PopupMenu_프로필.Enabled = True
            End If
        Else
            CompanyTree.SelectedNode = Nothing
            PopupMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
            PopupMenu_대화하기.Text = "대화 하기(&D)"
            PopupMenu_파일보내기.Text = "파일 보내기(&F)"

            Menu_친구삭제.Enabled = False
            Menu_그룹이름변경.Enabled = False
            Menu_그룹삭제.Enabled = False
            PopupMenu_쪽지보내기.Enabled = False
            PopupMenu_친구추가.Enabled = False
            PopupMenu_친구삭제.Enabled = False
            PopupMenu_그룹이름변경.Enabled = False
            PopupMenu_그룹삭제.Enabled = False
            PopupMenu_대화하기.Enabled = False
            PopupMenu_파일보내기.Enabled = False
            PopupMenu_프로필.Enabled = False
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ptLoc.X = e.X
            ptLoc.Y = e.Y

            PopupMenu.Show(CompanyTree, ptLoc)
        End If
    End Sub

    Private Sub PopupMenu_그룹전체열기_Click(sender As Object, e As EventArgs) Handles PopupMenu_그룹전체열기.Click
        If CompanyTree.Visible Then
            CompanyTree.BeginUpdate()

            CompanyTree.ExpandAll()
            CompanyTree.SelectedNode = CompanyTree.Nodes(0)

            CompanyTree.EndUpdate()
        Else
            PrivateTree.BeginUpdate()

            PrivateTree.ExpandAll()
            PrivateTree.SelectedNode = PrivateTree.Nodes(0)

            PrivateTree.EndUpdate()
        End If
    End Sub

    Private Sub PopupMenu_그룹전체닫기_Click(sender As Object, e As EventArgs) Handles PopupMenu_그룹전체닫기.Click
        If CompanyTree.Visible Then
            CompanyTree.BeginUpdate()

            CompanyTree.CollapseAll()
            CompanyTree.Nodes(0).Expand()

            CompanyTree.SelectedNode = CompanyTree.Nodes(0)

            CompanyTree.EndUpdate()
        Else
            PrivateTree.BeginUpdate()

            PrivateTree.CollapseAll()
            PrivateTree.SelectedNode = PrivateTree.Nodes(0)

            PrivateTree.EndUpdate()
        End If
    End Sub

#End Region

#Region "메모관련"
    Private Sub MemoLabel_Click(sender As Object, e As EventArgs) Handles MemoLabel.Click, Picture_Memo.Click
        If Not Form_MemoBox.Visible Then
            Form_MemoBox.MemoIndex = 0
            Form_MemoBox.Show()
        End If

        Form_MemoBox.WindowState = FormWindowState.Normal
        Form_MemoBox.BringToFront()
        Form_MemoBox.Activate()
    End Sub
#End Region

#Region "트레이 메뉴관련"
    Private Sub TrayPopupMenu_로그인_Click(sender As Object, e As EventArgs) Handles TrayPopupMenu_로그인.Click
        Me.WindowState = FormWindowState.Normal
        MyBase.Show()
        Me.BringToFront()
        Me.Activate()
        LoginID.Focus()
    End Sub
#End Region

#Region "사용자 상태 변경"
    Private Sub StateTimer_Tick(sender As Object, e As EventArgs) Handles StateTimer.Tick
        ' 대기 설정 처리
        If EnvironmentInfo.WaitFlag Then
            If (KeyBoardCheck() = False) And (MouseCheck() = False) Then
                If MyInfo.LoginState = ONOFF_ONLINE Then
                    If WaitTimer.Enabled = False Then
                        WaitTimer.Stop()

                        WaitTimer.Interval = 1000 * 60
                        WaitTimer.Tag = EnvironmentInfo.WaitFlagMinute
                        WaitTimer.Start()
                    End If
                End If
            Else
                WaitTimer.Stop()

                If TimerWaitFlag = True AndAlso MyInfo.LoginState <> ONOFF_ONLINE Then
                    MyStateProcess(1, False)
                End If
            End If
        Else
            StateTimer.Stop()
        End If
    End Sub

    Private Sub WaitTimer_Tick(sender As Object, e As EventArgs) Handles WaitTimer.Tick
        WaitTimer.Tag -= 1

        If WaitTimer.Tag = 0 AndAlso MyInfo.LoginState <> ONOFF_STATE_REST Then
            TimerWaitFlag = True
            MyStateProcess(2, True)
        End If
    End Sub
#End Region


    Private Sub Menu_메신저정보_Click(sender As Object, e As EventArgs) Handles Menu_메신저정보.Click
        Form_ProgramInfo.ShowDialog(Me)
    End Sub

    Private Sub PopupMenu_파일보내기_Click(sender As Object, e As EventArgs) Handles PopupMenu_파일보내기.Click
        ShowDialogWindow(True, True)
    End Sub



#Region "최소화, 최대화, 닫기 버튼 마우스 이벤트 처리"
    Private Sub PictureBox_Min_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    Private Sub PictureBox_Min_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1

        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub PictureBox_Max_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub

    Private Sub PictureBox_Max_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    Private Sub PictureBox_Max_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub

    Private Sub PictureBox_Max_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub

    Private Sub FavoriteTree_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles FavoriteTree.MouseDoubleClick
        Dim MouseLocation As Point
        Dim MouseOver As TreeNode
        Dim UserInfo As UserInfoType
        Dim NodeBounds As Rectangle

        MouseLocation.X = e.X
        MouseLocation.Y = e.Y

        MouseOver = FavoriteTree.GetNodeAt(MouseLocation)

        If Not MouseOver Is Nothing Then
            NodeBounds = MouseOver.Bounds
            If e.X >= NodeBounds.Left And e.X <= NodeBounds.Right Then
                UserInfo = CType(FavoriteTree.SelectedNode.Tag, UserInfoType)

                If Mid(UserInfo.LoginID, 1, 1) = "U" Then
                    Try
                        Process.Start(UserInfo.LoginName)
                    Catch
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub MessengerMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If WindowFormState = True Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub
#End Region

#Region "왼쪽패널 타이틀 관련 더블 클릭 처리"
    Private Sub Panel_01_Title_DoubleClick(sender As Object, e As EventArgs) Handles Panel_01.DoubleClick

        PictureBox_Max_MouseUp(sender, e)
    End Sub
#End Region

#Region "프로그램 폼 이동하기"
    Private Sub Panel_Main_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel_Main.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub Picture_Ad1_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Picture_Ad1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub Picture_Ad3_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Picture_Ad3.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub


    Private Sub Panel_01_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel_01.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub
#End Region

#Region "창닫기(종료) 버튼 마우스 이벤트 처리"
    Private Sub PictureBox_Close_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox_Close_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1

        Me.Close()
    End Sub
#End Region

#Region "메인 폼 창 크기 조절"
    Private Sub PictureBox2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlResize(Me.Handle)
        End If
    End Sub
#End Region

#Region "내 대화명 변경 팝업메뉴"
    Private Sub MyNickNameLabel_Click(sender As Object, e As EventArgs) Handles MyNickNameLabel.Click, MyName.Click
        Dim ptLoc As Point
        ptLoc.X = 0 : ptLoc.Y = 17
        MiniPopupMenu.Show(MyName, ptLoc)
    End Sub
#End Region

#Region "내용이 없을 경우 그리드 테두리 그리기"
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        Dim g As System.Drawing.Graphics

        g = Panel2.CreateGraphics()
        g.FillRectangle(Brushes.White, 0, 0, Panel2.Width, Panel2.Height)
        ControlPaint.DrawBorder(g, Panel2.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub

#End Region

#Region "대화 목록그리드 더블클릭 처리"
    Private Sub Data_A01_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Data_A01.CellDoubleClick
        Form_PreDialog.DisplayDialog(e.RowIndex)
        Form_PreDialog.Show()
        Form_PreDialog.BringToFront()
    End Sub
#End Region

    Private Sub Data_A01_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles Data_A01.CellPainting
        If e.RowIndex < 0 Then Exit Sub

        Dim g As Graphics = e.Graphics
        Dim sel As Boolean = ((e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected)
        Dim TextColor As Color = Color.FromArgb(0, 0, 0)
        Dim backColor As Color = CType(IIf(sel, Color.FromArgb(51, 153, 255), Color.FromArgb(255, 255, 255)), Color)
        Dim serifFont As New Font("돋움", 9)
        Dim ICX As Integer = e.CellBounds.Left + e.CellStyle.Padding.Left
        Dim ICY As Integer = e.CellBounds.Top + e.CellStyle.Padding.Top
        Dim ICW As Integer = e.CellBounds.Width - (e.CellStyle.Padding.Left + e.CellStyle.Padding.Right)
        Dim ICH As Integer = e.CellStyle.Padding.Top + e.CellStyle.Padding.Bottom + 12
        Dim Bm As Bitmap
        Dim Flag As Integer

        Dim Fill As New SolidBrush(backColor)
        g.FillRectangle(Fill, e.CellBounds)
        Fill.Dispose()
        Select Case e.ColumnIndex
            Case 0
                Bm = CType(ImageList1.Images(0), Bitmap)

                If DialogList(e.RowIndex).Count > 1 Then
                    Dim UserIDList As String() = Split(DialogList(e.RowIndex).DialogUserID, ChrW(3))
                    For i As Integer = 0 To UserIDList.Length - 1
                        If UserIDList(i) <> "" AndAlso UserIDList(i) <> MyInfo.LoginID Then
                            If GetUserInfo(UserIDList(i)).LoginState = ONOFF_OFFLINE Then
                                Flag += 1
                            End If
                        End If
                    Next
                    If Flag = 0 Then
                        Bm = Resource_Messenger.다중대화전체온라인
                    Else
                        Bm = Resource_Messenger.다중대화일부온라인
                    End If
                Else
                    Dim UserIDList As String() = Split(DialogList(e.RowIndex).DialogUserID, ChrW(3))
                    For i As Integer = 0 To UserIDList.Length - 1
                        If UserIDList(i) <> "" AndAlso UserIDList(i) <> MyInfo.LoginID Then
                            If GetUserInfo(UserIDList(i)).LoginState = ONOFF_OFFLINE Then
                                Bm = Resource_Messenger.단일대화오프라인
                            Else
                                Bm = Resource_Messenger.단일대화온라인
                            End If
                        End If
                    Next
                End If
                g.DrawImage(Bm, ICX + 6, ICY + 6, 28, 28)

            Case 1
                If sel Then
                    TextRenderer.DrawText(e.Graphics, DialogList(e.RowIndex).DialogUser, serifFont, New Rectangle(ICX, ICY + 5, ICW, ICH), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, "지난 대화 보기", serifFont, New Rectangle(ICX, ICY + ICH + 12, ICW, ICH), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    TextRenderer.DrawText(e.Graphics, DialogList(e.RowIndex).DialogUser, serifFont, New Rectangle(ICX, ICY + 5, ICW, ICH), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, "지난 대화 보기", serifFont, New Rectangle(ICX, ICY + ICH + 12, ICW, ICH), Color.Gray, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                End If

            Case 2
                Dim Dt As Date = CType(Format(Val(Mid(DialogList(e.RowIndex).DialogDate, 1, 8)), "0000-00-00"), Date)

                If sel Then
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(DialogList(e.RowIndex).DialogDate, 1, 8)), "0000-00-00") & " ", serifFont, New Rectangle(ICX, ICY + 5, ICW, ICH), Color.White, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(DialogList(e.RowIndex).DialogDate, 9, 6)), "00:00:00") & " ", serifFont, New Rectangle(ICX, ICY + ICH + 12, ICW, ICH), Color.White, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(DialogList(e.RowIndex).DialogDate, 1, 8)), "0000-00-00") & " ", serifFont, New Rectangle(ICX, ICY + 5, ICW, ICH), Color.Gray, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(DialogList(e.RowIndex).DialogDate, 9, 6)), "00:00:00") & " ", serifFont, New Rectangle(ICX, ICY + ICH + 12, ICW, ICH), Color.Gray, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                End If
        End Select
        serifFont.Dispose()
        e.Handled = True
    End Sub

    Private Sub Data_RowPostPaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles Data_A01.RowPostPaint
        e.Graphics.DrawRectangle(Pens.LightGray, e.RowBounds)
    End Sub

#Region "주소록 테두리 그리기 관련"
    Private Sub Panel_X01_Paint(sender As Object, e As PaintEventArgs) Handles Panel_X01.Paint
        Dim g As System.Drawing.Graphics

        g = Panel_X01.CreateGraphics()
        g.FillRectangle(Brushes.White, 0, 0, Panel_X01.Width, Panel_X01.Height)
        ControlPaint.DrawBorder(g, Panel_X01.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub
#End Region

#Region "주소록 탭 창 이벤트 처리"
    Private Sub Label_Title_DoubleClick(sender As Object, e As EventArgs) Handles Label_Title.DoubleClick

        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub Label_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub
#End Region

#Region "환경설정 테두리 그리기"
    Private Sub Panel4_Paint(sender As Object, e As PaintEventArgs) Handles Panel4.Paint
        Dim g As System.Drawing.Graphics

        g = Panel4.CreateGraphics()
        g.FillRectangle(Brushes.White, 0, 0, Panel4.Width, Panel4.Height)
        ControlPaint.DrawBorder(g, Panel4.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub
#End Region

    Private Sub PictureBox_Icon_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    Private Sub Label_03_Click(sender As Object, e As EventArgs) Handles Label_03.Click
        Popup_01.Show(Label_03, 0, 0)
    End Sub

    Private Sub IDSaveCheckBox_Click(sender As Object) Handles IDSaveCheckBox.UxChange
        EnvironmentInfo.LoginIDSaveFlag = IDSaveCheckBox.UxCheck
        If EnvironmentInfo.AutoLogin Then
            IDSaveCheckBox.UxCheck = True
            EnvironmentInfo.LoginIDSaveFlag = True
        End If

        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "LoginIDSaveFlag", EnvironmentInfo.LoginIDSaveFlag)
        If Not EnvironmentInfo.LoginIDSaveFlag Then WriteRegKey("Software\Brinotia\Tax Talk Messenger", "LoginID", "")
    End Sub


End Class

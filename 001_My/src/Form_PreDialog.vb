Imports System.ComponentModel

Public Class Form_PreDialog

    Dim WindowFormState As Boolean = False
    Dim DialogID As String
    Dim DialogUserID As String
    Dim DialogType As String
    Dim DialogCount As Integer
    Dim List_01 As BindingList(Of DialogUserType) = New BindingList(Of DialogUserType)

#Region " 윈도우 API, 폼 속성 설정 "

    ''' <summary>
    ''' Adds extra bits to the window style and the class style before the window handle is created,
    ''' so they take effect when the form is first built.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.Style = cp.Style Or &H20000
            cp.ClassStyle = cp.ClassStyle Or &H8
            Return cp
        End Get
    End Property

#End Region

#Region " 동적 변수 "

#End Region

#Region " 폼 관련 "

    ''' <summary>
    ''' Loads a stored conversation from DialogList(Index) into this read-only preview. It keeps the
    ''' dialog ID, the participant list and the count for the button handlers, fills the header
    ''' labels, rebuilds the transcript and picks the status icon. It must run before the user
    ''' clicks Icon_01, Icon_02 or Icon_03, because all three read the fields set here.
    ''' </summary>
    Public Sub DisplayDialog(Index As Integer)
        DialogID = DialogList(Index).DialogID
        DialogUserID = DialogList(Index).DialogUserID
        DialogCount = DialogList(Index).Count

        Label_03.Text = DialogList(Index).DialogUser
        ' Val turns the stored date text into a number, and the format mask splits its digits into
        ' groups of 4, 2, 2, 2, 2 and 2, each followed by a Korean unit label. A 14-digit value in
        ' the yyyyMMddHHmmss layout used for StartNow in this class therefore reads as year,
        ' month, day, hour, minute and second.
        Label_04.Text = Format(Val(DialogList(Index).DialogDate), "0000년00월00일 00시00분00초")

        ' The transcript is stored as several RTF documents joined by Chr(4). The loop below
        ' pastes them one after another.
        Dim RtfTemp() As String = Split(DialogList(Index).DialogData, Chr(4))
        For i = 0 To RtfTemp.Length - 1
            If i = 0 Then
                ' The first chunk replaces the whole box content, which also clears whatever an
                ' earlier DisplayDialog call left behind.
                RichTextBox.Rtf = RtfTemp(i)
            Else
                ' Just before the final chunk, a gray banner line showing the last dialog date is
                ' appended. With chunks A, B and C, the result is A, then B, then the banner, then
                ' C. With a single chunk there is no banner.
                If i = RtfTemp.Length - 1 Then
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectionColor = Color.White
                    RichTextBox.SelectionBackColor = Color.DimGray
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.AppendText(vbNewLine & "마지막 대화한 날짜 : " & Format(Val(DialogList(Index).DialogDate), "0000년00월00일 00시00분00초") & vbNewLine & vbNewLine)
                    RichTextBox.ScrollToCaret()
                End If
                ' SelectedRtf inserts at the caret. Because the caret was moved to the end on the
                ' previous pass, each chunk is appended rather than overwriting earlier text.
                RichTextBox.SelectedRtf = RtfTemp(i)
            End If
            ' Moves the caret to the end again so the next chunk or banner lands after the text
            ' just added.
            RichTextBox.SelectionStart = RichTextBox.TextLength

        Next

        ' A count above 1 marks a group conversation (DialogType "2"), and anything else marks a
        ' one-to-one conversation (DialogType "1"). Icon_02_Click branches on this value.
        If DialogCount > 1 Then
            DialogType = "2"

            ' Participant IDs are separated by Chr(3), and empty entries such as a trailing
            ' separator are skipped. The local user's own ID is excluded.
            Dim DialogUserID_Temp() As String = Split(DialogUserID, Chr(3))
            Dim OnlineState As Integer

            For i = 0 To DialogUserID_Temp.Length - 1
                If DialogUserID_Temp(i) <> "" Then
                    If DialogUserID_Temp(i) <> MyInfo.LoginID Then
                        If GetUserInfo(DialogUserID_Temp(i)).LoginState = "0" Then
                            ' Despite its name, OnlineState counts participants whose LoginState
                            ' is "0". The all-online icon is shown only when that count stays at
                            ' zero.
                            OnlineState += 1
                        End If
                    End If
                End If
            Next

            If OnlineState = 0 Then
                Icon_02.Image = Resource_Messenger.다중대화전체온라인
            Else
                Icon_02.Image = Resource_Messenger.다중대화일부온라인
            End If
        Else
            DialogType = "1"

            Dim DialogUserID_Temp() As String = Split(DialogUserID, Chr(3))
            ' In the one-to-one case the icon is set once per other participant, so if more than
            ' one other ID is present, the last one decides the icon.
            For i = 0 To DialogUserID_Temp.Length - 1
                If DialogUserID_Temp(i) <> "" Then
                    If DialogUserID_Temp(i) <> MyInfo.LoginID Then
                        If GetUserInfo(DialogUserID_Temp(i)).LoginState = "0" Then
                            Icon_02.Image = Resource_Messenger.단일대화오프라인
                        Else
                            Icon_02.Image = Resource_Messenger.단일대화온라인

                        End If
                    End If
                End If
            Next

        End If

    End Sub

    Private Sub Form_PreDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
        ReduceMemory()
    End Sub

    Private Sub Form_PreDialog_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the borderless layout. The title label is parented to the title picture so it draws
    ''' on top of it, and the start size of 450 by 350 matches the minimum size that Icon_02_Click
    ''' restores.
    ''' </summary>
    Private Sub Form_PreDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        Label_Title.Parent = PictureBox_Title

        PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, Nothing)

        Me.Width = 450
        Me.Height = 350

        ' Binds the grid to List_01. From here on, adding to or clearing the BindingList updates
        ' the grid rows directly.
        Data_A01.DataSource = List_01
    End Sub

    ''' <summary>
    ''' Opens a clicked link in the default handler only when it parses as an absolute URI with the
    ''' http, https, ftp or mailto scheme. Other links are ignored, and any exception from the
    ''' launch is swallowed.
    ''' </summary>
    Private Sub RichTextBox_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox.LinkClicked
        Try
            Dim LinkUri As Uri = Nothing
            If Uri.TryCreate(e.LinkText, UriKind.Absolute, LinkUri) AndAlso
               (LinkUri.Scheme = Uri.UriSchemeHttp OrElse LinkUri.Scheme = Uri.UriSchemeHttps OrElse
                LinkUri.Scheme = Uri.UriSchemeFtp OrElse LinkUri.Scheme = Uri.UriSchemeMailto) Then
                System.Diagnostics.Process.Start(LinkUri.AbsoluteUri)
            End If
        Catch

        End Try
    End Sub

#End Region

#Region " 버튼 관련 "

    ''' <summary>
    ''' The caption buttons swap among three images per state: 1 for normal, 2 for hover and 3 for
    ''' pressed. The action happens on MouseUp.
    ''' </summary>
    Private Sub PictureBox_Min_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    Private Sub PictureBox_Min_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized
    End Sub


    ''' <summary>
    ''' WindowFormState records whether this form was maximized through its own button. It decides
    ''' whether the restore images or the maximize images are shown.
    ''' </summary>
    Private Sub PictureBox_Max_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Max.MouseDown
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

    ''' <summary>
    ''' Toggles between maximized and normal size and keeps the image, the tooltip and
    ''' WindowFormState in step. The title double-click handlers reuse this method.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub

    ''' <summary>
    ''' If the window returns to Normal by any other route while the flag says maximized, this
    ''' resets the flag, the image and the tooltip. Otherwise the next button press would try to
    ''' restore a window that is already normal.
    ''' </summary>
    Private Sub Form_PreDialog_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowFormState = True AndAlso Me.WindowState = FormWindowState.Normal Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub

    Private Sub Label_Title_DoubleClick(sender As Object, e As EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' While the left button is held over the title label, ControlDrag is called with the form
    ''' handle so that dragging the label moves the form.
    ''' </summary>
    Private Sub Label_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles Label5.MouseMove, Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Title_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub PictureBox_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseMove, PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Close_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox_Close_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dragging the resize grip with the left button calls ControlResize with the form handle.
    ''' </summary>
    Private Sub PictureBox_Resize_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlResize(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reopens the previewed conversation as a live dialog. In a group conversation, the online
    ''' participants go into one new group dialog, and the user is then offered a memo to the
    ''' offline participants. In a one-to-one conversation, the user gets either an existing or new
    ''' peer dialog, or a memo prompt if the peer is offline.
    ''' </summary>
    Private Sub Icon_01_Click(sender As Object, e As EventArgs) Handles Icon_01.Click
        If DialogCount > 1 Then
            'GroupDialog
            Dim DialogUserID_Temp() As String = Split(DialogUserID, Chr(3))
            Dim OnlineState As Integer = 0
            Dim OfflineState As Integer = 0
            Dim OnlineUserList As String = String.Empty
            Dim OfflineUserList As String = String.Empty
            ' OfflineUserList and OnlineUserList collect IDs with the first character of LoginID
            ' dropped, each followed by Chr(3). Splitting them later yields a trailing empty
            ' entry, which GroupDialog skips.
            Dim OfflineUserName As String = String.Empty

            For i = 0 To DialogUserID_Temp.Length - 1
                If DialogUserID_Temp(i) <> "" Then
                    If DialogUserID_Temp(i) <> MyInfo.LoginID Then
                        Dim TempInfo As UserInfoType = GetUserInfo(DialogUserID_Temp(i))
                        If TempInfo.LoginState = "0" Then
                            OfflineState += 1
                            OfflineUserList &= Mid(TempInfo.LoginID, 2) & Chr(3)
                            ' Only the first offline user is named. Each further offline user
                            ' appends " 외", and the count of the others is added just before the
                            ' prompt is shown.
                            If OfflineState = 1 Then
                                OfflineUserName &= "[" & TempInfo.Position & "] " & TempInfo.LoginName
                            Else
                                OfflineUserName &= " 외"
                            End If
                        Else
                            OnlineState += 1
                            OnlineUserList &= Mid(TempInfo.LoginID, 2) & Chr(3)
                        End If
                    End If
                End If
            Next

            ' A group dialog is opened only when at least one participant is online. With no one
            ' online, only the memo question below appears.
            If OnlineState > 0 Then
                Dim Array_01() As String = Split(OnlineUserList, Chr(3))
                GroupDialog(Array_01)
            End If

            If OfflineState > 0 Then
                If OfflineState > 1 Then OfflineUserName &= " " & OfflineState - 1 & "명"
                If ShowQuestionBox("알림", "선택하신 사용자 중 일부 사용자가 현재 오프라인 상태입니다." & "\n" & "오프라인 상태의 " & OfflineUserName & " 님에게 쪽지를 보내시겠습니까?") Then
                    ShowMemoSend(OfflineUserList)
                End If
            End If

        Else
            Dim DialogUserID_Temp() As String = Split(DialogUserID, Chr(3))
            For i = 0 To DialogUserID_Temp.Length - 1
                If DialogUserID_Temp(i) <> "" Then
                    If DialogUserID_Temp(i) <> MyInfo.LoginID Then
                        Dim TempInfo As UserInfoType = GetUserInfo(DialogUserID_Temp(i))
                        If TempInfo.LoginState = "0" Then
                            ' An offline peer gets a memo offer instead of a dialog. The memo
                            ' target is LoginID with its first character removed, the same form
                            ' used for dialog destinations.
                            If ShowQuestionBox("알림", "선택하신 사용자는 현재 오프라인 상태입니다." & "\n" & "대화했던 [" & TempInfo.Position & "] " & TempInfo.LoginName & " 님에게 쪽지를 보내시겠습니까?") Then ShowMemoSend(Mid(TempInfo.LoginID, 2))
                        Else
                            'PeerDialog
                            PeerDialog(TempInfo)
                        End If
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Creates and shows a new group dialog with the local user plus every non-empty ID in
    ''' UserList. For each of those IDs it makes sure a user socket entry exists and is connecting.
    ''' A fresh window is always opened, with no reuse of an existing one.
    ''' </summary>
    Friend Sub GroupDialog(UserList() As String)

        Dim NewDialog As Form_Dialog
        Dim NewDialogGuid As Guid
        Dim UserOtherState As String
        Dim OfflineName As String = String.Empty

        'GUID 생성을 요청하여 다중대화창 개설
        NewDialogGuid = Guid.NewGuid
        NewDialog = New Form_Dialog
        Dim OfflineCount As Integer

        With NewDialog
            ' The GUID plus "-" plus the local login ID serves as both the dialog's own key and
            ' its key in UserDialogList, so the two stay in sync.
            .DialogGuid = NewDialogGuid.ToString & "-" & MyInfo.LoginID
            .StartNow = Format(Now, "yyyyMMddHHmmss")
            UserDialogList.Add(NewDialogGuid.ToString & "-" & MyInfo.LoginID, NewDialog)

            .DialogType = 1
            ' An empty DestinationID keeps PeerDialog's search for an existing one-to-one window
            ' from matching this group window.
            .DestinationID = ""
            .Text = "다중 대화방"
            .Panel5.Visible = True
            .Panel_Main.Visible = False
            .MainMenu_원격제어요청.Enabled = False
            .MainMenu_화상채팅요청.Enabled = False
            .Label_Title.Text = .Text
            ' The local user is added first. Label4 and the welcome text then count everyone, the
            ' local user included.
            .List_Dialog.Add(MyInfo.LoginID, Nothing)
            .List_User.Add(MyInfo.LoginID, Nothing)

            For Each Item In UserList
                If Item IsNot Nothing AndAlso Item.Length > 0 Then
                    .List_Dialog.Add(Item, Nothing)
                    .List_User.Add(Item, Nothing)
                    'ClientSocket 항목이 없으면 항목 추가하고 인증 시작
                    If Form_Main.Socket.UserSocketList.ContainsKey(Item) = False Then
                        Form_Main.Socket.UserSocketList.Add(Item, New Class_User)
                    End If
                    If Form_Main.Socket.UserSocketList(Item).IsConnect = False Then
                        Form_Main.Socket.UserSocketList(Item).Connect(Form_Main.Socket, Item)
                    End If
                End If
            Next
            .Label4.Text = .List_Dialog.Count & "명"
            .InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 대화방을 개설 했습니다.", 1)
            .InternalDisplayMessage("전체 " & .List_Dialog.Count & " 명이 대화에 참여 합니다.", 1)
        End With

        ' When the local user is online, the status banner is hidden and the transcript box fills
        ' the panel with a 3-pixel margin. Otherwise the banner shows the user's state, and the
        ' box starts at 43 pixels and gives up 46 pixels of height.
        If MyInfo.LoginState = ONOFF_ONLINE Then
            NewDialog.UserOther.Visible = False
            NewDialog.UserOtherText.Visible = False
            NewDialog.RichTextBox.Top = 3
            NewDialog.RichTextBox.Height = NewDialog.CenterPanel.Height - 6
        Else
            ' Maps the local user's state code to its Korean label. Codes outside 2 to 7 give an
            ' empty label inside the brackets.
            Select Case MyInfo.LoginState
                Case 2
                    UserOtherState = "자리비움"
                Case 3
                    UserOtherState = "다른 작업 중"
                Case 4
                    UserOtherState = "통화 중"
                Case 5
                    UserOtherState = "회의 중"
                Case 6
                    UserOtherState = "외근 중"
                Case 7
                    UserOtherState = "원격제어 중"
                Case Else
                    UserOtherState = ""
            End Select
            NewDialog.UserOtherText.Text = "회원님은 현재 [" & UserOtherState & "] 으로 설정되어 있습니다."
            NewDialog.UserOther.Visible = True
            NewDialog.UserOtherText.Visible = True
            NewDialog.RichTextBox.Top = 43
            NewDialog.RichTextBox.Height = NewDialog.CenterPanel.Height - 46
            NewDialog.UserOther.Refresh()
            NewDialog.UserOtherText.Refresh()
            NewDialog.UserOtherText.BringToFront()
        End If

        ' Lets pending window messages run before scrolling, so the box is laid out with its new
        ' size when ScrollToCaret is called.
        Application.DoEvents()
        NewDialog.RichTextBox.ScrollToCaret()

        NewDialog.WindowState = FormWindowState.Normal

        If OfflineCount > 0 Then
            NewDialog.InternalDisplayMessage(OfflineName, 2)
        End If

        NewDialog.Show()

        NewDialog.BringToFront()
        NewDialog.Activate()

    End Sub

    ''' <summary>
    ''' Brings up a one-to-one dialog with the given user. An existing window whose DestinationID
    ''' matches is restored and focused. Otherwise a new dialog is registered, its socket is
    ''' prepared, and its banner text and layout are set from both users' states. Nothing happens
    ''' when the target is the local user.
    ''' </summary>
    Friend Sub PeerDialog(UserInfo As UserInfoType)

        Dim TempDialog As Form_Dialog
        Dim NewDialog As Form_Dialog
        Dim NewDialogGuid As Guid
        Dim NewDialogExist As Boolean
        Dim UserOnline As String

        ' Peer IDs are compared and stored as LoginID with its first character removed. That same
        ' form is used for DestinationID, the list keys and the socket keys below.
        If Mid(UserInfo.LoginID, 2) <> MyInfo.LoginID Then
            '내가 선택한 사용자에게 1:1 대화창이 존재하는지 확인
            For Each TempDialog In UserDialogList.Values
                If TempDialog.DestinationID = Mid(UserInfo.LoginID, 2) Then
                    TempDialog.WindowState = FormWindowState.Normal
                    TempDialog.Show()
                    TempDialog.BringToFront()
                    TempDialog.Activate()
                    NewDialogExist = True
                    ' Exit Sub leaves as soon as a matching window is reused, so no second window
                    ' is ever opened for the same peer.
                    Exit Sub
                End If
            Next

            '1:1 대화창이 존재하지 않으면 새로운 Dialog_Form 개설
            If NewDialogExist = False Then
                'GUID 생성을 요청
                NewDialogGuid = Guid.NewGuid
                NewDialog = New Form_Dialog

                With NewDialog
                    'DialogGuid, StartNow 변수 설정
                    .DialogGuid = NewDialogGuid.ToString & "-" & MyInfo.LoginID
                    .StartNow = Format(Now, "yyyyMMddHHmmss")

                    'New_Dialog_Form을 솔루션 공통변수에 추가
                    UserDialogList.Add(NewDialogGuid.ToString & "-" & MyInfo.LoginID, NewDialog)

                    'DestinationID 설정
                    .DestinationID = Mid(UserInfo.LoginID, 2)
                    'List_Dialog, List_User 설정
                    .List_Dialog.Add(MyInfo.LoginID, Nothing)
                    .List_Dialog.Add(Mid(UserInfo.LoginID, 2), Nothing)
                    .List_User.Add(MyInfo.LoginID, Nothing)
                    .List_User.Add(Mid(UserInfo.LoginID, 2), Nothing)
                    .Label4.Text = .List_Dialog.Count & "명"

                    'ClientSocket 항목이 없으면 항목 추가하고 인증 시작
                    If Form_Main.Socket.UserSocketList.ContainsKey(Mid(UserInfo.LoginID, 2)) = False Then
                        Form_Main.Socket.UserSocketList.Add(Mid(UserInfo.LoginID, 2), New Class_User)
                    End If
                    If Form_Main.Socket.UserSocketList(Mid(UserInfo.LoginID, 2)).IsConnect = False Then
                        Form_Main.Socket.UserSocketList(Mid(UserInfo.LoginID, 2)).Connect(Form_Main.Socket, Mid(UserInfo.LoginID, 2))
                    End If

                    If UserInfo.NickName.Length > 0 Then
                        .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ")" & " 님과의 대화"
                    Else
                        .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 대화"
                    End If
                    .Label_Title.Text = .Text
                End With

                'LoginState
                Select Case UserInfo.LoginState
                    Case 0
                        UserOnline = "오프라인"
                    Case 1
                        UserOnline = ""
                    Case 2
                        UserOnline = "자리비움"
                    Case 3
                        UserOnline = "다른 작업 중"
                    Case 4
                        UserOnline = "통화 중"
                    Case 5
                        UserOnline = "회의 중"
                    Case 6
                        UserOnline = "외근 중"
                    Case 7
                        UserOnline = "원격제어 중"
                    Case Else
                        UserOnline = ""

                End Select

                Dim ExistUserState As Boolean

                'UserInfo
                If UserInfo.LoginState <> ONOFF_ONLINE Then
                    NewDialog.UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 [" & UserOnline & "] 이므로 응답하지 않을 수 있습니다."
                    ' ExistUserState records whether a peer warning line was written. When it is
                    ' true, the local user's own state line below is put on a new line after it.
                    ExistUserState = True
                Else
                    NewDialog.UserOtherText.Text = ""
                    ExistUserState = False
                End If
                NewDialog.UserOther.Refresh()
                NewDialog.UserOtherText.Refresh()

                Dim Temp_State As String = String.Empty
                ' A second mapping is used for the header label. Unlike the banner mapping, it
                ' names the online state, and codes outside 0 to 7 leave the label empty.
                Select Case UserInfo.LoginState
                    Case 0
                        Temp_State = "오프라인"
                    Case 1
                        Temp_State = "온라인"
                    Case 2
                        Temp_State = "자리비움"
                    Case 3
                        Temp_State = "다른 작업 중"
                    Case 4
                        Temp_State = "통화 중"
                    Case 5
                        Temp_State = "회의 중"
                    Case 6
                        Temp_State = "외근 중"
                    Case 7
                        Temp_State = "원격제어 중"
                End Select
                NewDialog.Label_01.Text = UserInfo.NickName
                NewDialog.Label_02.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & Temp_State & ")"


                ' Shows the banner whenever either side is not online. When it is shown, the
                ' transcript box starts at 43 pixels and gives up 68 pixels of height, leaving
                ' room for the one or two banner lines.
                If MyInfo.LoginState <> ONOFF_ONLINE Then '온라인이 아니면...
                    Select Case MyInfo.LoginState
                        Case 2
                            UserOnline = "자리비움"
                        Case 3
                            UserOnline = "다른 작업 중"
                        Case 4
                            UserOnline = "통화 중"
                        Case 5
                            UserOnline = "회의 중"
                        Case 6
                            UserOnline = "외근 중"
                        Case 7
                            UserOnline = "원격제어 중"
                        Case Else
                            UserOnline = ""
                    End Select

                    If ExistUserState = True Then NewDialog.UserOtherText.AppendText(vbNewLine)
                    NewDialog.UserOtherText.AppendText("회원님은 현재 [" & UserOnline & "] 으로 설정되어 있습니다.")
                    NewDialog.UserOther.Visible = True
                    NewDialog.UserOtherText.Visible = True
                    NewDialog.RichTextBox.Top = 43
                    NewDialog.RichTextBox.Height = NewDialog.CenterPanel.Height - 68
                    NewDialog.UserOtherText.BringToFront()
                    NewDialog.UserOther.Refresh()
                    NewDialog.UserOtherText.Refresh()

                Else
                    If ExistUserState = True Then
                        NewDialog.UserOther.Visible = True
                        NewDialog.UserOtherText.Visible = True
                        NewDialog.RichTextBox.Top = 43
                        NewDialog.RichTextBox.Height = NewDialog.CenterPanel.Height - 68
                        NewDialog.UserOtherText.BringToFront()
                    Else
                        NewDialog.UserOther.Visible = False
                        NewDialog.UserOtherText.Visible = False
                        NewDialog.RichTextBox.Top = 3
                        NewDialog.RichTextBox.Height = NewDialog.CenterPanel.Height - 6
                    End If
                End If

                NewDialog.RichTextBox.ScrollToCaret()
                NewDialog.WindowState = FormWindowState.Normal

                NewDialog.Show()
                NewDialog.BringToFront()
                NewDialog.Activate()

            End If
        End If

    End Sub

    ''' <summary>
    ''' In a one-to-one preview, sends "AT" followed by each other participant's ID. In a group
    ''' preview, toggles the side panel that lists the participants.
    ''' </summary>
    Private Sub Icon_02_Click(sender As Object, e As EventArgs) Handles Icon_02.Click
        If DialogType = "1" Then
            Dim DialogUserID_Temp() As String = Split(DialogUserID, Chr(3))

            For Each Item In DialogUserID_Temp
                ' And evaluates both tests, which works here because Split never yields Nothing
                ' entries, only possibly empty strings.
                If Item.Length > 0 And Item <> MyInfo.LoginID Then
                    Form_Main.Socket.SendData("AT" & Item)
                End If
            Next
        ElseIf DialogType = "2" Then
            Panel1.Visible = Not Panel1.Visible
            If Panel1.Visible = True Then

                ' The list is rebuilt from DialogUserID each time the panel opens, so no
                ' duplicates pile up across toggles.
                List_01.Clear()

                Dim DialogUserID_Temp() As String = Split(DialogUserID, Chr(3))

                For Each Item In DialogUserID_Temp

                    If Item.Length > 0 And Item <> MyInfo.LoginID Then
                        Dim TempInfo As UserInfoType = GetUserInfo(Item)
                        Dim New_Item As DialogUserType = New DialogUserType
                        New_Item.ID = Item
                        New_Item.Name = "[" & TempInfo.Position & "] " & TempInfo.LoginName
                        List_01.Add(New_Item)
                    End If
                Next
                ' The form grows by the panel's width and moves left by the same amount, so its
                ' right edge stays where it was. With a 150-pixel panel, the width goes from 450
                ' to 600 and the minimum size becomes 600 by 350, and closing the panel reverses
                ' both.
                Me.Width += Panel1.Width
                Me.MinimumSize = New Size(450 + Panel1.Width, 350)
                Me.Left -= Panel1.Width
            Else
                Me.MinimumSize = New Size(450, 350)
                Me.Width -= Panel1.Width
                Me.Left += Panel1.Width
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works only while a dialog ID is loaded and the user confirms. It sends "DC" with the ID and
    ''' then "DE", and closes the form. Clearing DialogID first means the ID is not reused by this
    ''' instance after it has been sent.
    ''' </summary>
    Private Sub Icon_03_Click(sender As Object, e As EventArgs) Handles Icon_03.Click
        If DialogID <> "" AndAlso ShowQuestionBox("텍스톡 메신저", "대화 내용을 삭제합니다.") = True Then
            Form_Main.Socket.SendData("DC" & DialogID)
            DialogID = ""
            Form_Main.Socket.SendData("DE")
            Me.Close()
        End If
    End Sub

#End Region

#Region " 우측 패널, 데이터 그리드 뷰 관련 "

    ''' <summary>
    ''' Draws a light gray outline around every row after the row has been painted.
    ''' </summary>
    Private Sub Data_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles Data_A01.RowPostPaint
        e.Graphics.DrawRectangle(System.Drawing.Pens.LightGray, e.RowBounds)
    End Sub

    ''' <summary>
    ''' Paints each data cell by hand and sets Handled, so the grid draws no default content for
    ''' those cells. Header cells, which have a RowIndex of -1, are left to the grid.
    ''' </summary>
    Private Sub Data_A01_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles Data_A01.CellPainting
        If e.RowIndex >= 0 Then
            Dim g As Graphics = e.Graphics
            Dim Sel As Boolean = (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected
            Dim bkcolor As Color = Color.FromArgb(0, 0, 0)
            ' Selected cells get a blue background and all other cells a white one. The text color
            ' below follows the same selection test.
            Dim scolor As Color = (CType(IIf(Sel, Color.FromArgb(51, 153, 255), Color.FromArgb(255, 255, 255)), Color))
            Dim szFont As New Font("돋움", 9)
            Dim x As Integer = e.CellBounds.Left + e.CellStyle.Padding.Left
            Dim y As Integer = e.CellBounds.Top + e.CellStyle.Padding.Top
            Dim w As Integer = e.CellBounds.Width - (e.CellStyle.Padding.Left + _
               e.CellStyle.Padding.Right)
            ' The text box height is the vertical padding plus 12 pixels, offset 6 pixels down, so
            ' one line of 9-point text fits. Longer names are cut with an ellipsis.
            Dim h As Integer = e.CellStyle.Padding.Top + e.CellStyle.Padding.Bottom + 12

            'Draw the cell background
            Dim Fill As New SolidBrush(scolor)
            g.FillRectangle(Fill, e.CellBounds)
            Fill.Dispose()

            Select Case e.ColumnIndex
                Case 0
                    Dim Check_Image As Bitmap = Nothing
                    Dim DialogUserID_Temp() As String = Split(DialogUserID, Chr(3))
                    ' Column 0 shows an 18-pixel offline or online icon, chosen from the current
                    ' LoginState of the row's user at paint time. A repaint therefore reflects
                    ' status changes without rebuilding List_01.
                    If GetUserInfo(List_01(e.RowIndex).ID).LoginState = "0" Then
                        Check_Image = Resource_Messenger.단일대화오프라인
                    Else
                        Check_Image = Resource_Messenger.단일대화온라인
                    End If
                    g.DrawImage(Check_Image, x + 3, y + 3, 18, 18)
                Case 1

                    If Sel Then
                        TextRenderer.DrawText(e.Graphics, List_01(e.RowIndex).Name, szFont, New Rectangle(x, y + 6, w, h), System.Drawing.Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    Else
                        TextRenderer.DrawText(e.Graphics, List_01(e.RowIndex).Name, szFont, New Rectangle(x, y + 6, w, h), System.Drawing.Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    End If
            End Select
            szFont.Dispose()

            e.Handled = True 'Tell windows we've handled the paint here
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a row sends "AT" followed by that row's participant ID, the same message the
    ''' one-to-one branch of Icon_02_Click sends.
    ''' </summary>
    Private Sub Data_A01_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Data_A01.CellDoubleClick
        Form_Main.Socket.SendData("AT" & List_01(e.RowIndex).ID)
    End Sub

#End Region

End Class

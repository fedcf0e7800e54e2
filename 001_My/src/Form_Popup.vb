''' <summary>
''' A popup notification that claims a free cell in the shared MiniDialogBoxList grid, places itself
''' beside the anchor point kept in that grid's row 0, and fades in with TransTimer. When DelayTime
''' is positive, Timer starts a fade-out (first restoring DestinationForm if AutoShow is set), and
''' the form closes once opacity reaches zero. A click on the popup restores DestinationForm, or
''' opens or reuses a chat Form_Dialog for the user in ExtraData (ExtraFlag 1), or opens an
''' http/https link in ExtraData (ExtraFlag 2). Every close path resets its grid cell to 0 before
''' Close, so later popups can reuse that position.
''' </summary>
Public Class Form_Popup

    ''' <summary>
    ''' When set, a click restores this form, and ExtraFlag is then ignored.
    ''' </summary>
    Public DestinationForm As Form
    Public AutoShow As Boolean
    ''' <summary>
    ''' Current opacity, kept between 0 and 1 and stepped by 0.15 on each TransTimer tick.
    ''' </summary>
    Public TransparentValue As Double
    ''' <summary>
    ''' False while fading in and True while fading out. TransTimer_Tick reads it to pick the
    ''' direction.
    ''' </summary>
    Public FadeProcess As Boolean
    ''' <summary>
    ''' Milliseconds before the fade-out starts. At 0 or below, Timer is never started and the popup
    ''' stays until it is clicked or closed.
    ''' </summary>
    Public DelayTime As Integer
    ''' <summary>
    ''' 1 opens a chat with the user in ExtraData, and 2 opens ExtraData as a web link. Any other
    ''' value only closes the popup on click.
    ''' </summary>
    Public ExtraFlag As Integer
    Public ExtraData As String

    ''' <summary>
    ''' Grid column (1 to 3) and row this popup holds in MiniDialogBoxList. Every close path uses
    ''' them to set that cell back to 0.
    ''' </summary>
    Dim BoxX As Integer
    Dim BoxY As Integer

    ''' <summary>
    ''' Runs once DelayTime has elapsed and switches to the fade-out. From full opacity this takes 7
    ''' ticks (1.0 minus 0.15 six times leaves 0.10, and the seventh step clamps to 0).
    ''' </summary>
    Private Sub Timer_Tick(sender As System.Object, e As System.EventArgs) Handles Timer.Tick

        If AutoShow Then
            ' Any exception is swallowed, including DestinationForm being Nothing, so the fade-out
            ' still starts.
            Try
                DestinationForm.WindowState = FormWindowState.Normal
                DestinationForm.Show()
                DestinationForm.BringToFront()
            Catch ex As Exception
            End Try
        End If

        FadeProcess = True
        Me.Opacity = TransparentValue
        ' TransTimer is restarted because the fade-in usually stopped it already, and the fade-out
        ' needs it running again.
        TransTimer.Stop()
        TransTimer.Interval = 10
        TransTimer.Start()

    End Sub

    ''' <summary>
    ''' A mouse-down on the form, its labels or its main panel acts as a click. DestinationForm
    ''' comes first, then ExtraFlag 1, then ExtraFlag 2.
    ''' </summary>
    Private Sub Form_MiniDialogBox_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, TitleLabel.MouseDown, PromptLabel.MouseDown, Panel_Main.MouseDown

        If DestinationForm IsNot Nothing Then
            Try
                DestinationForm.WindowState = FormWindowState.Normal
                DestinationForm.Show()
                DestinationForm.BringToFront()
            Catch ex As Exception
            End Try
        ElseIf ExtraFlag = 1 Then
            StartDialog()
        ElseIf ExtraFlag = 2 Then
            Try
                Dim LinkUri As Uri = Nothing
                ' Only absolute http or https URIs are launched. Relative text and other schemes
                ' do nothing.
                If Uri.TryCreate(ExtraData, UriKind.Absolute, LinkUri) AndAlso
                    (LinkUri.Scheme = Uri.UriSchemeHttp OrElse LinkUri.Scheme = Uri.UriSchemeHttps) Then
                    System.Diagnostics.Process.Start(LinkUri.AbsoluteUri)
                End If
            Catch ex As Exception
            End Try
        End If

        ' The cell is freed in every branch so the next popup can take this position.
        MiniDialogBoxList(BoxX, BoxY) = 0
        Me.Close()
    End Sub

    Private Sub MiniDialogBox_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call ReduceMemory()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Scans columns 1 to 3 and, in each, rows 1 up to the grid's upper bound, and takes the first
    ''' cell that holds 0. Anchor X is in cell (0,0) and anchor Y in cell (0,1); the offsets grow
    ''' left and up. Example: anchor (1920, 1040) with a 250 by 100 form gives (1670, 940) at cell
    ''' (1,1) and (1420, 740) at cell (2,3).
    ''' </summary>
    Private Sub MiniDialogBox_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        BoxX = 1
        Do While BoxX <= 3

            ' The loop variable is the BoxY field itself, so the found row stays stored for later
            ' release.
            For BoxY = 1 To MiniDialogBoxList.GetUpperBound(1)
                If MiniDialogBoxList(BoxX, BoxY) = 0 Then
                    Me.Left = MiniDialogBoxList(0, 0) - (BoxX) * Me.Width
                    Me.Top = MiniDialogBoxList(0, 1) - (BoxY) * Me.Height
                    MiniDialogBoxList(BoxX, BoxY) = 1
                    GoTo found
                End If
            Next BoxY

            BoxX = BoxX + 1
        Loop

found:

        ' BoxX reaches 4 only when every cell was taken. The popup then falls back to cell (1,1)
        ' and overlaps whatever already sits there.
        If BoxX >= 4 Then
            BoxX = 1
            BoxY = 1
            Me.Left = MiniDialogBoxList(0, 0) - (BoxX) * Me.Width
            Me.Top = MiniDialogBoxList(0, 1) - (BoxY) * Me.Height
            MiniDialogBoxList(BoxX, BoxY) = 1
        End If

        TitleLabel.Parent = PictureBox_Title
        LogoImage.Region = GetRegion(LogoImage.Image, True)

        '라벨을 투명하게 만든다
        SetWindowLong(PromptLabel.Handle, -20, 32)

        ' Starts fully transparent so the fade-in begins from nothing.
        TransparentValue = 0.0

        Me.Opacity = TransparentValue

        ' Timer is started only for a positive delay.
        If DelayTime > 0 Then
            Timer.Interval = DelayTime
            Timer.Start()
        End If

        ' Begins the fade-in. From 0 it takes 7 ticks: 0.15, 0.30, … 0.90, then 1.05 is clamped to
        ' 1.
        FadeProcess = False
        TransTimer.Stop()
        TransTimer.Interval = 10
        TransTimer.Start()

    End Sub

    ''' <summary>
    ''' Each tick moves opacity 0.15 toward the current target and clamps it to 0 or 1. It stops at
    ''' full opacity, or at zero, where it also frees the cell and closes the form.
    ''' </summary>
    Private Sub TransTimer_Tick(sender As System.Object, e As System.EventArgs) Handles TransTimer.Tick
        If FadeProcess = False Then
            TransparentValue += 0.15
            If TransparentValue >= 1 Then
                TransparentValue = 1
            End If
            Me.Opacity = TransparentValue

            If TransparentValue >= 1 Then
                TransTimer.Stop()
            End If
        Else
            TransparentValue -= 0.15
            If TransparentValue <= 0 Then
                TransparentValue = 0
            End If
            Me.Opacity = TransparentValue

            If TransparentValue <= 0 Then
                TransTimer.Stop()
                MiniDialogBoxList(BoxX, BoxY) = 0
                ' Close raises FormClosing, which calls ReduceMemory and disposes the form.
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens or focuses a chat window with the user whose data GetUserInfo returns for ExtraData.
    ''' Offline users and the current user get nothing. The peer ID is LoginID from its second
    ''' character on (Mid(..., 2)).
    ''' </summary>
    Private Sub StartDialog()
        Dim UserDelegate As Form_Dialog
        Dim NewDialogGuid As System.Guid
        Dim SameDelegate As Boolean
        Dim LoginStateStr As String
        Dim PrintOtherState As Boolean

        Dim UserInfo As UserInfoType = GetUserInfo(ExtraData)

        If UserInfo.LoginState <> ONOFF_OFFLINE Then

            '내 아이디가 아닌 경우
            If Mid(UserInfo.LoginID, 2) <> MyInfo.LoginID Then

                '동일사용자 대화창 찾기
                For Each c In UserDialogList.Values
                    ' If a dialog with this peer already exists, it is restored and focused, and
                    ' the GoTo skips creating a new one.
                    If c.DestinationID = Mid(UserInfo.LoginID, 2) Then
                        UserDelegate = c
                        UserDelegate.WindowState = FormWindowState.Normal
                        UserDelegate.Show()
                        UserDelegate.Activate()
                        SameDelegate = True
                        GoTo dialogstart
                    End If
                Next

                If SameDelegate = False Then
                    ' The new dialog is keyed in UserDialogList by a fresh GUID plus "-" plus the
                    ' own LoginID, and the same string is its DialogGuid.
                    NewDialogGuid = System.Guid.NewGuid
                    UserDelegate = New Form_Dialog
                    With UserDelegate
                        .DialogGuid = NewDialogGuid.ToString & "-" & MyInfo.LoginID
                        ' StartNow holds the local time as fourteen digits, year first.
                        .StartNow = Format(Now, "yyyyMMddHHmmss")
                        UserDialogList.Add(NewDialogGuid.ToString & "-" & MyInfo.LoginID, UserDelegate)

                        .DestinationID = Mid(UserInfo.LoginID, 2)
                        ' Both participants go into List_Dialog and List_User with Nothing values,
                        ' so Label4 shows the count 2 followed by "명".
                        .List_Dialog.Add(MyInfo.LoginID, Nothing)
                        .List_Dialog.Add(Mid(UserInfo.LoginID, 2), Nothing)
                        .List_User.Add(MyInfo.LoginID, Nothing)
                        .List_User.Add(Mid(UserInfo.LoginID, 2), Nothing)

                        .Label4.Text = .List_Dialog.Count & "명"

                        ' Makes sure a Class_User entry exists for the peer in the shared socket
                        ' list, and connects it if it is not connected yet.
                        If Form_Main.Socket.UserSocketList.ContainsKey(Mid(UserInfo.LoginID, 2)) = False Then
                            Form_Main.Socket.UserSocketList.Add(Mid(UserInfo.LoginID, 2), New Class_User)
                        End If

                        If Form_Main.Socket.UserSocketList(Mid(UserInfo.LoginID, 2)).IsConnect = False Then
                            Form_Main.Socket.UserSocketList(Mid(UserInfo.LoginID, 2)).Connect(Form_Main.Socket, Mid(UserInfo.LoginID, 2))
                        End If

                        If UserInfo.NickName.Length > 0 Then
                            .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님과의 대화"
                        Else
                            .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 대화"
                        End If
                        .Label_Title.Text = .Text

                    End With

                    ' This mapping gives online (1) an empty label, because the warning below is
                    ' only shown for states other than online.
                    Select Case UserInfo.LoginState
                        Case 0
                            LoginStateStr = "오프라인"
                        Case 1
                            LoginStateStr = ""
                        Case 2
                            LoginStateStr = "자리비움"
                        Case 3
                            LoginStateStr = "다른 작업 중"
                        Case 4
                            LoginStateStr = "통화 중"
                        Case 5
                            LoginStateStr = "회의 중"
                        Case 6
                            LoginStateStr = "외근 중"
                        Case 7
                            LoginStateStr = "원격제어 중"
                        Case Else
                            LoginStateStr = ""
                    End Select

                    ' For a peer who is not online, the banner warns that they may not reply.
                    ' PrintOtherState records that this text exists.
                    If UserInfo.LoginState <> ONOFF_ONLINE Then
                        UserDelegate.UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 [" & LoginStateStr & "] 이므로 응답하지 않을 수 있습니다."
                        PrintOtherState = True
                    Else
                        UserDelegate.UserOtherText.Text = ""
                        PrintOtherState = False
                    End If
                    UserDelegate.UserOther.Refresh()
                    UserDelegate.UserOtherText.Refresh()

                    Dim StateStr As String = String.Empty

                    ' Unlike the first mapping, this one gives online the text "온라인" for the
                    ' header label. Unknown states leave StateStr empty.
                    Select Case UserInfo.LoginState
                        Case 0
                            StateStr = "오프라인"
                        Case 1
                            StateStr = "온라인"
                        Case 2
                            StateStr = "자리비움"
                        Case 3
                            StateStr = "다른 작업 중"
                        Case 4
                            StateStr = "통화 중"
                        Case 5
                            StateStr = "회의 중"
                        Case 6
                            StateStr = "외근 중"
                        Case 7
                            StateStr = "원격제어 중"
                    End Select

                    UserDelegate.Label_01.Text = UserInfo.NickName
                    UserDelegate.Label_02.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & StateStr & ")"

                    '기존의 "다른 사람의 상태"에 내 상태 추가
                    If MyInfo.LoginState <> ONOFF_ONLINE Then
                        Select Case MyInfo.LoginState
                            Case 2
                                LoginStateStr = "자리비움"
                            Case 3
                                LoginStateStr = "다른 작업 중"
                            Case 4
                                LoginStateStr = "통화 중"
                            Case 5
                                LoginStateStr = "회의 중"
                            Case 6
                                LoginStateStr = "외근 중"
                            Case 7
                                LoginStateStr = "원격제어 중"
                            Case Else
                                LoginStateStr = ""
                        End Select

                        ' A line break is added only when a peer warning is already in the banner.
                        If PrintOtherState = True Then
                            UserDelegate.UserOtherText.AppendText(vbNewLine)
                        End If
                        UserDelegate.UserOtherText.AppendText("회원님은 현재 [" & LoginStateStr & "] 으로 설정되어 있습니다.")
                        UserDelegate.UserOther.Visible = True
                        UserDelegate.UserOtherText.Visible = True
                        ' With the banner shown, the chat box moves below it (top 43, height
                        ' CenterPanel minus 68). With it hidden, the chat box fills the panel (top
                        ' 3, height minus 6).
                        UserDelegate.RichTextBox.Top = 43
                        UserDelegate.RichTextBox.Height = UserDelegate.CenterPanel.Height - 68
                        UserDelegate.UserOther.Refresh()
                        UserDelegate.UserOtherText.Refresh()

                        UserDelegate.UserOtherText.BringToFront()

                    Else
                        If PrintOtherState = True Then
                            UserDelegate.UserOther.Visible = True
                            UserDelegate.UserOtherText.Visible = True
                            UserDelegate.RichTextBox.Top = 43
                            UserDelegate.RichTextBox.Height = UserDelegate.CenterPanel.Height - 68

                            UserDelegate.UserOtherText.BringToFront()

                        Else
                            UserDelegate.UserOther.Visible = False
                            UserDelegate.UserOtherText.Visible = False
                            UserDelegate.RichTextBox.Top = 3
                            UserDelegate.RichTextBox.Height = UserDelegate.CenterPanel.Height - 6
                        End If
                    End If

                    ' Both new-dialog paths end here, so the dialog is shown and focused in every
                    ' case.
                    UserDelegate.RichTextBox.ScrollToCaret()

                    UserDelegate.WindowState = FormWindowState.Normal
                    UserDelegate.Show()
                    UserDelegate.Activate()

dialogstart:

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' The close button swaps among the three 닫기 images for pressed, hover and normal states.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub
    Private Sub PictureBox_Close_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub
    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub
    ''' <summary>
    ''' Releasing the button frees the grid cell and closes the popup right away, with no fade-out.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        MiniDialogBoxList(BoxX, BoxY) = 0
        Me.Close()
    End Sub

End Class

' Handles the chat window's user interaction and the state of its remote-control and video-chat
' sessions. The transcript box swallows every key and acts only on Ctrl+C, which copies plain text
' with control-code tokens stripped out. Menus and picture boxes cover copying, fonts, inviting
' people and sizing the window. Remote control and video each pass through request, accept-wait
' and active phases held in shared flags; requests and invites are refused while either feature is
' in any phase, and the cancel, accept, reject and disconnect methods clear those flags. The
' accept, reject and cancel methods overwrite the earlier prompt in the transcript, at a stored
' index, with a notice of the same length.
Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Start offset in the transcript of the remote-control request prompt. The cancel, accept and
    ''' reject methods select text from here to overwrite it, so it has to be set before any of them
    ''' runs.
    ''' </summary>
    Private RemoteControlIndex As Integer

    ''' <summary>
    ''' Start offset in the transcript of the video request prompt, used by the video cancel, accept
    ''' and reject methods in the same way as RemoteControlIndex.
    ''' </summary>
    Private VideoAudioIndex As Integer

    ''' <summary>
    ''' True only while the form was maximised through the maximise button or a title double-click.
    ''' Any later resize clears it, and it decides which of the two image sets the maximise button
    ''' shows.
    ''' </summary>
    Private WindowFormState As Boolean

#Region " 내용박스 버튼 클릭 "
    ''' <summary>
    ''' Turns Ctrl+C into a copy of plain text with control tokens removed. The selection, or the
    ''' whole transcript when nothing is selected, is split into lines; each line is cleaned, the
    ''' lines are joined with CR LF, and the result goes to the clipboard as Unicode text.
    ''' </summary>
    Private Sub RichTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox.KeyDown
        Dim sTemp As String = ""
        Dim sString As String = ""
        Dim sTemp2 As String = ""
        ' The search always starts at position 1 of the line, because each pass removes the token
        ' it has just found.
        Dim RTB_Start As Integer = 1

        If e.Control = True AndAlso e.KeyCode = Keys.C Then
            If RichTextBox.SelectedText = "" Then
                sTemp = RichTextBox.Text
            Else
                sTemp = RichTextBox.SelectedText
            End If

            ' RichTextBox text uses Chr(10) alone between lines, so splitting on it gives one
            ' entry per line.
            Dim STArray() = Split(sTemp, Chr(10))

            For Each STArrayData As String In STArray

                ' Each pass takes the first letter, in A to G order, that still has a token in the
                ' line, and removes every copy of that token. A token is Chr(1) followed by the
                ' letter. For "x" & Chr(1) & "A12 hi" the token is Chr(1) & "A12", which leaves "x
                ' hi"; the next pass finds nothing and ends the loop.
                Do While True
                    If InStr(RTB_Start, STArrayData, Chr(1) & "A") > 0 Then
                        sTemp2 = Mid(STArrayData, InStr(RTB_Start, STArrayData, Chr(1) & "A"))

                        ' A following space ends the token, and the space itself stays in the
                        ' line.
                        If InStr(RTB_Start, sTemp2, " ", 0) > 0 Then
                            sTemp2 = Mid(sTemp2, 1, InStr(RTB_Start, sTemp2, " ", 0) - 1)
                            STArrayData = Replace(STArrayData, sTemp2, "")
                        Else
                            ' With no space after it, the token runs to the end of the line, so
                            ' the line's tail is cut and the loop stops without looking for
                            ' further tokens.
                            STArrayData = Replace(STArrayData, sTemp2, "")
                            Exit Do
                        End If

                    ElseIf InStr(RTB_Start, STArrayData, Chr(1) & "B") > 0 Then
                        ' The branches for B to G repeat the A case exactly, except for the
                        ' letter.
                        sTemp2 = Mid(STArrayData, InStr(RTB_Start, STArrayData, Chr(1) & "B"))

                        If InStr(RTB_Start, sTemp2, " ", 0) > 0 Then
                            sTemp2 = Mid(sTemp2, 1, InStr(RTB_Start, sTemp2, " ", 0) - 1)
                            STArrayData = Replace(STArrayData, sTemp2, "")
                        Else
                            STArrayData = Replace(STArrayData, sTemp2, "")
                            Exit Do
                        End If

                    ElseIf InStr(RTB_Start, STArrayData, Chr(1) & "C") > 0 Then
                        sTemp2 = Mid(STArrayData, InStr(RTB_Start, STArrayData, Chr(1) & "C"))

                        If InStr(RTB_Start, sTemp2, " ", 0) > 0 Then
                            sTemp2 = Mid(sTemp2, 1, InStr(RTB_Start, sTemp2, " ", 0) - 1)
                            STArrayData = Replace(STArrayData, sTemp2, "")
                        Else
                            STArrayData = Replace(STArrayData, sTemp2, "")
                            Exit Do
                        End If

                    ElseIf InStr(RTB_Start, STArrayData, Chr(1) & "D") > 0 Then
                        sTemp2 = Mid(STArrayData, InStr(RTB_Start, STArrayData, Chr(1) & "D"))

                        If InStr(RTB_Start, sTemp2, " ", 0) > 0 Then
                            sTemp2 = Mid(sTemp2, 1, InStr(RTB_Start, sTemp2, " ", 0) - 1)
                            STArrayData = Replace(STArrayData, sTemp2, "")
                        Else
                            STArrayData = Replace(STArrayData, sTemp2, "")
                            Exit Do
                        End If

                    ElseIf InStr(RTB_Start, STArrayData, Chr(1) & "E") > 0 Then
                        sTemp2 = Mid(STArrayData, InStr(RTB_Start, STArrayData, Chr(1) & "E"))

                        If InStr(RTB_Start, sTemp2, " ", 0) > 0 Then
                            sTemp2 = Mid(sTemp2, 1, InStr(RTB_Start, sTemp2, " ", 0) - 1)
                            STArrayData = Replace(STArrayData, sTemp2, "")
                        Else
                            STArrayData = Replace(STArrayData, sTemp2, "")
                            Exit Do
                        End If

                    ElseIf InStr(RTB_Start, STArrayData, Chr(1) & "F") > 0 Then
                        sTemp2 = Mid(STArrayData, InStr(RTB_Start, STArrayData, Chr(1) & "F"))

                        If InStr(RTB_Start, sTemp2, " ", 0) > 0 Then
                            sTemp2 = Mid(sTemp2, 1, InStr(RTB_Start, sTemp2, " ", 0) - 1)
                            STArrayData = Replace(STArrayData, sTemp2, "")
                        Else
                            STArrayData = Replace(STArrayData, sTemp2, "")
                            Exit Do
                        End If

                    ElseIf InStr(RTB_Start, STArrayData, Chr(1) & "G") > 0 Then
                        sTemp2 = Mid(STArrayData, InStr(RTB_Start, STArrayData, Chr(1) & "G"))

                        If InStr(RTB_Start, sTemp2, " ", 0) > 0 Then
                            sTemp2 = Mid(sTemp2, 1, InStr(RTB_Start, sTemp2, " ", 0) - 1)
                            STArrayData = Replace(STArrayData, sTemp2, "")
                        Else
                            STArrayData = Replace(STArrayData, sTemp2, "")
                            Exit Do
                        End If
                    Else
                        ' No token of any letter is left, so the line is finished.
                        Exit Do
                    End If
                Loop

                ' Every line, the last one included, gets a CR LF here; the length check below
                ' removes the final one.
                sString = sString & STArrayData & vbCrLf
            Next

            ' This strips the CRLF added after the last line. An empty source gives one empty
            ' line, which leaves an empty string here, and nothing is copied.
            If Len(sString) > 0 Then
                sString = Mid(sString, 1, Len(sString) - 2)
            End If

            If sString <> "" Then Clipboard.SetText(sString, TextDataFormat.UnicodeText)
        End If

        ' Set for every key, not just Ctrl+C, so the control's own key handling, including its
        ' built-in copy, does not run.
        e.Handled = True
    End Sub

    Private Sub RichTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox.KeyUp
        e.Handled = True
    End Sub

    Private Sub RichTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBox.KeyPress
        ' Typed characters arrive here separately from KeyDown; marking them handled keeps the
        ' transcript from being edited with the keyboard.
        e.Handled = True
    End Sub
#End Region

#Region " 대화내용 창 "
    ''' <summary>
    ''' Fills the participant context menu from List_Dialog and opens it under Panel5. The same
    ''' handler serves clicks on Panel6 and Label4.
    ''' </summary>
    Private Sub Panel5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel5.Click, Panel6.Click, Label4.Click
        Dim istr As Point
        Dim i As Integer
        Dim sState As String
        Dim Client_Info As UserInfoType
        Dim MnuItm_Click_Evnt As EventHandler

        sState = ""
        MnuItm_Click_Evnt = New System.EventHandler(AddressOf Me.Profile_Button_Click)

        ' Cleared first so that Items(i) below is always the item just added for the current
        ' participant.
        UserListMenu.Items.Clear()

        i = 0

        For Each Client_ID As String In List_Dialog.Keys
            Client_Info = GetUserInfo(Client_ID)

            ' States 0 to 7 each map to a suffix shown after the name. State 7 is the one
            ' RemoteControlAccept sets for this user.
            Select Case Client_Info.LoginState
                Case 0
                    sState = ""
                Case 1
                    sState = " [온라인]"
                Case 2
                    sState = " [자리비움]"
                Case 3
                    sState = " [다른 작업 중]"
                Case 4
                    sState = " [통화 중]"
                Case 5
                    sState = " [회의 중]"
                Case 6
                    sState = " [외근 중]"
                Case 7
                    sState = " [원격제어 중]"
            End Select

            ' The icon index is the state plus two, so state 1 uses image 3 of the main window's
            ' list. Every item shares one click handler, which identifies the user from the Tag
            ' set below.
            UserListMenu.Items.Add("[" & Client_Info.Position & "] " & Client_Info.LoginName & sState, Form_Main.ImageList.Images(Client_Info.LoginState + 2), MnuItm_Click_Evnt)
            UserListMenu.Items(i).ImageTransparentColor = Color.White
            UserListMenu.Items(i).Tag = Client_Info.LoginID
            UserListMenu.Items(i).ToolTipText = UserListMenu.Items(i).Text & " 의 프로필"
            i = i + 1
        Next

        ' The menu opens 2 pixels right of and 22 pixels below Panel5's top-left corner.
        istr.X = 2
        istr.Y = 22
        UserListMenu.Show(Panel5, istr)
    End Sub
#End Region

#Region " 글꼴 버튼 클릭 "
    ''' <summary>
    ''' Lets the user pick the message font and colour, applies them to the shared display settings,
    ''' and saves them to the registry.
    ''' </summary>
    Private Sub PictureBox_글꼴_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_글꼴.Click
        With FontDialog
            .AllowVerticalFonts = False
            .ShowColor = True

            If FontDialog.ShowDialog(Me) = DialogResult.OK Then
                Dim FontStyle As Integer
                ' A font of its own: the dialog's may be disposed when the dialog is used again.
                DisplayFont = FontDialog.Font.Clone()
                DisplayColor = FontDialog.Color

                ' Packs the style flags as bits: bold 1, italic 2, underline 4, strikeout 8, the
                ' same values System.Drawing.FontStyle uses. Bold plus underline gives 5.
                FontStyle = IIf(DisplayFont.Bold = True, 1, 0) Or IIf(DisplayFont.Italic = True, 2, 0) Or IIf(DisplayFont.Strikeout = True, 8, 0) Or IIf(DisplayFont.Underline = True, 4, 0)
                ' Stored as name, size and style joined by Chr(3), for example Arial, Chr(3), 9,
                ' Chr(3), 5. Whatever reads FontInfo has to split on the same character.
                EnvironmentInfo.FontInfo = DisplayFont.Name & Chr(3) & DisplayFont.Size & Chr(3) & FontStyle.ToString
                ' The colour is kept as a single ARGB integer.
                EnvironmentInfo.FontColor = DisplayColor.ToArgb

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "FontInfo", EnvironmentInfo.FontInfo)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "FontColor", EnvironmentInfo.FontColor)
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Invites more people into this conversation through the user-list dialog. It is refused while
    ''' remote control or video chat is in any phase, in the same way the request buttons refuse in
    ''' group mode.
    ''' </summary>
    Private Sub PictureBox_초대_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim UserIDs() As String
        Dim i As Integer
        Dim Client_Info As UserInfoType

        If IsRemoteControl Then
            InternalDisplayMessage("원격제어중에는 초대할 수 없습니다.", 4)
            Exit Sub
        ElseIf IsRemoteControlRequest Then
            InternalDisplayMessage("원격제어 요청중에는 초대할 수 없습니다.", 4)
            Exit Sub
        ElseIf IsRemoteControlAccept Then
            InternalDisplayMessage("원격제어 허용 대기중에는 초대할 수 없습니다.", 4)
            Exit Sub
        End If

        If IsVideoAudio Then
            InternalDisplayMessage("화상채팅중에는 초대할 수 없습니다.", 6)
            Exit Sub
        ElseIf IsVideoAudioRequest Then
            InternalDisplayMessage("화상채팅 요청중에는 초대할 수 없습니다.", 6)
            Exit Sub
        ElseIf IsVideoAudioAccept Then
            InternalDisplayMessage("화상채팅 허용 대기중에는 초대할 수 없습니다.", 6)
            Exit Sub
        End If

        ' Form_UserList is shown modally, so the code after it runs only once the user has closed
        ' it, and it reads the selection from MemoSendUserList.
        Form_UserList.IsOffLineFind = True
        Form_UserList.PreUserList = ""
        Form_UserList.ShowDialog(Me)

        ' The list is separated by Chr(3), and the loop stops one short of the upper bound. That
        ' fits a list ending in a trailing Chr(3): "a" & Chr(3) & "b" & Chr(3) gives {"a","b",""},
        ' and only a and b are used.
        UserIDs = Split(MemoSendUserList, Chr(3))

        For i = 0 To UserIDs.GetUpperBound(0) - 1
            Client_Info = GetUserInfo(UserIDs(i))

            ' Offline users, and people already in the dialog, are passed over without any
            ' message.
            If Client_Info.LoginState <> ONOFF_OFFLINE Then
                If List_Dialog.ContainsKey(UserIDs(i)) = False Then
                    ' The limit test uses the count before adding, so the list can reach
                    ' MaxDialogUser + 1 entries.
                    If List_Dialog.Count > MaxDialogUser Then
                        ShowMessageBox("텍스톡 메신저", "대화상대를 초대할 수 없습니다.\n동시에 대화할 수 있는 정원이 찼습니다.", True)
                        Continue For
                    Else
                        ' The person is added to both lists with no value; only the keys are used
                        ' here.
                        List_Dialog.Add(UserIDs(i), Nothing)
                        List_User.Add(UserIDs(i), Nothing)


                        ' A socket entry is created when missing, and connected when not already
                        ' connected, so inviting someone again reuses their existing entry.
                        If Form_Main.Socket.UserSocketList.ContainsKey(UserIDs(i)) = False Then
                            Form_Main.Socket.UserSocketList.Add(UserIDs(i), New Class_User)
                        End If

                        If Form_Main.Socket.UserSocketList(UserIDs(i)).IsConnect = False Then
                            Form_Main.Socket.UserSocketList(UserIDs(i)).Connect(Form_Main.Socket, UserIDs(i))
                        End If

                        ' Once more than two entries are present, the window switches to group
                        ' mode: DialogType becomes 1, DestinationID is emptied, the group panel
                        ' replaces the main one, and the remote-control and video request items
                        ' are disabled, matching the DialogType checks in those handlers.
                        If List_Dialog.Count > 2 Then
                            DialogType = 1
                            DestinationID = ""
                            Me.Text = "다중 대화방"
                            Label4.Text = List_Dialog.Count & "명"
                            Panel5.Visible = True
                            Panel_Main.Visible = False
                            Label_Title.Text = Me.Text
                            MainMenu_원격제어요청.Enabled = False
                            MainMenu_화상채팅요청.Enabled = False
                        End If


                        Client_Info = GetUserInfo(UserIDs(i))

                        ' The invite is announced in two lines, with the nickname in brackets only
                        ' when one is set.
                        If MyInfo.NickName.Length > 0 Then
                            InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이", 1)
                        Else
                            InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이", 1)
                        End If

                        If Client_Info.NickName.Length > 0 Then
                            InternalDisplayMessage("[" & Client_Info.Position & "] " & Client_Info.LoginName & " (" & Client_Info.NickName & ") 님을 대화에 초대 했습니다.", 1)
                        Else
                            InternalDisplayMessage("[" & Client_Info.Position & "] " & Client_Info.LoginName & " 님을 대화에 초대 했습니다.", 1)
                        End If

                        InternalDisplayMessage("현재 " & List_Dialog.Count & " 명이 대화에 참여 중 입니다.", 1)
                    End If
                End If
            End If
        Next
    End Sub
#Region " 대화상대 드래그 이벤트 "
    ''' <summary>
    ''' Double-clicking the title toggles maximise exactly as the maximise button does.
    ''' </summary>
    Private Sub Label_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' Dragging the title label with the left button moves the whole window through ControlDrag.
    ''' </summary>
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub Panel_01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_01.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub Panel_01_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_01.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call ControlDrag(Me.Handle)
        End If
    End Sub
#End Region

#Region " 창크기조절 버튼 클릭 이벤트 "
    ''' <summary>
    ''' The close, minimise and maximise buttons swap among three images: set 3 on mouse-down, set 2
    ''' on hover, and set 1 when the mouse leaves or the button is released.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary>
    ''' The window closes on mouse-up, after the image has been reset.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    ''' <summary>
    ''' The grip resizes the window through ControlResize while the left button is held.
    ''' </summary>
    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call ControlResize(Me.Handle)
        End If
    End Sub


    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
    End Sub


    ''' <summary>
    ''' WindowFormState picks the image set: the restore images while the window is maximised by the
    ''' button, the maximise images otherwise.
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
    ''' Toggles between normal and maximised. WindowFormState is set after WindowState changes; if
    ''' that change raises Resize at once, the Resize handler still sees the old value. A maximise
    ''' is therefore not undone there, while a restore is cleared there and again here.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub
#End Region

#Region " 크기조절 변경시 이전크기버튼 변경 "
    ''' <summary>
    ''' Any resize while the flag is set, such as dragging the grip or minimising, returns the
    ''' button to its maximise image and tooltip.
    ''' </summary>
    Private Sub MessengerDialog_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowFormState = True Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub
#End Region

#Region " 아이콘 더블클릭 이벤트 "
    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub
#End Region

#Region " 대화창 스크롤 "
    ''' <summary>
    ''' Redraws both controls on a vertical scroll so that UserOther is repainted along with the
    ''' text box.
    ''' </summary>
    Private Sub UserOtherText_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserOtherText.VScroll
        UserOther.Refresh()
        UserOtherText.Refresh()
    End Sub
#End Region

#Region " 도움말 버튼 클릭 "
    ''' <summary>
    ''' Opens the site with the shell's default handler; a failure to start it is ignored.
    ''' </summary>
    Private Sub MainMenu_홈페이지가기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_홈페이지가기.Click
        Try
            System.Diagnostics.Process.Start(CompanyWebSite)
        Catch
        End Try
    End Sub
#End Region

#Region " 대화내용 버튼 클릭 "
    ''' <summary>
    ''' Uses the control's own copy, so the copied text keeps its Chr(1) tokens, unlike the Ctrl+C
    ''' path in RichTextBox_KeyDown. Any error is ignored.
    ''' </summary>
    Private Sub PopupMenu_대화내용복사_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_대화내용복사.Click
        Try
            RichTextBox.Copy()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Focus comes first so that the selection is shown highlighted.
    ''' </summary>
    Private Sub PopupMenu_대화내용모두선택_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_대화내용모두선택.Click
        RichTextBox.Focus()
        RichTextBox.Select(0, RichTextBox.TextLength)
    End Sub
#End Region

#Region " 미니팝업메뉴 클릭 "
    Private Sub MiniPopupMenu_잘라내기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_잘라내기.Click
        TextBox.Cut()
    End Sub

    Private Sub MiniPopupMenu_붙여넣기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_붙여넣기.Click
        ' Pastes only the clipboard's Unicode text form, so any formatting is dropped.
        TextBox.Paste(DataFormats.GetFormat(DataFormats.UnicodeText))
    End Sub

    Private Sub MiniPopupMenu_모두선택_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_모두선택.Click
        TextBox.SelectAll()
    End Sub
#End Region

    ''' <summary>
    ''' Withdraws a pending remote-control request. Both request flags are cleared, and the 33
    ''' characters at RemoteControlIndex are overwritten in place with the cancel notice. The notice
    ''' is padded with spaces to the same 33 characters, so later transcript positions do not move.
    ''' ExtraData is not used.
    ''' </summary>
    Public Sub RemoteControlRequestCancel(Optional ByVal ExtraData As String = "")
        IsRemoteControlRequest = False
        IsRemoteControlAccept = False
        RichTextBox.SelectionStart = RemoteControlIndex
        RichTextBox.SelectionLength = 33
        RichTextBox.SelectionFont = New Font("돋움", 9)
        RichTextBox.SelectedText = "원격제어 요청을 취소 했습니다.                "
        TextBox.Focus()
    End Sub

    ''' <summary>
    ''' Works like RemoteControlRequestCancel, for the video request at VideoAudioIndex.
    ''' </summary>
    Public Sub VideoAudioRequestCancel(Optional ByVal ExtraData As String = "")
        IsVideoAudioRequest = False
        IsVideoAudioAccept = False
        RichTextBox.SelectionStart = VideoAudioIndex
        RichTextBox.SelectionLength = 33
        RichTextBox.SelectionFont = New Font("돋움", 9, FontStyle.Regular)
        RichTextBox.SelectedText = "화상채팅 요청을 취소 했습니다.                "
        TextBox.Focus()
    End Sub

    ''' <summary>
    ''' Starts the remote-control session. The active flag replaces the request flags, and the
    ''' partner and dialog GUID are recorded in IsExtendDestinationID and IsExtendGuID. The prompt's
    ''' 23 characters are overwritten with a notice of equal length, this user's state is set to 7,
    ''' and the control window is shown and brought to the front.
    ''' </summary>
    Public Sub RemoteControlAccept()
        Dim Client_Info As UserInfoType

        IsRemoteControl = True
        IsRemoteControlRequest = False
        IsRemoteControlAccept = False
        IsExtendDestinationID = DestinationID
        IsExtendGuID = DialogGuid
        RichTextBox.SelectionStart = RemoteControlIndex
        RichTextBox.SelectionLength = 23
        RichTextBox.SelectionFont = New Font("돋움", 9, FontStyle.Regular)
        RichTextBox.SelectedText = "원격제어 요청을 허용 했습니다.      "
        TextBox.Focus()
        Form_Main.MyStateProcess(7, False)
        Form_Control.Show()
        Form_Control.BringToFront()
        Form_Control.Activate()

        ' DestinationID is still the single partner here, because remote control can only be
        ' requested outside group mode, which is where it gets emptied.
        Client_Info = GetUserInfo(DestinationID)

        InternalDisplayMessage("[" & Client_Info.Position & "] " & Client_Info.LoginName & " 님과의 원격제어를 시작합니다.", 4)
    End Sub

    ''' <summary>
    ''' Video counterpart of RemoteControlAccept, without the state change. A video window that is
    ''' already held is closed before Show is called.
    ''' </summary>
    Public Sub VideoAudioAccept()
        Dim Client_Info As UserInfoType
        IsVideoAudio = True
        IsVideoAudioRequest = False
        IsVideoAudioAccept = False
        IsExtendDestinationID = DestinationID
        IsExtendGuID = DialogGuid
        RichTextBox.SelectionStart = VideoAudioIndex
        RichTextBox.SelectionLength = 23
        RichTextBox.SelectionFont = New Font("돋움", 9, FontStyle.Regular)
        RichTextBox.SelectedText = "화상채팅 요청을 허용 했습니다.      "
        TextBox.Focus()
        If Form_Video IsNot Nothing Then
            Form_Video.Close()

        End If
        Form_Video.Show()

        Client_Info = GetUserInfo(DestinationID)

        InternalDisplayMessage("[" & Client_Info.Position & "] " & Client_Info.LoginName & " 님과의 화상채팅을 시작합니다.", 6)

    End Sub

    ''' <summary>
    ''' Clears both request flags without starting a session, and overwrites the 23-character prompt
    ''' with the reject notice, which is also 23 characters long.
    ''' </summary>
    Public Sub RemoteControlReject(Optional ByVal ExtraData As String = "")
        IsRemoteControlRequest = False
        IsRemoteControlAccept = False
        RichTextBox.SelectionStart = RemoteControlIndex
        RichTextBox.SelectionLength = 23
        RichTextBox.SelectionFont = New Font("돋움", 9, FontStyle.Regular)
        RichTextBox.SelectedText = "원격제어 요청을 거부 했습니다.      "
        TextBox.Focus()
    End Sub

    Public Sub VideoAudioReject(Optional ByVal ExtraData As String = "")
        IsVideoAudioRequest = False
        IsVideoAudioAccept = False
        RichTextBox.SelectionStart = VideoAudioIndex
        RichTextBox.SelectionLength = 23
        RichTextBox.SelectionFont = New Font("돋움", 9, FontStyle.Regular)
        RichTextBox.SelectedText = "화상채팅 요청을 거부 했습니다.      "
        TextBox.Focus()
    End Sub

    ''' <summary>
    ''' Ends the session along with every pending phase, announces it, closes xAgent, and closes the
    ''' control window if one is held.
    ''' </summary>
    Public Sub RemoteControlDisConnect(Optional ByVal ExtraData As String = "")
        IsRemoteControl = False
        IsRemoteControlRequest = False
        IsRemoteControlAccept = False
        InternalDisplayMessage("원격제어 연결이 종료 되었습니다.", 4)
        xAgent.Close()
        If Form_Control IsNot Nothing Then
            Form_Control.Close()
        End If

    End Sub

    ''' <summary>
    ''' Video counterpart of RemoteControlDisConnect, with no xAgent to close.
    ''' </summary>
    Public Sub VideoAudioDisConnect(Optional ByVal ExtraData As String = "")
        IsVideoAudio = False
        IsVideoAudioRequest = False
        IsVideoAudioAccept = False
        InternalDisplayMessage("화상채팅 연결이 종료 되었습니다.", 6)
        If Form_Video IsNot Nothing Then
            Form_Video.Close()
        End If
    End Sub

#Region " 도구버튼 클릭 "
    ''' <summary>
    ''' Starts a remote-control request once the checks pass. No request is made in group mode, or
    ''' while remote control or video is being requested, waiting for acceptance or active, so a new
    ''' request never overlaps any phase of either feature.
    ''' </summary>
    Private Sub Remote_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_원격제어요청.Click
        If DialogType = 1 Then
            InternalDisplayMessage("다중 대화중에는 원격제어를 요청할 수 없습니다.", 4)
            Exit Sub
        End If

        If IsRemoteControl Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 원격제어중 입니다.", 4)
            Exit Sub
        ElseIf IsRemoteControlRequest Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 원격제어 요청중 입니다.", 4)
            Exit Sub
        ElseIf IsRemoteControlAccept Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 원격제어 허용 대기중 입니다.", 4)
            Exit Sub
        End If
        If IsVideoAudio Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 화상채팅중 입니다.", 6)
            Exit Sub
        ElseIf IsVideoAudioRequest Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 화상채팅 요청중 입니다.", 6)
            Exit Sub
        ElseIf IsVideoAudioAccept Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 화상채팅 허용 대기중 입니다.", 6)
            Exit Sub
        End If

        ' The flag stays set until a cancel, accept, reject or disconnect clears it, and it blocks
        ' further requests and invites until then.
        IsRemoteControlRequest = True
        InternalDisplayMessage("RemoteControl", 3)
    End Sub

    ''' <summary>
    ''' Mirror of Remote_Button_Click, with the video checks first and the remote-control checks
    ''' second.
    ''' </summary>
    Private Sub Video_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_화상채팅요청.Click
        If DialogType = 1 Then
            InternalDisplayMessage("다중 대화중에는 화상채팅을 요청할 수 없습니다.", 6)
            Exit Sub
        End If

        If IsVideoAudio Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 화상채팅중 입니다.", 6)
            Exit Sub
        ElseIf IsVideoAudioRequest Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 화상채팅 요청중 입니다.", 6)
            Exit Sub
        ElseIf IsVideoAudioAccept Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 화상채팅 허용 대기중 입니다.", 6)
            Exit Sub
        End If
        If IsRemoteControl Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 원격제어중 입니다.", 4)
            Exit Sub
        ElseIf IsRemoteControlRequest Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 원격제어 요청중 입니다.", 4)
            Exit Sub
        ElseIf IsRemoteControlAccept Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 원격제어 허용 대기중 입니다.", 4)
            Exit Sub
        End If

        IsVideoAudioRequest = True
        InternalDisplayMessage("VideoAudio", 5)

    End Sub

    ''' <summary>
    ''' Opens Popup_01 at the top-left corner of Label2.
    ''' </summary>
    Private Sub Label_02_Click(sender As Object, e As System.EventArgs) Handles Label2.Click
        Popup_01.Show(Label2, New Point(0, 0))
    End Sub
#End Region

End Class

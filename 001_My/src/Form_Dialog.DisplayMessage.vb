' Renders chat lines, system notices, file-transfer offers and remote-control or video-chat
' requests into the dialog's RichTextBox. For most of the local user's own actions it also builds
' a protocol frame and sends it through Form_Main.Socket. OwnerType picks the path: zero means
' another participant produced the content, so it is only displayed, followed by an optional sound
' and focus handling. Any other value means the local user produced it, so a frame is built as
' well. SystemMessageType then picks the kind of content within each path. Form fields carry state
' between calls: PrevMessageType and PrevMessageUserID decide whether a sender header is repeated,
' DialogTitleData keeps the first title shown, and the FileGetInfoList and FileSendInfoList slot
' tables have their indices embedded in the link codes written into the text.
Imports System.IO
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SenderFontInfo and SenderFontColor style only incoming chat lines and incoming notices.
    ''' Outgoing chat uses the form's DisplayFont and DisplayColor instead. SenderFontColor is a
    ''' packed ARGB integer, the same form as the DisplayColor.ToArgb value written into outgoing
    ''' frames. OwnerType defaults to 0, so callers that omit it get the display-only incoming path.
    ''' </summary>
    Public Sub OutternalDisplayMessage(
  ByVal SenderID As String, ByVal Message As String, ByVal SenderFontInfo As Font, ByVal SenderFontColor As Int32,
  ByVal SystemMessageType As Int32,
  Optional ByVal OwnerType As Int32 = 0)
        ' Built only on the outgoing path. The layout is: a two-letter code, DialogGuid, STX, own
        ' LoginID, STX, every List_Dialog key each followed by ETX, STX, a style block (empty
        ' unless it is a chat line), STX, then the payload.
        Dim SendData As String = ""
        '============================================================================================
        '대화내용 출력루틴
        '-------------------------------------------------------------------------------------
        Dim SenderInfo As UserInfoType
        ' Holds either message lines split on LF (chat) or fields split on ETX (file lists),
        ' depending on the branch.
        Dim ReceiveData() As String
        ' Index into ReceiveData for file entries. It steps by 3 over incoming name/size/handle
        ' triples and by 1 over outgoing paths.
        Dim ImagePos As Integer
        ' Ends up holding the last List_Dialog member whose LoginID differs from the local user's.
        ' With one partner, that is the partner.
        Dim RemoteControlSenderName As String = ""
        Dim IsSendFile As Boolean = False
        Dim ReceiverIDList As String = ""

        Dim VideoAudioSenderName As String = ""
        Dim DisplayTitle As String = ""
        Dim i As Integer

        '-------------------------------------------------------------------------
        If OwnerType = 0 Then
            Me.LastNow = Now
            ' The timestamp shown is the arrival time captured just above, not a time carried
            ' inside the message.
            InfoLabel.Text = "마지막 메시지를 받은 시간 : " & Format(Me.LastNow, "yyyy년MM월dd일 HH시mm분ss초")
            ' Incoming chat text. A gray sender header is written first, then one marked, indented
            ' line for each LF-separated line of the message.
            If SystemMessageType = 0 Then
                ' The Catch is empty, so an exception only cuts this branch's output short.
                ' Scrolling, the sound and the PrevMessage update after the If chain still run.
                Try
                    SenderInfo = GetUserInfo(SenderID)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = New Font("돋움", 9.0, FontStyle.Regular)
                    ' The header is repeated only when the previous entry was not a chat line or
                    ' came from someone else. Consecutive lines from one sender form one block.
                    ' Example: two messages in a row from the same SenderID show only one header.
                    If PrevMessageType <> 0 _
                          Or PrevMessageUserID <> SenderID Then
                        RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                        RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                        '=============================================================================
                        '지정된 문자만큼 시작점을 들여쓰기한다.
                        '-------------------------------------------------------------------------
                        RichTextBox.SelectionIndent = 3
                        '=============================================================================
                        '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                        '-------------------------------------------------------------------------
                        RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
                        RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                        If SenderInfo.NickName.Length > 0 Then
                            ' Header form is "[Position] LoginName (NickName) 님의 말 : ". The
                            ' parenthesised nickname is dropped when NickName is empty.
                            RichTextBox.AppendText("[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님의 말 : " & vbCrLf)
                            ' DisplayTitle stays empty when the header was skipped. In that case
                            ' the DialogTitleData check below leaves the title unset.
                            DisplayTitle = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님의 말 : "
                        Else
                            RichTextBox.AppendText("[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님의 말 : " & vbCrLf)
                            DisplayTitle = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님의 말 : "
                        End If

                    End If
                    ' Split on LF alone. For "hi" & vbLf & "there" the loop below runs twice, once
                    ' for each line.
                    ReceiveData = Split(Message, vbLf)
                    For i = 0 To ReceiveData.GetUpperBound(0)
                        RichTextBox.SelectionStart = RichTextBox.TextLength
                        RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                        '=============================================================================
                        '지정된 문자만큼 시작점을 들여쓰기한다.
                        '-------------------------------------------------------------------------
                        RichTextBox.SelectionIndent = 19
                        '=============================================================================
                        '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                        '-------------------------------------------------------------------------
                        RichTextBox.InsertImage(Resource_Messenger.대화창_시작점)
                        ' Font and colour are set again on every line because inserting the marker
                        ' image can change the selection formatting.
                        RichTextBox.SelectionFont = SenderFontInfo
                        RichTextBox.SelectionColor = Color.FromArgb(SenderFontColor)
                        ' Each line is passed to DetectUrlProcess with the sender's font and
                        ' colour. Writing the line's text is left to that call, since nothing else
                        ' here appends it.
                        DetectUrlProcess(ReceiveData(i), SenderFontInfo, Color.FromArgb(SenderFontColor))
                    Next
                    ' DialogTitleData is written only while it is empty, so the first title ever
                    ' displayed is kept and later messages never replace it.
                    If DialogTitleData.Length = 0 Then
                        DialogTitleData = DisplayTitle
                    End If
                Catch

                End Try
            ElseIf SystemMessageType = 1 Then
                ' System notice from another participant. The Message text is appended as-is on
                ' one gray line, with no header grouping.
                Try
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(SenderFontColor)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    '=============================================================================
                    '지정된 문자만큼 시작점을 들여쓰기한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.SelectionIndent = 3
                    '=============================================================================
                    '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.AppendText(Message & vbCrLf)
                    If DialogTitleData.Length = 0 Then
                        ' For notices the message text itself becomes the first title, because no
                        ' DisplayTitle is built in this branch.
                        DialogTitleData = Message
                    End If
                Catch

                End Try
            ElseIf SystemMessageType = 2 Then
                ' Incoming file offer. Message carries one name, size and handle triple per file,
                ' each field ended by ETX.
                Try
                    SenderInfo = GetUserInfo(SenderID)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    '=============================================================================
                    '지정된 문자만큼 시작점을 들여쓰기한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.SelectionIndent = 3
                    '=============================================================================
                    '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    If SenderInfo.NickName.Length > 0 Then
                        DisplayTitle = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님이 파일을 전송합니다."
                    Else
                        DisplayTitle = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님이 파일을 전송합니다."
                    End If
                    RichTextBox.AppendText(DisplayTitle & vbCrLf)
                    ' Example: "a.txt" & ETX & "1536" & ETX & "7" & ETX splits into four elements,
                    ' the last one empty, so UBound is 3.
                    ReceiveData = Split(Message, vbEtx)

                    ' The upper bound is UBound - 1 so the empty element after the final ETX is
                    ' excluded. With UBound 3 the loop runs only for ImagePos 0.
                    For ImagePos = 0 To UBound(ReceiveData) - 1 Step 3
                        ' Slot search starts at 1, leaving index 0 unused. The first slot with
                        ' IsUse False is claimed for this file.
                        For i = 1 To UBound(FileGetInfoList)
                            With FileGetInfoList(i)
                                If Not .IsUse Then
                                    .IsUse = True
                                    .Mode = 1
                                    .SenderID = SenderID
                                    .FileName = ReceiveData(ImagePos)
                                    ' If the size or handle text is not numeric, CLng or CInt
                                    ' throws. The Catch then drops this triple and every later
                                    ' one.
                                    .FileSize = CLng(ReceiveData(ImagePos + 1))
                                    ' The handle is the sender's number for the file, stored
                                    ' unchanged. It is not an index into this table.
                                    .FileHandle = CInt(ReceiveData(ImagePos + 2))
                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    '=============================================================================
                                    '지정된 문자만큼 시작점을 들여쓰기한다.
                                    '-------------------------------------------------------------------------
                                    RichTextBox.SelectionIndent = 3
                                    '=============================================================================
                                    '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                                    '-------------------------------------------------------------------------
                                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                                    RichTextBox.AppendText(vbCrLf)
                                    '=============================================================================
                                    '파일전송 상세제어를 표시한다.
                                    '-------------------------------------------------------------------------
                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    '=============================================================================
                                    '지정된 문자만큼 시작점을 들여쓰기한다.
                                    '-------------------------------------------------------------------------
                                    RichTextBox.SelectionIndent = 19
                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    RichTextBox.InsertImage(Resource_Messenger.대화창_첨부파일)
                                    ' The size is shown in kilobytes with one decimal place.
                                    ' Example: 1536 bytes gives "1.5KB".
                                    RichTextBox.AppendText(" " & .FileName & " (" & Format(.FileSize / 1024, "#,##0.0") & "KB)" & vbCrLf)
                                    ' Records the text offset where the status line begins, so the
                                    ' status line can be located again by this stored index.
                                    .EventIndex = RichTextBox.TextLength
                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    '=============================================================================
                                    '지정된 문자만큼 시작점을 들여쓰기한다.
                                    '-------------------------------------------------------------------------
                                    RichTextBox.SelectionIndent = 19
                                    RichTextBox.AppendText("파일 다운로드를 대기중 입니다.  ")
                                    ' Each link code pairs an action letter with the three-digit
                                    ' slot index. Slot 5 gives B005, H005 and C005.
                                    RichTextBox.InsertLink(New Font("돋움", 9.0), "(다운로드)", "B" & Format(i, "000"))
                                    RichTextBox.AppendText(" ")
                                    RichTextBox.InsertLink(New Font("돋움", 9.0), "(다른이름으로)", "H" & Format(i, "000"))
                                    RichTextBox.AppendText(" ")
                                    RichTextBox.InsertLink(New Font("돋움", 9.0), "(취소)", "C" & Format(i, "000"))
                                    RichTextBox.AppendText(vbCrLf)
                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    '=============================================================================
                                    '지정된 문자만큼 시작점을 들여쓰기한다.
                                    '-------------------------------------------------------------------------
                                    RichTextBox.SelectionIndent = 3
                                    '=============================================================================
                                    '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                                    '-------------------------------------------------------------------------
                                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                                    RichTextBox.AppendText(vbCrLf)
                                    ' One slot per triple. If no slot is free, the inner loop ends
                                    ' without a match and nothing at all is shown for that file.
                                    Exit For
                                End If
                            End With
                        Next
                    Next
                    If DialogTitleData.Length = 0 Then
                        DialogTitleData = DisplayTitle
                    End If
                Catch

                End Try
            ElseIf SystemMessageType = 3 Then
                Try
                    ' Incoming remote-control request. It shows a header, then a framed block with
                    ' allow and deny links.
                    SenderInfo = GetUserInfo(SenderID)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    '=============================================================================
                    '지정된 문자만큼 시작점을 들여쓰기한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.SelectionIndent = 3
                    '=============================================================================
                    '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    If SenderInfo.NickName.Length > 0 Then
                        DisplayTitle = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님이 원격제어를 요청합니다."
                    Else
                        DisplayTitle = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님이 원격제어를 요청합니다."
                    End If
                    RichTextBox.AppendText(DisplayTitle & vbCrLf)
                    ' The name shown in the block is the other dialog member, not necessarily
                    ' SenderID. With several members the last one visited wins.
                    For Each Guid As String In List_Dialog.Keys
                        SenderInfo = GetUserInfo(Guid)
                        If SenderInfo.LoginID <> MyInfo.LoginID Then
                            RemoteControlSenderName = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName
                        End If
                    Next
                    ' This flag is set as soon as the request is displayed, before the user
                    ' answers.
                    IsRemoteControlAccept = True
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbCrLf)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 19
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.InsertImage(Resource_Messenger.대화창_원격제어)
                    RichTextBox.AppendText(" " & RemoteControlSenderName & " 님이 원격제어 허용을 요청했습니다." & vbCrLf)
                    ' Marks the offset of the waiting line, the same way EventIndex does for file
                    ' slots.
                    RemoteControlIndex = RichTextBox.TextLength
                    RichTextBox.AppendText("원격제어 허용을 대기중 입니다.  ")
                    ' i is never assigned in this branch and still holds its default of 0, so the
                    ' codes are always J000 and K000.
                    RichTextBox.InsertLink(New Font("돋움", 9.0), "(허용)", "J" & Format(i, "000"))
                    RichTextBox.AppendText(" ")
                    RichTextBox.InsertLink(New Font("돋움", 9.0), "(거부)", "K" & Format(i, "000"))
                    RichTextBox.AppendText(vbCrLf)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbCrLf)
                    If DialogTitleData.Length = 0 Then
                        DialogTitleData = DisplayTitle
                    End If
                Catch

                End Try
            ElseIf SystemMessageType = 4 Then
                Try
                    ' Incoming video-chat request. It mirrors the remote-control branch, using
                    ' IsVideoAudioAccept, VideoAudioIndex and the codes M000 and N000.
                    SenderInfo = GetUserInfo(SenderID)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    '=============================================================================
                    '지정된 문자만큼 시작점을 들여쓰기한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.SelectionIndent = 3
                    '=============================================================================
                    '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    If SenderInfo.NickName.Length > 0 Then
                        DisplayTitle = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님이 화상채팅을 요청합니다."
                    Else
                        DisplayTitle = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님이 화상채팅을 요청합니다."
                    End If
                    RichTextBox.AppendText(DisplayTitle & vbCrLf)
                    ' The shown name is chosen the same way as for remote control: the last member
                    ' whose LoginID is not the local user's.
                    For Each Guid As String In List_Dialog.Keys
                        SenderInfo = GetUserInfo(Guid)
                        If SenderInfo.LoginID <> MyInfo.LoginID Then
                            VideoAudioSenderName = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName
                        End If
                    Next
                    IsVideoAudioAccept = True
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbCrLf)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 19
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.InsertImage(Resource_Messenger.대화창_화상채팅안쪽)
                    RichTextBox.AppendText(" " & VideoAudioSenderName & " 님이 화상채팅 허용을 요청했습니다." & vbCrLf)
                    ' Offset of the waiting text for the video-chat request, kept apart from
                    ' RemoteControlIndex so both requests can be pending together.
                    VideoAudioIndex = RichTextBox.TextLength
                    RichTextBox.AppendText("화상채팅 허용을 대기중 입니다.  ")
                    ' i is still 0 here as well, giving the fixed codes M000 and N000.
                    RichTextBox.InsertLink(New Font("돋움", 9.0), "(허용)", "M" & Format(i, "000"))
                    RichTextBox.AppendText(" ")
                    RichTextBox.InsertLink(New Font("돋움", 9.0), "(거부)", "N" & Format(i, "000"))
                    RichTextBox.AppendText(vbCrLf)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbCrLf)
                    If DialogTitleData.Length = 0 Then
                        DialogTitleData = DisplayTitle
                    End If
                Catch

                End Try
            End If
            ' Processes pending window messages before scrolling, so the caret move happens after
            ' the newly appended content has been handled.
            Application.DoEvents()
            RichTextBox.ScrollToCaret()
            ' The sound plays when no form of the application is active. The sound also plays when
            ' this window is minimized. Either way it plays only if AlarmWaveEffect is on.
            If Form.ActiveForm Is Nothing Then
                If EnvironmentInfo.AlarmWaveEffect Then
                    My.Computer.Audio.Play(Resource_Messenger.효과음_대화창, AudioPlayMode.Background)
                End If
            Else
                If Me.WindowState = FormWindowState.Minimized Then
                    If EnvironmentInfo.AlarmWaveEffect Then
                        My.Computer.Audio.Play(Resource_Messenger.효과음_대화창, AudioPlayMode.Background)
                    End If
                End If
                ' Focus moves to the input box only when this dialog is the active form, so an
                ' arriving message never pulls focus from another window.
                If Form.ActiveForm Is Me Then
                    TextBox.Focus()
                End If
            End If
            ' Recording the sender lets the next incoming chat line from the same person skip its
            ' header, as checked at the start of the type-0 branch.
            PrevMessageType = SystemMessageType
            PrevMessageUserID = SenderID
            ' Without this exit, the incoming message would fall through into the outgoing code
            ' and be sent back out as the local user's own.
            Exit Sub
        End If

        ' Outgoing chat line. It is shown locally with DisplayFont and DisplayColor, then sent as
        ' an AQ frame.
        If SystemMessageType = 0 Then
            ' Every List_Dialog key is listed as a recipient, including the local user's own ID if
            ' it is in the list.
            SendData = "AQ" & DialogGuid & vbStx & MyInfo.LoginID & vbStx
            For Each Guid As String In List_Dialog.Keys
                SendData = SendData & Guid & vbEtx
            Next
            SendData = SendData & vbStx
            ' Style bits are Bold 1, Italic 2, Underline 4 and Strikeout 8. Example: bold and
            ' underlined text gives 1 Or 4 = 5.
            Dim TextAttribute As Integer = IIf(DisplayFont.Bold, 1, 0) Or _
             IIf(DisplayFont.Italic, 2, 0) Or _
             IIf(DisplayFont.Strikeout, 8, 0) Or _
             IIf(DisplayFont.Underline, 4, 0)
            ' Style block is font name, size, attribute bits and ARGB colour, each ended by ETX,
            ' and the block is closed by STX.
            SendData = SendData & DisplayFont.Name & vbEtx & DisplayFont.Size & vbEtx & _
             TextAttribute.ToString & vbEtx & _
             DisplayColor.ToArgb.ToString & vbStx

            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("돋움", 9.0, FontStyle.Regular)
            ' Header grouping compares against the local LoginID, so a run of the user's own lines
            ' shares one header until someone else writes.
            If PrevMessageType <> 0 _
                  Or PrevMessageUserID <> MyInfo.LoginID Then
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                '=============================================================================
                '지정된 문자만큼 시작점을 들여쓰기한다.
                '-------------------------------------------------------------------------
                RichTextBox.SelectionIndent = 3
                '=============================================================================
                '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                '-------------------------------------------------------------------------
                RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                If MyInfo.NickName.Length > 0 Then
                    RichTextBox.AppendText("[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님의 말 : " & vbCrLf)
                    DisplayTitle = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님의 말 : "
                Else
                    RichTextBox.AppendText("[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님의 말 : " & vbCrLf)
                    DisplayTitle = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님의 말 : "
                End If
            End If
            ReceiveData = Split(Message, vbLf)
            For i = 0 To ReceiveData.GetUpperBound(0)
                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                '=============================================================================
                '지정된 문자만큼 시작점을 들여쓰기한다.
                '-------------------------------------------------------------------------
                RichTextBox.SelectionIndent = 19
                '=============================================================================
                '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                '-------------------------------------------------------------------------
                RichTextBox.InsertImage(Resource_Messenger.대화창_시작점)
                RichTextBox.SelectionFont = DisplayFont
                RichTextBox.SelectionColor = DisplayColor
                ' The local copy is rendered with the same font and colour that the style block
                ' above sends to the others.
                DetectUrlProcess(ReceiveData(i), DisplayFont, DisplayColor)
            Next
            ' The raw Message, LF separators included, is the payload. The lines are split only
            ' for display.
            SendData = SendData & Message
            If DialogTitleData.Length = 0 Then
                DialogTitleData = DisplayTitle
            End If
            ' Sent only after the local display, so a display error stops the frame from being
            ' sent.
            Form_Main.Socket.SendData(SendData)
        ElseIf SystemMessageType = 1 Then
            ' Outgoing notice, AV frame. Its style block is empty, so two STX characters follow
            ' directly after the recipient list.
            SendData = "AV" & DialogGuid & vbStx & MyInfo.LoginID & vbStx
            For Each Guid As String In List_Dialog.Keys
                SendData = SendData & Guid & vbEtx
            Next
            SendData = SendData & vbStx
            SendData = SendData & vbStx
            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("돋움", 9.0)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
            '=============================================================================
            '지정된 문자만큼 시작점을 들여쓰기한다.
            '-------------------------------------------------------------------------
            RichTextBox.SelectionIndent = 3
            '=============================================================================
            '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
            '-------------------------------------------------------------------------
            RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.AppendText(Message & vbCrLf)
            ' The payload is the notice text, which is also shown locally on a single gray line.
            SendData = SendData & Message
            If DialogTitleData.Length = 0 Then
                DialogTitleData = Message
            End If
            Form_Main.Socket.SendData(SendData)
        ElseIf SystemMessageType = 2 Then
            ' Outgoing file offer, BD frame. Message holds full local paths, each ended by ETX.
            SendData = "BD" & DialogGuid & vbStx & MyInfo.LoginID & vbStx
            For Each Guid As String In List_Dialog.Keys
                SendData = SendData & Guid & vbEtx
                If Guid <> MyInfo.LoginID Then
                    ReceiverIDList = ReceiverIDList & Guid & vbEtx
                End If
            Next
            SendData = SendData & vbStx
            SendData = SendData & vbStx
            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("돋움", 9.0)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
            '=============================================================================
            '지정된 문자만큼 시작점을 들여쓰기한다.
            '-------------------------------------------------------------------------
            RichTextBox.SelectionIndent = 3
            '=============================================================================
            '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
            '-------------------------------------------------------------------------
            RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            If MyInfo.NickName.Length > 0 Then
                DisplayTitle = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이 파일을 전송합니다."
            Else
                DisplayTitle = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 파일을 전송합니다."
            End If
            RichTextBox.AppendText(DisplayTitle & vbCrLf)
            ReceiveData = Split(Message, vbEtx)
            ' Steps by one path at a time. The trailing empty element after the final ETX is
            ' excluded by the -1.
            For ImagePos = 0 To UBound(ReceiveData) - 1
                Dim FileName As String = ReceiveData(ImagePos)
                ' This branch has no Try, so a path that cannot be read makes GetFileInfo throw
                ' and leaves the method before anything is sent.
                Dim FileSize As Int64 = My.Computer.FileSystem.GetFileInfo(ReceiveData(ImagePos)).Length
                IsSendFile = False
                ' Claims the first free FileSendInfoList slot from index 1 upward. IsSendFile
                ' records whether any slot was found for this file.
                For i = 1 To UBound(FileSendInfoList)
                    With FileSendInfoList(i)
                        If Not .IsUse Then
                            ' FileHandle is a form-wide counter, so each offered file gets a new
                            ' handle number. That number goes into the frame for receivers to
                            ' store.
                            FileHandle = FileHandle + 1
                            .IsUse = True
                            .FileName = ReceiveData(ImagePos)
                            .FileSize = My.Computer.FileSystem.GetFileInfo(ReceiveData(ImagePos)).Length
                            .FileHandle = FileHandle
                            ' The stream stays open in the slot for the later transfer.
                            ' FileShare.ReadWrite lets other processes keep the file open or write
                            ' to it meanwhile.
                            .FileStream = New FileStream(.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                            '=============================================================================
                            '지정된 문자만큼 시작점을 들여쓰기한다.
                            '-------------------------------------------------------------------------
                            RichTextBox.SelectionIndent = 3
                            '=============================================================================
                            '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                            '-------------------------------------------------------------------------
                            RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                            RichTextBox.AppendText(vbCrLf)
                            '=============================================================================
                            '파일전송 상세제어를 표시한다.
                            '-------------------------------------------------------------------------
                            RichTextBox.SelectionIndent = 19
                            RichTextBox.InsertImage(Resource_Messenger.대화창_첨부파일)
                            ' Only the part after the last backslash is shown. "C:\docs\a.txt"
                            ' gives "a.txt", and a path without a backslash is shown whole because
                            ' InStrRev returns 0.
                            RichTextBox.AppendText(" " & Mid(.FileName, InStrRev(.FileName, "\") + 1) & " (" & Format(.FileSize / 1024, "#,##0.0") & "KB)" & vbCrLf)
                            ' Offset of the sender's status line for this slot, recorded just
                            ' before the waiting text is written.
                            .EventIndex = RichTextBox.TextLength

                            RichTextBox.AppendText("파일 전송을 대기중 입니다.  ")
                            ' Sender-side cancel link. A plus the slot index, e.g. A003 for slot
                            ' 3.
                            RichTextBox.InsertLink(New Font("돋움", 9.0), "(취소)", "A" & Format(i, "000"))
                            RichTextBox.AppendText(vbCrLf)
                            .UserCount = 0
                            ' Starts UserInfo with only index 0, which stays unused. Recipients
                            ' are stored from index 1, matching UserCount.
                            ReDim .UserInfo(.UserCount)
                            RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                            RichTextBox.AppendText(vbCrLf)
                            '=============================================================================
                            '개별 수신자에게 파일전송 상세제어을 표시한다.
                            '-------------------------------------------------------------------------
                            For Each Guid As String In List_Dialog.Keys
                                ' One progress row per other dialog member. Each row gets a
                                ' UserInfo entry, a progress control and its own cancel link.
                                If Guid <> MyInfo.LoginID Then
                                    .UserCount += 1
                                    ReDim Preserve .UserInfo(.UserCount)
                                    .UserInfo(.UserCount).UserID = Guid
                                    SenderInfo = GetUserInfo(Guid)
                                    RichTextBox.InsertImage(Resource_Messenger.대화창_첨부파일)
                                    RichTextBox.AppendText(" " & "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " ")
                                    ' Offset just after the recipient's name, marking where this
                                    ' recipient's per-user status belongs.
                                    .UserInfo(.UserCount).EventIndex = RichTextBox.TextLength
                                    RichTextBox.AppendText(" ")
                                    .UserInfo(.UserCount).Graph = New Control_Progress
                                    ' The progress control is added to the form's Controls before
                                    ' being placed in the text at the current end position.
                                    Me.Controls.Add(.UserInfo(.UserCount).Graph)
                                    RichTextBox.InsertControl(.UserInfo(.UserCount).Graph, RichTextBox.TextLength)
                                    RichTextBox.AppendText("  ")
                                    ' Per-recipient cancel code: G, the slot index as three
                                    ' digits, then the recipient number as two digits. Slot 3,
                                    ' second recipient gives G00302.
                                    RichTextBox.InsertLink(New Font("돋움", 9.0), "(취소)", "G" & Format(i, "000") & Format(.UserCount, "00"))
                                    RichTextBox.AppendText("                   ")
                                    RichTextBox.AppendText(vbCrLf)
                                End If
                            Next

                            ' Only the file name, not the full path, goes into the frame, followed
                            ' by size and handle. Receivers split these triples on ETX.
                            SendData = SendData & Mid(.FileName, InStrRev(.FileName, "\") + 1) & vbEtx & .FileSize & vbEtx & .FileHandle & vbEtx
                            IsSendFile = True
                            Exit For
                        End If
                    End With
                Next
                ' No free slot was found. The file is still listed with its size, followed by a
                ' line saying the transfer buffer is full, and nothing is added to the frame.
                If Not IsSendFile Then
                    '=============================================================================
                    '지정된 문자만큼 시작점을 들여쓰기한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.SelectionIndent = 3
                    '=============================================================================
                    '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbCrLf)
                    '=============================================================================
                    '지정된 문자만큼 시작점을 들여쓰기한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.SelectionIndent = 19
                    RichTextBox.InsertImage(Resource_Messenger.대화창_첨부파일)
                    RichTextBox.AppendText(" " & Mid(FileName, InStrRev(FileName, "\") + 1) & " (" & Format(FileSize / 1024, "#,##0.0") & "KB)" & vbCrLf)
                    RichTextBox.AppendText("전송 버퍼 초과로 파일 전송을 할 수 없습니다." & vbCrLf)
                Else
                    '=============================================================================
                    '지정된 문자만큼 시작점을 들여쓰기한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.SelectionIndent = 3
                    '=============================================================================
                    '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
                    '-------------------------------------------------------------------------
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbCrLf)
                End If
            Next
            ' All accepted files go out in one frame after the loop, not one frame per file; with
            ' no file accepted (no triple ends the frame with ETX) nothing is sent.
            If SendData.EndsWith(vbEtx) Then Form_Main.Socket.SendData(SendData)
            ' DisplayTitle is set before the loop, so the title is recorded even when every file
            ' was refused.
            If DialogTitleData.Length = 0 Then
                DialogTitleData = DisplayTitle
            End If
        ElseIf SystemMessageType = 3 Then
            ' Outgoing remote-control request, RA frame, with an empty style block and Message as
            ' the payload.
            SendData = "RA" & DialogGuid & vbStx & MyInfo.LoginID & vbStx
            ' The current DestinationID is copied into IsExtendDestinationID when the request is
            ' made.
            IsExtendDestinationID = DestinationID
            For Each Guid As String In List_Dialog.Keys
                SendData = SendData & Guid & vbEtx
                If Guid <> MyInfo.LoginID Then
                    ReceiverIDList = ReceiverIDList & Guid & vbEtx
                End If
            Next
            SendData = SendData & vbStx
            SendData = SendData & vbStx
            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("돋움", 9.0)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
            '=============================================================================
            '지정된 문자만큼 시작점을 들여쓰기한다.
            '-------------------------------------------------------------------------
            RichTextBox.SelectionIndent = 3
            '=============================================================================
            '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
            '-------------------------------------------------------------------------
            RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            If MyInfo.NickName.Length > 0 Then
                DisplayTitle = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이 원격제어를 요청합니다."
            Else
                DisplayTitle = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 원격제어를 요청합니다."
            End If
            RichTextBox.AppendText(DisplayTitle & vbCrLf)
            For Each Guid As String In List_Dialog.Keys
                SenderInfo = GetUserInfo(Guid)
                If SenderInfo.LoginID <> MyInfo.LoginID Then
                    RemoteControlSenderName = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName
                End If
            Next
            Me.RichTextBox.SelectionIndent = 3
            Me.RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
            Me.RichTextBox.AppendText(vbCrLf)
            Me.RichTextBox.SelectionIndent = 19
            Me.RichTextBox.InsertImage(Resource_Messenger.대화창_원격제어)
            Me.RichTextBox.AppendText(" " & RemoteControlSenderName & " 님에게 원격제어를 요청했습니다." & vbCrLf)
            ' Offset of the waiting line, stored in the same field the incoming request uses.
            RemoteControlIndex = RichTextBox.TextLength
            RichTextBox.AppendText("원격제어 허용을 대기중 입니다.  ")
            ' i is unassigned on this path, so the cancel code is always I000.
            RichTextBox.InsertLink(New Font("돋움", 9.0), "(취소)", "I" & Format(i, "000"))
            RichTextBox.AppendText(vbCrLf)
            RichTextBox.SelectionIndent = 3
            RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)


            RichTextBox.AppendText(vbCrLf)
            SendData = SendData & Message
            ' Sent after the local block is drawn. The title is recorded afterwards.
            Form_Main.Socket.SendData(SendData)
            If DialogTitleData.Length = 0 Then
                DialogTitleData = DisplayTitle
            End If
        ElseIf SystemMessageType = 4 Then
            ' Local-only notice. Nothing is sent, and PrevMessageType becomes 4, so the user's
            ' next chat line gets a fresh header.
            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("돋움", 9.0)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
            RichTextBox.SelectionIndent = 3
            RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.AppendText(Message & vbCrLf)
        ElseIf SystemMessageType = 5 Then
            ' Outgoing video-chat request, SA frame. It follows the RA branch, using
            ' VideoAudioIndex and the cancel code L000.
            SendData = "SA" & DialogGuid & vbStx & MyInfo.LoginID & vbStx
            IsExtendDestinationID = DestinationID
            For Each Guid As String In List_Dialog.Keys
                SendData = SendData & Guid & vbEtx
                If Guid <> MyInfo.LoginID Then
                    ReceiverIDList = ReceiverIDList & Guid & vbEtx
                End If
            Next
            SendData = SendData & vbStx
            SendData = SendData & vbStx
            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("돋움", 9.0)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
            '=============================================================================
            '지정된 문자만큼 시작점을 들여쓰기한다.
            '-------------------------------------------------------------------------
            RichTextBox.SelectionIndent = 3
            '=============================================================================
            '노드꼬리표(아바타 이미지)를 대화창에 출력한다.
            '-------------------------------------------------------------------------
            RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            If MyInfo.NickName.Length > 0 Then
                DisplayTitle = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이 화상채팅을 요청합니다."
            Else
                DisplayTitle = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 화상채팅을 요청합니다."
            End If
            RichTextBox.AppendText(DisplayTitle & vbCrLf)
            For Each Guid As String In List_Dialog.Keys
                SenderInfo = GetUserInfo(Guid)
                If SenderInfo.LoginID <> MyInfo.LoginID Then
                    VideoAudioSenderName = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName
                End If
            Next
            Me.RichTextBox.SelectionIndent = 3
            Me.RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
            Me.RichTextBox.AppendText(vbCrLf)
            Me.RichTextBox.SelectionIndent = 19
            Me.RichTextBox.InsertImage(Resource_Messenger.대화창_화상채팅안쪽)
            Me.RichTextBox.AppendText(" " & VideoAudioSenderName & " 님에게 화상채팅을 요청했습니다." & vbCrLf)
            ' Offset of the waiting line, kept in the same field the incoming video request uses.
            VideoAudioIndex = RichTextBox.TextLength
            RichTextBox.AppendText("화상채팅 허용을 대기중 입니다.  ")
            ' i is unassigned on this path, so the cancel code is always L000.
            RichTextBox.InsertLink(New Font("돋움", 9.0), "(취소)", "L" & Format(i, "000"))
            RichTextBox.AppendText(vbCrLf)
            RichTextBox.SelectionIndent = 3
            RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)


            RichTextBox.AppendText(vbCrLf)
            SendData = SendData & Message
            Form_Main.Socket.SendData(SendData)
            If DialogTitleData.Length = 0 Then
                DialogTitleData = DisplayTitle
            End If
        ElseIf SystemMessageType = 6 Then
            ' Second local-only notice type. Nothing is sent and no title is recorded.
            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("돋움", 9.0)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
            RichTextBox.SelectionIndent = 3
            RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.AppendText(Message & vbCrLf)
        End If
        ' Unlike the incoming path, no DoEvents runs before scrolling and no sound plays for the
        ' user's own actions.
        RichTextBox.ScrollToCaret()
        '=============================================================================
        '입력상자 설정
        '-------------------------------------------------------------------------
        TextBox.Clear()
        ' The input box is cleared and refocused after every local action, including the
        ' display-only types 4 and 6.
        TextBox.Focus()
        PrevMessageType = SystemMessageType
        ' The local ID is stored, so header grouping for the user's next chat line compares
        ' against themselves.
        PrevMessageUserID = MyInfo.LoginID
    End Sub

End Class

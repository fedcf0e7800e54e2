' Runs one chat window. On load it restores the saved window geometry from the registry, keeps it
' on the primary screen, copies status checkmarks from the main window and, for one-to-one rooms,
' shows the peer's profile. It also accepts dropped files and renders text into RichTextBox,
' turning URL-like words into links. On close it asks before stopping active file transfers, then
' sends server messages through Form_Main.Socket to end the room, transfers, remote control and
' video. After that it saves geometry, optionally saves the transcript and removes itself from
' UserDialogList. Outgoing messages start with a short code, separate fields with Chr(2), and end
' each ID in a list with Chr(3).
Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainMenu_공지사항보기 As ToolStripMenuItem
    ''' <summary>
    ''' Identifies the room in every outgoing message, and is the key under which this window sits
    ''' in UserDialogList until it closes.
    ''' </summary>
    Public DialogGuid As String
    ''' <summary>
    ''' In one-to-one rooms, load looks up this user's profile. On close, remote-control and video
    ''' cancellations go to this single ID.
    ''' </summary>
    Public DestinationID As String
    ''' <summary>
    ''' On close its keys are joined into the participant list sent with the room, transfer and
    ''' cancel messages.
    ''' </summary>
    Public List_Dialog As Dictionary(Of String, String) ' 대화방 리스트박스
    ''' <summary>
    ''' Its keys, not List_Dialog's, form the participant list in the saved transcript.
    ''' </summary>
    Public List_User As SortedDictionary(Of String, String) ' 전체 사용자 리스트박스
    ''' <summary>
    ''' A value of 1 makes closing send "BE". A value of 0 makes load fill the peer labels.
    ''' </summary>
    Public DialogType As Integer ' 대화방설정(1:서버대화방, 0:일반대화방)
    ''' <summary>
    ''' Each of these four flags that is True at close sends one cancel message: RB1, RB3, SB1 or
    ''' SB3.
    ''' </summary>
    Public IsRemoteControlRequest As Boolean ''원격제어 요청 중
    Public IsRemoteControlAccept As Boolean ''원격제어 승인 중
    Public IsVideoAudioRequest As Boolean ''영상대화 요청 중
    Public IsVideoAudioAccept As Boolean ''영상대화 승인 중
    ''' <summary>
    ''' Closing tests this as a Boolean, so any nonzero value sends the "BF" message.
    ''' </summary>
    Private CurrentType As Integer ' 사용자, 서버, 그룹웨어, GPKI 메시지 설정
    ''' <summary>
    ''' The transcript is saved only when this has a nonzero length.
    ''' </summary>
    Private DialogTitleData As String ' 대화방 제목표시줄 정보
    ''' <summary>
    ''' Closing scans these arrays from index 1 to UBound, so slot 0 is never checked. Entries whose
    ''' IsUse is True count as active transfers.
    ''' </summary>
    Private FileSendInfoList() As FileSendInfoType ' 파일 전송정보
    Private FileGetInfoList() As FileGetInfoType ' 파일 가져오기 정보
    Private FileHandle As Integer ' 파일 핸들값

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' Starts from the base parameters, so only the OR-ed bits are added and the base bits
            ' are kept.
            Dim CP As CreateParams = MyBase.CreateParams
            CP.Style = CP.Style Or &H20000 ' Window minimize
            CP.ClassStyle = CP.ClassStyle Or &H8 ' Window drop shadow
            Return CP
        End Get
    End Property

    ' 대화방 기록 저장하기
    Private Sub DialogDataSave()

        Dim SendData As String
        Dim DestinationIDStr As String = ""

        ' Any failure while building or sending is swallowed, so closing carries on even when the
        ' save fails.
        Try
            ' Each ID is followed by Chr(3), so keys "a" and "b" give "a", Chr(3), "b", Chr(3),
            ' with a trailing separator. This loop variable hides the DestinationID field.
            For Each DestinationID As String In List_User.Keys
                DestinationIDStr = DestinationIDStr & DestinationID & Chr(3)
            Next
            ' Field order is room, own login, participant list, title, then escaped RTF. The
            ' receiver depends on this order.
            SendData = "DA" & DialogGuid & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationIDStr & Chr(2) & DialogTitleData & Chr(2) & EscapeRtf(RichTextBox.Rtf, RichTextBox.Text)
            Form_Main.Socket.SendData(SendData)
        Catch
        End Try
    End Sub

    ' 메신저 대화창 크기변경시 텍스트 박스 포커스 설정
    Private Sub Form_MessengerDialog_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Keeps typing focus on the input box after every resize.
        TextBox.Focus()
    End Sub

    ' 드레그 & 드랍하는 파일에 대한 윈도우 아이콘 모양을 결정할 때...
    Private Sub RichTextBox_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles RichTextBox.DragDrop

        Dim FilePath As String = ""
        Dim FileCount As Integer
        Dim i As Integer

        Try
            ' Drops are ignored while the input box is hidden, matching DragEnter, which then
            ' shows no copy cursor.
            If TextBox.Visible = False Then Exit Sub
            ' FileDrop data is an array of full paths.
            Dim DropList() As String = e.Data.GetData(DataFormats.FileDrop)
            For i = 0 To DropList.Length - 1
                If My.Computer.FileSystem.FileExists(DropList(i)) Then
                    ' Only existing files of nonzero length are kept. FileExists is false for
                    ' folders. Dropping a folder, an empty file and a 10-byte file gives FileCount
                    ' 1 and one Chr(3)-ended path.
                    If My.Computer.FileSystem.GetFileInfo(DropList(i)).Length > 0 Then
                        FileCount += 1
                        FilePath = FilePath & DropList(i) & Chr(3)
                    End If
                End If
            Next
            If FileCount > 0 Then
                ' The Chr(3)-joined path list travels with system message type 2 through the same
                ' path as typed input.
                InternalDisplayMessage(FilePath, 2)
            End If

        Catch
        Finally
            ' Finally runs on every path, including the early Exit Sub and swallowed exceptions.
            e.Effect = DragDropEffects.None
        End Try

    End Sub

    ' 메신저 대화창으로 마우스가 들어갈 때에 효과 설정
    Private Sub RichTextBox_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles RichTextBox.DragEnter

        Try
            If TextBox.Visible = False Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If
            ' The copy cursor appears only when the drag carries file paths.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try

    End Sub

    ' 활성화 대화창 포커스 설정
    Private Sub MessengerDialog_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Each activation returns focus to the input box.
        TextBox.Focus()
    End Sub

    ' 메신저 대화창 종료시...
    Private Sub MessengerDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim SendData As String
        Dim DestinationIDStr As String = ""
        Dim AppPath As String = My.Application.Info.DirectoryPath
        Dim i As Integer
        Dim SendFileCount As Integer ' 파일전송
        Dim GetFileCount As Integer ' 파일 가져오기
        Dim SendResult As String ' 파일전송결과메시지

        ' 사용여부확인
        For i = 1 To UBound(FileSendInfoList)
            If FileSendInfoList(i).IsUse = True Then
                SendFileCount = SendFileCount + 1
            End If
        Next

        ' 사용여부확인
        For i = 1 To UBound(FileGetInfoList)
            If FileGetInfoList(i).IsUse = True Then
                GetFileCount = GetFileCount + 1
            End If
        Next

        ' The prompt text depends on direction. For example, 2 sends and 0 downloads pick the
        ' "sending" text, and 1 and 1 pick the combined text.
        If SendFileCount > 0 Or GetFileCount > 0 Then
            If SendFileCount > 0 And GetFileCount = 0 Then
                SendResult = "현재 파일을 전송 중 입니다. 대화창을 닫으면 파일\n전송이 중지됩니다."
            ElseIf SendFileCount = 0 And GetFileCount > 0 Then
                SendResult = "현재 파일을 다운로드 중 입니다. 대화창을 닫으면 파일\n다운로드가 중지됩니다."
            Else
                SendResult = "현재 파일을 송수신중 입니다. 대화창을 닫으면 파일\n송수신이 중지됩니다."
            End If
            ' During logout no question is asked and closing always continues.
            If LogoutProcessFlag = False Then
                If ShowQuestionBox("텍스톡 메신저", SendResult, False) = False Then
                    ' Setting Cancel keeps the window open. Exit Sub skips every notification
                    ' below.
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' 대화상대 추출
        For Each DestinationID As String In List_Dialog.Keys
            DestinationIDStr = DestinationIDStr & DestinationID & Chr(3)
        Next

        ' 메신저 대화방
        If DialogType = 1 Then
            SendData = "BE" & DialogGuid & Chr(2) & DestinationIDStr
            Form_Main.Socket.SendData(SendData)
        End If

        ' 메신저 대화방
        If CurrentType Then
            SendData = "BF" & DialogGuid & Chr(2) & "0" & Chr(2) & DestinationIDStr
            Form_Main.Socket.SendData(SendData)
        End If

        ' 0. 파일 전송중지
        For i = 1 To UBound(FileSendInfoList)
            If FileSendInfoList(i).IsUse Then
                FileSendInfoList(i).IsUse = False
                If FileSendInfoList(i).FileStream IsNot Nothing Then
                    FileSendInfoList(i).FileStream.Close()
                End If
                SendData = "BG2" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationIDStr & Chr(2) & DialogGuid & Chr(2) & CStr(FileSendInfoList(i).FileHandle) & Chr(2)
                Form_Main.Socket.SendData(SendData)
                Application.DoEvents()
            End If
        Next

        ' 1. 파일 다운로드 중지
        For i = 1 To UBound(FileGetInfoList)
            If FileGetInfoList(i).IsUse Then
                FileGetInfoList(i).IsUse = False
                If FileGetInfoList(i).FileStream IsNot Nothing Then
                    FileGetInfoList(i).FileStream.Close()
                End If
                ' Download cancellations go to the file's SenderID, not the room's participant
                ' list.
                SendData = "BG5" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(i).SenderID & Chr(2) & DialogGuid & Chr(2) & CStr(FileGetInfoList(i).FileHandle) & Chr(2)
                Form_Main.Socket.SendData(SendData)
                Application.DoEvents()
            End If
        Next

        ' 원격제어
        If IsRemoteControlRequest = True Then
            SendData = "RB1" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2)
            Form_Main.Socket.SendData(SendData)
        End If

        ' 원격제어
        If IsRemoteControlAccept = True Then
            SendData = "RB3" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2)
            Form_Main.Socket.SendData(SendData)
        End If

        ' 상대방에게 원격제어요청 중 일때
        If IsRemoteControl And IsExtendGuID = DialogGuid Then
            IsRemoteControl = False
            xAgent.Close()
            If Form_Control IsNot Nothing Then Form_Control.Close()
        End If

        ' 영상대화
        If IsVideoAudioRequest = True Then
            SendData = "SB1" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2)
            Form_Main.Socket.SendData(SendData)
        End If

        ' 영상대화
        If IsVideoAudioAccept = True Then
            SendData = "SB3" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2)
            Form_Main.Socket.SendData(SendData)
        End If

        ' 상대방에게 영상대화요청 중 일때
        If IsVideoAudio And IsExtendGuID = DialogGuid Then
            IsVideoAudio = False
            If Form_Video IsNot Nothing Then Form_Video.Close()
        End If


        ' 메신저 대화창 위치정보
        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerDialogLeft", Me.Left)
        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerDialogTop", Me.Top)
        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerDialogWidth", Me.Width)
        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerDialogHeight", Me.Height)

        ' 대화창을 종료할 때 처리할 작업
        Select Case EnvironmentInfo.DialogEndProcess
            Case 0
                If LogoutProcessFlag = False Then
                    If ShowQuestionBox("텍스톡 메신저", "대화창을 닫습니다.\n대화 내용을 저장 합니다.", True) = True Then
                        If DialogTitleData.Length > 0 Then
                            DialogDataSave()
                        End If
                    End If
                End If
            Case 1
                If DialogTitleData.Length > 0 Then
                    DialogDataSave()
                End If
            Case 2
        End Select

        ' Removing the GUID entry stops the rest of the program from finding this window.
        If UserDialogList.ContainsKey(DialogGuid) Then
            UserDialogList.Remove(DialogGuid)
        End If

        ' 메모리 줄이기
        ReduceMemory()
        Me.Dispose()

        Exit Sub
    End Sub

    ' 대화방 창전환
    Private Sub MessengerDialog_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' 대화창 종료
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If

        ' 환경설정
        If e.KeyCode = Keys.F9 Then
            ' Opens settings only when they are not already shown. It first runs Button_01's click
            ' handler, then shows the dialog modally over this window.
            If Form_Setting.Visible = False Then
                Form_Setting.Button_01_Click(Form_Setting.Button_01, Nothing)
                Form_Setting.ShowDialog(Me)
            End If
            Exit Sub
        End If

        ' 간편응답설정
        If e.Alt = True AndAlso (e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.D1) Then
            If EnvironmentInfo.AutoMsg1.Length > 0 Then
                InternalDisplayMessage(EnvironmentInfo.AutoMsg1, 0)
            End If
            Exit Sub
        End If
        If e.Alt = True AndAlso (e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.D2) Then
            If EnvironmentInfo.AutoMsg2.Length > 0 Then
                InternalDisplayMessage(EnvironmentInfo.AutoMsg2, 0)
            End If
            Exit Sub
        End If
        If e.Alt = True AndAlso (e.KeyCode = Keys.NumPad3 Or e.KeyCode = Keys.D3) Then
            If EnvironmentInfo.AutoMsg3.Length > 0 Then
                InternalDisplayMessage(EnvironmentInfo.AutoMsg3, 0)
            End If
            Exit Sub
        End If
        If e.Alt = True AndAlso (e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.D4) Then
            If EnvironmentInfo.AutoMsg4.Length > 0 Then
                InternalDisplayMessage(EnvironmentInfo.AutoMsg4, 0)
            End If
            Exit Sub
        End If
        If e.Alt = True AndAlso (e.KeyCode = Keys.NumPad5 Or e.KeyCode = Keys.D5) Then
            If EnvironmentInfo.AutoMsg5.Length > 0 Then
                InternalDisplayMessage(EnvironmentInfo.AutoMsg5, 0)
            End If
            Exit Sub
        End If

    End Sub

    Private Sub MessengerDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' 메신저 대화창 초기화
        Dim FontInfo() As String
        Dim WorkingArea As Rectangle
        Dim MainUserInfo As UserInfoType
        Dim UserStateValue As String = String.Empty

        ' 메신저 대화창 위치지정
        WorkingArea = Screen.PrimaryScreen.WorkingArea
        ' The fallback centres the form in the working area. A 1920-wide area and a 400-wide form
        ' give Left 760.
        Me.Left = ReadRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerDialogLeft", (WorkingArea.Width \ 2) - (Me.Width \ 2))
        Me.Top = ReadRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerDialogTop", (WorkingArea.Height \ 2) - (Me.Height \ 2))
        Me.Width = ReadRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerDialogWidth", Me.Width)
        Me.Height = ReadRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerDialogHeight", Me.Height)
        ' Clamping runs in order: pull the right and bottom edges in, lift negative edges to 0,
        ' then shrink oversize dimensions. With a 1280-wide area, Width 1500 and Left 100, Left
        ' becomes -220, then 0, and Width becomes 1280.
        If Me.Left + Me.Width > WorkingArea.Width Then Me.Left = WorkingArea.Width - Me.Width
        If Me.Top + Me.Height > WorkingArea.Height Then Me.Top = WorkingArea.Height - Me.Height
        If Me.Left < 0 Then Me.Left = 0
        If Me.Top < 0 Then Me.Top = 0
        If Me.Width > WorkingArea.Width Then Me.Width = WorkingArea.Width
        If Me.Height > WorkingArea.Height Then Me.Height = WorkingArea.Height

        ' 1. 메뉴 설정
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        MainMenu_항상위.Checked = Me.TopMost
        ' Status menu checkmarks mirror the main window's popup menu when loading. They are not
        ' synced afterwards here.
        MainMenu_온라인.Checked = Form_Main.MiniPopupMenu_온라인.Checked
        MainMenu_자리비움.Checked = Form_Main.MiniPopupMenu_자리비움.Checked
        MainMenu_다른작업중.Checked = Form_Main.MiniPopupMenu_다른작업중.Checked
        MainMenu_통화중.Checked = Form_Main.MiniPopupMenu_통화중.Checked
        MainMenu_회의중.Checked = Form_Main.MiniPopupMenu_회의중.Checked
        MainMenu_외근중.Checked = Form_Main.MiniPopupMenu_외근중.Checked

        ' 2. 버튼영역 설정
        PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)
        Memo_Button.Region = GetRegion(Memo_Button.Image, False)
        PictureBox_파일.Region = GetRegion(PictureBox_파일.Image, False)
        LowerImage.Region = GetRegion(LowerImage.Image, True)
        PictureBox_글꼴.Region = GetRegion(PictureBox_글꼴.Image, True)
        ' Index -20 is the Win32 extended style and &H20 is the transparent flag. SetWindowLong
        ' replaces all extended styles of UserOtherText instead of adding this one.
        SetWindowLong(UserOtherText.Handle, -20, &H20)

        ' 3. 대화글꼴 설정
        If ReadRegKey("Software\Brinotia\Tax Talk Messenger", "FontInfo", "") <> "" Then
            FontInfo = Split(CStr(ReadRegKey("Software\Brinotia\Tax Talk Messenger", "FontInfo", Nothing)), Chr(3))
            DisplayFont = New Font(FontInfo(0), CSng(FontInfo(1)), CType(CInt(FontInfo(2)), FontStyle))
        End If
        FontDialog.Font = DisplayFont

        ' 4. 대화색상 설정
        DisplayColor = Color.FromArgb(CInt(ReadRegKey("Software\Brinotia\Tax Talk Messenger", "FontColor", 0)))
        FontDialog.Color = DisplayColor

        ' 5. 입력모드 설정
        RichTextBox.ImeMode = ImeMode.Alpha
        RichTextBox.ImeMode = ImeMode.Disable

        ' 6. 상태표시줄에 나타낼 메시지
        Timer.Start()

        ' 상대방 정보표시
        If DialogType = 0 Then
            MainUserInfo = GetUserInfo(DestinationID)
            ' LoginState values 0 through 7 map to status labels. Any other value leaves the label
            ' empty, giving a line like "[Position] Name ()".
            Select Case MainUserInfo.LoginState
                Case 0 : UserStateValue = "오프라인"
                Case 1 : UserStateValue = "온라인"
                Case 2 : UserStateValue = "자리비움"
                Case 3 : UserStateValue = "다른 작업 중"
                Case 4 : UserStateValue = "통화 중"
                Case 5 : UserStateValue = "회의 중"
                Case 6 : UserStateValue = "외근 중"
                Case 7 : UserStateValue = "원격제어 중"
            End Select
            Label_01.Text = MainUserInfo.NickName
            Label_02.Text = "[" & MainUserInfo.Position & "] " & MainUserInfo.LoginName & " (" & UserStateValue & ")"
            Label_03.Text = MainUserInfo.Part
            Label_04.Text = MainUserInfo.Phone
        End If
    End Sub

    ' 내부컴포넌트 --> 텍스트 표시 : 사용자 입력
    Public Sub InternalDisplayMessage(ByVal Message As String, ByVal SystemMessageType As Integer)
        ' Empty input is dropped silently.
        If Message.Length = 0 Then Exit Sub
        ' Input made only of spaces and CRLFs clears the input box instead of being sent. VB Trim
        ' removes spaces only, so a tab still counts as text.
        If Trim(Replace(Message, vbCrLf, "")) = "" Then
            TextBox.Clear() : Exit Sub
        End If
        ' Every user-side message, including presets and dropped files, goes through this single
        ' call.
        OutternalDisplayMessage("", Message, Nothing, 0, SystemMessageType, 1)
    End Sub

    ' URL 구성인지의 여부 확인
    Private Sub DetectUrlProcess(ByVal Message As String, ByVal MessageFont As Font, ByVal MessageColor As Color)
        Dim UrlStart As Integer
        Dim UrlEnd As Integer
        Dim UrlValue As String

        ' LCase makes marker detection case-insensitive. Text without any marker is appended in
        ' one piece.
        If InStr(1, LCase(Message), "http:") > 0 Or InStr(1, LCase(Message), "www.") > 0 Or InStr(1, LCase(Message), "ftp:") > 0 Or InStr(1, LCase(Message), "mailto:") > 0 Then
            Do
                ' http
                If InStr(1, LCase(Message), "http:") > 0 Then
                    Try
                        UrlStart = InStr(1, LCase(Message), "http:")
                        ' A URL ends at the next space, or failing that the next LF. LCase keeps
                        ' positions, so the index found in the lowered text is valid in Message.
                        UrlEnd = InStr(UrlStart, Message, " ")
                        If UrlEnd = 0 Then UrlEnd = InStr(UrlStart, Message, vbLf)
                        If UrlEnd > 0 Then
                            UrlValue = Mid(Message, UrlStart, UrlEnd - UrlStart)
                            RichTextBox.AppendText(Mid(Message, 1, UrlStart - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlValue, "F" & UrlValue)
                            ' The remainder starts at the terminator, so the space or LF stays in
                            ' the following plain text.
                            Message = Mid(Message, UrlEnd)
                        Else
                            ' With no terminator the URL runs to the end of the message. The
                            ' selection is then moved to the end and its font, colour and
                            ' alignment are reset, so the closing newline does not take the link's
                            ' formatting.
                            UrlValue = Mid(Message, UrlStart)
                            RichTextBox.AppendText(Mid(Message, 1, UrlStart - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlValue, "F" & UrlValue)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)
                            ' Returns straight away, because nothing is left after the trailing
                            ' link.
                            Exit Sub
                        End If
                    Catch
                    End Try
                    Continue Do
                End If

                ' www
                If InStr(1, LCase(Message), "www.") > 0 Then
                    Try
                        UrlStart = InStr(1, LCase(Message), "www.")
                        UrlEnd = InStr(UrlStart, Message, " ")
                        If UrlEnd = 0 Then UrlEnd = InStr(UrlStart, Message, vbLf)
                        If UrlEnd > 0 Then
                            UrlValue = Mid(Message, UrlStart, UrlEnd - UrlStart)
                            RichTextBox.AppendText(Mid(Message, 1, UrlStart - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlValue, "F" & UrlValue)
                            Message = Mid(Message, UrlEnd)
                        Else
                            UrlValue = Mid(Message, UrlStart)
                            RichTextBox.AppendText(Mid(Message, 1, UrlStart - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlValue, "F" & UrlValue)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)
                            Exit Sub
                        End If
                    Catch
                    End Try
                    Continue Do
                End If

                ' ftp
                If InStr(1, LCase(Message), "ftp:") > 0 Then
                    Try
                        UrlStart = InStr(1, LCase(Message), "ftp:")
                        UrlEnd = InStr(UrlStart, Message, " ")
                        If UrlEnd = 0 Then UrlEnd = InStr(UrlStart, Message, vbLf)
                        If UrlEnd > 0 Then
                            UrlValue = Mid(Message, UrlStart, UrlEnd - UrlStart)
                            RichTextBox.AppendText(Mid(Message, 1, UrlStart - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlValue, "F" & UrlValue)
                            Message = Mid(Message, UrlEnd)
                        Else
                            UrlValue = Mid(Message, UrlStart)
                            RichTextBox.AppendText(Mid(Message, 1, UrlStart - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlValue, "F" & UrlValue)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)
                            Exit Sub
                        End If
                    Catch
                    End Try
                    Continue Do
                End If

                ' mailto
                If InStr(1, LCase(Message), "mailto:") > 0 Then
                    Try
                        UrlStart = InStr(1, LCase(Message), "mailto:")
                        UrlEnd = InStr(UrlStart, Message, " ")
                        If UrlEnd = 0 Then UrlEnd = InStr(UrlStart, Message, vbLf)
                        If UrlEnd > 0 Then
                            UrlValue = Mid(Message, UrlStart, UrlEnd - UrlStart)
                            RichTextBox.AppendText(Mid(Message, 1, UrlStart - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlValue, "F" & UrlValue)
                            Message = Mid(Message, UrlEnd)
                        Else
                            UrlValue = Mid(Message, UrlStart)
                            RichTextBox.AppendText(Mid(Message, 1, UrlStart - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlValue, "F" & UrlValue)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)
                            Exit Sub
                        End If
                    Catch
                    End Try
                    Continue Do
                End If

                ' Reached only when no marker remains in the rest of the text.
                Exit Do

            Loop
            ' The unlinked remainder is appended and the message ends with CRLF.
            RichTextBox.AppendText(Message & vbCrLf)
        Else
            RichTextBox.AppendText(Message & vbCrLf)
        End If

    End Sub

End Class

' Handles server results that fill the memo box and drive open conversation windows; each handler
' takes a result code and a payload whose fields are split on Chr(2). The sent memo and stored
' conversation handlers follow a start, record, end sequence: code "0" clears the views and the
' backing list, each code "1" adds one record, code "4" counts, sorts and ends the update, and
' codes "2" or "3" mean the box is empty. The leave, typing, remote control and video handlers
' find the target Form_Dialog in UserDialogList, by a GUID or a key in the payload, and forward
' the event to it. Department login counts come from a recursive tree walk that accumulates into
' the form's shared LoginCounter and UserCounter fields. Each of the five Result handlers wraps
' its work in a Try and reports failures through ShowMessageBox.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "메세지 프로세서"

    ''' <summary>
    ''' Builds the sent memo list one record per code "1" call. Each record becomes a ListViewItem
    ''' whose Tag carries the parsed MemoInfoType, so later handlers can read the memo without
    ''' parsing it again.
    ''' </summary>
    Private Sub ResultSendMemoBox(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String
        Dim TempItem As ListViewItem = Nothing
        Dim TempSenderInfo As UserInfoType
        Dim TempData As MemoInfoType

        ' A fresh MemoInfoType is made on every call, so the Tag of each added item holds its own
        ' record.
        TempData = New MemoInfoType

        '데이터 분석
        '0. GUID
        '1. 송신자 로그인 아이디
        '2. 쪽지 경과 시간
        '3. 쪽지 내용
        '4. 폰트 정보와 폰트 색상
        '5. 파일 이름
        '6. 읽기 체크
        Items = Split(Data, Chr(2))

        Try
            With My.Forms.Form_MemoBox
                Select Case ResultCode
                    ' BeginUpdate here is balanced only by the EndUpdate in code "2"/"3" or "4",
                    ' so a "0" must be followed by one of those or the list stays frozen.
                    Case "0"
                        .LabelInfo.Text = "보낸 쪽지함 정보를 가져오고 있습니다. 잠시만 기다려 주세요."
                        .ListView.BeginUpdate()
                        .ListView.Items.Clear() '리스트뷰 클리어
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""

                        SendMemoList.Clear()
                    Case "1"
                        '0. GUID
                        '1. 송신자 로그인 아이디
                        '2. 쪽지 경과 시간
                        '3. 쪽지 내용
                        '4. 폰트 정보와 폰트 색상
                        '5. 파일 이름
                        '6. 읽기 체크

                        Dim Items2() As String
                        Dim TempTitle As String
                        Dim TempFileCheck() As String

                        ' The font field packs name, size, style and colour separated by Chr(3),
                        ' read below as Items2(0) to Items2(3).
                        Items2 = Split(Items(4), Chr(3)) '폰트 분리

                        '임시 데이터 생성
                        TempData.GuID = Items(0)
                        TempData.SenderID = Items(1)
                        ' Items(2) is read as a 14-digit timestamp: characters 1-4, 5-6, 7-8,
                        ' 9-10, 11-12 and 13-14 become year, month, day, hour, minute and second,
                        ' each followed by its Korean unit.
                        TempData.ReceiveTime = Mid$(Items(2), 1, 4) & "년" & Mid$(Items(2), 5, 2) & "월" & Mid$(Items(2), 7, 2) & "일 " & _
                            Mid$(Items(2), 9, 2) & "시" & Mid$(Items(2), 11, 2) & "분" & Mid$(Items(2), 13, 2) & "초"
                        TempData.ReadCheck = Items(6)

                        TempData.MemoData = Items(3) '쪽지 내용
                        ' A field that is exactly one Chr(3) stands for "no attachment" and is
                        ' stored as an empty file name.
                        If (Items(5) = Chr(3)) Then
                            TempData.FileName = "" '파일 정보
                        Else
                            TempData.FileName = Items(5) '파일 정보
                        End If
                        ' Val parses the size leniently, and the style integer is cast to
                        ' FontStyle flags. For example, fields "돋움", "9", "3" give a 9-point font
                        ' that is Bold and Italic (1 + 2). A non-numeric style makes CInt throw,
                        ' which ends in the Catch.
                        TempData.FontInfo = New Font(Items2(0), CSng(Val(Items2(1))), CType(CInt(Items2(2)), FontStyle)) '폰트 정보
                        TempData.FontColor = Color.FromArgb(Val(Items2(3)))
                        ' A read flag of 0 selects the unread caption, black text and image 9. Any
                        ' other value selects the read caption, grey text and image 10.
                        If (TempData.ReadCheck = 0) Then
                            TempItem = New ListViewItem("확인안함")
                        Else
                            TempItem = New ListViewItem("확인")
                        End If

                        ' The sender column shows "[position] name", taken from GetUserInfo for
                        ' the sender ID in Items(1).
                        TempSenderInfo = GetUserInfo(Items(1))
                        TempItem.SubItems.Add("[" & TempSenderInfo.Position & "] " & TempSenderInfo.LoginName)

                        'RTF 형태를 텍스트로 변환
                        My.Forms.Form_MemoBox.TempRichTextBox.Rtf = Items(3)

                        '쪽지 본문 : 원본 텍스트
                        TempData.RealData = My.Forms.Form_MemoBox.TempRichTextBox.Text
                        ' The body arrives as RTF and is converted through the hidden
                        ' TempRichTextBox. The trimmed first text line becomes the title. An empty
                        ' body leaves Lines with no element, so Lines(0) throws and the Catch
                        ' shows the error box.
                        TempTitle = Trim(My.Forms.Form_MemoBox.TempRichTextBox.Lines(0))
                        '쪽지 제목

                        TempItem.SubItems.Add(TempTitle)
                        TempItem.SubItems.Add(TempData.ReceiveTime)
                        ' Splitting on Chr(3) yields more than one part only when the file field
                        ' contains a Chr(3), which is the one case that puts the attachment mark
                        ' in the column.
                        TempFileCheck = Split(Items(5), Chr(3))

                        ' Subitem 4 is the attachment column (0 is the read caption, then sender,
                        ' title and time). It always gets the Marlett font so the "b" mark renders
                        ' as a glyph, and is left blank when there is no attachment.
                        If (Items(5) = Chr(3)) Then
                            TempItem.SubItems.Add("")
                            TempItem.UseItemStyleForSubItems = False
                            TempItem.SubItems(4).Font = New Font("Marlett", 10)
                        ElseIf (UBound(TempFileCheck) > 0) Then
                            TempItem.SubItems.Add("b")
                            TempItem.UseItemStyleForSubItems = False
                            TempItem.SubItems(4).Font = New Font("Marlett", 10)
                        Else
                            TempItem.SubItems.Add("")
                            TempItem.UseItemStyleForSubItems = False
                            TempItem.SubItems(4).Font = New Font("Marlett", 10)
                        End If
                        ' The item is shown only while MemoIndex is 0, but it is still added to
                        ' SendMemoList below, so the count in code "4" includes items that were
                        ' not displayed.
                        If My.Forms.Form_MemoBox.MemoIndex = 0 Then
                            .ListView.Items.Add(TempItem)
                        End If

                        '읽기 상태 체크
                        If (TempData.ReadCheck = 0) Then
                            ' UseItemStyleForSubItems must be False so that the per-subitem
                            ' colours set here apply instead of the item style.
                            TempItem.UseItemStyleForSubItems = False
                            TempItem.ForeColor = Color.Black
                            TempItem.ImageIndex = 9
                            TempItem.Font = New Font("돋움", 9)
                            TempItem.SubItems(0).ForeColor = Color.Black
                            TempItem.SubItems(1).ForeColor = Color.Black
                            TempItem.SubItems(2).ForeColor = Color.Black
                            TempItem.SubItems(3).ForeColor = Color.Black
                            TempItem.SubItems(4).ForeColor = Color.Black
                        Else
                            TempItem.UseItemStyleForSubItems = False
                            TempItem.ForeColor = Color.FromArgb(150, 150, 150)
                            TempItem.ImageIndex = 10
                            TempItem.Font = New Font("돋움", 9)
                            TempItem.SubItems(0).ForeColor = Color.FromArgb(150, 150, 150)
                            TempItem.SubItems(1).ForeColor = Color.FromArgb(150, 150, 150)
                            TempItem.SubItems(2).ForeColor = Color.FromArgb(150, 150, 150)
                            TempItem.SubItems(3).ForeColor = Color.FromArgb(150, 150, 150)
                            TempItem.SubItems(4).ForeColor = Color.FromArgb(150, 150, 150)
                        End If

                        ' The Tag keeps the parsed memo with its font, colour and plain text for
                        ' whatever later handles a selected item.
                        TempItem.Tag = TempData

                        SendMemoList.Add(TempItem)
                    ' Codes "2" and "3" both mean the box is empty: the list and the detail labels
                    ' are cleared, and EndUpdate releases the freeze started by code "0".
                    Case "2", "3"
                        '쪽지 없음
                        .ListView.Items.Clear()
                        .ListView.EndUpdate()

                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""

                        SendMemoList.Clear()
                        .LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다."
                    Case "4"
                        ' The Tag is set to True just before it is tested, so the list is sorted
                        ' by column 3, the received-time text, in descending order.
                        .ListView.Tag = True

                        If SendMemoList.Count > 0 Then
                            .LabelInfo.Text = "보낸 쪽지함에 " & SendMemoList.Count & "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                        Else
                            .LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다."
                        End If

                        If (.ListView.Tag = True) Then
                            .ListView.ListViewItemSorter = New ListViewItemComparer(3, 0, SortOrder.Descending)
                        Else
                            .ListView.ListViewItemSorter = New ListViewItemComparer(3, 0, SortOrder.Ascending)
                        End If
                        .ListView.EndUpdate()
                End Select
            End With
        Catch ex As Exception
            ' Any parsing or UI failure in any code lands here, leaving the list as it was when
            ' the exception occurred.
            ShowMessageBox("텍스톡 메신저", "보낸 쪽지함 정보 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a participant leaving a group conversation. Items(0) is the user ID that left and
    ''' Items(1) is the conversation GUID. Only code "1" does anything.
    ''' </summary>
    Private Sub ResultMultiDialogExit(ByVal ResultCode As String, ByVal Data As String)
        Dim DialogForm As Form_Dialog
        Dim Items() As String = Split(Data, Chr(2))
        Dim TempInfo As UserInfoType

        Select Case ResultCode
            Case "1"
                Try
                    For Each DialogForm In UserDialogList.Values
                        ' Only windows whose DialogType is 1 are considered; other dialog types
                        ' never react to a leave message.
                        If (DialogForm.DialogType = 1) Then
                            '같은 대화방인지 검사
                            If (DialogForm.DialogGuid = Items(1)) Then
                                '대화 인원 목록에 있는 사람인지 검사
                                If (DialogForm.List_Dialog.ContainsKey(Items(0))) Then
                                    With DialogForm
                                        TempInfo = GetUserInfo(Items(0))
                                        ' The user is removed before the count label and the
                                        ' messages below are built, so they reflect the members
                                        ' who remain.
                                        .List_Dialog.Remove(Items(0))
                                        .Label4.Text = .List_Dialog.Count & "명"

                                        '유저 나감 처리
                                        If (TempInfo.NickName.Length > 0) Then
                                            .OutternalDisplayMessage("", "[" & TempInfo.Position & "] " & TempInfo.LoginName & " (" & TempInfo.NickName & ") 님이 대화방을 나갔습니다.", New Font("돋움", 9), 0, 1, 0)
                                        Else
                                            .OutternalDisplayMessage("", "[" & TempInfo.Position & "] " & TempInfo.LoginName & " 님이 대화방을 나갔습니다.", New Font("돋움", 9), 0, 1, 0)
                                        End If

                                        '대화 인원 체크
                                        If (.List_Dialog.Count > 1) Then
                                            ' For example, 3 members with one leaving leaves 2,
                                            ' which prints the "2 명" notice. With 2 members, one
                                            ' leaving leaves 1, which falls to the else branch.
                                            .OutternalDisplayMessage("", "현재 " & .List_Dialog.Count & " 명이 대화에 참여중 입니다.", New Font("돋움", 9), 0, 1, 0)
                                        Else
                                            ' With one member or none left, every input path is
                                            ' disabled: the text box, the macro, font and file
                                            ' buttons, and the invite, file, remote control and
                                            ' video menu items. The conversation becomes
                                            ' read-only.
                                            .OutternalDisplayMessage("", "현재 대화에 참여중인 인원이 없습니다.", New Font("돋움", 9), 0, 1, 0)

                                            '텍스트박스 입력 막기
                                            .TextBox.Visible = False
                                            .Panel3.BackColor = Color.Gainsboro
                                            .Panel3.Enabled = False
                                            .PictureBox_매크로.Enabled = False
                                            .Panel4.Visible = False
                                            .PictureBox_글꼴.Enabled = False
                                            .PictureBox_파일.Enabled = False

                                            .MainMenu_초대하기.Enabled = False
                                            .MainMenu_파일보내기.Enabled = False
                                            .MainMenu_원격제어요청.Enabled = False
                                            .MainMenu_화상채팅요청.Enabled = False
                                        End If
                                    End With
                                    ' At most one window handles the message; the loop stops at
                                    ' the first window whose GUID matches and that holds the user.
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                Catch ex As Exception
                    ShowMessageBox("텍스톡 메신저", "다중 대화방 나감 처리 중 오류가 발생 했습니다.", True)
                End Try
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Shows the typing indicator in the conversation window with the GUID in Items(1). Items(0) is
    ''' the sender and Items(2) is the state flag.
    ''' </summary>
    Private Sub ResultMessageInput(ByVal ResultCode As String, ByVal Data As String)
        Dim DialogForm As Form_Dialog
        Dim Items() As String = Split(Data, Chr(2))
        Dim TempInfo As UserInfoType

        Select Case ResultCode
            Case "1"
                Try
                    For Each DialogForm In UserDialogList.Values
                        '같은 대화방인지 검사
                        If (DialogForm.DialogGuid = Items(1)) Then
                            TempInfo = GetUserInfo(Items(0))
                            ' "0" means the typing stopped: the label returns to the last-received
                            ' time held in the window's LastNow. "1" names the user who is typing.
                            ' Other values leave the label unchanged.
                            Select Case Items(2)
                                Case "0"
                                    '마지막 메세지 받은 시간 표시
                                    DialogForm.InfoLabel.Text = "마지막 메시지를 받은 시간 : " & Format(DialogForm.LastNow, "yyyy년MM월dd일 HH시mm분ss초")
                                Case "1"
                                    '어떤 사람이 메세지를 입력하고 있음
                                    DialogForm.InfoLabel.Text = "[" & TempInfo.Position & "] " & TempInfo.LoginName & " 님이 메시지를 입력하고 있습니다."
                            End Select
                            ' Only the first window with a matching GUID is updated, regardless of
                            ' its DialogType.
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ShowMessageBox("텍스톡 메신저", "메시지 입력 신호 처리 중 오류가 발생 했습니다.", True)
                End Try
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Dispatches remote control events on the sub-command in Items(0). Items(3) is the key of the
    ''' target window in UserDialogList.
    ''' </summary>
    Private Sub ResultRemoteControlMessage(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    Select Case Items(0)
                        Case "1" '통신제어 요청, 전송예정
                            ' Sub-commands 1 to 4 exit silently when no window is open for the
                            ' key. Each passes the whole undivided payload to the window, except
                            ' Accept, and then starts that window's Timer.
                            If UserDialogList.ContainsKey(Items(3)) = False Then Exit Sub
                            With UserDialogList.Item(Items(3))
                                .RemoteControlRequestCancel(Data)
                                .Timer.Start()
                            End With
                        Case "2" '통신제어 요청 승인
                            If UserDialogList.ContainsKey(Items(3)) = False Then Exit Sub
                            With UserDialogList.Item(Items(3))
                                .RemoteControlAccept()
                                .Timer.Start()
                            End With
                        Case "3" '통신제어 거부
                            If UserDialogList.ContainsKey(Items(3)) = False Then Exit Sub
                            With UserDialogList.Item(Items(3))
                                .RemoteControlReject(Data)
                                .Timer.Start()
                            End With
                        Case "4" '통신제어 통신종료
                            If UserDialogList.ContainsKey(Items(3)) = False Then Exit Sub
                            With UserDialogList.Item(Items(3))
                                .RemoteControlDisConnect(Data)
                                .Timer.Start()
                            End With
                        Case "5" '통신제어 연결하기(이벤트 발생시켜서 열어주기)
                            ' Sub-command 5 does not use UserDialogList: it shows and focuses
                            ' Form_Control before handing it the full payload to connect.
                            My.Forms.Form_Control.Show()
                            My.Forms.Form_Control.BringToFront()
                            My.Forms.Form_Control.Activate()
                            My.Forms.Form_Control.Connect(Data)
                        Case "6" '통신제어 연결하기(이벤트 발생시켜서 연결해주기)
                            ' Sub-command 6 only calls Connect on xAgent and ignores the payload.
                            xAgent.Connect()
                    End Select
                Catch ex As Exception
                    ShowMessageBox("텍스톡 메신저", "원격제어 신호 처리 중 오류가 발생 했습니다.", True)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the remote control dispatcher for video chat: Items(0) is the sub-command and
    ''' Items(3) is the UserDialogList key for sub-commands 1 to 4.
    ''' </summary>
    Private Sub ResultVideoAudioMessage(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    Select Case Items(0)
                        Case "1" '화상채팅 요청, 전송예정
                            If UserDialogList.ContainsKey(Items(3)) = False Then Exit Sub
                            With UserDialogList.Item(Items(3))
                                .VideoAudioRequestCancel(Data)
                                .Timer.Start()
                            End With
                        Case "2" '화상채팅 요청 승인
                            If UserDialogList.ContainsKey(Items(3)) = False Then Exit Sub
                            With UserDialogList.Item(Items(3))
                                .VideoAudioAccept()
                                .Timer.Start()
                            End With
                        Case "3" '화상채팅 거부
                            If UserDialogList.ContainsKey(Items(3)) = False Then Exit Sub
                            With UserDialogList.Item(Items(3))
                                .VideoAudioReject(Data)
                                .Timer.Start()
                            End With
                        Case "4" '화상채팅 통신종료
                            If UserDialogList.ContainsKey(Items(3)) = False Then Exit Sub
                            With UserDialogList.Item(Items(3))
                                .VideoAudioDisConnect(Data)
                                .Timer.Start()
                            End With
                        Case "5" '화상채팅 연결하기(이벤트 발생시켜서 연결해주기)
                            ' Sub-commands 5 and 6 address Form_Video directly and do nothing when
                            ' it is Nothing.
                            If My.Forms.Form_Video Is Nothing Then Exit Sub
                            My.Forms.Form_Video.Connect(Data)
                        Case "6" '화상채팅 방식변경
                            If My.Forms.Form_Video Is Nothing = False Then
                                My.Forms.Form_Video.ChangeConnect()
                            End If
                    End Select
                Catch ex As Exception
                    ShowMessageBox("텍스톡 메신저", "화상채팅 신호 처리 중 오류가 발생 했습니다.", True)
                End Try
        End Select
    End Sub

    '부서별 로그인 인원 표시

    Private Sub DisplayLoginCount()
        Dim CompTreeNode As TreeNode
        Dim TempInfo As UserInfoType

        ' Each node in CompanyTreeNodeList whose login ID starts with "G" is treated as a group
        ' and gets its own count. A nested group is counted again on its own, and a parent's total
        ' also includes its subgroups' users.
        For Each CompTreeNode In CompanyTreeNodeList.Values
            TempInfo = CType(CompTreeNode.Tag, UserInfoType)
            If (Mid$(TempInfo.LoginID, 1, 1) = "G") Then
                ' Both counters are shared form fields that LoginCounting accumulates into, so
                ' they must be reset right before each group's walk. Without the reset, totals
                ' would carry over between groups.
                LoginCounter = 0
                UserCounter = 0
                LoginCounting(CompTreeNode)
                If (UserCounter > 0) Then
                    ' For example, a group with 5 users of whom 2 are above ONOFF_OFFLINE shows
                    ' "name (2/5)". A group with no users shows only its name.
                    CompTreeNode.Text = TempInfo.LoginName & " (" & LoginCounter & "/" & UserCounter & ")"
                Else
                    CompTreeNode.Text = TempInfo.LoginName
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks every descendant of the node depth-first. "G" nodes are recursed into and not counted;
    ''' every other node counts as one user, and as online when its LoginState exceeds
    ''' ONOFF_OFFLINE.
    ''' </summary>
    Private Sub LoginCounting(ByVal TempNode As TreeNode)
        Dim SubNode As TreeNode
        Dim SubNodeCollection As TreeNodeCollection = TempNode.Nodes
        Dim TempInfo As UserInfoType

        For Each SubNode In SubNodeCollection
            TempInfo = CType(SubNode.Tag, UserInfoType)
            If (Mid$(TempInfo.LoginID, 1, 1) = "G") Then
                LoginCounting(SubNode)
            Else
                If (TempInfo.LoginState > ONOFF_OFFLINE) Then LoginCounter += 1
                UserCounter += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the stored conversation list with the same start, record, end codes as the sent memo
    ''' box. It fills UserListView and GetDialogList instead.
    ''' </summary>
    Private Sub ResultDialogBox(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String
        Dim TempItem As ListViewItem = Nothing
        Dim TempName As UserInfoType
        Dim Temp_Str As String = ""

        Items = Split(Data, Chr(2))
        Try
            With My.Forms.Form_MemoBox
                Select Case ResultCode
                    Case "0"
                        .LabelInfo.Text = "보관된 대화함 정보를 가져오고 있습니다. 잠시만 기다려 주세요."
                        .UserListView.Items.Clear()

                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""

                        GetDialogList.Clear()
                    Case "1"
                        '0. 대화방 GUID
                        '1. 대화방 제목
                        '2. 대화방 생성일자
                        '3. 대화방 인원
                        '4. 대화방 쪽지함 데이터
                        Dim DialogData As DialogBoxType

                        DialogData.DialogID = Items(0)

                        Dim i As Integer = 0
                        ' Items(3) lists the participant IDs separated by Chr(3). Empty entries
                        ' and the user's own ID are skipped, and i counts the other participants.
                        Dim UserParse() As String = Split(Items(3), Chr(3))
                        Dim LoginName As String

                        '로그인 아이디 가져오기
                        For Each s As String In UserParse
                            If (Not s Is Nothing) Then
                                If (Trim(s).Length > 0) Then
                                    If (s = MyInfo.LoginID) = False Then
                                        i += 1
                                        '대화 타켓 로그인 이름 가져오기
                                        TempName = GetUserInfo(s)
                                        Temp_Str = Temp_Str & "[" & TempName.Position & "] " & TempName.LoginName & ", "
                                    End If
                                End If
                            End If
                        Next

                        '로그인 이름이 없을 경우 에러 처리(본인이 없을 경우)
                        If (Temp_Str.Length = 0) Then
                            LoginName = MyInfo.LoginName
                        Else
                            ' The trailing ", " is cut off. If no other participant was found, the
                            ' user's own name is used so the row is never blank.
                            LoginName = Mid$(Temp_Str, 1, Len(Temp_Str) - 2)
                        End If

                        '로그인 이름이 2명 이상일 경우
                        If (i > 1) Then
                            ' With more than one other participant, only the text before the first
                            ' comma is kept, plus " 외". For example, "[p] A, [q] B" becomes "[p] A
                            ' 외".
                            TempItem = New ListViewItem(Mid$(LoginName, 1, InStr(LoginName, ",") - 1) & " 외")
                            DialogData.DialogUser = Mid$(LoginName, 1, InStr(LoginName, ",") - 1) & " 외"
                        Else
                            TempItem = New ListViewItem(LoginName)
                            DialogData.DialogUser = LoginName
                        End If

                        DialogData.Count = i

                        '제목
                        TempItem.SubItems.Add(Items(4))

                        '파일 이미지
                        TempItem.ImageIndex = 3

                        '대화방 생성 날짜
                        Temp_Str = Items(2)
                        Temp_Str = Mid$(Temp_Str, 1, 4) & "년" & Mid$(Temp_Str, 5, 2) & "월" & Mid$(Temp_Str, 7, 2) & "일 " & _
                            Mid$(Temp_Str, 9, 2) & "시" & Mid$(Temp_Str, 11, 2) & "분" & Mid$(Temp_Str, 13, 2) & "초"

                        TempItem.SubItems.Add(Temp_Str)
                        ' The size column is the length of Items(5) in characters divided by 1024,
                        ' with one decimal place. For example, 2048 characters show as "2.0 KB".
                        TempItem.SubItems.Add(Format(Items(5).Length / 1024, "#,##0.0") & " KB")
                        ' The Tag joins the ID, the display names, the formatted date, the raw
                        ' participant list and the conversation data with Chr(2), so later code
                        ' can split it the same way the payload was split.
                        TempItem.Tag = Items(0) & Chr(2) & LoginName & Chr(2) & Temp_Str & Chr(2) & Items(3) & Chr(2) & Items(5)

                        .UserListView.Items.Add(TempItem)
                        GetDialogList.Add(TempItem)

                        DialogData.DialogUserID = Items(3)
                        DialogData.DialogTitle = Items(4)
                        DialogData.DialogDate = Items(2)
                        DialogData.DialogData = Items(5)
                    Case "2", "3"
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""
                        ' Codes "2" and "3" end the update and empty GetDialogList. UserListView's
                        ' items are not cleared here; the clear happens in code "0".
                        .UserListView.EndUpdate()
                        GetDialogList.Clear()
                        .LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
                    Case "4"
                        If (GetDialogList.Count > 0) Then
                            .LabelInfo.Text = "보관된 대화함에 " & GetDialogList.Count & "개의 대화가 있습니다."
                        Else
                            .LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
                        End If

                        ' The Tag is set to True just before it is tested, so rows are sorted by
                        ' column 2, the formatted creation date, in descending order.
                        .UserListView.Tag = True
                        If (.UserListView.Tag = True) Then
                            .UserListView.ListViewItemSorter = New ListViewItemComparer(2, 0, SortOrder.Descending)
                        Else
                            .UserListView.ListViewItemSorter = New ListViewItemComparer(2, 0, SortOrder.Ascending)
                        End If
                        .UserListView.EndUpdate()
                End Select
            End With
        Catch ex As Exception
            ShowMessageBox("텍스톡 메신저", "보관된 대화함 정보 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub
#End Region

End Class

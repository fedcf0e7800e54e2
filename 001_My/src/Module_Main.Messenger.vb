Imports System.ComponentModel
Imports System.Security.Cryptography

' The messenger's own part of Module_Main: its data types, settings, shared lists and helpers.
Partial Module Module_Main

#Region "자료형"

    ' A user, group or link; kept in TreeNode.Tag. LoginID carries "U" or "G" before the ID.
    Public Structure UserInfoType
        Public LoginID As String
        Public LoginName As String
        Public NickName As String
        Public Position As String
        Public Part As String
        Public Phone As String
        Public HP As String
        Public PrivateUserIP As String
        Public PrivateUserPort As Integer
        Public LoginState As Integer
        Public LoginCount As Integer
        Public TotalCount As Integer
        Public CompanyGroupNode As TreeNode
    End Structure

    ' The signed-in user; LoginID has no prefix.
    Public Structure MyInfoType
        Public LoginID As String
        Public LoginPassword As String
        Public LoginName As String
        Public NickName As String
        Public Position As String
        Public Part As String
        Public Phone As String
        Public HP As String
        Public LoginState As Integer
        Public LoginFlag As Boolean
    End Structure

    ' The settings, kept in the registry under the program's key.
    Public Structure EnvironmentInfoType
        Public IsFirst As Boolean
        Public Today As String
        Public AutoStart As Boolean
        Public AutoLogin As Boolean
        Public LoginIDSaveFlag As Boolean
        Public AlwaysOnTopFlag As Boolean
        Public AutoOrgnExpandAll As Boolean
        Public DoubleClickProcess As Integer
        Public UserViewType As Integer
        Public ToolTipViewType_UserPart As Boolean
        Public ToolTipViewType_UserID As Boolean
        Public ToolTipViewType_UserName As Boolean
        Public ToolTipViewType_UserTel As Boolean
        Public ToolTipViewType_UserHP As Boolean
        Public MemoReceiveCheck As Boolean
        Public FileReceivePath As String
        Public MemoReceiveType As Integer
        Public MemoReceiveHideSecond As Integer
        Public AlarmWindowHideSecond As Integer
        Public UserLoginAlarm As Boolean
        Public DialogAlarm As Boolean
        Public WaitFlag As Boolean
        Public WaitFlagMinute As Integer
        Public AlarmWaveEffect As Boolean
        Public DialogEndProcess As Integer
        Public CompanyGroupNicknameView As Boolean
        Public PrivateGroupNicknameView As Boolean
        Public VideoCaptureDevice As String
        Public AudioCaptureDevice As String
        Public AudioOutputDevice As String
        Public Resolution As String
        Public AutoMsg1 As String
        Public AutoMsg2 As String
        Public AutoMsg3 As String
        Public AutoMsg4 As String
        Public AutoMsg5 As String
        Public FontInfo As String
        Public FontColor As Integer
    End Structure

    ' One stored conversation.
    Public Structure DialogBoxType
        Public DialogID As String
        Public DialogUser As String
        Public DialogUserID As String
        Public DialogTitle As String
        Public DialogDate As String
        Public DialogData As String
        Public Count As Integer
    End Structure

    ' A participant row of a stored conversation.
    Public Structure DialogUserType
        Public ID As String
        Public Name As String
    End Structure

    ' A memo, kept in ListViewItem.Tag.
    Public Class MemoInfoType
        Public GuID As String
        Public SenderID As String
        Public ReceiveTime As String
        Public ReadCheck As Integer
        Public MemoData As String
        Public RealData As String
        Public FileName As String
        Public FontInfo As Font
        Public FontColor As Color
    End Class

    ' One received frame and the connection it came on.
    Public Structure ProcessInfoType
        Public ProcessClass As Object
        Public ProcessBuffer As String
    End Structure

    Public Structure FileSendUserType
        Public UserID As String
        Public EventIndex As Integer
        Public Graph As Control_Progress
    End Structure

    ' A file this chat window offers; UserInfo(1 To UserCount) are its receivers.
    Public Structure FileSendInfoType
        Public IsUse As Boolean
        Public FileName As String
        Public FileSize As Long
        Public FileHandle As Integer
        Public FileStream As IO.FileStream
        Public EventIndex As Integer
        Public UserCount As Integer
        Public UserInfo() As FileSendUserType
    End Structure

    ' A file offered to this chat window. Mode: 1 offered, 2 accepted, 3 downloading.
    Public Structure FileGetInfoType
        Public IsUse As Boolean
        Public Mode As Integer
        Public SenderID As String
        Public FileName As String
        Public FileSize As Long
        Public FileHandle As Integer
        Public FileOffset As Long
        Public EventIndex As Integer
        Public FileStream As IO.FileStream
        Public Graph As Control_Progress
    End Structure

    Public Structure FileOpenInfoType
        Public IsUse As Boolean
        Public FileName As String
    End Structure

    Public Enum MessageDataType
        ChatMessage = 0
        ChatMessageOnline = 1
        ReceivePresv = 2
        RemoteMessage = 3
        VideoAudioMessage = 4
    End Enum

    Public Enum MyStateType
        Online = 1
        Away = 2
        Busy = 3
        [Call] = 4
        Meeting = 5
        OutSide = 6
    End Enum

    Public Enum eDisplayMessage
        Info = 4
        Video = 6
    End Enum

#End Region

#Region "상수"

    Public Const vbStx As String = ChrW(2)
    Public Const vbEtx As String = ChrW(3)

    Public Const OPERATION_TYPE_NONE As Integer = 0
    Public Const OPERATION_TYPE_WRITE As Integer = 1

    Public Const ONOFF_OFFLINE As Integer = 0
    Public Const ONOFF_ONLINE As Integer = 1
    Public Const ONOFF_STATE_REST As Integer = 2
    Public Const ONOFF_STATE_ETC_WORK As Integer = 3
    Public Const ONOFF_STATE_PHONE As Integer = 4
    Public Const ONOFF_STATE_MEETING As Integer = 5
    Public Const ONOFF_STATE_ON_BUSINESS As Integer = 6
    Public Const ONOFF_STATE_CONTROL As Integer = 7

    Public Const MaxDialogUser As Integer = 20
    Public Const MMSYSERR_NOERROR As Integer = 0

    Public Const EM_SETCHARFORMAT As Integer = &H444
    Public Const SCF_SELECTION As Integer = &H1
    Public Const CFM_LINK As UInteger = &H20
    Public Const CFE_LINK As UInteger = &H20

    Private Const RegistryKey As String = "Software\Brinotia\Tax Talk Messenger"

#End Region

#Region "전역 변수"

    Public UpdateFlag As Boolean
    Public MyInfo As MyInfoType
    Public EnvironmentInfo As EnvironmentInfoType
    Public MessengerServerIP As String
    Public MessengerServerPortNo As Integer
    Public MessengerVersion As String = My.Application.Info.Version.ToString()

    Public DialogList As New BindingList(Of DialogBoxType)
    Public List_A As New List(Of DialogBoxType)
    Public UserDialogList As New Dictionary(Of String, Form_Dialog)
    Public CompanyTreeNodeList As New Dictionary(Of String, TreeNode)
    Public PrivateTreeNodeList As New List(Of TreeNode)
    Public FavoriteTreeNodeList As New List(Of TreeNode)
    Public TreeViewUserType As Boolean = True
    Public SearchIndex As Integer
    Public SearchData As String = ""
    Public MemoSendUserList As String = ""
    Public UserListCloseFlag As Boolean
    Public LogoutProcessFlag As Boolean
    Public IsExtendDestinationID As String = ""
    Public IsExtendGuID As String = ""
    Public IsRemoteControl As Boolean
    Public IsVideoAudio As Boolean
    Public Camera As New Class_Camera
    Public xAgent As New Class_xAgent
    Public MiniDialogBoxList(3, 5) As Integer
    Public SendMemoList As New List(Of ListViewItem)
    Public GetDialogList As New List(Of ListViewItem)
    Public ReLoginFlag As Boolean
    Public LoginCancelFlag As Boolean
    Public TimerWaitFlag As Boolean

    ' The relay for video calls listens on the port after the messenger server's.
    Public ReadOnly Property ExtraServicePortNo As Integer
        Get
            Return MessengerServerPortNo + 1
        End Get
    End Property

    ' The server's web site.
    Public ReadOnly Property CompanyWebSite As String
        Get
            Return "http://" & MessengerServerIP & "/"
        End Get
    End Property

#End Region

#Region "Windows API"

    Public Declare Function SetWindowLong Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function GetWindowLong Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    Public Declare Function FlashWindow Lib "user32.dll" (ByVal hWnd As Integer, ByVal bInvert As Integer) As Integer

#End Region

#Region "환경설정"

    ' Loads the settings, the saved sign-in and the server address; a value not yet stored is
    ' written with its default.
    Public Sub ReadEnvironmentInfo()
        With EnvironmentInfo
            .IsFirst = ReadRegKey(RegistryKey, "IsFirst", True)
            .Today = ReadRegKey(RegistryKey, "Today", "")
            .AutoStart = ReadRegKey(RegistryKey, "AutoStart", False)
            .AutoLogin = ReadRegKey(RegistryKey, "AutoLogin", False)
            .LoginIDSaveFlag = ReadRegKey(RegistryKey, "LoginIDSaveFlag", False)
            .AlwaysOnTopFlag = ReadRegKey(RegistryKey, "AlwaysOnTopFlag", False)
            .AutoOrgnExpandAll = ReadRegKey(RegistryKey, "AutoOrgnExpandAll", False)
            .DoubleClickProcess = ReadRegKey(RegistryKey, "DoubleClickProcess", 0)
            .UserViewType = ReadRegKey(RegistryKey, "UserViewType", 0)
            .ToolTipViewType_UserPart = ReadRegKey(RegistryKey, "ToolTipViewType_UserPart", True)
            .ToolTipViewType_UserID = ReadRegKey(RegistryKey, "ToolTipViewType_UserID", True)
            .ToolTipViewType_UserName = ReadRegKey(RegistryKey, "ToolTipViewType_UserName", True)
            .ToolTipViewType_UserTel = ReadRegKey(RegistryKey, "ToolTipViewType_UserTel", True)
            .ToolTipViewType_UserHP = ReadRegKey(RegistryKey, "ToolTipViewType_UserHP", True)
            .MemoReceiveCheck = ReadRegKey(RegistryKey, "MemoReceiveCheck", True)
            .FileReceivePath = ReadRegKey(RegistryKey, "FileReceivePath", IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "받은 파일") & IO.Path.DirectorySeparatorChar)
            .MemoReceiveType = ReadRegKey(RegistryKey, "MemoReceiveType", 0)
            .MemoReceiveHideSecond = ReadRegKey(RegistryKey, "MemoReceiveHideSecond", 5)
            .AlarmWindowHideSecond = ReadRegKey(RegistryKey, "AlarmWindowHideSecond", 5)
            .UserLoginAlarm = ReadRegKey(RegistryKey, "UserLoginAlarm", True)
            .DialogAlarm = ReadRegKey(RegistryKey, "DialogAlarm", True)
            .WaitFlag = ReadRegKey(RegistryKey, "WaitFlag", True)
            .WaitFlagMinute = ReadRegKey(RegistryKey, "WaitFlagMinute", 10)
            .AlarmWaveEffect = ReadRegKey(RegistryKey, "AlarmWaveEffect", True)
            .DialogEndProcess = ReadRegKey(RegistryKey, "DialogEndProcess", 0)
            .CompanyGroupNicknameView = ReadRegKey(RegistryKey, "CompanyGroupNicknameView", True)
            .PrivateGroupNicknameView = ReadRegKey(RegistryKey, "PrivateGroupNicknameView", True)
            .VideoCaptureDevice = ReadRegKey(RegistryKey, "VideoCaptureDevice", "장치 없음")
            .AudioCaptureDevice = ReadRegKey(RegistryKey, "AudioCaptureDevice", "장치 없음")
            .AudioOutputDevice = ReadRegKey(RegistryKey, "AudioOutputDevice", "장치 없음")
            .Resolution = ReadRegKey(RegistryKey, "Resolution", "기본값")
            .AutoMsg1 = ReadRegKey(RegistryKey, "AutoMsg1", "")
            .AutoMsg2 = ReadRegKey(RegistryKey, "AutoMsg2", "")
            .AutoMsg3 = ReadRegKey(RegistryKey, "AutoMsg3", "")
            .AutoMsg4 = ReadRegKey(RegistryKey, "AutoMsg4", "")
            .AutoMsg5 = ReadRegKey(RegistryKey, "AutoMsg5", "")
            .FontInfo = ReadRegKey(RegistryKey, "FontInfo", "")
            .FontColor = ReadRegKey(RegistryKey, "FontColor", Color.Black.ToArgb())
        End With

        Try
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
        Catch
        End Try

        MyInfo.LoginID = ReadRegKey(RegistryKey, "LoginID", "")
        MyInfo.LoginPassword = ReadRegKey(RegistryKey, "LoginPassword", "")
        MessengerServerIP = ReadRegKey(RegistryKey, "MessengerServerIP", "")
        MessengerServerPortNo = ReadRegKey(RegistryKey, "MessengerServerPortNo", 0)

        ' Toasts stack upward and leftward from the screen's bottom-right corner.
        MiniDialogBoxList(0, 0) = Screen.PrimaryScreen.WorkingArea.Right
        MiniDialogBoxList(0, 1) = Screen.PrimaryScreen.WorkingArea.Bottom
    End Sub

    ' What auto-login signs in with at the next start: this session's ID and password.
    Public Sub KeepAutoLogin()
        WriteRegKey(RegistryKey, "LoginID", MyInfo.LoginID)
        WriteRegKey(RegistryKey, "LoginPassword", MyInfo.LoginPassword)
    End Sub

    ' Keeps every open window above others, or lets them go, and remembers the choice.
    Public Sub SetAlwaysOnTop(ByVal Flag As Boolean)
        EnvironmentInfo.AlwaysOnTopFlag = Flag
        WriteRegKey(RegistryKey, "AlwaysOnTopFlag", Flag)
        For Each OpenForm As Form In Application.OpenForms
            OpenForm.TopMost = Flag
        Next
    End Sub

    ' Whether dropping files from other programs is allowed, as chosen in the settings.
    Public Function GetDragAuth() As Boolean
        Return ReadRegKey(RegistryKey, "DragAuth", False)
    End Function

    Public Sub SetDragAuth(ByVal Flag As Boolean)
        WriteRegKey(RegistryKey, "DragAuth", Flag)
    End Sub

#End Region

#Region "사용자 정보"

    ' The tree entry of a user, by bare ID; an unknown user comes back offline with only its ID.
    Public Function GetUserInfo(ByVal UserID As String) As UserInfoType
        Dim Node As TreeNode = Nothing
        If UserID IsNot Nothing AndAlso CompanyTreeNodeList.TryGetValue("U" & UserID, Node) Then
            Return CType(Node.Tag, UserInfoType)
        End If
        Dim Info As New UserInfoType
        Info.LoginID = "U" & UserID
        Info.LoginName = ""
        Info.NickName = ""
        Info.Position = ""
        Return Info
    End Function

    ' The index after a group's last user, where the next user goes: users come before subgroups.
    Public Function GetLastUserIndex(ByVal Node As TreeNode) As Integer
        Dim Index As Integer = 0
        For Each Child As TreeNode In Node.Nodes
            If Mid(CType(Child.Tag, UserInfoType).LoginID, 1, 1) <> "U" Then Exit For
            Index += 1
        Next
        Return Index
    End Function

#End Region

#Region "알림창"

    ' Shows a notice; "\n" in Message splits its two lines. AutoClose closes it after 7 seconds.
    Public Sub ShowMessageBox(ByVal Title As String, ByVal Message As String, ByVal AutoClose As Boolean)
        Dim Lines() As String = Split(Message, "\n", 2)
        Dim Box As New Form_MessageBox
        Box.Label_Title.Text = Title
        Box.Description_Label1.Text = Lines(0)
        Box.Description_Label2.Text = If(Lines.Length > 1, Lines(1), "")
        Box.AutoCloseFlag = AutoClose
        Box.Show()
    End Sub

    ' Asks a yes/no question and waits for the answer.
    Public Function ShowQuestionBox(ByVal Title As String, ByVal Message As String, Optional ByVal Flag As Boolean = False) As Boolean
        Dim Lines() As String = Split(Message, "\n", 2)
        Dim Box As New Form_QuetionBox
        Box.Label_Title.Text = Title
        Box.Description_Label1.Text = Lines(0)
        Box.Description_Label2.Text = If(Lines.Length > 1, Lines(1), "")
        Box.ShowDialog()
        Return Box.Result
    End Function

#End Region

#Region "기타"

    ' Opens the memo window for the Chr(3)-separated IDs (or one bare ID).
    Public Sub ShowMemoSend(ByVal UserIDs As String)
        Dim Memo As New Form_MemoSend
        Memo.SetReceivers(UserIDs)
        Memo.Show()
    End Sub

    ' Relabels the trees' users after the view settings change.
    Public Sub RefreshUser()
        For Each Node As TreeNode In CompanyTreeNodeList.Values.Concat(PrivateTreeNodeList)
            If Mid(CType(Node.Tag, UserInfoType).LoginID, 1, 1) = "U" Then SetUserNode(Node, CType(Node.Tag, UserInfoType))
        Next
    End Sub

    ' A user's node: its text as the view settings say ([position], [ID] or the name alone, the
    ' nickname when that tree shows it, the state), its tooltip, its state picture and its entry.
    Public Sub SetUserNode(ByVal Node As TreeNode, ByVal Info As UserInfoType)
        Dim States() As String = {"", "[온라인]", "[자리비움]", "[다른 작업 중]", "[통화 중]", "[회의 중]", "[외근 중]", "[원격제어 중]"}
        Dim NicknameView As Boolean = If(CompanyTreeNodeList.ContainsValue(Node), EnvironmentInfo.CompanyGroupNicknameView, EnvironmentInfo.PrivateGroupNicknameView)
        Dim Head() As String = {"[" & Info.Position & "] ", "[" & Mid(Info.LoginID, 2) & "] ", ""}
        Node.Text = Head(Math.Max(0, Math.Min(2, EnvironmentInfo.UserViewType))) & Info.LoginName & " " & If(NicknameView AndAlso Info.NickName <> "", "(" & Info.NickName & ") ", "") & States(Math.Max(0, Math.Min(7, Info.LoginState)))
        Dim Tip As New List(Of String)
        If EnvironmentInfo.ToolTipViewType_UserPart Then Tip.Add("부서 : " & Info.Part)
        If EnvironmentInfo.ToolTipViewType_UserID Then Tip.Add("아이디 : " & Mid(Info.LoginID, 2))
        If EnvironmentInfo.ToolTipViewType_UserName Then Tip.Add("이름 : " & Info.LoginName)
        If EnvironmentInfo.ToolTipViewType_UserTel Then Tip.Add("전화 : " & Info.Phone)
        If EnvironmentInfo.ToolTipViewType_UserHP Then Tip.Add("휴대폰 : " & Info.HP)
        Node.ToolTipText = String.Join(vbCrLf, Tip)
        Node.ImageIndex = Info.LoginState + 2
        Node.SelectedImageIndex = Info.LoginState + 2
        Node.Tag = Info
    End Sub

    Public Sub ReduceMemory()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ' The password as the server stores it: MD5 of its UTF-8 bytes, in lower-case hex.
    Public Function MD5Encode(ByVal Text As String) As String
        Dim Hash() As Byte
        Using Md5 As MD5 = MD5.Create()
            Hash = Md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Text))
        End Using
        Return BitConverter.ToString(Hash).Replace("-", "").ToLower()
    End Function

    ' RTF whose characters past ASCII are \uN? escapes, which every reader takes back: raw ones,
    ' and those of Text that Mono's RichTextBox writes as \' and the character's code in hex, which
    ' no reader takes back. RTF without either, such as .NET Framework's, stays as it is.
    Public Function EscapeRtf(ByVal Rtf As String, Optional ByVal Text As String = "") As String
        Dim Escaped As New System.Text.StringBuilder
        Dim Add = Sub(Part As String)
                      For Each Character As Char In Part
                          Escaped.Append(If(AscW(Character) > 127, "\u" & AscW(Character) & "?", Character))
                      Next
                  End Sub
        Dim Position As Integer = 0
        For Each Character As Char In Text
            Dim Written As String = "\'" & Hex(AscW(Character))
            Dim Found As Integer = If(AscW(Character) > 127, Rtf.IndexOf(Written, Position, StringComparison.Ordinal), -1)
            If Found < 0 Then Continue For
            Add(Rtf.Substring(Position, Found - Position) & Character)
            Position = Found + Written.Length
        Next
        Add(Rtf.Substring(Position))
        Return Escaped.ToString()
    End Function

    ' A TCP port that is free now, for a listening socket.
    Public Function GetPortNo() As Integer
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Any, 0)
        Listener.Start()
        GetPortNo = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
    End Function

    ' Input since the last check, for the auto-away timer: keys typed in the messenger's windows
    ' and the mouse pointer moving anywhere.
    Private KeyBoardFilter As InputFilter
    Private LastMousePosition As Point

    Private Class InputFilter
        Implements IMessageFilter
        Public KeyPressed As Boolean
        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg = &H100 OrElse m.Msg = &H104 Then KeyPressed = True
            Return False
        End Function
    End Class

    Public Function KeyBoardCheck() As Boolean
        If KeyBoardFilter Is Nothing Then
            KeyBoardFilter = New InputFilter
            Application.AddMessageFilter(KeyBoardFilter)
        End If
        KeyBoardCheck = KeyBoardFilter.KeyPressed
        KeyBoardFilter.KeyPressed = False
    End Function

    Public Function MouseCheck() As Boolean
        MouseCheck = Cursor.Position <> LastMousePosition
        LastMousePosition = Cursor.Position
    End Function

#End Region

End Module

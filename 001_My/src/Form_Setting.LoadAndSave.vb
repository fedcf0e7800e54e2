' ###############################################################################
' ## TaxTalk Messenger ##########################################################
' ###############################################################################
Imports System.Math
Imports System.IO
Imports System.Diagnostics
Imports System.Runtime.InteropServices

Partial Public Class Form_Setting
    Inherits System.Windows.Forms.Form

    Private Sub EnvironmentSetting_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call ReduceMemory()
    End Sub
    ' Disposed when ShowDialog takes its window away, after the dialog's loop: disposed inside the
    ' loop, Mono's loop ends only on a quit message that a DoEvents (a call's frames) can take.
    Private Sub EnvironmentSetting_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        If Not Me.RecreatingHandle AndAlso Not Me.Disposing Then Me.Dispose()
    End Sub
    Private Sub EnvironmentSetting_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub EnvironmentSetting_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        ' --------------------------------------------------
        ' 콤보 박스
        ' --------------------------------------------------
        ' 비디오 입력장치
        ComboBox1.Items.Add("장치 없음")

        Dim devices1() As DirectShow.DsDevice = DirectShow.DsDevice.GetDevicesOfCat(DirectShow.FilterCategory.VideoInputDevice)
        Dim device1 As DirectShow.DsDevice
        For Each device1 In devices1
            ComboBox1.Items.Add(device1.Name)
        Next

        ' 오디오 입력장치
        ComboBox3.Items.Add("장치 없음")

        Dim devices2() As DirectShow.DsDevice = DirectShow.DsDevice.GetDevicesOfCat(DirectShow.FilterCategory.AudioInputDevice)
        Dim device2 As DirectShow.DsDevice
        For Each device2 In devices2
            ComboBox3.Items.Add(device2.Name)
        Next

        ' 오디오 출력장치
        ComboBox4.Items.Add("장치 없음")

        Dim name As String
        For Each name In GetPlayBackNames()
            ComboBox4.Items.Add(name)
        Next
        ' --------------------------------------------------

        With EnvironmentInfo
            AutoStartCheck.UxCheck = .AutoStart
            AutoLoginCheck.UxCheck = .AutoLogin

            AutoOrgnExpandAll.UxCheck = .AutoOrgnExpandAll

            DoubleClickProcessCombo.SelectedIndex = .DoubleClickProcess
            UserViewTypeCombo.SelectedIndex = .UserViewType

            ' 사용자의 풍선 도움받기
            ToolTipViewType_UserPart.UxCheck = .ToolTipViewType_UserPart
            ToolTipViewType_UserID.UxCheck = .ToolTipViewType_UserID
            ToolTipViewType_UserName.UxCheck = .ToolTipViewType_UserName
            ToolTipViewType_UserTel.UxCheck = .ToolTipViewType_UserTel
            ToolTipViewType_UserHP.UxCheck = .ToolTipViewType_UserHP

            MemoReceiveCheck.UxCheck = .MemoReceiveCheck
            FileReceivePath.Text = .FileReceivePath

            If .MemoReceiveType = 0 Then
                MemoReceiveTypeRadio1.UxCheck = True
                MemoReceiveTypeRadio2.UxCheck = False
                MemoReceiveHideSecond.Enabled = True
            Else
                MemoReceiveTypeRadio2.UxCheck = True
                MemoReceiveTypeRadio1.UxCheck = False
                MemoReceiveHideSecond.Enabled = False
            End If
            MemoReceiveHideSecond.Text = .MemoReceiveHideSecond

            AlarmWindowHideSecond.Text = .AlarmWindowHideSecond
            UserLoginAlarmCheck.UxCheck = .UserLoginAlarm
            DialogAlarmCheck.UxCheck = .DialogAlarm

            WaitFlagCheck.UxCheck = .WaitFlag
            WaitFlagMinute.Text = .WaitFlagMinute
            If WaitFlagCheck.UxCheck = True Then
                WaitFlagMinute.Enabled = True
            Else
                WaitFlagMinute.Enabled = False
            End If

            AlarmWaveEffect.UxCheck = .AlarmWaveEffect
            DialogEndProcessCombo.SelectedIndex = .DialogEndProcess

            ' 최초, 개인 단체그룹 별칭 보이기
            CompanyGroupNicknameViewCheck.UxCheck = .CompanyGroupNicknameView
            PrivateGroupNicknameViewCheck.UxCheck = .PrivateGroupNicknameView

            ComboBox1.Text = .VideoCaptureDevice
            ComboBox2.Text = .Resolution
            ComboBox3.Text = .AudioCaptureDevice
            ComboBox4.Text = .AudioOutputDevice

            TextBox1.Text = .AutoMsg1
            TextBox2.Text = .AutoMsg2
            TextBox3.Text = .AutoMsg3
            TextBox4.Text = .AutoMsg4
            TextBox5.Text = .AutoMsg5
        End With

        If GetDragAuth() = False Then
            Ux_Radio1.UxCheck = True
            Ux_Radio2.UxCheck = False
        Else
            Ux_Radio1.UxCheck = False
            Ux_Radio2.UxCheck = True
        End If

        MessengerServerIPText.Text = MessengerServerIP
        MessengerServerPortNoText.Text = MessengerServerPortNo

        ' 로그인 정보
        If MyInfo.LoginFlag = True Then
            MyNickNameText.Enabled = True
            MyNickNameText.BackColor = Color.White
            MyNickNameText.Text = MyInfo.NickName

            MessengerServerIPText.BackColor = Color.WhiteSmoke
            MessengerServerPortNoText.BackColor = Color.WhiteSmoke
            TextBox_PrevPassword.BackColor = Color.White
            TextBox_ChangePassword.BackColor = Color.White

            MessengerServerIPText.Enabled = False
            MessengerServerPortNoText.Enabled = False
            TextBox_PrevPassword.Enabled = True
            TextBox_ChangePassword.Enabled = True
        Else
            MyNickNameText.Enabled = False
            MyNickNameText.BackColor = Color.WhiteSmoke
            MyNickNameText.Text = ""

            MessengerServerIPText.BackColor = Color.White
            MessengerServerPortNoText.BackColor = Color.White
            TextBox_PrevPassword.BackColor = Color.WhiteSmoke
            TextBox_ChangePassword.BackColor = Color.WhiteSmoke

            MessengerServerIPText.Enabled = True
            MessengerServerPortNoText.Enabled = True
            TextBox_PrevPassword.Enabled = False
            TextBox_ChangePassword.Enabled = False
        End If

    End Sub
    Private Sub Ok_Button1_Click(sender As System.Object, e As System.EventArgs) Handles Ok_Button1.Click
        Call WriteEnvironmentSetting(True)
    End Sub
    Private Sub Cancel_Button1_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button1.Click
        Me.Close()
    End Sub

    Private Sub Apply_Button1_Click(sender As System.Object, e As System.EventArgs) Handles Apply_Button1.Click
        Call WriteEnvironmentSetting(False)
    End Sub
    Private Sub WriteEnvironmentSetting(ByVal IsClose As Boolean)
        Try
            Dim SendData As String

            ' 입력 장치 변경 체크
            With EnvironmentInfo
                Dim PrevResolution As String = .Resolution
                Dim PrevAudioCaptureDevice As String = .AudioCaptureDevice
                Dim PrevAudioOutputDevice As String = .AudioOutputDevice

                ' 환경설정값 쓰기
                .AutoStart = AutoStartCheck.UxCheck
                .AutoLogin = AutoLoginCheck.UxCheck

                .AutoOrgnExpandAll = AutoOrgnExpandAll.UxCheck

                .DoubleClickProcess = DoubleClickProcessCombo.SelectedIndex
                .UserViewType = UserViewTypeCombo.SelectedIndex

                ' 사용자의 풍선 도움받기
                .ToolTipViewType_UserPart = ToolTipViewType_UserPart.UxCheck
                .ToolTipViewType_UserID = ToolTipViewType_UserID.UxCheck
                .ToolTipViewType_UserName = ToolTipViewType_UserName.UxCheck
                .ToolTipViewType_UserTel = ToolTipViewType_UserTel.UxCheck
                .ToolTipViewType_UserHP = ToolTipViewType_UserHP.UxCheck

                .MemoReceiveCheck = MemoReceiveCheck.UxCheck
                .FileReceivePath = FileReceivePath.Text

                If MemoReceiveTypeRadio1.UxCheck = True Then
                    .MemoReceiveType = 0
                Else
                    .MemoReceiveType = 1
                End If
                .MemoReceiveHideSecond = Val(MemoReceiveHideSecond.Text)
                .AlarmWindowHideSecond = Val(AlarmWindowHideSecond.Text)

                .UserLoginAlarm = UserLoginAlarmCheck.UxCheck
                .DialogAlarm = DialogAlarmCheck.UxCheck

                .WaitFlag = WaitFlagCheck.UxCheck
                .WaitFlagMinute = Val(WaitFlagMinute.Text)

                .AlarmWaveEffect = AlarmWaveEffect.UxCheck
                .DialogEndProcess = DialogEndProcessCombo.SelectedIndex

                ' 최초, 개인 단체그룹 별칭 보이기
                .CompanyGroupNicknameView = CompanyGroupNicknameViewCheck.UxCheck
                .PrivateGroupNicknameView = PrivateGroupNicknameViewCheck.UxCheck

                .VideoCaptureDevice = ComboBox1.Text
                .AudioCaptureDevice = ComboBox3.Text
                .AudioOutputDevice = ComboBox4.Text
                .Resolution = ComboBox2.Text

                .AutoMsg1 = Trim(TextBox1.Text)
                .AutoMsg2 = Trim(TextBox2.Text)
                .AutoMsg3 = Trim(TextBox3.Text)
                .AutoMsg4 = Trim(TextBox4.Text)
                .AutoMsg5 = Trim(TextBox5.Text)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoStart", .AutoStart)
                If .AutoStart = True Then
                    WriteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Tax Talk Messenger", Process.GetCurrentProcess.MainModule.FileName)
                Else
                    DeleteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Tax Talk Messenger")
                End If
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoLogin", .AutoLogin)
                ' Signed in, auto-login keeps this session's ID and password for the next start.
                If .AutoLogin AndAlso MyInfo.LoginFlag Then KeepAutoLogin()

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoOrgnExpandAll", .AutoOrgnExpandAll)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "DoubleClickProcess", .DoubleClickProcess)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "UserViewType", .UserViewType)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "ToolTipViewType_UserPart", .ToolTipViewType_UserPart)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "ToolTipViewType_UserID", .ToolTipViewType_UserID)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "ToolTipViewType_UserName", .ToolTipViewType_UserName)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "ToolTipViewType_UserTel", .ToolTipViewType_UserTel)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "ToolTipViewType_UserHP", .ToolTipViewType_UserHP)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MemoReceiveCheck", .MemoReceiveCheck)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "FileReceivePath", .FileReceivePath)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MemoReceiveType", .MemoReceiveType)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MemoReceiveHideSecond", .MemoReceiveHideSecond)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AlarmWindowHideSecond", .AlarmWindowHideSecond)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "UserLoginAlarm", .UserLoginAlarm)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "DialogAlarm", .DialogAlarm)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "WaitFlag", .WaitFlag)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "WaitFlagMinute", .WaitFlagMinute)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AlarmWaveEffect", .AlarmWaveEffect)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "DialogEndProcess", .DialogEndProcess)

                ' 최초, 개인 단체그룹 별칭 보이기
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "CompanyGroupNicknameView", .CompanyGroupNicknameView)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "PrivateGroupNicknameView", .PrivateGroupNicknameView)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "VideoCaptureDevice", .VideoCaptureDevice)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AudioCaptureDevice", .AudioCaptureDevice)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AudioOutputDevice", .AudioOutputDevice)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "Resolution", .Resolution)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoMsg1", .AutoMsg1)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoMsg2", .AutoMsg2)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoMsg3", .AutoMsg3)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoMsg4", .AutoMsg4)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoMsg5", .AutoMsg5)

                Dim DragFlag As Boolean

                DragFlag = GetDragAuth()
                If Ux_Radio1.UxCheck = True Then
                    If DragFlag = True Then
                        Call SetDragAuth(False)
                    End If
                Else
                    If DragFlag = False Then
                        Call SetDragAuth(True)
                    End If
                End If

                If PrevResolution <> .Resolution Then
                    ' 캠이 실행중이었다면 최대 해상도를 재설정 해 준다.
                    If IsVideoAudio Then
                        If .VideoCaptureDevice <> "장치 없음" And .VideoCaptureDevice <> "" And
                            .Resolution <> "" Then
                            Camera.Start()
                        Else
                            Camera.Stop()
                            Camera.InitializeGraph()
                        End If
                    End If
                End If
                If PrevAudioCaptureDevice <> .AudioCaptureDevice Then
                    ' 비디오/오디오를 사용중이었다면 오디오 입력 장치를 변경해 준다.
                    If IsVideoAudio Then
                        Call Form_Video.ChangeAudioIn()
                    End If
                End If
                If PrevAudioOutputDevice <> .AudioOutputDevice Then
                    ' 비디오/오디오를 사용중이었다면 오디오 출력 장치를 변경해 준다.
                    If IsVideoAudio Then
                        Call Form_Video.ChangeAudioOut()
                    End If
                End If
            End With

            ' 서버 설정
            If Trim(MessengerServerIPText.Text) = "" Then
                Call ShowMessageBox("텍스톡 메신저", "메신저 서버 주소가 없습니다.\n메신저 서버 주소를 입력해 주세요.", True)
                Exit Sub
            ElseIf Not IsNumeric(Trim(MessengerServerPortNoText.Text)) Then
                Call ShowMessageBox("텍스톡 메신저", "메신저 서버 포트가 올바르지 않습니다.\n메신저 서버 포트를 확인해 주세요.", True)
                Exit Sub
            Else
                MessengerServerIP = Trim(MessengerServerIPText.Text)
                MessengerServerPortNo = Val(MessengerServerPortNoText.Text)

                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerServerIP", MessengerServerIP)
                WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerServerPortNo", MessengerServerPortNo)
            End If

            ' 비밀번호 변경
            If MyInfo.LoginFlag = True Then
                If Trim(TextBox_PrevPassword.Text) <> "" Or Trim(TextBox_ChangePassword.Text) <> "" Then
                    If Trim(TextBox_PrevPassword.Text) = "" Then
                        Call ShowMessageBox("텍스톡 메신저", "현재 비밀번호가 없습니다.\n현재 비밀번호를 입력해 주세요.", True)
                        TextBox_PrevPassword.Focus()
                        Exit Sub
                    End If
                    If Trim(TextBox_ChangePassword.Text) = "" Then
                        Call ShowMessageBox("텍스톡 메신저", "변경할 비밀번호가 없습니다.\n변경할 비밀번호를 입력해 주세요.", True)
                        TextBox_ChangePassword.Focus()
                        Exit Sub
                    End If
                    If Trim(TextBox_ChangePassword.Text).Length < 4 Then
                        Call ShowMessageBox("텍스톡 메신저", "비밀번호는 최소 4자 이상을 입력해야 합니다.", True)
                        TextBox_ChangePassword.Focus()
                        Exit Sub
                    End If
                    If MyInfo.LoginPassword <> Trim(TextBox_PrevPassword.Text) Then
                        Call ShowMessageBox("텍스톡 메신저", "비밀번호가 틀립니다.\n비밀번호를 확인해 주세요.", True)
                        TextBox_PrevPassword.Focus()
                        Exit Sub
                    End If

                    SendData = "CC" & MD5Encode(MyInfo.LoginPassword) & Chr(3) & MD5Encode(Trim(TextBox_ChangePassword.Text))
                    Form_Main.ChangedPassword = Trim(TextBox_ChangePassword.Text)
                    Form_Main.Socket.SendData(SendData)

                    TextBox_PrevPassword.Text = ""
                    TextBox_ChangePassword.Text = ""
                End If
            End If

            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)

            Call RefreshUser()

            If MyInfo.LoginFlag = True Then
                MyInfo.NickName = Trim(MyNickNameText.Text)
                SendData = "AD" & MyInfo.NickName
                Form_Main.Socket.SendData(SendData)

                If EnvironmentInfo.WaitFlag = True Then
                    Form_Main.StateTimer.Stop()
                    Form_Main.WaitTimer.Stop()

                    Form_Main.StateTimer.Start()
                Else
                    Form_Main.StateTimer.Stop()
                    Form_Main.WaitTimer.Stop()
                End If
            End If

            If IsClose = True Then
                Me.Close()
            End If
        Catch ex As Exception
            ShowMessageBox("텍스톡 메신저", "환경 설정 저장 중 오류가 발생 했습니다.", True)
        End Try
    End Sub

    Private Sub FolderButton_Click(sender As System.Object, e As System.EventArgs) Handles FolderButton.Click
        FolderBrowserDialog.Description = "파일을 저장할 폴더를 선택해 주세요." & vbCrLf & _
                                          "모든 받은 파일들은 선택한 폴더에 저장됩니다."
        Call FolderBrowserDialog.ShowDialog(Me)
        If FolderBrowserDialog.SelectedPath.Length > 0 Then
            FileReceivePath.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub

    Private Sub MemoReceiveTypeRadio1_CheckedChanged(sender As Object) Handles MemoReceiveTypeRadio1.UxChange
        If MemoReceiveTypeRadio1.UxCheck = True Then
            MemoReceiveTypeRadio2.UxCheck = False
            MemoReceiveHideSecond.Enabled = True
        Else
            MemoReceiveTypeRadio2.UxCheck = True
            MemoReceiveHideSecond.Enabled = False
        End If
    End Sub
    Private Sub MemoReceiveTypeRadio2_CheckedChanged(sender As Object) Handles MemoReceiveTypeRadio2.UxChange
        If MemoReceiveTypeRadio1.UxCheck = True Then
            MemoReceiveTypeRadio1.UxCheck = False
            MemoReceiveHideSecond.Enabled = False
        Else
            MemoReceiveTypeRadio1.UxCheck = True
            MemoReceiveHideSecond.Enabled = True
        End If
    End Sub

    Private Sub WaitFlagCheck_UxChange(sender As Object) Handles WaitFlagCheck.UxChange
        If WaitFlagCheck.UxCheck = True Then
            WaitFlagMinute.Enabled = True
        Else
            WaitFlagMinute.Enabled = False
        End If
    End Sub

    Private Sub Label_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub
    Private Sub Panel_01_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel_01.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Close_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = 닫기3
    End Sub
    Private Sub PictureBox_Close_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = 닫기2
    End Sub
    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = 닫기1
    End Sub
    Private Sub PictureBox_Close_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = 닫기1
        Me.Close()
    End Sub
    Private Sub PictureBox_Icon_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles _
            Panel1.Paint, Panel_D31.Paint, _
            Panel10.Paint, Panel13.Paint, Panel12.Paint, Panel14.Paint, Panel19.Paint, Panel18.Paint, Panel17.Paint, Panel16.Paint, _
            Panel22.Paint, Panel23.Paint, Panel21.Paint, Panel24.Paint, _
            Panel29.Paint, Panel38.Paint
        Dim objGraphic As Graphics = sender.CreateGraphics()
        objGraphic.FillRectangle(Brushes.White, 0, 0, sender.Width, sender.Height)
        Call ControlPaint.DrawBorder(objGraphic, sender.ClientRectangle, Color.Silver, ButtonBorderStyle.Solid)
        objGraphic.Dispose()
    End Sub

End Class

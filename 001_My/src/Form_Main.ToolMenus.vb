' Handles the main window's tool menus, quick-bar pictures, ad pictures and login controls, mostly
' by opening other forms, launching executables at fixed local paths, or opening web pages whose
' addresses are built from MessengerServerIP. The login path trims and checks the typed ID and
' password, then closes Socket and reconnects it to the configured host and port. ResultConnect
' and ResultDisConnect keep Socket.UserSocketList keyed by user ID, and ResultRefresh shows a
' count taken from server data. Auto-login and ID-save choices are written to the registry as soon
' as they change. Panel5 and Panel7 are shown and hidden together with changes to MinimumSize and
' the window bounds, so the form grows to the left when Panel5 opens and shrinks back when it
' closes.
Imports System.IO
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turning auto-login on also forces ID saving on and stores that flag. Turning it off writes
    ''' an empty stored password.
    ''' </summary>
    Private Sub AutoLoginCheckBox_Click(ByVal sender As System.Object) Handles AutoLoginCheckBox.UxChange

        EnvironmentInfo.AutoLogin = AutoLoginCheckBox.UxCheck

        If AutoLoginCheckBox.UxCheck = True Then

            IDSaveCheckBox.UxCheck = True
            EnvironmentInfo.LoginIDSaveFlag = True

            Call WriteRegKey("Software\Brinotia\Tax Talk Messenger", "LoginIDSaveFlag", EnvironmentInfo.LoginIDSaveFlag)

        End If

        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoLogin", EnvironmentInfo.AutoLogin)

        If EnvironmentInfo.AutoLogin = False Then WriteRegKey("Software\Brinotia\Tax Talk Messenger", "LoginPassword", "")

    End Sub

    ''' <summary>
    ''' Works as a three-step toggle. If Panel7 is hidden, it is shown. Otherwise, if Panel5 is
    ''' hidden, Panel7 is hidden. Otherwise Panel5 is open, so only Panel5 is closed and Panel7
    ''' stays visible.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click


        If Not Panel7.Visible Then
            Panel7.Visible = True


            PictureBox1.BackgroundImage = Resource_Messenger.퀵바숨김


            MinimumSize = New Size(350, 536)

        ElseIf Not Panel5.Visible Then
            Panel7.Visible = False

            PictureBox1.BackgroundImage = Resource_Messenger.퀵바표시


            MinimumSize = New Size(350, 536)

        Else

            Panel5.Visible = False

            MinimumSize = New Size(350, 536)

            ' Undoes the growth made when Panel5 opened, keeping the right edge fixed. With
            ' Panel5.Width 200, Left 500 and Width 550, the result is Left 700 and Width 350, and
            ' the right edge stays at 1050.
            Me.Width -= Panel5.Width
            Me.Left += Panel5.Width

        End If
    End Sub

    Private Sub Picture_Ad1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_Ad1.Click
        Try
            ' The Tag holds the address to open, and an empty Tag skips the launch. Any failure
            ' from Process.Start is swallowed by the empty Catch.
            If Picture_Ad1.Tag <> "" Then
                Process.Start(Picture_Ad1.Tag)

            End If

        Catch : End Try
    End Sub

    Private Sub Picture_Ad2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_Ad2.Click
        Try
            If Picture_Ad2.Tag <> "" Then
                Process.Start(Picture_Ad2.Tag)
            End If
        Catch : End Try
    End Sub

    Private Sub Picture_Ad3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_Ad3.Click
        Try
            If Picture_Ad3.Tag <> "" Then
                Process.Start(Picture_Ad3.Tag)
            End If
        Catch : End Try

    End Sub

    ''' <summary>
    ''' Opening Panel5 widens the form by the panel's width and moves it left by the same amount, so
    ''' the right edge stays put. MinimumSize is raised so the panel cannot be squeezed out. Closing
    ''' reverses both steps.
    ''' </summary>
    Private Sub Picture_Q11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_Q11.Click

        Panel5.Visible = Not Panel5.Visible

        If Panel5.Visible = True Then
            Me.Width += Panel5.Width

            Combo_X01.Text = "대화 상대"

            MinimumSize = New Size(350 + Panel5.Width, 536)

            Me.Left -= Panel5.Width

            ' This request goes to the server only when the panel opens, not when it closes.
            Socket.SendData("DE")
        Else

            MinimumSize = New Size(350, 536)

            Me.Width -= Panel5.Width
            Me.Left += Panel5.Width
        End If

    End Sub

    Private Sub Menu_공지사항_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_공지사항.Click
        Form_gonji.Show()
    End Sub

    Private Sub Menu_지사일정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_지사일정.Click, Picture_Q02.Click
        Form_gonji2.Show()
    End Sub

    Private Sub Menu_메모지_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_메모지.Click, Picture_Q03.Click

        ' Each launcher checks for the file at its fixed path first, so a missing program produces
        ' a not-installed message instead of an exception from Process.Start.
        If Not (New FileInfo("C:\chat\unimemo.exe")).Exists Then
            MsgBox("메모 프로그램을 설치하지 않았거나 찾을 수 없습니다.", MsgBoxStyle.Critical)
        Else
            Process.Start("C:\chat\unimemo.exe")
        End If

    End Sub

    Private Sub Menu_웹하드_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_웹하드.Click, Picture_Q04.Click


        ' Shows a message only and launches nothing.
        MsgBox("옵션을 추가 하세요.옵션문의 000-000-0000", MsgBoxStyle.Critical)

    End Sub

    Private Sub Menu_파일복구_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_파일복구.Click, Picture_Q05.Click

        If Not (New FileInfo("C:\CHAT\recovery.exe")).Exists Then
            MsgBox("문서복구 프로그램을 설치하지 않았거나 찾을 수 없습니다.", MsgBoxStyle.Critical)
        Else
            Process.Start("C:\CHAT\recovery.exe")
        End If

    End Sub

    Private Sub Menu_시스템최적화_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_시스템최적화.Click, Picture_Q06.Click

        ' WaitForExit blocks the UI thread until the clearing process ends. The check for
        ' clean.exe happens only after both messages have been shown.
        MsgBox("검색기록 및 쿠키 불필요한 파일을 자동으로 지웁니다. ^_^ ", MsgBoxStyle.OkOnly)

        ' The clearing is waited for, so the next message appears once it has finished.
        Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 4351").WaitForExit()

        MsgBox("삭제완료하였습니다. 시작프로그램을 정리해서 시스템의 속도를 올려보세요. ^_^ ", MsgBoxStyle.OkOnly)

        If Not (New FileInfo("C:\CHAT\clean.exe")).Exists Then
            MsgBox("시스템최적화 프로그램을 설치하지 않았거나 찾을 수 없습니다.", MsgBoxStyle.Critical)
        Else
            Process.Start("C:\CHAT\clean.exe")
        End If

    End Sub

    Private Sub Menu_내아이피_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_내아이피.Click, Picture_Q01.Click

        If Not (New FileInfo("C:\CHAT\myip.exe")).Exists Then
            MsgBox("MYIP 프로그램을 설치하지 않았거나 찾을 수 없습니다.", MsgBoxStyle.Critical)
        Else
            Process.Start("C:\CHAT\myip.exe")
        End If

    End Sub

    Private Sub Menu_화상강의_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_화상강의.Click, Picture_Q07.Click

        If Not (New FileInfo("C:\CHAT\client\Receiver.exe")).Exists Then
            MsgBox("화상강의 프로그램을 설치하지 않았거나 찾을 수 없습니다.", MsgBoxStyle.Critical)
        Else
            Process.Start("C:\CHAT\client\Receiver.exe")
        End If

    End Sub

    Private Sub Menu_전자우편_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_전자우편.Click, Picture_Q08.Click

        MsgBox("옵션을 추가하셔야합니다.", MsgBoxStyle.Critical)

    End Sub

    Private Sub Menu_문자보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_문자보내기.Click, Picture_Q09.Click
        Form_cap.Show()
    End Sub

    Private Sub Menu_즐겨찾기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_즐겨찾기.Click, Picture_Q10.Click

        ' The form is shown only when hidden, then restored from minimized and brought forward, so
        ' a repeated click reuses the window that is already open.
        If Form_Favor.Visible = False Then Form_Favor.Show()

        Form_Favor.WindowState = FormWindowState.Normal
        Form_Favor.BringToFront()
        Form_Favor.Activate()

    End Sub

    Private Sub Menu_공지사항팝업관리_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_공지사항팝업관리.Click

        ' Launch failures, such as having no handler for the URL, are swallowed.
        Try : Process.Start("http://" + MessengerServerIP + "/siba/adm/vb_net_admin.php") : Catch : End Try

    End Sub

    Private Sub Menu_회원추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_회원추가.Click

        Try : Process.Start("http://" + MessengerServerIP + "/new_master") : Catch : End Try

    End Sub

    Private Sub Button_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Register.Click

        ' Creates a late-bound COM browser window with a fixed size and its bars turned off.
        ' Property names are resolved only at run time.
        With CreateObject("InternetExplorer.Application")
            .Visible = 1
            .width = 435
            .height = 659
            .AddressBar = False
            .ToolBar = False
            .MenuBar = False
            .StatusBar = False
            .Resizable = False
            .Navigate("http://" + MessengerServerIP + "/joinpart/index.php")
        End With

    End Sub

    Private Sub Button_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Login.Click

        ServerConnectProcess()

    End Sub

    Private Sub Picture_fileopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture_fileopen.Click

        Try
            ' Creating the folder first means the receive folder can be opened even before any
            ' file has arrived. CreateDirectory does not fail if the folder already exists.
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)


            Process.Start(EnvironmentInfo.FileReceivePath)

        Catch : End Try

    End Sub

    Private Sub Picture_gongji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture_gongji.Click

        Form_gonji.Show()

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        ' Opens the popup 40 pixels below the picture's top-left corner.
        Popup_02.Show(PictureBox3, 0, 40)

    End Sub

    Private Sub PopupMenu_전체그룹보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_전체그룹보기.Click

        ' Keeps the two items mutually exclusive, then reuses the existing click handler, passing
        ' Nothing for both arguments.
        PopupMenu_전체그룹보기.Checked = True
        PopupMenu_내그룹만보기.Checked = False

        Picture_Company_Click(Nothing, Nothing)

    End Sub

    Private Sub PopupMenu_내그룹만보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_내그룹만보기.Click

        PopupMenu_전체그룹보기.Checked = False
        PopupMenu_내그룹만보기.Checked = True

        Picture_Private_Click(Nothing, Nothing)

    End Sub

    Private Sub Popup_접속한사원만보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Popup_접속한사원만보기.Click
        ' Switches to the opposite view of whichever one is currently checked by calling the
        ' matching handler.
        If Popup_접속한사원만보기.Checked = True Then
            PopupMenu_모든사원보기_Click(Nothing, Nothing)
        Else
            PopupMenu_접속한사원만보기_Click(Nothing, Nothing)
        End If
    End Sub


    '사용자가 서버 접속시도
    Private Sub ServerConnectProcess()

        ' The ID is trimmed and lowercased, so "Kim " and "kim" give the same ID. The password is
        ' only trimmed, so its case is kept.
        MyInfo.LoginID = LCase(LoginID.Text.Trim)
        MyInfo.LoginPassword = LoginPassword.Text.Trim



        If MyInfo.LoginID.Length = 0 Then
            ShowMessageBox("텍스톡 메신저", "로그인 아이디를 입력해 주세요.", True)
            Exit Sub
        End If
        If MyInfo.LoginPassword.Length = 0 Then
            ShowMessageBox("텍스톡 메신저", "로그인 비밀번호를 입력해 주세요.", True)
            Exit Sub
        End If

        ' Writes the normalized ID back into the box so the user sees the value that is actually
        ' sent.
        LoginID.Text = MyInfo.LoginID

        ' Clears the cancel flag and the re-login hints before showing the logging panel, so a
        ' cancel from an earlier attempt does not carry over.
        LoginCancelFlag = False
        Label_Relogin1.Visible = False
        Label_Relogin2.Visible = False


        LoggingPanel.Visible = True

        ' Closing first drops any earlier connection before the host and port are reassigned for
        ' the new attempt.
        Socket.Close()

        Socket.RemoteHost = MessengerServerIP
        Socket.RemotePort = MessengerServerPortNo

        Socket.Connect()

    End Sub

    Private Sub ResultConnect(ByVal WorkClass As Class_User, ByVal Data As String)
        Try
            ' When the ID is already registered, the new connection is closed and the existing
            ' entry is kept, so the first connection for an ID wins.
            If Not Socket.UserSocketList.ContainsKey(Data) Then
                WorkClass.UserID = Data
                Socket.UserSocketList.Add(Data, WorkClass)
            Else
                WorkClass.Close()
            End If
        Catch : End Try

    End Sub

    Private Sub ResultDisConnect(ByVal WorkClass As Class_User, ByVal Data As String)
        Try
            ' Removes the entry by the ID stored on the connection, then blanks that ID so the
            ' object no longer refers to a list key.
            Socket.UserSocketList.Remove(WorkClass.UserID)
            WorkClass.UserID = ""

        Catch : End Try
    End Sub

    Private Sub ResultRefresh(ByVal ResultCode As String, ByVal Data As String)
        ' Fields are separated by Chr(2), and the first field is the count. A missing or
        ' non-numeric field throws into the empty Catch, which leaves the label unchanged.
        Dim RecvData() = Split(Data, Chr(2))

        Try
            Dim MemoSize As Integer = CInt(RecvData(0))

            If ResultCode = "1" Then



                ' Only result code "1" updates the label. For example, a count of 1234 is shown as
                ' "(1,234)".
                MemoLabel.Text = "(" + Format(MemoSize, "#,##0") + ")"
                ' Right-aligns the label with a 3-pixel margin. With Panel_Main.Width 300 and a
                ' label width of 50, Left becomes 247.
                MemoLabel.Left = Panel_Main.Width - MemoLabel.Width - 3
            End If

        Catch : End Try
    End Sub

End Class

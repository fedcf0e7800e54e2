''' <summary>
''' Shows the messenger server address and port for editing, prefilled on load from the shared
''' globals MessengerServerIP and MessengerServerPortNo. Button_01 validates the input, updates
''' those globals, and writes them with the IsFirst flag to the registry before closing. The close
''' picture box swaps images on hover, press and leave, and closes the form on mouse-up. FormClosing
''' calls ReduceMemory and disposes the form. The title label and icon let the user drag the window.
''' </summary>
Public Class Form_ServerInfo

    Private Sub Form_ServerInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text_01.Text = MessengerServerIP
        Text_02.Text = MessengerServerPortNo

    End Sub

    Private Sub Form_ServerInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ReduceMemory()
        Me.Dispose()

    End Sub

    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = My.Resources.Resource_Messenger.닫기3

    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = My.Resources.Resource_Messenger.닫기2

    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = My.Resources.Resource_Messenger.닫기1

    End Sub

    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = My.Resources.Resource_Messenger.닫기1
        Me.Close()

    End Sub

    ''' <summary>
    ''' Both panels share this handler, which fills each with white and draws a solid light border
    ''' around its client area; sender is an untyped Object, so Width, Height and CreateGraphics are
    ''' resolved at run time.
    ''' </summary>
    Private Sub Panel_02_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_02.Paint, Panel_03.Paint
        Dim g As Graphics = sender.CreateGraphics
        g.FillRectangle(Brushes.White, 0, 0, sender.Width, sender.Height)
        ControlPaint.DrawBorder(g, sender.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        g.Dispose()

    End Sub

    Private Sub Button_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_01.Click
        ' The checks run in order and stop at the first failure, so an empty address is reported
        ' before any port problem, and nothing is saved.
        If Trim(Text_01.Text) = "" Then
            ShowMessageBox("텍스톡 메신저", "서버 주소가 없습니다.", True)
            Exit Sub
        ElseIf Trim(Text_02.Text) = "" Then
            ShowMessageBox("텍스톡 메신저", "서버 포트가 없습니다.", True)
            Exit Sub
        ElseIf Not IsNumeric(Trim(Text_02.Text)) Then
            ShowMessageBox("텍스톡 메신저", "서버 포트가 올바르지 않습니다.", True)
            Exit Sub
        End If

        ' The globals are updated before the registry writes, so the running session uses the new
        ' address even if it is never reloaded.
        EnvironmentInfo.IsFirst = False
        MessengerServerIP = Trim(Text_01.Text)
        MessengerServerPortNo = Val(Text_02.Text)
        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "IsFirst", EnvironmentInfo.IsFirst)
        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerServerIP", MessengerServerIP)
        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "MessengerServerPortNo", MessengerServerPortNo)
        Me.Close()

    End Sub

    Private Sub Label_Title_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        ' Dragging starts only while the left button is held, and the form handle is passed, so
        ' the whole window moves.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If

    End Sub

    Private Sub PictureBox_Icon_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Icon.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If

    End Sub

    Private Sub Button_02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_02.Click
        Me.Close()
    End Sub
End Class

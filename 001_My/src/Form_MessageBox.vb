''' <summary>
''' Shows a small notification window that plays a sound on load, takes its always-on-top setting
''' from EnvironmentInfo, and, while AutoCloseFlag is True, closes itself seven seconds after
''' loading through the timer. Every way of dismissing it ends in Close, so the FormClosing cleanup
''' runs on each of them: Enter or Escape, the close picture, the OK button or link, double-clicking
''' the icon, or the timer. Dragging the title label or the panel with the left button moves the
''' window, and the close and OK pictures swap images for their hover and press states.
''' </summary>
Public Class Form_MessageBox

    ''' <summary>
    ''' Read only in the Load handler, so it must be set before the form is shown to turn the
    ''' seven-second auto-close off.
    ''' </summary>
    Public AutoCloseFlag As Boolean = True

    Private Sub MiniMessageBox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'To Release Resources
        ReduceMemory()
        ' ReduceMemory is called first, while the form is still intact, and then the form is
        ' disposed.
        MyBase.Dispose()
    End Sub

    Private Sub MiniMessageBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub MiniMessageBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Background mode returns at once, so the sound does not hold up the form's appearance.
        My.Computer.Audio.Play(Resource_Messenger.효과음_알림, AudioPlayMode.Background)

        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        If AutoCloseFlag = True Then
            ' Stopping before changing Interval restarts the countdown, so the 7000 ms are counted
            ' from this load.
            Timer.Stop()
            Timer.Interval = 7000
            Timer.Start()
        End If

    End Sub

    ''' <summary>
    ''' The first tick closes the form, so the timer never fires a second time for it.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        'Message Close After Seconds
        Me.Close()
    End Sub

    Private Sub PictureBox_Close_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary>
    ''' The default image is restored before closing, and closing happens on release rather than on
    ''' press.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    Private Sub Label_Title_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove

        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ' Passes this form's handle rather than the label's, so the whole window moves.
            ControlDrag(Me.Handle)
        End If

    End Sub

    Private Sub Panel_01_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_01.MouseMove

        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ControlDrag(Me.Handle)
        End If

    End Sub

    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    Private Sub Ok_Button_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseHover
        Ok_Button.Image = Resource_Messenger.확인_흐림
    End Sub

    Private Sub Ok_Button_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseLeave
        Ok_Button.Image = Resource_Messenger.확인
    End Sub

    Private Sub PictureBox_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel_Ok_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Ok.LinkClicked
        ' Reuses the OK button's handler so both controls close the form the same way.
        PictureBox_Ok_Click(sender, e)
    End Sub

    Private Sub PictureBox_Icon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.Click

    End Sub

End Class

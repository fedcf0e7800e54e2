''' <summary>
''' Shows a notice popup in the bottom-right corner of the working area that fades in, can fade out
''' after a delay, and then closes. TransTimer drives both fades in steps of 0.15 opacity every 10
''' ms, and FadeProcess picks the direction; Timer sets that flag once DelayTime has elapsed.
''' Callers set DelayTime, ExtraData and Type before the form loads. Clicking the body opens
''' ExtraData when it is an http or https link, then closes the popup.
''' </summary>
Public Class Form_Notice
    Public TransparentValue As Double
    Public FadeProcess As Boolean
    ''' <summary>
    ''' Milliseconds before the fade-out starts; zero or less leaves the popup open until it is
    ''' clicked or closed.
    ''' </summary>
    Public DelayTime As Integer
    Public ExtraData, [Type] As String

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        FadeProcess = True

        Opacity = TransparentValue

        TransTimer.Stop()
        TransTimer.Interval = 10
        TransTimer.Start()
    End Sub

    Private Sub Form_Notice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With My.Computer.Screen.WorkingArea
            Left = .Right - Width
            Top = .Bottom - Height
        End With

        SetWindowLong(PromptLabel.Handle, -20, 32)

        TransparentValue = 0
        Opacity = TransparentValue

        ' Type "2" shows the notice without the rich text area.
        If [Type] = "2" Then
            RichTextBox1.Visible = False
        End If

        If DelayTime > 0 Then
            Timer.Interval = DelayTime
            Timer.Start()
        End If

        ' Starts the fade-in from 0: seven ticks reach 1.05, which is clamped to 1, so it takes
        ' about 70 ms.
        FadeProcess = False

        TransTimer.Stop()
        TransTimer.Interval = 10
        TransTimer.Start()
    End Sub

    Private Sub Form_Notice_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown, Panel_01.MouseDown, Panel_Main.MouseDown, PromptLabel.MouseDown, RichTextBox1.MouseDown, Label_Title.MouseDown, Picture_Ad1.MouseDown
        Try
            Dim Link As Uri = Nothing

            ' Only absolute http or https addresses are launched; anything else, including
            ' Nothing, is skipped, and launch errors are ignored so the popup still closes.
            If Uri.TryCreate(ExtraData, UriKind.Absolute, Link) AndAlso (Link.Scheme = Uri.UriSchemeHttp OrElse Link.Scheme = Uri.UriSchemeHttps) Then
                System.Diagnostics.Process.Start(Link.AbsoluteUri)
            End If
        Catch
        End Try

        Close()
    End Sub

    Private Sub Form_Notice_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ReduceMemory()
        Dispose()
    End Sub

    Private Sub TransTimer_Tick(sender As Object, e As EventArgs) Handles TransTimer.Tick
        If FadeProcess = False Then
            TransparentValue = TransparentValue + 0.15

            If TransparentValue >= 1 Then
                TransparentValue = 1
            End If

            Opacity = TransparentValue

            If TransparentValue >= 1 Then
                TransTimer.Stop()
            End If
        Else
            ' The fade-out ends by closing the form once opacity reaches 0.
            TransparentValue = TransparentValue - 0.15

            If TransparentValue <= 0 Then
                TransparentValue = 0
            End If

            Opacity = TransparentValue

            If TransparentValue <= 0 Then
                TransTimer.Stop()
                Close()
            End If
        End If
    End Sub

#Region "===[  닫기  ]==="
    ''' <summary>
    ''' The close button switches among three images for its pressed, hover and normal states.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary>
    ''' Releasing the close button restores the normal image and closes the form at once, without
    ''' the fade-out.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Close()
    End Sub
#End Region
End Class

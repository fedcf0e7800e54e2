''' <summary>
''' Shows a borderless yes/no question dialog and records the answer in Result, which stays False
''' unless a confirm action closes the form. Enter, the Ok button and the Ok link set True. Escape,
''' the cancel button and link, the close picture and an icon double-click set False. Each of these
''' closes the form, and the closing handler then disposes it. The title label and a panel let the
''' user drag the window with the left mouse button.
''' </summary>
Public Class Form_QuetionBox

    ''' <summary>
    ''' Every close path in this class assigns this field just before Close, so it reflects the last
    ''' action taken.
    ''' </summary>
    Public Result As Boolean = False '동작을 취소할려면 false
	
	''' <summary>
	''' Disposing inside FormClosing means this instance cannot be shown again, so each question
	''' needs a new form.
	''' </summary>
	Private Sub MiniQuetionBox_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
		'리소스 회수 작업
		ReduceMemory()
		Me.Dispose()
	End Sub
	
	'*********************************************************************************************
	'키입력 처리
	'*********************************************************************************************
	Private Sub MiniQuetionBox_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
		
		' Keys other than Enter and Escape are ignored and leave the form open.
		If e.KeyCode = Keys.Enter Then
			'확인
			Result = True
            Close()
        ElseIf e.KeyCode = Keys.Escape Then
            '취소
            Result = False
            Close()		
		End If
		
	End Sub
	
	'*********************************************************************************************
	'마우스 및 그림 이벤트 처리
	'*********************************************************************************************
	Private Sub Label_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles Label_Title.MouseMove
		' This reads as (e.Button = Left) = True, a Boolean compared with True, so it holds only
		' while the left button is down and ControlDrag runs on every move event.
		If e.Button = Windows.Forms.MouseButtons.Left = True Then
			ControlDrag(Me.Handle)
		End If
	End Sub
	Private Sub Panel_01_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel_01.MouseMove
		If e.Button = Windows.Forms.MouseButtons.Left = True Then
			ControlDrag(Me.Handle)
		End If
	End Sub
	
	'*********************************************************************************************
	'Form 로드 처리
	'*********************************************************************************************
    Private Sub MiniQuetionBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		
		With Me
			'너비놓이 적용
			.PictureBox_Icon.Region = GetRegion(CType(.PictureBox_Icon.Image, Bitmap), False)
			.Ok_Button.Region = GetRegion(CType(.Ok_Button.Image, Bitmap), False)
			.Close_Button.Region = GetRegion(CType(.Close_Button.Image, Bitmap), False)
			'정해진 소리 파일을 재생시킨다.
			My.Computer.Audio.Play(Resource_Messenger.효과음_알림, AudioPlayMode.Background)

            ' The topmost setting comes from the shared EnvironmentInfo flag on every load.
            .TopMost = EnvironmentInfo.AlwaysOnTopFlag
        End With
        
    End Sub

    Private Sub PictureBox_Ok_Click(sender As Object, e As EventArgs) Handles Ok_Button.Click
        Result = True
        Me.Close()
    End Sub

    Private Sub PictureBox_Cancel_Click(sender As Object, e As EventArgs) Handles Close_Button.Click
        Result = False
        Me.Close()
    End Sub
    Private Sub Ok_Button_MouseHover(sender As Object, e As EventArgs) Handles Ok_Button.MouseHover
        Ok_Button.Image = Resource_Messenger.확인_흐림
    End Sub
    Private Sub Ok_Button_MouseLeave(sender As Object, e As EventArgs) Handles Ok_Button.MouseLeave
        Ok_Button.Image = Resource_Messenger.확인
    End Sub
    Private Sub Close_Button_MouseHover(sender As Object, e As EventArgs) Handles Close_Button.MouseHover
        Close_Button.Image = Resource_Messenger.취소_흐림
    End Sub
    Private Sub Close_Button_MouseLeave(sender As Object, e As EventArgs) Handles Close_Button.MouseLeave
        Close_Button.Image = Resource_Messenger.취소
    End Sub

    ''' <summary>
    ''' The close picture cycles through three images: 3 while pressed, 2 on hover, and 1 at rest.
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
    ''' MouseUp is raised on the control that got the MouseDown, so releasing anywhere after
    ''' pressing it still cancels and closes.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Result = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The link labels reuse the picture button handlers, so both routes set Result the same way.
    ''' </summary>
    Private Sub LinkLabel_Ok_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_Ok.LinkClicked
        PictureBox_Ok_Click(sender, e)
    End Sub
    Private Sub LinkLabel_Cancel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_Cancel.LinkClicked
        PictureBox_Cancel_Click(sender, e)
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Icon.DoubleClick
        Result = False
        Me.Close()
    End Sub

    Private Sub PictureBox_Icon_Click(sender As Object, e As EventArgs)

    End Sub

End Class

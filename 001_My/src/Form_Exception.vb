Public Class Form_Exception

    '프로그램 실행시 예외 오류 발생을 알려주는 창
    Public ExceptionMessage As String

    '윈도우의 최대화, 최소화 조절을 위한 변수
    Dim WindowFormState As Boolean = False

#Region "윈도우 스타일 레이어 정의"

    '폼 윈도우 스타일 및 클래스 스타일 추가
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get

            '윈도우 스타일 &H20000, 클래스 스타일 &H8 사용
            Dim _Params As CreateParams = MyBase.CreateParams
            _Params.Style = _Params.Style Or &H20000
            _Params.ClassStyle = _Params.ClassStyle Or &H8

            ' The styles are ORed onto the base parameters, so the form's other styles are kept.
            Return _Params

        End Get
    End Property
#End Region

#Region "폼 종료 이벤트"

    ''' <summary>
    ''' Closing this window ends the whole process through End, so no caller code after Close runs.
    ''' Memory is reduced and the form disposed first because nothing runs after End.
    ''' </summary>
    Private Sub Form_Exception_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '프로그램 메모리 줄이기
        ReduceMemory()

        '모든 태스크 종료
        Me.Dispose()
        End
    End Sub

#End Region

#Region "ESC 버튼 입력시 폼 종료"
    Private Sub Form_Exception_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' KeyPreview is True, so Escape reaches the form even while the RichTextBox has focus.
        If e.KeyCode = Keys.Escape Then
            '폼 종료
            Me.Close()
        End If

    End Sub

#End Region

#Region "Form_Exception 이벤트"

    ''' <summary>
    ''' 프로그램 실행시 발생한 에러사항을 알려주며 에러 내용을 txt 파일로 만드는 화면
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Exception_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'txt파일로 만들기위한 경로 변수
        Dim Path As String = My.Application.Info.DirectoryPath

        '폼 항상 위로
        Me.TopMost = True

        '라벨 타이틀바 텍스트 넣은 이유 : 투명으로 만들기 위해서는 부모자식 관계에서 자식이 부모기능을 상속받는다
        '기존 부모는 pictureboxTitle인데 이것을 투명으로 만들어 뒤에 있는것을 보여주면 라벨과 픽쳐 박스가 겹쳐버리는 바람에 문제가 발생 따라서 자식을
        '부모로 변경해야 하기 때문에 부모자식 관계 변경
        Label_Title.Parent = PictureBox_Title

        '에러 문구를 richtextbox 에 입력
        RichTextBox.Text = ExceptionMessage

        'txt파일로 저장
        Try

            '폴더 생성
            My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(Path, "Exception"))

            '파일 생성
            Dim ExceptionTxtFile As New System.IO.FileStream(IO.Path.Combine(Path, "Exception", "exc." & Format(Now, "yyyyMMddHHmmss") & ".Txt"), System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
            ' The file name is stamped to the second with 14 digits. Two errors in the same second
            ' share a name, and FileMode.Create overwrites the earlier file.
            Dim ExceptionbinaryWriter As New System.IO.BinaryWriter(ExceptionTxtFile)

            '파일 입력
            ExceptionbinaryWriter.Seek(0, System.IO.SeekOrigin.Begin)
            ' Encoding.Default is the system ANSI code page, so the file is written in that code
            ' page and not in UTF-8. If ExceptionMessage is Nothing, GetBytes throws, the empty
            ' Catch hides it, and an empty file is left behind.
            ExceptionbinaryWriter.Write(System.Text.Encoding.Default.GetBytes(ExceptionMessage))
            ExceptionTxtFile.Close()

        Catch

        End Try

    End Sub

#End Region

#Region "Copyright 아래 최소화, 최대화, 닫기버튼"

    '최소화 버튼 그림
    Private Sub PictureBox_Min_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub
    Private Sub PictureBox_Min_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub
    Private Sub PictureBox_Min_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    ''' <summary>
    ''' The box captures the mouse on MouseDown, so MouseUp still fires when the button is released
    ''' outside it, and the window minimizes anyway.
    ''' </summary>
    Private Sub PictureBox_Min_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp

        '최소화 버튼을 다시 일반 상태로 그림 변경
        PictureBox_Min.Image = Resource_Messenger.최소화1

        '창 최소화
        Me.WindowState = FormWindowState.Minimized

    End Sub

    '최대화 버튼 그림
    Private Sub PictureBox_Max_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown

        ' WindowFormState True means maximized, so the restore image set is shown instead of the
        ' maximize set.
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If

    End Sub
    Private Sub PictureBox_Max_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBox_Max.MouseHover

        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If

    End Sub
    Private Sub PictureBox_Max_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox_Max.MouseLeave

        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If

    End Sub

    '최대화 또는 최소화 버튼 클릭시
    Private Sub PictureBox_Max_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp

        If WindowFormState = True Then
            '일반 크기로 변경
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal

            '현재 창은 최대화된것이 아니고 창이 켜진 상태
            WindowFormState = False
            Exit Sub
        End If

        '최대화 상태로 변경
        PictureBox_Max.Image = Resource_Messenger.이전크기1
        ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
        ' WindowFormState must be set only after this assignment. Changing WindowState raises
        ' Resize, and Form_Exception_Resize clears the flag when it is already True.
        Me.WindowState = FormWindowState.Maximized

        '현재 창은 최대화된 상태
        WindowFormState = True

    End Sub

    '최대화된 상태에서 현재 폼을 종료하면 그다음 들어오는 폼도 최대화된채로 켜지기 때문에 예외 처리를 해주어 최대화된채로 창이 오픈 되는것을 막았다.
    Private Sub Form_Exception_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        ' A resize that leaves the window in its normal state clears the flag: dragging the resize
        ' grip or a restore, not minimizing. After that the button shows the maximize images and
        ' tooltip again.
        If WindowFormState = True AndAlso Me.WindowState = FormWindowState.Normal Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If

    End Sub

    '라벨 상단 타이틀바 더블클릭시
    Private Sub Label_Title_DoubleClick(sender As Object, e As System.EventArgs) Handles Label_Title.DoubleClick

        ' The MouseUp handler never reads e, so a double-click toggles maximize just as a button
        ' click does.
        PictureBox_Max_MouseUp(sender, e)

    End Sub

    'Main Form 드래그 이벤트
    Private Sub Label_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If

    End Sub

    '상단 타이틀바 픽쳐 박스 더블클릭시
    Private Sub PictureBox_Title_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox_Title.DoubleClick

        PictureBox_Max_MouseUp(sender, e)

    End Sub

    '상단 타이틀바 드래그 이벤트
    Private Sub PictureBox_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If

    End Sub

#End Region

#Region "닫기 버튼"

    '닫기 버튼
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub
    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub
    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    '닫기 버튼 클릭
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp

        '창닫기 버튼 포인트 변경
        PictureBox_Close.Image = Resource_Messenger.닫기1

        '폼 종료
        Me.Close()

    End Sub

#End Region

#Region "리사이즈 버튼 드레그 이벤트"

    'Main Form 리사이즈 드래그 이벤트
    Private Sub PictureBox_Resize_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlResize(Me.Handle)
        End If

    End Sub

#End Region

End Class

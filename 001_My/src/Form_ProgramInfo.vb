' Shows an info window with the messenger version, takes the global always-on-top setting on load,
' and closes on Enter, Escape or a click.
Partial Public Class Form_ProgramInfo

#Region " 프로그램 정보 "

    '---------------------------------------------------------------
    ' 명칭 : 텍스톡 메신저
    ' 목적 : 인터넷 없이 텍스트로 소통
    '---------------------------------------------------------------

#End Region

#Region " 금지 사항 "

    '(금지) SecureString 사용 금지 ( AccessViolationException 발생 )
    '(금지) My.Network ... 사용 금지

#End Region

#Region " 기본양식 "

    Private Sub ProgramInfo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close path (keys, clicks, title bar) raises FormClosing, so ReduceMemory and
        ' Dispose run once per close.
        ReduceMemory()
        Me.Dispose()
    End Sub

    Private Sub ProgramInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

#End Region

#Region " 폼 로드 & 닫기 "

    Private Sub ProgramInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        ' Label3 shows the version string at load time.
        Label3.Text = MessengerVersion
    End Sub

    ''' <summary>
    ''' One handler covers the form, four labels and the outline panel, so a click almost anywhere
    ''' closes the window.
    ''' </summary>
    Private Sub ProgramInfo_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick, Label1.MouseClick, Label2.MouseClick, Label3.MouseClick, Label4.MouseClick, Panel_OutLine.MouseClick
        Me.Close()
    End Sub

#End Region

End Class

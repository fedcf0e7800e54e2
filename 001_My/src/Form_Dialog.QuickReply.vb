Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    Public StartNow As String = Format(Now, "yyyyMMddHHmmss") ' 대화 시작 시간
    Public LastNow As Date = Now ' 마지막 메시지를 받은 시간
    Private PrevMessageType As Integer = -1 ' 직전 메시지 종류
    Private PrevMessageUserID As String = "" ' 직전 메시지 보낸 사람
    Private DisplayFont As New Font("돋움", 9) ' 대화 글꼴
    Private DisplayColor As Color = Color.Black ' 대화 색상

    Public Sub New()
        InitializeComponent()

        List_Dialog = New Dictionary(Of String, String)
        List_User = New SortedDictionary(Of String, String)
        DialogTitleData = ""
        ' Slot 0 is never used: every loop runs from 1.
        ReDim FileSendInfoList(100)
        ReDim FileGetInfoList(100)
        ReDim FileOpenInfoList(100)
    End Sub

#Region "간편 응답"

    ' The quick-reply panel opens and closes from its button.
    Private Sub PictureBox_매크로_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_매크로.Click
        Panel4.Visible = Not Panel4.Visible
        If Panel4.Visible Then
            TextBox1.Text = EnvironmentInfo.AutoMsg1
            TextBox2.Text = EnvironmentInfo.AutoMsg2
            TextBox3.Text = EnvironmentInfo.AutoMsg3
            TextBox4.Text = EnvironmentInfo.AutoMsg4
            TextBox5.Text = EnvironmentInfo.AutoMsg5
        End If
    End Sub

    ' A click on a reply's number sends that reply.
    Private Sub Label_N_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Label_1.MouseDown, Label_2.MouseDown, Label_3.MouseDown, Label_4.MouseDown, Label_5.MouseDown
        Dim Reply As String = Trim(QuickReplyBox(sender).Text)
        If Reply.Length > 0 Then InternalDisplayMessage(Reply, 0)
    End Sub

    Private Function QuickReplyBox(ByVal Control As Object) As TextBox
        Dim Boxes() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5}
        Dim Labels() As Object = {Label_1, Label_2, Label_3, Label_4, Label_5}
        Dim Index As Integer = Array.IndexOf(Labels, Control)
        Return Boxes(If(Index >= 0, Index, Array.IndexOf(Boxes, Control)))
    End Function

    ' An edited reply is kept, as Settings keeps it, on Enter or when the box is left.
    Private Sub TextBoxN_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown, TextBox2.KeyDown, TextBox3.KeyDown, TextBox4.KeyDown, TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SaveQuickReply(sender)
        End If
    End Sub

    Private Sub TextBoxN_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.LostFocus, TextBox2.LostFocus, TextBox3.LostFocus, TextBox4.LostFocus, TextBox5.LostFocus
        SaveQuickReply(sender)
    End Sub

    Private Sub SaveQuickReply(ByVal Box As TextBox)
        Dim Reply As String = Trim(Box.Text)
        Dim Number As Integer = Array.IndexOf({TextBox1, TextBox2, TextBox3, TextBox4, TextBox5}, Box) + 1
        Select Case Number
            Case 1 : EnvironmentInfo.AutoMsg1 = Reply
            Case 2 : EnvironmentInfo.AutoMsg2 = Reply
            Case 3 : EnvironmentInfo.AutoMsg3 = Reply
            Case 4 : EnvironmentInfo.AutoMsg4 = Reply
            Case 5 : EnvironmentInfo.AutoMsg5 = Reply
        End Select
        WriteRegKey("Software\Brinotia\Tax Talk Messenger", "AutoMsg" & Number, Reply)
    End Sub

    ' The panel's close button, drawn pressed, hovered and normal like the others.
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseDown
        PictureBox1.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.MouseHover
        PictureBox1.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseUp
        PictureBox1.Image = Resource_Messenger.닫기1
        Panel4.Visible = False
    End Sub

#End Region

    ' The partner's profile, as the main window's picture gives one's own.
    Private Sub MyImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyImage.Click
        If DestinationID <> "" Then Form_Main.Socket.SendData("AT" & DestinationID)
    End Sub

End Class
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
        ' Slot 0 is never used: every loop runs from 1.
        ReDim FileSendInfoList(100)
        ReDim FileGetInfoList(100)
        ReDim FileOpenInfoList(100)
    End Sub

End Class

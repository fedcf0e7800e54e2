' The memo window: to whom, the text, the attached files, and "보내기", which uploads the files
' (BI, in 8 KB chunks) and sends AS to every recipient.
Public Class Form_MemoSend
    Inherits Form

    Public UserIDs As String = ""
    Public Files As New List(Of String)

    Friend ReceiverLabel As New Label With {.Dock = DockStyle.Top, .Height = 36, .Padding = New Padding(4)}
    Friend MemoText As New RichTextBox With {.Dock = DockStyle.Fill, .Font = New Font("돋움", 9)}
    Friend WithEvents SendButton As New Button With {.Text = "보내기", .Dock = DockStyle.Bottom, .Height = 28}
    Friend WithEvents AttachButton As New Button With {.Text = "파일 첨부", .Dock = DockStyle.Bottom, .Height = 28}
    Friend FileLabel As New Label With {.Dock = DockStyle.Bottom, .Height = 20}

    Public Sub New()
        Me.Text = "쪽지 보내기"
        Me.Size = New Size(360, 300)
        Me.Icon = Resource_Messenger.대화목록_개인
        Me.Controls.AddRange({MemoText, ReceiverLabel, FileLabel, AttachButton, SendButton})
    End Sub

    ' The recipients, Chr(3)-separated, shown by name.
    Public Sub SetReceivers(ByVal IDs As String)
        UserIDs = IDs
        Dim Names As New List(Of String)
        For Each ID As String In Split(IDs, Chr(3))
            If ID = "" Then Continue For
            Dim Info As UserInfoType = GetUserInfo(ID)
            Names.Add(If(Info.LoginName <> "", "[" & Info.Position & "] " & Info.LoginName, ID))
        Next
        ReceiverLabel.Text = "받는 사람 : " & String.Join(", ", Names)
    End Sub

    Private Sub SendButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendButton.Click
        If Trim(MemoText.Text) = "" OrElse Trim(UserIDs.Replace(Chr(3), "")) = "" Then
            ShowMessageBox("텍스톡 메신저", "쪽지 내용이나 받는 사람이 없습니다.", True)
            Exit Sub
        End If
        Dim MemoGuid As String = Guid.NewGuid().ToString()
        Dim Names As String = ""
        For Each File As String In Files
            Dim Content() As Byte = IO.File.ReadAllBytes(File)
            Dim Name As String = IO.Path.GetFileName(File)
            For Offset As Integer = 0 To Content.Length - 1 Step 8192
                Form_Main.Socket.SendData("BI" & MemoGuid & Chr(2) & Name & Chr(2) & Content.Length & Chr(2) & Offset & Chr(3) & Convert.ToBase64String(Content, Offset, Math.Min(8192, Content.Length - Offset)))
            Next
            Names &= Name & Chr(3)
        Next
        Dim FontField As String = MemoText.Font.Name & Chr(3) & MemoText.Font.Size & Chr(3) & CInt(MemoText.Font.Style) & Chr(3) & MemoText.ForeColor.ToArgb()
        Form_Main.Socket.SendData("AS" & MemoGuid & Chr(2) & UserIDs & Chr(2) & EscapeRtf(MemoText.Rtf, MemoText.Text) & Chr(2) & FontField & Chr(2) & If(Names = "", Chr(3), Names))
        Me.Close()
    End Sub

    Private Sub AttachButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AttachButton.Click
        Using Picker As New OpenFileDialog With {.Multiselect = True}
            If Picker.ShowDialog() = DialogResult.OK Then Files.AddRange(Picker.FileNames)
        End Using
        FileLabel.Text = String.Join(", ", Files.Select(Function(File) IO.Path.GetFileName(File)))
    End Sub

End Class

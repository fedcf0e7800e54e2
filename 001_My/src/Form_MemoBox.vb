' The memo box: received and sent memos (ListView) and stored conversations (UserListView,
' DisplayType 4), with the memo or conversation picked shown below.
Public Class Form_MemoBox
    Inherits Form

    Public MemoIndex As Integer
    Public DisplayType As Integer
    Public ReceiveMemoList As New List(Of ListViewItem) ' 받은 쪽지

    Friend WithEvents ComboBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
    Friend WithEvents UserComboBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top, .Visible = False}
    Friend WithEvents ListView As New ListView With {.View = View.Details, .FullRowSelect = True, .Dock = DockStyle.Top, .Height = 180}
    Friend WithEvents UserListView As New ListView With {.View = View.Details, .FullRowSelect = True, .Dock = DockStyle.Top, .Height = 180, .Visible = False}
    Friend LabelInfo As New Label With {.Dock = DockStyle.Bottom, .Height = 20}
    Friend LabelSender As New Label With {.Text = "보낸 사람", .AutoSize = True, .Location = New Point(4, 4)}
    Friend SenderLabel As New Label With {.AutoSize = True, .Location = New Point(80, 4)}
    Friend LabelReceiveTime As New Label With {.Text = "받은 시간", .AutoSize = True, .Location = New Point(4, 24)}
    Friend ReceiveTimeLabel As New Label With {.AutoSize = True, .Location = New Point(80, 24)}
    Friend RichTextBox As New RichTextBox With {.ReadOnly = True, .Dock = DockStyle.Fill}
    Friend TempRichTextBox As New RichTextBox With {.Visible = False}
    Friend WithEvents NewButton As New Button With {.Text = "새 쪽지", .Width = 70, .Dock = DockStyle.Left}
    Friend WithEvents ReplyButton As New Button With {.Text = "답장", .Width = 70, .Dock = DockStyle.Left}
    Friend WithEvents DeleteButton As New Button With {.Text = "삭제", .Width = 70, .Dock = DockStyle.Left}
    Friend WithEvents FileButton As New Button With {.Text = "파일 받기", .Width = 80, .Dock = DockStyle.Left}

    Public Sub New()
        Dim Header As New Panel With {.Dock = DockStyle.Top, .Height = 44}
        Header.Controls.AddRange({LabelSender, SenderLabel, LabelReceiveTime, ReceiveTimeLabel})
        Me.Text = "쪽지함"
        Me.Size = New Size(520, 520)
        Dim Buttons As New Panel With {.Dock = DockStyle.Top, .Height = 26}
        Buttons.Controls.AddRange({FileButton, DeleteButton, ReplyButton, NewButton})
        Me.Controls.AddRange({RichTextBox, Header, UserListView, ListView, Buttons, UserComboBox, ComboBox, LabelInfo, TempRichTextBox})
        ComboBox.Items.AddRange({"전체 쪽지", "받은 쪽지", "보낸 쪽지"})
        UserComboBox.Items.Add("전체 대화")
        ListView.Columns.AddRange({New ColumnHeader With {.Text = "상태"}, New ColumnHeader With {.Text = "보낸 사람", .Width = 100}, New ColumnHeader With {.Text = "내용", .Width = 200}, New ColumnHeader With {.Text = "시간", .Width = 120}, New ColumnHeader With {.Text = "파일"}})
        UserListView.Columns.AddRange({New ColumnHeader With {.Text = "대화상대", .Width = 120}, New ColumnHeader With {.Text = "제목", .Width = 180}, New ColumnHeader With {.Text = "날짜", .Width = 120}, New ColumnHeader With {.Text = "크기"}})
    End Sub

    ' Both boxes are asked for: the sent box first, as its first reply empties the list.
    Private Sub Form_MemoBox_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        If DisplayType = 4 Then Exit Sub
        ComboBox.SelectedIndex = 0
        Form_Main.Socket.SendData("BB")
        Form_Main.Socket.SendData("BA")
    End Sub

    ' The list again, from the received and sent memos the filter keeps.
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox.SelectedIndexChanged
        ListView.Items.Clear()
        If ComboBox.SelectedIndex <> 2 Then ListView.Items.AddRange(ReceiveMemoList.ToArray())
        If ComboBox.SelectedIndex <> 1 Then ListView.Items.AddRange(SendMemoList.ToArray())
    End Sub

    ' A memo picked is shown; a received one not yet read is marked read and its sender told.
    Private Sub ListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView.SelectedIndexChanged
        If ListView.SelectedItems.Count = 0 Then Exit Sub
        Dim Item As ListViewItem = ListView.SelectedItems(0)
        Dim Memo As MemoInfoType = CType(Item.Tag, MemoInfoType)
        Dim Other As UserInfoType = GetUserInfo(Memo.SenderID)
        LabelSender.Text = If(ReceiveMemoList.Contains(Item), "보낸 사람", "받는 사람")
        SenderLabel.Text = "[" & Other.Position & "] " & Other.LoginName
        ReceiveTimeLabel.Text = Memo.ReceiveTime
        RichTextBox.Rtf = Memo.MemoData
        If ReceiveMemoList.Contains(Item) AndAlso Memo.ReadCheck = 0 Then
            Memo.ReadCheck = 1
            Item.Text = "확인"
            Form_Main.Socket.SendData("AZ" & Memo.GuID)
            Form_Main.Socket.SendData("AA" & MyInfo.LoginID)
        End If
    End Sub

    ' The picked memo's attachments are fetched into the receive folder, 8 KB at a time (BK).
    Private Sub FileButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileButton.Click
        If ListView.SelectedItems.Count = 0 Then Exit Sub
        Dim Memo As MemoInfoType = CType(ListView.SelectedItems(0).Tag, MemoInfoType)
        For Each Name As String In Split(Memo.FileName, Chr(3))
            If Name <> "" Then Form_Main.Socket.SendData("BK" & Memo.GuID & Chr(2) & Name & Chr(2) & "0")
        Next
    End Sub

    Private Sub NewButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewButton.Click
        ShowMemoSend("")
    End Sub

    Private Sub ReplyButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReplyButton.Click
        If ListView.SelectedItems.Count > 0 Then ShowMemoSend(CType(ListView.SelectedItems(0).Tag, MemoInfoType).SenderID & Chr(3))
    End Sub

    ' Received memos leave the received box (AX), sent ones the sent box (BC).
    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteButton.Click
        If ListView.SelectedItems.Count = 0 OrElse Not ShowQuestionBox("텍스톡 메신저", "선택한 쪽지를 삭제합니다.") Then Exit Sub
        For Each Item As ListViewItem In ListView.SelectedItems
            Form_Main.Socket.SendData(If(ReceiveMemoList.Contains(Item), "AX", "BC") & CType(Item.Tag, MemoInfoType).GuID & Chr(3))
        Next
    End Sub

End Class

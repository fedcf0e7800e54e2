' The memo box: received and sent memos (ListView) and stored conversations (UserListView,
' DisplayType 4), with the memo or conversation picked shown below.
Public Class Form_MemoBox
    Inherits Form

    Public MemoIndex As Integer
    Public DisplayType As Integer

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

    Public Sub New()
        Dim Header As New Panel With {.Dock = DockStyle.Top, .Height = 44}
        Header.Controls.AddRange({LabelSender, SenderLabel, LabelReceiveTime, ReceiveTimeLabel})
        Me.Text = "쪽지함"
        Me.Size = New Size(520, 520)
        Me.Controls.AddRange({RichTextBox, Header, UserListView, ListView, UserComboBox, ComboBox, LabelInfo, TempRichTextBox})
        ListView.Columns.AddRange({New ColumnHeader With {.Text = "상태"}, New ColumnHeader With {.Text = "보낸 사람", .Width = 100}, New ColumnHeader With {.Text = "내용", .Width = 200}, New ColumnHeader With {.Text = "시간", .Width = 120}, New ColumnHeader With {.Text = "파일"}})
        UserListView.Columns.AddRange({New ColumnHeader With {.Text = "대화상대", .Width = 120}, New ColumnHeader With {.Text = "제목", .Width = 180}, New ColumnHeader With {.Text = "날짜", .Width = 120}, New ColumnHeader With {.Text = "크기"}})
    End Sub

End Class

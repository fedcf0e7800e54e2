Partial Class Form_Dialog
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' The chat window: title bar, the partner's panel (1:1) or the participants bar (group), the
    ' chat text, the typing line, the quick replies and the input box with its buttons.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FontDialog = New FontDialog With {.ShowColor = True}
        Me.OpenFileDialog = New OpenFileDialog With {.Multiselect = True}
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.Timer = New Timer(Me.components) With {.Interval = 1000}
        Me.ToolTip1 = New ToolTip(Me.components)

        ' 메뉴
        Me.MainMenu_대화내용저장하기 = New ToolStripMenuItem("대화 내용 저장하기")
        Me.MainMenu_받은파일폴더열기 = New ToolStripMenuItem("받은 파일 폴더 열기")
        Me.MainMenu_지난대화보기 = New ToolStripMenuItem("지난 대화 보기")
        Me.MainMenu_창닫기 = New ToolStripMenuItem("창 닫기")
        Me.MainMenu_초대하기 = New ToolStripMenuItem("초대하기")
        Me.MainMenu_쪽지보내기 = New ToolStripMenuItem("쪽지 보내기")
        Me.MainMenu_파일보내기 = New ToolStripMenuItem("파일 보내기")
        Me.MainMenu_원격제어요청 = New ToolStripMenuItem("원격제어 요청")
        Me.MainMenu_화상채팅요청 = New ToolStripMenuItem("화상채팅 요청")
        Me.MainMenu_온라인 = New ToolStripMenuItem("온라인")
        Me.MainMenu_자리비움 = New ToolStripMenuItem("자리비움")
        Me.MainMenu_다른작업중 = New ToolStripMenuItem("다른 작업 중")
        Me.MainMenu_통화중 = New ToolStripMenuItem("통화 중")
        Me.MainMenu_회의중 = New ToolStripMenuItem("회의 중")
        Me.MainMenu_외근중 = New ToolStripMenuItem("외근 중")
        Me.MainMenu_내상태설정 = New ToolStripMenuItem("내 상태 설정")
        Me.MainMenu_내상태설정.DropDownItems.AddRange(New ToolStripItem() {Me.MainMenu_온라인, Me.MainMenu_자리비움, Me.MainMenu_다른작업중, Me.MainMenu_통화중, Me.MainMenu_회의중, Me.MainMenu_외근중})
        Me.MainMenu_내대화명설정 = New ToolStripMenuItem("내 대화명 설정")
        Me.MainMenu_항상위 = New ToolStripMenuItem("항상 위")
        Me.MainMenu_환경설정 = New ToolStripMenuItem("환경설정")
        Me.MainMenu_홈페이지가기 = New ToolStripMenuItem("홈페이지 가기")
        Me.MainMenu_공지사항보기 = New ToolStripMenuItem("공지사항 보기")
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.ToolStripSeparator4 = New ToolStripSeparator()
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.ToolStripSeparator6 = New ToolStripSeparator()
        Me.Popup_01 = New ContextMenuStrip(Me.components)
        Me.Popup_01.Items.AddRange(New ToolStripItem() {Me.MainMenu_대화내용저장하기, Me.MainMenu_받은파일폴더열기, Me.MainMenu_지난대화보기, Me.ToolStripSeparator1, Me.MainMenu_초대하기, Me.MainMenu_쪽지보내기, Me.MainMenu_파일보내기, Me.ToolStripSeparator3, Me.MainMenu_원격제어요청, Me.MainMenu_화상채팅요청, Me.ToolStripSeparator4, Me.MainMenu_내상태설정, Me.MainMenu_내대화명설정, Me.MainMenu_항상위, Me.MainMenu_환경설정, Me.ToolStripSeparator5, Me.MainMenu_홈페이지가기, Me.MainMenu_공지사항보기, Me.ToolStripSeparator6, Me.MainMenu_창닫기})
        Me.PopupMenu_대화내용복사 = New ToolStripMenuItem("복사")
        Me.PopupMenu_대화내용모두선택 = New ToolStripMenuItem("모두 선택")
        Me.PopupMenu = New ContextMenuStrip(Me.components)
        Me.PopupMenu.Items.AddRange(New ToolStripItem() {Me.PopupMenu_대화내용복사, Me.PopupMenu_대화내용모두선택})
        Me.MiniPopupMenu_잘라내기 = New ToolStripMenuItem("잘라내기")
        Me.MiniPopupMenu_붙여넣기 = New ToolStripMenuItem("붙여넣기")
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.MiniPopupMenu_모두선택 = New ToolStripMenuItem("모두 선택")
        Me.MiniPopupMenu = New ContextMenuStrip(Me.components)
        Me.MiniPopupMenu.Items.AddRange(New ToolStripItem() {Me.MiniPopupMenu_잘라내기, Me.MiniPopupMenu_붙여넣기, Me.ToolStripSeparator2, Me.MiniPopupMenu_모두선택})
        Me.UserListMenu = New ContextMenuStrip(Me.components)

        ' 제목 표시줄
        Me.PictureBox_Icon = New PictureBox With {.Image = Resource_Messenger.타이틀아이콘, .Location = New Point(6, 6), .Size = New Size(18, 18), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Label_Title = New Label With {.AutoSize = True, .Location = New Point(28, 9), .BackColor = Color.Transparent}
        Me.Label2 = New Label With {.Text = "메뉴", .AutoSize = True, .Location = New Point(250, 9), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .BackColor = Color.Transparent}
        Me.PictureBox_Min = New PictureBox With {.Image = Resource_Messenger.최소화1, .Location = New Point(322, 6), .Size = New Size(18, 18), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox_Max = New PictureBox With {.Image = Resource_Messenger.최대화1, .Location = New Point(344, 6), .Size = New Size(18, 18), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox_Close = New PictureBox With {.Image = Resource_Messenger.닫기1, .Location = New Point(366, 6), .Size = New Size(18, 18), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Panel_01 = New Panel With {.Dock = DockStyle.Top, .Height = 30, .BackgroundImage = Resource_Messenger.메인화면_상단바1, .BackgroundImageLayout = ImageLayout.Stretch}
        Me.Panel_01.Controls.AddRange(New Control() {Me.PictureBox_Icon, Me.Label_Title, Me.Label2, Me.PictureBox_Min, Me.PictureBox_Max, Me.PictureBox_Close})

        ' 상대방 정보 (1:1)
        Me.MyImage = New PictureBox With {.Image = Resource_Messenger.프로필_내사진, .Location = New Point(6, 6), .Size = New Size(48, 48), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Label_01 = New Label With {.AutoSize = True, .Location = New Point(62, 4), .Font = New Font("돋움", 9, FontStyle.Bold)}
        Me.Label_02 = New Label With {.AutoSize = True, .Location = New Point(62, 20)}
        Me.Label_03 = New Label With {.AutoSize = True, .Location = New Point(62, 36), .ForeColor = Color.Gray}
        Me.Label_04 = New Label With {.AutoSize = True, .Location = New Point(200, 36), .ForeColor = Color.Gray}
        Me.Panel_Main = New Panel With {.Dock = DockStyle.Top, .Height = 60, .BackColor = Color.White}
        Me.Panel_Main.Controls.AddRange(New Control() {Me.MyImage, Me.Label_01, Me.Label_02, Me.Label_03, Me.Label_04})

        ' 대화 상대 (그룹 대화)
        Me.Label1 = New Label With {.Text = "대화 상대", .AutoSize = True, .Location = New Point(6, 7)}
        Me.Label4 = New Label With {.AutoSize = True, .Location = New Point(70, 7), .ForeColor = Color.FromArgb(0, 128, 200)}
        Me.Panel6 = New Panel With {.Dock = DockStyle.Right, .Width = 4}
        Me.Panel5 = New Panel With {.Dock = DockStyle.Top, .Height = 26, .Visible = False, .BackColor = Color.White}
        Me.Panel5.Controls.AddRange(New Control() {Me.Label1, Me.Label4, Me.Panel6})

        ' 대화 내용
        Me.RichTextBox = New RichTextBoxEx With {.Dock = DockStyle.Fill, .ReadOnly = True, .BackColor = Color.White, .BorderStyle = BorderStyle.None, .AllowDrop = True, .ContextMenuStrip = Me.PopupMenu}
        Me.UserOtherText = New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True, .BorderStyle = BorderStyle.None, .ScrollBars = RichTextBoxScrollBars.None}
        Me.UserOther = New Panel With {.Dock = DockStyle.Bottom, .Height = 18, .Visible = False}
        Me.UserOther.Controls.Add(Me.UserOtherText)
        Me.CenterPanel = New Panel With {.Dock = DockStyle.Fill}
        Me.CenterPanel.Controls.AddRange(New Control() {Me.RichTextBox, Me.UserOther})

        ' 간편 응답
        Me.Label3 = New Label With {.Text = "간편 응답 (Alt + 1~5)", .AutoSize = True, .Location = New Point(4, 4)}
        Me.PictureBox1 = New PictureBox With {.Image = Resource_Messenger.닫기1, .Location = New Point(360, 2), .Size = New Size(16, 16), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Panel16 = New Panel() : Me.TextBox1 = New TextBox() : Me.Label_1 = New Label With {.Text = "1"}
        Me.Panel17 = New Panel() : Me.TextBox2 = New TextBox() : Me.Label_2 = New Label With {.Text = "2"}
        Me.Panel18 = New Panel() : Me.TextBox3 = New TextBox() : Me.Label_3 = New Label With {.Text = "3"}
        Me.Panel38 = New Panel() : Me.TextBox4 = New TextBox() : Me.Label_4 = New Label With {.Text = "4"}
        Me.Panel29 = New Panel() : Me.TextBox5 = New TextBox() : Me.Label_5 = New Label With {.Text = "5"}
        Me.Panel4 = New Panel With {.Dock = DockStyle.Bottom, .Height = 136, .Visible = False, .BackColor = Color.White}
        Dim Rows() As Panel = {Me.Panel16, Me.Panel17, Me.Panel18, Me.Panel38, Me.Panel29}
        Dim Boxes() As TextBox = {Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5}
        Dim Keys() As Label = {Me.Label_1, Me.Label_2, Me.Label_3, Me.Label_4, Me.Label_5}
        For I As Integer = 0 To 4
            Keys(I).SetBounds(0, 2, 20, 18)
            Keys(I).Cursor = Cursors.Hand
            Keys(I).TextAlign = ContentAlignment.MiddleCenter
            Boxes(I).SetBounds(22, 0, 340, 20)
            Boxes(I).Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            Rows(I).SetBounds(4, 22 + I * 22, 370, 22)
            Rows(I).Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            Rows(I).Controls.AddRange(New Control() {Keys(I), Boxes(I)})
        Next
        Me.Panel4.Controls.AddRange(New Control() {Me.Label3, Me.PictureBox1})
        Me.Panel4.Controls.AddRange(Rows)

        ' 입력
        Me.PictureBox_글꼴 = New PictureBox With {.Image = Resource_Messenger.글꼴, .Location = New Point(4, 3), .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox_파일 = New PictureBox With {.Image = Resource_Messenger.대화창_첨부파일, .Location = New Point(30, 3), .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Memo_Button = New PictureBox With {.Image = Resource_Messenger.쪽지보내기_받는사람추가, .Location = New Point(56, 3), .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox_매크로 = New PictureBox With {.Image = Resource_Messenger.매크로, .Location = New Point(82, 3), .Size = New Size(22, 22), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Panel2 = New Panel With {.Dock = DockStyle.Top, .Height = 28, .BackColor = Color.White}
        Me.Panel2.Controls.AddRange(New Control() {Me.PictureBox_글꼴, Me.PictureBox_파일, Me.Memo_Button, Me.PictureBox_매크로})
        Me.TextBox = New RichTextBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .AllowDrop = True, .DetectUrls = False, .ContextMenuStrip = Me.MiniPopupMenu}
        Me.SendButton = New PictureBox With {.Image = Resource_Messenger.대화창_보내기버튼, .Dock = DockStyle.Right, .Width = 60, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Panel1 = New Panel With {.Dock = DockStyle.Fill}
        Me.Panel1.Controls.AddRange(New Control() {Me.TextBox, Me.SendButton})
        Me.Panel3 = New Panel With {.Dock = DockStyle.Bottom, .Height = 96}
        Me.Panel3.Controls.AddRange(New Control() {Me.Panel1, Me.Panel2})
        Me.TableLayoutPanel1 = New TableLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 0}

        ' 상태 표시줄
        Me.InfoLabel = New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .ForeColor = Color.Gray}
        Me.LowerImage = New PictureBox With {.Image = Resource_Messenger.대화창_하단막대, .Dock = DockStyle.Left, .Width = 4, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox_Resize = New PictureBox With {.Image = Resource_Messenger.받은쪽지_크기조절, .Dock = DockStyle.Right, .Width = 14, .Cursor = Cursors.SizeNWSE}
        Me.Panel_OutLine = New Panel With {.Dock = DockStyle.Bottom, .Height = 20}
        Me.Panel_OutLine.Controls.AddRange(New Control() {Me.InfoLabel, Me.LowerImage, Me.PictureBox_Resize})

        Me.AutoScaleMode = AutoScaleMode.None
        Me.BackColor = Color.White
        Me.ClientSize = New Size(390, 480)
        Me.MinimumSize = New Size(300, 360)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.KeyPreview = True
        Me.StartPosition = FormStartPosition.Manual
        Me.Icon = Resource_Messenger.대화목록_개인
        Me.Controls.AddRange(New Control() {Me.CenterPanel, Me.Panel4, Me.Panel3, Me.TableLayoutPanel1, Me.Panel5, Me.Panel_Main, Me.Panel_01, Me.Panel_OutLine})
    End Sub

End Class

Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    ' The main window: title bar, the login panel shown first, and the main panel with the
    ' profile strip, the three trees, search and ads; the quick bar and the past-conversation
    ' panel open at its sides.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()

        ' 이미지 목록: 0 열린 그룹, 1 닫힌 그룹, 2~9 상태(LoginState + 2), 10 바로가기
        Me.ImageList = New ImageList(Me.components) With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
        Me.ImageList.Images.AddRange(New Image() {Resource_Messenger.폴더열기, Resource_Messenger.즐겨찾기, Resource_Messenger.오프라인상태, Resource_Messenger.온라인상태, Resource_Messenger.자리비움상태, Resource_Messenger.다른작업중상태, Resource_Messenger.통화중상태, Resource_Messenger.회의중상태, Resource_Messenger.외근중상태, Resource_Messenger.원격제어, Resource_Messenger.즐겨찾기})
        Me.ImageList1 = New ImageList(Me.components) With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(28, 28)}
        Me.ImageList1.Images.Add(Resource_Messenger.단일대화온라인)
        Me.ToolTip = New ToolTip(Me.components)
        Me.OpenFileDialog = New OpenFileDialog()
        Me.TempRichTextBox = New RichTextBox With {.Visible = False}

        ' 타이머
        Me.ActionTimer = New Timer(Me.components) With {.Interval = 30000}
        Me.StateTimer = New Timer(Me.components) With {.Interval = 1000}
        Me.WaitTimer = New Timer(Me.components) With {.Interval = 60000}
        Me.ReLoginTimer = New Timer(Me.components) With {.Interval = 5000}

        ' 메뉴
        Me.PopupMenu_쪽지보내기 = New ToolStripMenuItem("쪽지 보내기")
        Me.PopupMenu_대화하기 = New ToolStripMenuItem("대화하기")
        Me.PopupMenu_파일보내기 = New ToolStripMenuItem("파일 보내기")
        Me.PopupMenu_Line1 = New ToolStripSeparator()
        Me.PopupMenu_친구추가 = New ToolStripMenuItem("친구 추가")
        Me.PopupMenu_친구삭제 = New ToolStripMenuItem("친구 삭제")
        Me.PopupMenu_Line2 = New ToolStripSeparator()
        Me.PopupMenu_그룹추가 = New ToolStripMenuItem("그룹 추가")
        Me.PopupMenu_그룹이름변경 = New ToolStripMenuItem("그룹 이름 변경")
        Me.PopupMenu_그룹삭제 = New ToolStripMenuItem("그룹 삭제")
        Me.PopupMenu_Line3 = New ToolStripSeparator()
        Me.PopupMenu_모든사원보기 = New ToolStripMenuItem("모든 사원 보기") With {.Checked = True}
        Me.PopupMenu_접속한사원만보기 = New ToolStripMenuItem("접속한 사원만 보기")
        Me.PopupMenu_프로필 = New ToolStripMenuItem("프로필 보기")
        Me.PopupMenu_환경설정 = New ToolStripMenuItem("환경설정")
        Me.ToolStripMenuItem1 = New ToolStripSeparator()
        Me.PopupMenu_그룹전체열기 = New ToolStripMenuItem("그룹 전체 열기")
        Me.PopupMenu_그룹전체닫기 = New ToolStripMenuItem("그룹 전체 닫기")
        Me.PopupMenu = New ContextMenuStrip(Me.components)
        Me.PopupMenu.Items.AddRange(New ToolStripItem() {Me.PopupMenu_쪽지보내기, Me.PopupMenu_대화하기, Me.PopupMenu_파일보내기, Me.PopupMenu_Line1, Me.PopupMenu_친구추가, Me.PopupMenu_친구삭제, Me.PopupMenu_Line2, Me.PopupMenu_그룹추가, Me.PopupMenu_그룹이름변경, Me.PopupMenu_그룹삭제, Me.PopupMenu_Line3, Me.PopupMenu_모든사원보기, Me.PopupMenu_접속한사원만보기, Me.PopupMenu_프로필, Me.PopupMenu_환경설정, Me.ToolStripMenuItem1, Me.PopupMenu_그룹전체열기, Me.PopupMenu_그룹전체닫기})

        Me.MiniPopupMenu_온라인 = New ToolStripMenuItem("온라인")
        Me.MiniPopupMenu_자리비움 = New ToolStripMenuItem("자리비움")
        Me.MiniPopupMenu_다른작업중 = New ToolStripMenuItem("다른 작업 중")
        Me.MiniPopupMenu_통화중 = New ToolStripMenuItem("통화 중")
        Me.MiniPopupMenu_회의중 = New ToolStripMenuItem("회의 중")
        Me.MiniPopupMenu_외근중 = New ToolStripMenuItem("외근 중")
        Me.MiniPopupMenu_내상태설정 = New ToolStripMenuItem("내 상태 설정")
        Me.MiniPopupMenu_내상태설정.DropDownItems.AddRange(New ToolStripItem() {Me.MiniPopupMenu_온라인, Me.MiniPopupMenu_자리비움, Me.MiniPopupMenu_다른작업중, Me.MiniPopupMenu_통화중, Me.MiniPopupMenu_회의중, Me.MiniPopupMenu_외근중})
        Me.MiniPopupMenu_내대화명설정 = New ToolStripMenuItem("내 대화명 설정")
        Me.MiniPopupMenu_Line1 = New ToolStripSeparator()
        Me.MiniPopupMenu_로그아웃 = New ToolStripMenuItem("로그아웃")
        Me.MiniPopupMenu_끝내기 = New ToolStripMenuItem("끝내기")
        Me.MiniPopupMenu = New ContextMenuStrip(Me.components)
        Me.MiniPopupMenu.Items.AddRange(New ToolStripItem() {Me.MiniPopupMenu_내상태설정, Me.MiniPopupMenu_내대화명설정, Me.MiniPopupMenu_Line1, Me.MiniPopupMenu_로그아웃, Me.MiniPopupMenu_끝내기})

        Me.TrayPopupMenu_홈페이지가기 = New ToolStripMenuItem("홈페이지 가기")
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.TrayPopupMenu_온라인 = New ToolStripMenuItem("온라인")
        Me.TrayPopupMenu_자리비움 = New ToolStripMenuItem("자리비움")
        Me.TrayPopupMenu_다른작업중 = New ToolStripMenuItem("다른 작업 중")
        Me.TrayPopupMenu_통화중 = New ToolStripMenuItem("통화 중")
        Me.TrayPopupMenu_회의중 = New ToolStripMenuItem("회의 중")
        Me.TrayPopupMenu_외근중 = New ToolStripMenuItem("외근 중")
        Me.TrayPopupMenu_내상태설정 = New ToolStripMenuItem("내 상태 설정") With {.Enabled = False}
        Me.TrayPopupMenu_내상태설정.DropDownItems.AddRange(New ToolStripItem() {Me.TrayPopupMenu_온라인, Me.TrayPopupMenu_자리비움, Me.TrayPopupMenu_다른작업중, Me.TrayPopupMenu_통화중, Me.TrayPopupMenu_회의중, Me.TrayPopupMenu_외근중})
        Me.TrayPopupMenu_환경설정 = New ToolStripMenuItem("환경설정")
        Me.TrayPopupMenu_Line2 = New ToolStripSeparator()
        Me.TrayPopupMenu_로그인 = New ToolStripMenuItem("로그인")
        Me.TrayPopupMenu_로그아웃 = New ToolStripMenuItem("로그아웃") With {.Enabled = False}
        Me.TrayPopupMenu_Line3 = New ToolStripSeparator()
        Me.TrayPopupMenu_메신저열기 = New ToolStripMenuItem("메신저 열기")
        Me.TrayPopupMenu_끝내기 = New ToolStripMenuItem("끝내기")
        Me.TrayPopupMenu = New ContextMenuStrip(Me.components)
        Me.TrayPopupMenu.Items.AddRange(New ToolStripItem() {Me.TrayPopupMenu_홈페이지가기, Me.ToolStripSeparator1, Me.TrayPopupMenu_내상태설정, Me.TrayPopupMenu_환경설정, Me.TrayPopupMenu_Line2, Me.TrayPopupMenu_로그인, Me.TrayPopupMenu_로그아웃, Me.TrayPopupMenu_Line3, Me.TrayPopupMenu_메신저열기, Me.TrayPopupMenu_끝내기})
        Me.TrayIcon = New NotifyIcon(Me.components) With {.Text = "텍스톡 메신저", .ContextMenuStrip = Me.TrayPopupMenu, .Visible = True}

        Me.Menu_항상위 = New ToolStripMenuItem("항상 위")
        Me.Menu_환경설정 = New ToolStripMenuItem("환경설정")
        Me.Menu_Line01 = New ToolStripSeparator()
        Me.Menu_내아이피 = New ToolStripMenuItem("내 아이피")
        Me.Menu_지사일정 = New ToolStripMenuItem("지사 일정")
        Me.Menu_메모지 = New ToolStripMenuItem("메모지")
        Me.Menu_웹하드 = New ToolStripMenuItem("웹하드")
        Me.Menu_파일복구 = New ToolStripMenuItem("파일 복구")
        Me.Menu_시스템최적화 = New ToolStripMenuItem("시스템 최적화")
        Me.Menu_화상강의 = New ToolStripMenuItem("화상 강의")
        Me.Menu_전자우편 = New ToolStripMenuItem("전자우편")
        Me.Menu_문자보내기 = New ToolStripMenuItem("문자 보내기")
        Me.Menu_즐겨찾기 = New ToolStripMenuItem("즐겨찾기")
        Me.Menu_공지사항 = New ToolStripMenuItem("공지사항")
        Me.Menu_공지사항팝업관리 = New ToolStripMenuItem("공지사항 팝업 관리")
        Me.Menu_Line02 = New ToolStripSeparator()
        Me.Menu_홈페이지 = New ToolStripMenuItem("홈페이지")
        Me.Menu_회원추가 = New ToolStripMenuItem("회원 추가")
        Me.Menu_메신저정보 = New ToolStripMenuItem("메신저 정보")
        Me.Menu_Line03 = New ToolStripSeparator()
        Me.Menu_친구추가 = New ToolStripMenuItem("친구 추가")
        Me.Menu_친구삭제 = New ToolStripMenuItem("친구 삭제")
        Me.Menu_그룹추가 = New ToolStripMenuItem("그룹 추가")
        Me.Menu_그룹이름변경 = New ToolStripMenuItem("그룹 이름 변경")
        Me.Menu_그룹삭제 = New ToolStripMenuItem("그룹 삭제")
        Me.Menu_Line04 = New ToolStripSeparator()
        Me.Menu_로그아웃 = New ToolStripMenuItem("로그아웃")
        Me.Menu_종료 = New ToolStripMenuItem("종료")
        Me.Popup_01 = New ContextMenuStrip(Me.components)
        Me.Popup_01.Items.AddRange(New ToolStripItem() {Me.Menu_항상위, Me.Menu_환경설정, Me.Menu_Line01, Me.Menu_내아이피, Me.Menu_지사일정, Me.Menu_메모지, Me.Menu_웹하드, Me.Menu_파일복구, Me.Menu_시스템최적화, Me.Menu_화상강의, Me.Menu_전자우편, Me.Menu_문자보내기, Me.Menu_즐겨찾기, Me.Menu_공지사항, Me.Menu_공지사항팝업관리, Me.Menu_Line02, Me.Menu_홈페이지, Me.Menu_회원추가, Me.Menu_메신저정보, Me.Menu_Line03, Me.Menu_친구추가, Me.Menu_친구삭제, Me.Menu_그룹추가, Me.Menu_그룹이름변경, Me.Menu_그룹삭제, Me.Menu_Line04, Me.Menu_로그아웃, Me.Menu_종료})

        Me.PopupMenu_전체그룹보기 = New ToolStripMenuItem("전체 그룹 보기") With {.Checked = True}
        Me.PopupMenu_내그룹만보기 = New ToolStripMenuItem("내 그룹만 보기")
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.Popup_접속한사원만보기 = New ToolStripMenuItem("접속한 사원만 보기")
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.ToolStripSeparator4 = New ToolStripSeparator()
        Me.Popup_02 = New ContextMenuStrip(Me.components)
        Me.Popup_02.Items.AddRange(New ToolStripItem() {Me.PopupMenu_전체그룹보기, Me.PopupMenu_내그룹만보기, Me.ToolStripSeparator2, Me.Popup_접속한사원만보기, Me.ToolStripSeparator3, Me.ToolStripSeparator4})

        Me.Menu_Refresh = New ToolStripMenuItem("새로 고침")
        Me.Menu_DelS = New ToolStripMenuItem("선택 삭제")
        Me.Menu_DelA = New ToolStripMenuItem("전체 삭제")
        Me.Popup_03 = New ContextMenuStrip(Me.components)
        Me.Popup_03.Items.AddRange(New ToolStripItem() {Me.Menu_Refresh, Me.Menu_DelS, Me.Menu_DelA})

        ' 제목 표시줄
        Me.PictureBox_Icon = New PictureBox With {.Image = Resource_Messenger.타이틀아이콘, .Location = New Point(6, 6), .Size = New Size(18, 18), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Label_Title = New Label With {.Text = "텍스톡 메신저", .AutoSize = True, .Location = New Point(28, 9), .BackColor = Color.Transparent}
        Me.PictureBox_Min = New PictureBox With {.Image = Resource_Messenger.최소화1, .Size = New Size(18, 18), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox_Max = New PictureBox With {.Image = Resource_Messenger.최대화1, .Size = New Size(18, 18), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox_Close = New PictureBox With {.Image = Resource_Messenger.닫기1, .Size = New Size(18, 18), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Panel_01 = New Panel With {.Dock = DockStyle.Top, .Height = 30, .BackgroundImage = Resource_Messenger.메인화면_상단바, .BackgroundImageLayout = ImageLayout.Stretch}
        Me.Panel_01.Controls.AddRange(New Control() {Me.PictureBox_Icon, Me.Label_Title, Me.PictureBox_Min, Me.PictureBox_Max, Me.PictureBox_Close})
        Me.PictureBox_Min.Location = New Point(282, 6)
        Me.PictureBox_Max.Location = New Point(304, 6)
        Me.PictureBox_Close.Location = New Point(326, 6)

        ' 하단 막대: 퀵바, 메뉴, 공지, 받은 파일
        Me.PictureBox1 = New PictureBox With {.BackgroundImage = Resource_Messenger.퀵바표시, .BackgroundImageLayout = ImageLayout.Stretch, .Location = New Point(4, 4), .Size = New Size(22, 22)}
        Me.Label_03 = New Label With {.Text = "메뉴", .AutoSize = True, .Location = New Point(32, 9)}
        Me.Label_04 = New Label With {.AutoSize = True, .Location = New Point(72, 9)}
        Me.Picture_gongji = New PictureBox With {.Image = Resource_Messenger.메인공지버튼, .Location = New Point(256, 4), .Size = New Size(22, 22), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Picture_fileopen = New PictureBox With {.Image = Resource_Messenger.받은파일_폴더열기, .Location = New Point(282, 4), .Size = New Size(22, 22), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox2 = New PictureBox With {.Location = New Point(330, 14), .Size = New Size(14, 14), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Image = Resource_Messenger.메인화면_크기조절}
        Me.Panel10 = New Panel With {.Dock = DockStyle.Bottom, .Height = 30, .BackgroundImage = Resource_Messenger.메인화면_하단바, .BackgroundImageLayout = ImageLayout.Stretch}
        Me.Panel10.Controls.AddRange(New Control() {Me.PictureBox1, Me.Label_03, Me.Label_04, Me.Picture_gongji, Me.Picture_fileopen, Me.PictureBox2})

        ' 퀵바
        Me.Panel7 = New Panel With {.Dock = DockStyle.Right, .Width = 52, .Visible = False, .BackColor = Color.White}
        Me.Picture_Q01 = New PictureBox With {.Image = Resource_Messenger.메모장}
        Me.Picture_Q02 = New PictureBox With {.Image = Resource_Messenger.웹하드}
        Me.Picture_Q03 = New PictureBox With {.Image = Resource_Messenger.파일복구}
        Me.Picture_Q04 = New PictureBox With {.Image = Resource_Messenger.시스템최적화}
        Me.Picture_Q05 = New PictureBox With {.Image = Resource_Messenger.화상강의}
        Me.Picture_Q06 = New PictureBox With {.Image = Resource_Messenger.이메일}
        Me.Picture_Q07 = New PictureBox With {.Image = Resource_Messenger.IP검색}
        Me.Picture_Q08 = New PictureBox With {.Image = Resource_Messenger.일정관리}
        Me.Picture_Q09 = New PictureBox With {.Image = Resource_Messenger.캡쳐}
        Me.Picture_Q10 = New PictureBox With {.Image = Resource_Messenger.커뮤니티게시판}
        Me.Picture_Q11 = New PictureBox With {.Image = Resource_Messenger.대화함시계}
        Dim QuickBar() As PictureBox = {Me.Picture_Q01, Me.Picture_Q02, Me.Picture_Q03, Me.Picture_Q04, Me.Picture_Q05, Me.Picture_Q06, Me.Picture_Q07, Me.Picture_Q08, Me.Picture_Q09, Me.Picture_Q10, Me.Picture_Q11}
        For I As Integer = 0 To QuickBar.Length - 1
            QuickBar(I).SetBounds(8, 6 + I * 42, 36, 36)
            QuickBar(I).SizeMode = PictureBoxSizeMode.StretchImage
        Next
        Me.Panel7.Controls.AddRange(QuickBar)

        ' 지난 대화 패널
        Me.Combo_X01 = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(2, 3), .Width = 70}
        Me.Combo_X01.Items.AddRange(New Object() {"대화 상대", "대화 제목"})
        Me.Text_X01 = New TextBox With {.BorderStyle = BorderStyle.None, .Location = New Point(76, 7), .Width = 80}
        Me.Picture_X01 = New PictureBox With {.Image = Resource_Messenger.메인화면_하단검색버튼, .Location = New Point(158, 4), .Size = New Size(18, 18), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Picture_X02 = New PictureBox With {.Image = Resource_Messenger.화면전환, .Location = New Point(178, 4), .Size = New Size(18, 18), .SizeMode = PictureBoxSizeMode.StretchImage, .Tag = False}
        Me.Panel_X01 = New Panel With {.Dock = DockStyle.Top, .Height = 28}
        Me.Panel_X01.Controls.AddRange(New Control() {Me.Combo_X01, Me.Text_X01, Me.Picture_X01, Me.Picture_X02})
        Me.DataGridViewImageColumn1 = New DataGridViewImageColumn With {.Width = 40}
        Me.DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn With {.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill}
        Me.Column1 = New DataGridViewTextBoxColumn With {.Width = 80}
        Me.Data_A01 = New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .ReadOnly = True, .RowHeadersVisible = False, .ColumnHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .BackgroundColor = Color.White, .BorderStyle = BorderStyle.None, .ContextMenuStrip = Me.Popup_03}
        Me.Data_A01.RowTemplate.Height = 40
        Me.Data_A01.Columns.AddRange(New DataGridViewColumn() {Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn3, Me.Column1})
        Me.Panel_A09 = New Panel With {.Dock = DockStyle.Fill}
        Me.Panel_A09.Controls.Add(Me.Data_A01)
        Me.Panel5 = New Panel With {.Dock = DockStyle.Left, .Width = 200, .Visible = False, .BackColor = Color.White}
        Me.Panel5.Controls.AddRange(New Control() {Me.Panel_A09, Me.Panel_X01})

        ' 로그인 패널
        Me.Picture_Logo = New PictureBox With {.Image = Resource_Messenger.메인화면_상단이미지, .Location = New Point(75, 30), .Size = New Size(200, 100), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.LoginID = New TextBox With {.BorderStyle = BorderStyle.None, .Location = New Point(6, 5), .Width = 186, .MaxLength = 50}
        Me.Panel2 = New Panel With {.Location = New Point(75, 160), .Size = New Size(200, 24)}
        Me.Panel2.Controls.Add(Me.LoginID)
        Me.LoginPassword = New TextBox With {.BorderStyle = BorderStyle.None, .Location = New Point(6, 5), .Width = 186, .UseSystemPasswordChar = True, .MaxLength = 50}
        Me.Panel4 = New Panel With {.Location = New Point(75, 192), .Size = New Size(200, 24)}
        Me.Panel4.Controls.Add(Me.LoginPassword)
        Me.IDSaveCheckBox = New Ux_Check With {.Location = New Point(75, 224), .Size = New Size(95, 18), .UxText = "아이디 저장"}
        Me.AutoLoginCheckBox = New Ux_Check With {.Location = New Point(180, 224), .Size = New Size(95, 18), .UxText = "자동 로그인"}
        Me.Button_Login = New Button With {.Text = "로그인", .Location = New Point(75, 252), .Size = New Size(200, 30)}
        Me.Button_Register = New Button With {.Text = "회원가입", .Location = New Point(75, 288), .Size = New Size(200, 26)}
        Me.Label_Relogin1 = New Label With {.Text = "서버와의 연결이 끊어졌습니다.", .AutoSize = False, .TextAlign = ContentAlignment.MiddleCenter, .Location = New Point(0, 20), .Size = New Size(200, 20), .Visible = False}
        Me.Label_Relogin2 = New Label With {.Text = "다시 연결하는 중입니다...", .AutoSize = False, .TextAlign = ContentAlignment.MiddleCenter, .Location = New Point(0, 44), .Size = New Size(200, 20), .Visible = False}
        Me.Button_LoginCancel = New Button With {.Text = "취소", .Location = New Point(60, 80), .Size = New Size(80, 26)}
        Me.LoggingPanel = New Panel With {.Location = New Point(75, 160), .Size = New Size(200, 160), .Visible = False, .BackColor = Color.White}
        Me.LoggingPanel.Controls.AddRange(New Control() {Me.Label_Relogin1, Me.Label_Relogin2, Me.Button_LoginCancel})
        Me.Label_MainCopyright = New Label With {.Text = "Copyright ⓒ Tax Talk Messenger", .Dock = DockStyle.Bottom, .TextAlign = ContentAlignment.MiddleCenter, .Height = 20, .ForeColor = Color.Gray}
        Me.LoginPanel = New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.White}
        Me.LoginPanel.Controls.AddRange(New Control() {Me.LoggingPanel, Me.Picture_Logo, Me.Panel2, Me.Panel4, Me.IDSaveCheckBox, Me.AutoLoginCheckBox, Me.Button_Login, Me.Button_Register, Me.Label_MainCopyright})

        ' 메인 패널: 내 정보
        Me.MyImage = New PictureBox With {.Image = Resource_Messenger.메인화면_내사진, .Location = New Point(8, 6), .Size = New Size(48, 48)}
        Me.MyName = New Label With {.AutoSize = True, .Location = New Point(64, 10), .Font = New Font("돋움", 9, FontStyle.Bold)}
        Me.MyNickNameLabel = New Label With {.AutoSize = True, .Location = New Point(64, 32), .ForeColor = Color.Gray}
        Me.Picture_Memo = New PictureBox With {.Image = Resource_Messenger.메인쪽지, .Location = New Point(280, 8), .Size = New Size(22, 22), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.MemoLabel = New Label With {.Text = "(0)", .AutoSize = True, .Location = New Point(306, 12), .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
        Me.Panel3 = New Panel With {.Dock = DockStyle.Top, .Height = 60}
        Me.Panel3.Controls.AddRange(New Control() {Me.MyImage, Me.MyName, Me.MyNickNameLabel, Me.Picture_Memo, Me.MemoLabel})

        ' 메인 패널: 탭
        Me.Picture_Company = New PictureBox With {.Image = Resource_Messenger.메인화면_조직도활성화버튼, .Location = New Point(4, 2), .Size = New Size(100, 26), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Picture_Private = New PictureBox With {.Image = Resource_Messenger.메인화면_그룹비활성화버튼, .Location = New Point(108, 2), .Size = New Size(100, 26), .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.PictureBox3 = New PictureBox With {.Image = Resource_Messenger.즐겨찾기, .Location = New Point(318, 4), .Size = New Size(22, 22), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Panel6 = New Panel With {.Dock = DockStyle.Top, .Height = 30}
        Me.Panel6.Controls.AddRange(New Control() {Me.Picture_Company, Me.Picture_Private, Me.PictureBox3})

        ' 메인 패널: 트리
        Me.CompanyTree = New ExtensionTreeview With {.Dock = DockStyle.Fill, .ImageList = Me.ImageList, .ItemHeight = 20, .HideSelection = False, .ShowNodeToolTips = True, .ContextMenuStrip = Nothing}
        Me.PrivateTree = New ExtensionTreeview With {.Dock = DockStyle.Fill, .ImageList = Me.ImageList, .ItemHeight = 20, .HideSelection = False, .ShowNodeToolTips = True, .AllowDrop = True, .Visible = False}
        Me.FavoriteTree = New ExtensionTreeview With {.Dock = DockStyle.Fill, .ImageList = Me.ImageList, .ItemHeight = 20, .HideSelection = False, .ShowNodeToolTips = True, .Visible = False}
        Me.TreePanel = New Panel With {.Dock = DockStyle.Fill}
        Me.TreePanel.Controls.AddRange(New Control() {Me.CompanyTree, Me.PrivateTree, Me.FavoriteTree})

        ' 메인 패널: 검색
        Me.SearchTextBox = New TextBox With {.BorderStyle = BorderStyle.None, .Location = New Point(6, 6), .Width = 290, .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top, .ForeColor = Color.Gray, .Text = "업체 또는 사원을 검색합니다."}
        Me.SearchButton = New PictureBox With {.Image = Resource_Messenger.메인화면_하단검색버튼, .Location = New Point(320, 3), .Size = New Size(20, 20), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.Panel9 = New Panel With {.Dock = DockStyle.Bottom, .Height = 26}
        Me.Panel9.Controls.AddRange(New Control() {Me.SearchTextBox, Me.SearchButton})

        ' 메인 패널: 광고
        Me.Picture_Ad1 = New PictureBox With {.Location = New Point(0, 0), .Size = New Size(116, 50), .SizeMode = PictureBoxSizeMode.StretchImage, .Tag = ""}
        Me.Picture_Ad2 = New PictureBox With {.Location = New Point(117, 0), .Size = New Size(116, 50), .SizeMode = PictureBoxSizeMode.StretchImage, .Tag = ""}
        Me.Picture_Ad3 = New PictureBox With {.Location = New Point(234, 0), .Size = New Size(116, 50), .SizeMode = PictureBoxSizeMode.StretchImage, .Tag = ""}
        Me.Panel_Ad1 = New Panel With {.Dock = DockStyle.Bottom, .Height = 50}
        Me.Panel_Ad1.Controls.AddRange(New Control() {Me.Picture_Ad1, Me.Picture_Ad2, Me.Picture_Ad3})
        Me.Panel_Ad2 = New Panel With {.Dock = DockStyle.Bottom, .Height = 2}

        Me.Panel_Main = New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.White, .Visible = False}
        Me.Panel_Main.Controls.AddRange(New Control() {Me.TreePanel, Me.Panel6, Me.Panel3, Me.Panel9, Me.Panel_Ad2, Me.Panel_Ad1})

        ' 여백
        Me.Panel1 = New Panel With {.Dock = DockStyle.Top, .Height = 0}
        Me.Panel8 = New Panel With {.Dock = DockStyle.Bottom, .Height = 0}
        Me.Panel11 = New Panel With {.Size = Size.Empty}
        Me.Panel12 = New Panel With {.Size = Size.Empty}
        Me.Panel13 = New Panel With {.Size = Size.Empty}
        Me.Panel14 = New Panel With {.Size = Size.Empty}

        Me.Panel_OutLine = New Panel With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.FixedSingle}
        Me.Panel_OutLine.Controls.AddRange(New Control() {Me.Panel_Main, Me.LoginPanel, Me.Panel5, Me.Panel7, Me.Panel1, Me.Panel8, Me.Panel10, Me.Panel_01, Me.Panel11, Me.Panel12, Me.Panel13, Me.Panel14, Me.TempRichTextBox})

        Me.AutoScaleMode = AutoScaleMode.None
        Me.ClientSize = New Size(350, 536)
        Me.MinimumSize = New Size(350, 536)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.KeyPreview = True
        Me.StartPosition = FormStartPosition.Manual
        Me.Text = "텍스톡 메신저"
        Me.Icon = Resource_Messenger.오프라인아이콘
        Me.Controls.Add(Me.Panel_OutLine)
    End Sub

End Class

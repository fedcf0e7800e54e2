<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Video
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Video))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.MyPanel = New System.Windows.Forms.Panel()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.MainMenu_파일 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_받은파일폴더열기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_창닫기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_동작 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_내영상보기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_내영상크게보기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_이미지저장 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_항상위 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_환경설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_도움말 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_홈페이지가기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.Panel_Lower = New System.Windows.Forms.Panel()
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.ScreenPanel = New System.Windows.Forms.Panel()
        Me.Label_State = New System.Windows.Forms.Label()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Lower.SuspendLayout()
        Me.ScreenPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Global.Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(599, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 105
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(620, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox_Close, "끝내기")
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.Transparent
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.MyPanel)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Lower)
        Me.Panel_OutLine.Controls.Add(Me.ScreenPanel)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(642, 316)
        Me.Panel_OutLine.TabIndex = 106
        '
        'MyPanel
        '
        Me.MyPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyPanel.BackColor = System.Drawing.Color.Black
        Me.MyPanel.BackgroundImage = Global.Resource_Messenger.화상채팅_작은배경
        Me.MyPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MyPanel.Location = New System.Drawing.Point(320, 49)
        Me.MyPanel.Name = "MyPanel"
        Me.MyPanel.Size = New System.Drawing.Size(320, 240)
        Me.MyPanel.TabIndex = 124
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Main.BackgroundImage = Global.Resource_Messenger.상단배경
        Me.Panel_Main.Controls.Add(Me.MainMenu)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(640, 24)
        Me.Panel_Main.TabIndex = 121
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.MainMenu.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_파일, Me.MainMenu_동작, Me.MainMenu_설정, Me.MainMenu_도움말})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(640, 24)
        Me.MainMenu.Stretch = False
        Me.MainMenu.TabIndex = 62
        Me.MainMenu.Text = "MenuStrip1"
        '
        'MainMenu_파일
        '
        Me.MainMenu_파일.BackColor = System.Drawing.Color.Transparent
        Me.MainMenu_파일.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_받은파일폴더열기, Me.MainMenu_Line1, Me.MainMenu_창닫기})
        Me.MainMenu_파일.ForeColor = System.Drawing.Color.White
        Me.MainMenu_파일.Name = "MainMenu_파일"
        Me.MainMenu_파일.Size = New System.Drawing.Size(58, 20)
        Me.MainMenu_파일.Text = "파일(&F)"
        '
        'MainMenu_받은파일폴더열기
        '
        Me.MainMenu_받은파일폴더열기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_받은파일폴더열기.Name = "MainMenu_받은파일폴더열기"
        Me.MainMenu_받은파일폴더열기.Size = New System.Drawing.Size(202, 22)
        Me.MainMenu_받은파일폴더열기.Text = "받은 파일 폴더 열기(&R)"
        '
        'MainMenu_Line1
        '
        Me.MainMenu_Line1.Name = "MainMenu_Line1"
        Me.MainMenu_Line1.Size = New System.Drawing.Size(199, 6)
        '
        'MainMenu_창닫기
        '
        Me.MainMenu_창닫기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_창닫기.Name = "MainMenu_창닫기"
        Me.MainMenu_창닫기.Size = New System.Drawing.Size(202, 22)
        Me.MainMenu_창닫기.Text = "끝내기(&Q)"
        '
        'MainMenu_동작
        '
        Me.MainMenu_동작.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_내영상보기, Me.MainMenu_내영상크게보기, Me.MainMenu_Line2, Me.MainMenu_이미지저장})
        Me.MainMenu_동작.ForeColor = System.Drawing.Color.White
        Me.MainMenu_동작.Name = "MainMenu_동작"
        Me.MainMenu_동작.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_동작.Text = "도구(&V)"
        '
        'MainMenu_내영상보기
        '
        Me.MainMenu_내영상보기.Checked = True
        Me.MainMenu_내영상보기.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MainMenu_내영상보기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_내영상보기.Name = "MainMenu_내영상보기"
        Me.MainMenu_내영상보기.Size = New System.Drawing.Size(190, 22)
        Me.MainMenu_내영상보기.Text = "내 영상 보기"
        '
        'MainMenu_내영상크게보기
        '
        Me.MainMenu_내영상크게보기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_내영상크게보기.Name = "MainMenu_내영상크게보기"
        Me.MainMenu_내영상크게보기.Size = New System.Drawing.Size(190, 22)
        Me.MainMenu_내영상크게보기.Text = "내 영상 크게 보기(&V)"
        '
        'MainMenu_Line2
        '
        Me.MainMenu_Line2.Name = "MainMenu_Line2"
        Me.MainMenu_Line2.Size = New System.Drawing.Size(187, 6)
        '
        'MainMenu_이미지저장
        '
        Me.MainMenu_이미지저장.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_이미지저장.Name = "MainMenu_이미지저장"
        Me.MainMenu_이미지저장.Size = New System.Drawing.Size(190, 22)
        Me.MainMenu_이미지저장.Text = "이미지 저장(&S)"
        '
        'MainMenu_설정
        '
        Me.MainMenu_설정.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_항상위, Me.MainMenu_Line3, Me.MainMenu_환경설정})
        Me.MainMenu_설정.ForeColor = System.Drawing.Color.White
        Me.MainMenu_설정.Name = "MainMenu_설정"
        Me.MainMenu_설정.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_설정.Text = "설정(S)"
        '
        'MainMenu_항상위
        '
        Me.MainMenu_항상위.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_항상위.Name = "MainMenu_항상위"
        Me.MainMenu_항상위.Size = New System.Drawing.Size(146, 22)
        Me.MainMenu_항상위.Text = "항상 위(&A)"
        '
        'MainMenu_Line3
        '
        Me.MainMenu_Line3.Name = "MainMenu_Line3"
        Me.MainMenu_Line3.Size = New System.Drawing.Size(143, 6)
        '
        'MainMenu_환경설정
        '
        Me.MainMenu_환경설정.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_환경설정.Name = "MainMenu_환경설정"
        Me.MainMenu_환경설정.Size = New System.Drawing.Size(146, 22)
        Me.MainMenu_환경설정.Text = "환경 설정(&S)"
        '
        'MainMenu_도움말
        '
        Me.MainMenu_도움말.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_홈페이지가기})
        Me.MainMenu_도움말.ForeColor = System.Drawing.Color.White
        Me.MainMenu_도움말.Name = "MainMenu_도움말"
        Me.MainMenu_도움말.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_도움말.Text = "정보(&H)"
        '
        'MainMenu_홈페이지가기
        '
        Me.MainMenu_홈페이지가기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_홈페이지가기.Name = "MainMenu_홈페이지가기"
        Me.MainMenu_홈페이지가기.Size = New System.Drawing.Size(191, 22)
        Me.MainMenu_홈페이지가기.Text = "soltara 홈페이지(&G).."
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Global.Resource_Messenger.타이틀아이콘
        Me.PictureBox_Icon.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Icon.TabIndex = 116
        Me.PictureBox_Icon.TabStop = False
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Label_Title.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(26, 5)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(85, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "화상 음성 채팅"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(640, 25)
        Me.PictureBox_Title.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Panel_Lower
        '
        Me.Panel_Lower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Lower.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_Lower.Controls.Add(Me.Label_Info)
        Me.Panel_Lower.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel_Lower.Location = New System.Drawing.Point(0, 289)
        Me.Panel_Lower.Name = "Panel_Lower"
        Me.Panel_Lower.Size = New System.Drawing.Size(640, 25)
        Me.Panel_Lower.TabIndex = 115
        '
        'Label_Info
        '
        Me.Label_Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Info.AutoSize = True
        Me.Label_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Label_Info.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Info.ForeColor = System.Drawing.Color.White
        Me.Label_Info.Location = New System.Drawing.Point(5, 5)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(262, 12)
        Me.Label_Info.TabIndex = 122
        Me.Label_Info.Text = "Copyright ⓒ 2016 Brinotia. All rights reserved."
        '
        'ScreenPanel
        '
        Me.ScreenPanel.AllowDrop = True
        Me.ScreenPanel.AutoScroll = True
        Me.ScreenPanel.BackColor = System.Drawing.Color.Black
        Me.ScreenPanel.BackgroundImage = Global.Resource_Messenger.화상채팅_배경
        Me.ScreenPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ScreenPanel.Controls.Add(Me.Label_State)
        Me.ScreenPanel.Location = New System.Drawing.Point(0, 49)
        Me.ScreenPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScreenPanel.Name = "ScreenPanel"
        Me.ScreenPanel.Size = New System.Drawing.Size(320, 240)
        Me.ScreenPanel.TabIndex = 4
        '
        'Label_State
        '
        Me.Label_State.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_State.BackColor = System.Drawing.Color.Transparent
        Me.Label_State.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_State.ForeColor = System.Drawing.Color.White
        Me.Label_State.Location = New System.Drawing.Point(5, 4)
        Me.Label_State.Name = "Label_State"
        Me.Label_State.Size = New System.Drawing.Size(312, 14)
        Me.Label_State.TabIndex = 123
        Me.Label_State.Text = "BrinoTia Video Audio Chat"
        Me.Label_State.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Form_Video
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(642, 316)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Video"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "화상 음성 채팅"
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Lower.ResumeLayout(False)
        Me.Panel_Lower.PerformLayout()
        Me.ScreenPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MainMenu_파일 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_창닫기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_동작 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_이미지저장 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_항상위 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_도움말 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_홈페이지가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Lower As System.Windows.Forms.Panel
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents ScreenPanel As System.Windows.Forms.Panel
    Friend WithEvents Label_State As System.Windows.Forms.Label
    Friend WithEvents MainMenu_환경설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyPanel As System.Windows.Forms.Panel
    Friend WithEvents MainMenu_Line3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MainMenu_받은파일폴더열기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_Line1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MainMenu_내영상크게보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_Line2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MainMenu_내영상보기 As System.Windows.Forms.ToolStripMenuItem
End Class

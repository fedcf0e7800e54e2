Partial Class Form_Setting
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Setting))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TextBox_ChangePassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TextBox_PrevPassword = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.MessengerServerPortNoText = New System.Windows.Forms.TextBox()
        Me.MessengerServerPortNoLabel = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.MessengerServerIPText = New System.Windows.Forms.TextBox()
        Me.MessengerServerIPLabel = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Apply_Button1 = New System.Windows.Forms.Button()
        Me.Cancel_Button1 = New System.Windows.Forms.Button()
        Me.Ok_Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FileReceivePath = New System.Windows.Forms.TextBox()
        Me.FolderButton = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Button_05 = New System.Windows.Forms.Button()
        Me.Button_04 = New System.Windows.Forms.Button()
        Me.Button_03 = New System.Windows.Forms.Button()
        Me.Button_02 = New System.Windows.Forms.Button()
        Me.Button_01 = New System.Windows.Forms.Button()
        Me.Panel_01 = New System.Windows.Forms.Panel()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Panel_A05 = New System.Windows.Forms.Panel()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.Ux_Radio2 = New Ux_Radio()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Ux_Radio1 = New Ux_Radio()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel_A01 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.UserViewTypeCombo = New System.Windows.Forms.ComboBox()
        Me.Panel_D31 = New System.Windows.Forms.Panel()
        Me.DoubleClickProcessCombo = New System.Windows.Forms.ComboBox()
        Me.MemoReceiveCheck = New Ux_Check()
        Me.ToolTipViewType_UserHP = New Ux_Check()
        Me.AutoStartCheck = New Ux_Check()
        Me.ToolTipViewType_UserName = New Ux_Check()
        Me.AutoOrgnExpandAll = New Ux_Check()
        Me.ToolTipViewType_UserTel = New Ux_Check()
        Me.AutoLoginCheck = New Ux_Check()
        Me.ToolTipViewType_UserID = New Ux_Check()
        Me.ToolTipViewType_UserPart = New Ux_Check()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel_A02 = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.MemoReceiveTypeRadio2 = New Ux_Radio()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.WaitFlagMinute = New System.Windows.Forms.ComboBox()
        Me.MemoReceiveTypeRadio1 = New Ux_Radio()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.AlarmWindowHideSecond = New System.Windows.Forms.ComboBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.MemoReceiveHideSecond = New System.Windows.Forms.ComboBox()
        Me.UserLoginAlarmCheck = New Ux_Check()
        Me.DialogAlarmCheck = New Ux_Check()
        Me.WaitFlagCheck = New Ux_Check()
        Me.AlarmWaveEffect = New Ux_Check()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel_A03 = New System.Windows.Forms.Panel()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.PrivateGroupNicknameViewCheck = New Ux_Check()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CompanyGroupNicknameViewCheck = New Ux_Check()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.DialogEndProcessCombo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MyNickNameText = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel_A04 = New System.Windows.Forms.Panel()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        Me.Panel_01.SuspendLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_A05.SuspendLayout()
        Me.Panel_A01.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel_D31.SuspendLayout()
        Me.Panel_A02.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel_A03.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_A04.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.SuspendLayout()
        'Panel7
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.TextBox_ChangePassword)
        Me.Panel7.Location = New System.Drawing.Point(174, 148)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(227, 25)
        Me.Panel7.TabIndex = 109
        'TextBox_ChangePassword
        Me.TextBox_ChangePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_ChangePassword.BackColor = System.Drawing.Color.White
        Me.TextBox_ChangePassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_ChangePassword.ForeColor = System.Drawing.Color.Black
        Me.TextBox_ChangePassword.Location = New System.Drawing.Point(5, 6)
        Me.TextBox_ChangePassword.MaxLength = 20
        Me.TextBox_ChangePassword.Name = "TextBox_ChangePassword"
        Me.TextBox_ChangePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_ChangePassword.Size = New System.Drawing.Size(217, 14)
        Me.TextBox_ChangePassword.TabIndex = 30
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(82, 154)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 12)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "변경 비밀번호"
        'Panel8
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.Controls.Add(Me.TextBox_PrevPassword)
        Me.Panel8.Location = New System.Drawing.Point(174, 114)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(227, 25)
        Me.Panel8.TabIndex = 108
        'TextBox_PrevPassword
        Me.TextBox_PrevPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_PrevPassword.BackColor = System.Drawing.Color.White
        Me.TextBox_PrevPassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_PrevPassword.ForeColor = System.Drawing.Color.Black
        Me.TextBox_PrevPassword.Location = New System.Drawing.Point(5, 6)
        Me.TextBox_PrevPassword.MaxLength = 20
        Me.TextBox_PrevPassword.Name = "TextBox_PrevPassword"
        Me.TextBox_PrevPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_PrevPassword.Size = New System.Drawing.Size(217, 14)
        Me.TextBox_PrevPassword.TabIndex = 29
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(82, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 12)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "현재 비밀번호"
        'Panel6
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.MessengerServerPortNoText)
        Me.Panel6.Location = New System.Drawing.Point(174, 52)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(227, 25)
        Me.Panel6.TabIndex = 107
        'MessengerServerPortNoText
        Me.MessengerServerPortNoText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessengerServerPortNoText.BackColor = System.Drawing.Color.White
        Me.MessengerServerPortNoText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MessengerServerPortNoText.ForeColor = System.Drawing.Color.Black
        Me.MessengerServerPortNoText.Location = New System.Drawing.Point(5, 6)
        Me.MessengerServerPortNoText.MaxLength = 5
        Me.MessengerServerPortNoText.Name = "MessengerServerPortNoText"
        Me.MessengerServerPortNoText.Size = New System.Drawing.Size(217, 14)
        Me.MessengerServerPortNoText.TabIndex = 28
        'MessengerServerPortNoLabel
        Me.MessengerServerPortNoLabel.AutoSize = True
        Me.MessengerServerPortNoLabel.Location = New System.Drawing.Point(82, 57)
        Me.MessengerServerPortNoLabel.Name = "MessengerServerPortNoLabel"
        Me.MessengerServerPortNoLabel.Size = New System.Drawing.Size(57, 12)
        Me.MessengerServerPortNoLabel.TabIndex = 31
        Me.MessengerServerPortNoLabel.Text = "서버 포트"
        'Panel5
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.MessengerServerIPText)
        Me.Panel5.Location = New System.Drawing.Point(174, 18)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(227, 25)
        Me.Panel5.TabIndex = 106
        'MessengerServerIPText
        Me.MessengerServerIPText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessengerServerIPText.BackColor = System.Drawing.Color.White
        Me.MessengerServerIPText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MessengerServerIPText.ForeColor = System.Drawing.Color.Black
        Me.MessengerServerIPText.Location = New System.Drawing.Point(5, 6)
        Me.MessengerServerIPText.MaxLength = 32
        Me.MessengerServerIPText.Name = "MessengerServerIPText"
        Me.MessengerServerIPText.Size = New System.Drawing.Size(217, 14)
        Me.MessengerServerIPText.TabIndex = 27
        'MessengerServerIPLabel
        Me.MessengerServerIPLabel.AutoSize = True
        Me.MessengerServerIPLabel.Location = New System.Drawing.Point(82, 23)
        Me.MessengerServerIPLabel.Name = "MessengerServerIPLabel"
        Me.MessengerServerIPLabel.Size = New System.Drawing.Size(57, 12)
        Me.MessengerServerIPLabel.TabIndex = 29
        Me.MessengerServerIPLabel.Text = "서버 주소"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(82, 154)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 12)
        Me.Label18.TabIndex = 148
        Me.Label18.Text = "출력 장치"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(82, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 12)
        Me.Label19.TabIndex = 146
        Me.Label19.Text = "입력 장치"
        'Button1
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(346, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 58)
        Me.Button1.TabIndex = 145
        Me.Button1.Text = "속성"
        Me.Button1.UseVisualStyleBackColor = False
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(82, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 12)
        Me.Label17.TabIndex = 144
        Me.Label17.Text = "해상도"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(82, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "입력 장치"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(177, 240)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "분 후 자리 비움"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(148, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 12)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "초 후 자동 숨김"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(148, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "초 알림 후 숨김"
        'Apply_Button1
        Me.Apply_Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Apply_Button1.FlatAppearance.BorderSize = 0
        Me.Apply_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Apply_Button1.ForeColor = System.Drawing.Color.White
        Me.Apply_Button1.Location = New System.Drawing.Point(354, 413)
        Me.Apply_Button1.Name = "Apply_Button1"
        Me.Apply_Button1.Size = New System.Drawing.Size(54, 30)
        Me.Apply_Button1.TabIndex = 44
        Me.Apply_Button1.Text = "적용"
        Me.Apply_Button1.UseVisualStyleBackColor = False
        'Cancel_Button1
        Me.Cancel_Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Cancel_Button1.FlatAppearance.BorderSize = 0
        Me.Cancel_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button1.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button1.Location = New System.Drawing.Point(295, 413)
        Me.Cancel_Button1.Name = "Cancel_Button1"
        Me.Cancel_Button1.Size = New System.Drawing.Size(54, 30)
        Me.Cancel_Button1.TabIndex = 43
        Me.Cancel_Button1.Text = "취소"
        Me.Cancel_Button1.UseVisualStyleBackColor = False
        'Ok_Button1
        Me.Ok_Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Ok_Button1.FlatAppearance.BorderSize = 0
        Me.Ok_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ok_Button1.ForeColor = System.Drawing.Color.White
        Me.Ok_Button1.Location = New System.Drawing.Point(236, 413)
        Me.Ok_Button1.Name = "Ok_Button1"
        Me.Ok_Button1.Size = New System.Drawing.Size(54, 30)
        Me.Ok_Button1.TabIndex = 42
        Me.Ok_Button1.Text = "확인"
        Me.Ok_Button1.UseVisualStyleBackColor = False
        'Panel1
        Me.Panel1.Controls.Add(Me.FileReceivePath)
        Me.Panel1.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel1.Location = New System.Drawing.Point(120, 297)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 25)
        Me.Panel1.TabIndex = 102
        'FileReceivePath
        Me.FileReceivePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileReceivePath.BackColor = System.Drawing.Color.White
        Me.FileReceivePath.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileReceivePath.ForeColor = System.Drawing.Color.Black
        Me.FileReceivePath.Location = New System.Drawing.Point(5, 6)
        Me.FileReceivePath.Name = "FileReceivePath"
        Me.FileReceivePath.ReadOnly = True
        Me.FileReceivePath.Size = New System.Drawing.Size(223, 14)
        Me.FileReceivePath.TabIndex = 25
        'FolderButton
        Me.FolderButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.FolderButton.FlatAppearance.BorderSize = 0
        Me.FolderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FolderButton.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.FolderButton.ForeColor = System.Drawing.Color.White
        Me.FolderButton.Location = New System.Drawing.Point(362, 297)
        Me.FolderButton.Name = "FolderButton"
        Me.FolderButton.Size = New System.Drawing.Size(46, 25)
        Me.FolderButton.TabIndex = 45
        Me.FolderButton.Text = "변경"
        Me.FolderButton.UseVisualStyleBackColor = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(82, 302)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "경로"
        'Label3
        Me.Label3.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(2, 194)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 14)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "툴팁"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(82, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "보기 방식"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(82, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "더블 클릭 시"
        'FolderBrowserDialog
        Me.FolderBrowserDialog.ShowNewFolderButton = False
        'Panel_OutLine
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.Panel_01)
        Me.Panel_OutLine.Controls.Add(Me.Apply_Button1)
        Me.Panel_OutLine.Controls.Add(Me.Ok_Button1)
        Me.Panel_OutLine.Controls.Add(Me.Cancel_Button1)
        Me.Panel_OutLine.Controls.Add(Me.Panel_A01)
        Me.Panel_OutLine.Controls.Add(Me.Panel_A02)
        Me.Panel_OutLine.Controls.Add(Me.Panel_A03)
        Me.Panel_OutLine.Controls.Add(Me.Panel_A04)
        Me.Panel_OutLine.Controls.Add(Me.Panel_A05)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(422, 455)
        Me.Panel_OutLine.TabIndex = 100
        'Panel_Main
        Me.Panel_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_Main.Controls.Add(Me.Button_05)
        Me.Panel_Main.Controls.Add(Me.Button_04)
        Me.Panel_Main.Controls.Add(Me.Button_03)
        Me.Panel_Main.Controls.Add(Me.Button_02)
        Me.Panel_Main.Controls.Add(Me.Button_01)
        Me.Panel_Main.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(420, 40)
        Me.Panel_Main.TabIndex = 118
        'Button_05
        Me.Button_05.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Button_05.FlatAppearance.BorderSize = 0
        Me.Button_05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_05.ForeColor = System.Drawing.Color.White
        Me.Button_05.Location = New System.Drawing.Point(336, 11)
        Me.Button_05.Name = "Button_05"
        Me.Button_05.Size = New System.Drawing.Size(84, 30)
        Me.Button_05.TabIndex = 47
        Me.Button_05.Text = "고급"
        Me.Button_05.UseVisualStyleBackColor = False
        'Button_04
        Me.Button_04.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Button_04.FlatAppearance.BorderSize = 0
        Me.Button_04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_04.ForeColor = System.Drawing.Color.White
        Me.Button_04.Location = New System.Drawing.Point(252, 11)
        Me.Button_04.Name = "Button_04"
        Me.Button_04.Size = New System.Drawing.Size(84, 30)
        Me.Button_04.TabIndex = 46
        Me.Button_04.Text = "장치"
        Me.Button_04.UseVisualStyleBackColor = False
        'Button_03
        Me.Button_03.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Button_03.FlatAppearance.BorderSize = 0
        Me.Button_03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_03.ForeColor = System.Drawing.Color.White
        Me.Button_03.Location = New System.Drawing.Point(168, 11)
        Me.Button_03.Name = "Button_03"
        Me.Button_03.Size = New System.Drawing.Size(84, 30)
        Me.Button_03.TabIndex = 45
        Me.Button_03.Text = "대화창"
        Me.Button_03.UseVisualStyleBackColor = False
        'Button_02
        Me.Button_02.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Button_02.FlatAppearance.BorderSize = 0
        Me.Button_02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_02.ForeColor = System.Drawing.Color.White
        Me.Button_02.Location = New System.Drawing.Point(84, 11)
        Me.Button_02.Name = "Button_02"
        Me.Button_02.Size = New System.Drawing.Size(84, 30)
        Me.Button_02.TabIndex = 44
        Me.Button_02.Text = "알림"
        Me.Button_02.UseVisualStyleBackColor = False
        'Button_01
        Me.Button_01.BackColor = System.Drawing.Color.White
        Me.Button_01.FlatAppearance.BorderSize = 0
        Me.Button_01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_01.ForeColor = System.Drawing.Color.Black
        Me.Button_01.Location = New System.Drawing.Point(0, 11)
        Me.Button_01.Name = "Button_01"
        Me.Button_01.Size = New System.Drawing.Size(84, 30)
        Me.Button_01.TabIndex = 43
        Me.Button_01.Text = "일반"
        Me.Button_01.UseVisualStyleBackColor = False
        'Panel_01
        Me.Panel_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_01.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_01.Controls.Add(Me.Label_Title)
        Me.Panel_01.Controls.Add(Me.PictureBox_Close)
        Me.Panel_01.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_01.Location = New System.Drawing.Point(0, 0)
        Me.Panel_01.Name = "Panel_01"
        Me.Panel_01.Size = New System.Drawing.Size(420, 25)
        Me.Panel_01.TabIndex = 117
        'PictureBox_Icon
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Global.Resource_Messenger.환경설정아이콘
        Me.PictureBox_Icon.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Icon.TabIndex = 117
        Me.PictureBox_Icon.TabStop = False
        'Label_Title
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(26, 6)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(57, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "환경 설정"
        'PictureBox_Close
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(401, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        'Panel_A05
        Me.Panel_A05.BackColor = System.Drawing.Color.White
        Me.Panel_A05.Controls.Add(Me.Panel37)
        Me.Panel_A05.Controls.Add(Me.Ux_Radio2)
        Me.Panel_A05.Controls.Add(Me.Panel35)
        Me.Panel_A05.Controls.Add(Me.Panel34)
        Me.Panel_A05.Controls.Add(Me.Ux_Radio1)
        Me.Panel_A05.Controls.Add(Me.Panel7)
        Me.Panel_A05.Controls.Add(Me.Panel6)
        Me.Panel_A05.Controls.Add(Me.Label9)
        Me.Panel_A05.Controls.Add(Me.Panel8)
        Me.Panel_A05.Controls.Add(Me.Label31)
        Me.Panel_A05.Controls.Add(Me.Label8)
        Me.Panel_A05.Controls.Add(Me.Panel5)
        Me.Panel_A05.Controls.Add(Me.MessengerServerPortNoLabel)
        Me.Panel_A05.Controls.Add(Me.Label10)
        Me.Panel_A05.Controls.Add(Me.MessengerServerIPLabel)
        Me.Panel_A05.Controls.Add(Me.Label32)
        Me.Panel_A05.Controls.Add(Me.Label33)
        Me.Panel_A05.Location = New System.Drawing.Point(0, 66)
        Me.Panel_A05.Name = "Panel_A05"
        Me.Panel_A05.Size = New System.Drawing.Size(421, 341)
        Me.Panel_A05.TabIndex = 105
        'Panel37
        Me.Panel37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel37.BackColor = System.Drawing.Color.LightGray
        Me.Panel37.Location = New System.Drawing.Point(0, 194)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(421, 1)
        Me.Panel37.TabIndex = 153
        'Ux_Radio2
        Me.Ux_Radio2.BackColor = System.Drawing.Color.Transparent
        Me.Ux_Radio2.BackgroundImage = CType(resources.GetObject("Ux_Radio2.BackgroundImage"), System.Drawing.Image)
        Me.Ux_Radio2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Ux_Radio2.ForeColor = System.Drawing.Color.Black
        Me.Ux_Radio2.Location = New System.Drawing.Point(86, 238)
        Me.Ux_Radio2.Name = "Ux_Radio2"
        Me.Ux_Radio2.Size = New System.Drawing.Size(204, 15)
        Me.Ux_Radio2.TabIndex = 127
        Me.Ux_Radio2.UxCheck = False
        Me.Ux_Radio2.UxColor = System.Drawing.Color.Black
        Me.Ux_Radio2.UxText = "파일 드래그 && 드롭 권한사용"
        'Panel35
        Me.Panel35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel35.BackColor = System.Drawing.Color.LightGray
        Me.Panel35.Location = New System.Drawing.Point(0, 94)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(421, 1)
        Me.Panel35.TabIndex = 152
        'Panel34
        Me.Panel34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel34.BackColor = System.Drawing.Color.LightGray
        Me.Panel34.Location = New System.Drawing.Point(0, 335)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(421, 1)
        Me.Panel34.TabIndex = 151
        'Ux_Radio1
        Me.Ux_Radio1.BackColor = System.Drawing.Color.Transparent
        Me.Ux_Radio1.BackgroundImage = CType(resources.GetObject("Ux_Radio1.BackgroundImage"), System.Drawing.Image)
        Me.Ux_Radio1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Ux_Radio1.ForeColor = System.Drawing.Color.Black
        Me.Ux_Radio1.Location = New System.Drawing.Point(86, 210)
        Me.Ux_Radio1.Name = "Ux_Radio1"
        Me.Ux_Radio1.Size = New System.Drawing.Size(216, 15)
        Me.Ux_Radio1.TabIndex = 126
        Me.Ux_Radio1.UxCheck = True
        Me.Ux_Radio1.UxColor = System.Drawing.Color.Black
        Me.Ux_Radio1.UxText = "파일 드래그 && 드롭 권한해제"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(82, 264)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(223, 12)
        Me.Label9.TabIndex = 125
        Me.Label9.Text = "※ WINDOWS 8 버전 이상만 해당됩니다."
        'Label31
        Me.Label31.Location = New System.Drawing.Point(2, 223)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(84, 48)
        Me.Label31.TabIndex = 121
        Me.Label31.Text = "드래그" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " &&" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 드   롭 "
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label32
        Me.Label32.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(2, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 14)
        Me.Label32.TabIndex = 27
        Me.Label32.Text = "서버 설정"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label33
        Me.Label33.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(2, 135)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 14)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "비밀번호"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Panel_A01
        Me.Panel_A01.BackColor = System.Drawing.Color.White
        Me.Panel_A01.Controls.Add(Me.Panel20)
        Me.Panel_A01.Controls.Add(Me.Panel15)
        Me.Panel_A01.Controls.Add(Me.Panel11)
        Me.Panel_A01.Controls.Add(Me.Panel9)
        Me.Panel_A01.Controls.Add(Me.Panel10)
        Me.Panel_A01.Controls.Add(Me.Panel_D31)
        Me.Panel_A01.Controls.Add(Me.MemoReceiveCheck)
        Me.Panel_A01.Controls.Add(Me.ToolTipViewType_UserHP)
        Me.Panel_A01.Controls.Add(Me.AutoStartCheck)
        Me.Panel_A01.Controls.Add(Me.ToolTipViewType_UserName)
        Me.Panel_A01.Controls.Add(Me.AutoOrgnExpandAll)
        Me.Panel_A01.Controls.Add(Me.ToolTipViewType_UserTel)
        Me.Panel_A01.Controls.Add(Me.AutoLoginCheck)
        Me.Panel_A01.Controls.Add(Me.ToolTipViewType_UserID)
        Me.Panel_A01.Controls.Add(Me.FolderButton)
        Me.Panel_A01.Controls.Add(Me.ToolTipViewType_UserPart)
        Me.Panel_A01.Controls.Add(Me.Panel1)
        Me.Panel_A01.Controls.Add(Me.Label21)
        Me.Panel_A01.Controls.Add(Me.Label5)
        Me.Panel_A01.Controls.Add(Me.Label20)
        Me.Panel_A01.Controls.Add(Me.Label4)
        Me.Panel_A01.Controls.Add(Me.Label3)
        Me.Panel_A01.Controls.Add(Me.Label1)
        Me.Panel_A01.Controls.Add(Me.Label2)
        Me.Panel_A01.Location = New System.Drawing.Point(0, 66)
        Me.Panel_A01.Name = "Panel_A01"
        Me.Panel_A01.Size = New System.Drawing.Size(421, 341)
        Me.Panel_A01.TabIndex = 101
        'Panel20
        Me.Panel20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.Color.LightGray
        Me.Panel20.Location = New System.Drawing.Point(0, 335)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(421, 1)
        Me.Panel20.TabIndex = 113
        'Panel15
        Me.Panel15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel15.BackColor = System.Drawing.Color.LightGray
        Me.Panel15.Location = New System.Drawing.Point(0, 283)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(421, 1)
        Me.Panel15.TabIndex = 112
        'Panel11
        Me.Panel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.LightGray
        Me.Panel11.Location = New System.Drawing.Point(0, 245)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(421, 1)
        Me.Panel11.TabIndex = 111
        'Panel9
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.Color.LightGray
        Me.Panel9.Location = New System.Drawing.Point(0, 156)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(421, 1)
        Me.Panel9.TabIndex = 108
        'Panel10
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.UserViewTypeCombo)
        Me.Panel10.Location = New System.Drawing.Point(175, 118)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(215, 25)
        Me.Panel10.TabIndex = 103
        'UserViewTypeCombo
        Me.UserViewTypeCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserViewTypeCombo.BackColor = System.Drawing.Color.White
        Me.UserViewTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserViewTypeCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UserViewTypeCombo.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.UserViewTypeCombo.ForeColor = System.Drawing.Color.Black
        Me.UserViewTypeCombo.FormattingEnabled = True
        Me.UserViewTypeCombo.Items.AddRange(New Object() {"[직급] 이름", "[아이디] 이름", "이름만"})
        Me.UserViewTypeCombo.Location = New System.Drawing.Point(1, 1)
        Me.UserViewTypeCombo.Name = "UserViewTypeCombo"
        Me.UserViewTypeCombo.Size = New System.Drawing.Size(213, 23)
        Me.UserViewTypeCombo.TabIndex = 541
        'Panel_D31
        Me.Panel_D31.BackColor = System.Drawing.Color.White
        Me.Panel_D31.Controls.Add(Me.DoubleClickProcessCombo)
        Me.Panel_D31.Location = New System.Drawing.Point(175, 86)
        Me.Panel_D31.Name = "Panel_D31"
        Me.Panel_D31.Size = New System.Drawing.Size(215, 25)
        Me.Panel_D31.TabIndex = 102
        'DoubleClickProcessCombo
        Me.DoubleClickProcessCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DoubleClickProcessCombo.BackColor = System.Drawing.Color.White
        Me.DoubleClickProcessCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DoubleClickProcessCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DoubleClickProcessCombo.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DoubleClickProcessCombo.ForeColor = System.Drawing.Color.Black
        Me.DoubleClickProcessCombo.FormattingEnabled = True
        Me.DoubleClickProcessCombo.Items.AddRange(New Object() {"대화하기", "쪽지보내기"})
        Me.DoubleClickProcessCombo.Location = New System.Drawing.Point(1, 1)
        Me.DoubleClickProcessCombo.Name = "DoubleClickProcessCombo"
        Me.DoubleClickProcessCombo.Size = New System.Drawing.Size(213, 23)
        Me.DoubleClickProcessCombo.TabIndex = 541
        'MemoReceiveCheck
        Me.MemoReceiveCheck.BackColor = System.Drawing.Color.Transparent
        Me.MemoReceiveCheck.BackgroundImage = CType(resources.GetObject("MemoReceiveCheck.BackgroundImage"), System.Drawing.Image)
        Me.MemoReceiveCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MemoReceiveCheck.ForeColor = System.Drawing.Color.Black
        Me.MemoReceiveCheck.Location = New System.Drawing.Point(86, 257)
        Me.MemoReceiveCheck.Name = "MemoReceiveCheck"
        Me.MemoReceiveCheck.Size = New System.Drawing.Size(119, 15)
        Me.MemoReceiveCheck.TabIndex = 110
        Me.MemoReceiveCheck.UxCheck = False
        Me.MemoReceiveCheck.UxColor = System.Drawing.Color.Black
        Me.MemoReceiveCheck.UxText = "수신확인 체크"
        Me.MemoReceiveCheck.UxType = False
        'ToolTipViewType_UserHP
        Me.ToolTipViewType_UserHP.BackColor = System.Drawing.Color.Transparent
        Me.ToolTipViewType_UserHP.BackgroundImage = CType(resources.GetObject("ToolTipViewType_UserHP.BackgroundImage"), System.Drawing.Image)
        Me.ToolTipViewType_UserHP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolTipViewType_UserHP.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserHP.Location = New System.Drawing.Point(205, 218)
        Me.ToolTipViewType_UserHP.Name = "ToolTipViewType_UserHP"
        Me.ToolTipViewType_UserHP.Size = New System.Drawing.Size(97, 15)
        Me.ToolTipViewType_UserHP.TabIndex = 109
        Me.ToolTipViewType_UserHP.UxCheck = False
        Me.ToolTipViewType_UserHP.UxColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserHP.UxText = "휴대폰 번호"
        Me.ToolTipViewType_UserHP.UxType = False
        'AutoStartCheck
        Me.AutoStartCheck.BackColor = System.Drawing.Color.Transparent
        Me.AutoStartCheck.BackgroundImage = CType(resources.GetObject("AutoStartCheck.BackgroundImage"), System.Drawing.Image)
        Me.AutoStartCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AutoStartCheck.ForeColor = System.Drawing.Color.Black
        Me.AutoStartCheck.Location = New System.Drawing.Point(86, 60)
        Me.AutoStartCheck.Name = "AutoStartCheck"
        Me.AutoStartCheck.Size = New System.Drawing.Size(194, 15)
        Me.AutoStartCheck.TabIndex = 104
        Me.AutoStartCheck.UxCheck = False
        Me.AutoStartCheck.UxColor = System.Drawing.Color.Black
        Me.AutoStartCheck.UxText = "윈도우 실행시 자동으로 실행"
        Me.AutoStartCheck.UxType = False
        'ToolTipViewType_UserName
        Me.ToolTipViewType_UserName.BackColor = System.Drawing.Color.Transparent
        Me.ToolTipViewType_UserName.BackgroundImage = CType(resources.GetObject("ToolTipViewType_UserName.BackgroundImage"), System.Drawing.Image)
        Me.ToolTipViewType_UserName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolTipViewType_UserName.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserName.Location = New System.Drawing.Point(205, 194)
        Me.ToolTipViewType_UserName.Name = "ToolTipViewType_UserName"
        Me.ToolTipViewType_UserName.Size = New System.Drawing.Size(59, 15)
        Me.ToolTipViewType_UserName.TabIndex = 108
        Me.ToolTipViewType_UserName.UxCheck = False
        Me.ToolTipViewType_UserName.UxColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserName.UxText = "이름"
        Me.ToolTipViewType_UserName.UxType = False
        'AutoOrgnExpandAll
        Me.AutoOrgnExpandAll.BackColor = System.Drawing.Color.Transparent
        Me.AutoOrgnExpandAll.BackgroundImage = CType(resources.GetObject("AutoOrgnExpandAll.BackgroundImage"), System.Drawing.Image)
        Me.AutoOrgnExpandAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AutoOrgnExpandAll.ForeColor = System.Drawing.Color.Black
        Me.AutoOrgnExpandAll.Location = New System.Drawing.Point(86, 36)
        Me.AutoOrgnExpandAll.Name = "AutoOrgnExpandAll"
        Me.AutoOrgnExpandAll.Size = New System.Drawing.Size(171, 15)
        Me.AutoOrgnExpandAll.TabIndex = 103
        Me.AutoOrgnExpandAll.UxCheck = False
        Me.AutoOrgnExpandAll.UxColor = System.Drawing.Color.Black
        Me.AutoOrgnExpandAll.UxText = "로그인시 전체 그룹 확장"
        Me.AutoOrgnExpandAll.UxType = False
        'ToolTipViewType_UserTel
        Me.ToolTipViewType_UserTel.BackColor = System.Drawing.Color.Transparent
        Me.ToolTipViewType_UserTel.BackgroundImage = CType(resources.GetObject("ToolTipViewType_UserTel.BackgroundImage"), System.Drawing.Image)
        Me.ToolTipViewType_UserTel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolTipViewType_UserTel.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserTel.Location = New System.Drawing.Point(86, 218)
        Me.ToolTipViewType_UserTel.Name = "ToolTipViewType_UserTel"
        Me.ToolTipViewType_UserTel.Size = New System.Drawing.Size(107, 15)
        Me.ToolTipViewType_UserTel.TabIndex = 107
        Me.ToolTipViewType_UserTel.UxCheck = False
        Me.ToolTipViewType_UserTel.UxColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserTel.UxText = "회사 전화번호"
        Me.ToolTipViewType_UserTel.UxType = False
        'AutoLoginCheck
        Me.AutoLoginCheck.BackColor = System.Drawing.Color.Transparent
        Me.AutoLoginCheck.BackgroundImage = CType(resources.GetObject("AutoLoginCheck.BackgroundImage"), System.Drawing.Image)
        Me.AutoLoginCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AutoLoginCheck.ForeColor = System.Drawing.Color.Black
        Me.AutoLoginCheck.Location = New System.Drawing.Point(86, 12)
        Me.AutoLoginCheck.Name = "AutoLoginCheck"
        Me.AutoLoginCheck.Size = New System.Drawing.Size(97, 15)
        Me.AutoLoginCheck.TabIndex = 102
        Me.AutoLoginCheck.UxCheck = False
        Me.AutoLoginCheck.UxColor = System.Drawing.Color.Black
        Me.AutoLoginCheck.UxText = "자동 로그인"
        Me.AutoLoginCheck.UxType = False
        'ToolTipViewType_UserID
        Me.ToolTipViewType_UserID.BackColor = System.Drawing.Color.Transparent
        Me.ToolTipViewType_UserID.BackgroundImage = CType(resources.GetObject("ToolTipViewType_UserID.BackgroundImage"), System.Drawing.Image)
        Me.ToolTipViewType_UserID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolTipViewType_UserID.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserID.Location = New System.Drawing.Point(86, 194)
        Me.ToolTipViewType_UserID.Name = "ToolTipViewType_UserID"
        Me.ToolTipViewType_UserID.Size = New System.Drawing.Size(67, 15)
        Me.ToolTipViewType_UserID.TabIndex = 106
        Me.ToolTipViewType_UserID.UxCheck = False
        Me.ToolTipViewType_UserID.UxColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserID.UxText = "아이디"
        Me.ToolTipViewType_UserID.UxType = False
        'ToolTipViewType_UserPart
        Me.ToolTipViewType_UserPart.BackColor = System.Drawing.Color.Transparent
        Me.ToolTipViewType_UserPart.BackgroundImage = CType(resources.GetObject("ToolTipViewType_UserPart.BackgroundImage"), System.Drawing.Image)
        Me.ToolTipViewType_UserPart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolTipViewType_UserPart.ForeColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserPart.Location = New System.Drawing.Point(86, 170)
        Me.ToolTipViewType_UserPart.Name = "ToolTipViewType_UserPart"
        Me.ToolTipViewType_UserPart.Size = New System.Drawing.Size(59, 15)
        Me.ToolTipViewType_UserPart.TabIndex = 105
        Me.ToolTipViewType_UserPart.UxCheck = False
        Me.ToolTipViewType_UserPart.UxColor = System.Drawing.Color.Black
        Me.ToolTipViewType_UserPart.UxText = "업체"
        Me.ToolTipViewType_UserPart.UxType = False
        'Label21
        Me.Label21.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(2, 302)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 14)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "파일"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label20
        Me.Label20.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(2, 257)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 14)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "쪽지"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label4
        Me.Label4.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(2, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 14)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "일반"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Panel_A02
        Me.Panel_A02.BackColor = System.Drawing.Color.White
        Me.Panel_A02.Controls.Add(Me.Panel28)
        Me.Panel_A02.Controls.Add(Me.Panel27)
        Me.Panel_A02.Controls.Add(Me.Panel26)
        Me.Panel_A02.Controls.Add(Me.Panel25)
        Me.Panel_A02.Controls.Add(Me.MemoReceiveTypeRadio2)
        Me.Panel_A02.Controls.Add(Me.Panel14)
        Me.Panel_A02.Controls.Add(Me.MemoReceiveTypeRadio1)
        Me.Panel_A02.Controls.Add(Me.Panel13)
        Me.Panel_A02.Controls.Add(Me.Panel12)
        Me.Panel_A02.Controls.Add(Me.UserLoginAlarmCheck)
        Me.Panel_A02.Controls.Add(Me.DialogAlarmCheck)
        Me.Panel_A02.Controls.Add(Me.WaitFlagCheck)
        Me.Panel_A02.Controls.Add(Me.AlarmWaveEffect)
        Me.Panel_A02.Controls.Add(Me.Label16)
        Me.Panel_A02.Controls.Add(Me.Label6)
        Me.Panel_A02.Controls.Add(Me.Label7)
        Me.Panel_A02.Controls.Add(Me.Label14)
        Me.Panel_A02.Controls.Add(Me.Label23)
        Me.Panel_A02.Controls.Add(Me.Label24)
        Me.Panel_A02.Controls.Add(Me.Label25)
        Me.Panel_A02.Location = New System.Drawing.Point(0, 66)
        Me.Panel_A02.Name = "Panel_A02"
        Me.Panel_A02.Size = New System.Drawing.Size(421, 341)
        Me.Panel_A02.TabIndex = 102
        'Panel28
        Me.Panel28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel28.BackColor = System.Drawing.Color.LightGray
        Me.Panel28.Location = New System.Drawing.Point(0, 335)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(421, 1)
        Me.Panel28.TabIndex = 117
        'Panel27
        Me.Panel27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel27.BackColor = System.Drawing.Color.LightGray
        Me.Panel27.Location = New System.Drawing.Point(0, 275)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(421, 1)
        Me.Panel27.TabIndex = 116
        'Panel26
        Me.Panel26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel26.BackColor = System.Drawing.Color.LightGray
        Me.Panel26.Location = New System.Drawing.Point(0, 219)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(421, 1)
        Me.Panel26.TabIndex = 115
        'Panel25
        Me.Panel25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel25.BackColor = System.Drawing.Color.LightGray
        Me.Panel25.Location = New System.Drawing.Point(0, 108)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(421, 1)
        Me.Panel25.TabIndex = 114
        'MemoReceiveTypeRadio2
        Me.MemoReceiveTypeRadio2.BackColor = System.Drawing.Color.Transparent
        Me.MemoReceiveTypeRadio2.BackgroundImage = CType(resources.GetObject("MemoReceiveTypeRadio2.BackgroundImage"), System.Drawing.Image)
        Me.MemoReceiveTypeRadio2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MemoReceiveTypeRadio2.ForeColor = System.Drawing.Color.Black
        Me.MemoReceiveTypeRadio2.Location = New System.Drawing.Point(86, 40)
        Me.MemoReceiveTypeRadio2.Name = "MemoReceiveTypeRadio2"
        Me.MemoReceiveTypeRadio2.Size = New System.Drawing.Size(128, 15)
        Me.MemoReceiveTypeRadio2.TabIndex = 104
        Me.MemoReceiveTypeRadio2.UxCheck = False
        Me.MemoReceiveTypeRadio2.UxColor = System.Drawing.Color.Black
        Me.MemoReceiveTypeRadio2.UxText = "바로 표시하기"
        'Panel14
        Me.Panel14.BackColor = System.Drawing.Color.White
        Me.Panel14.Controls.Add(Me.WaitFlagMinute)
        Me.Panel14.Location = New System.Drawing.Point(115, 235)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(54, 25)
        Me.Panel14.TabIndex = 105
        'WaitFlagMinute
        Me.WaitFlagMinute.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WaitFlagMinute.BackColor = System.Drawing.Color.White
        Me.WaitFlagMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WaitFlagMinute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WaitFlagMinute.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.WaitFlagMinute.ForeColor = System.Drawing.Color.Black
        Me.WaitFlagMinute.FormattingEnabled = True
        Me.WaitFlagMinute.Items.AddRange(New Object() {"1", "3", "5", "8", "10", "30", "60"})
        Me.WaitFlagMinute.Location = New System.Drawing.Point(1, 1)
        Me.WaitFlagMinute.Name = "WaitFlagMinute"
        Me.WaitFlagMinute.Size = New System.Drawing.Size(52, 23)
        Me.WaitFlagMinute.TabIndex = 542
        'MemoReceiveTypeRadio1
        Me.MemoReceiveTypeRadio1.BackColor = System.Drawing.Color.Transparent
        Me.MemoReceiveTypeRadio1.BackgroundImage = CType(resources.GetObject("MemoReceiveTypeRadio1.BackgroundImage"), System.Drawing.Image)
        Me.MemoReceiveTypeRadio1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MemoReceiveTypeRadio1.ForeColor = System.Drawing.Color.Black
        Me.MemoReceiveTypeRadio1.Location = New System.Drawing.Point(86, 14)
        Me.MemoReceiveTypeRadio1.Name = "MemoReceiveTypeRadio1"
        Me.MemoReceiveTypeRadio1.Size = New System.Drawing.Size(140, 15)
        Me.MemoReceiveTypeRadio1.TabIndex = 103
        Me.MemoReceiveTypeRadio1.UxCheck = True
        Me.MemoReceiveTypeRadio1.UxColor = System.Drawing.Color.Black
        Me.MemoReceiveTypeRadio1.UxText = "알림창으로 알리기"
        'Panel13
        Me.Panel13.BackColor = System.Drawing.Color.White
        Me.Panel13.Controls.Add(Me.AlarmWindowHideSecond)
        Me.Panel13.Location = New System.Drawing.Point(86, 124)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(54, 25)
        Me.Panel13.TabIndex = 104
        'AlarmWindowHideSecond
        Me.AlarmWindowHideSecond.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AlarmWindowHideSecond.BackColor = System.Drawing.Color.White
        Me.AlarmWindowHideSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlarmWindowHideSecond.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AlarmWindowHideSecond.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AlarmWindowHideSecond.ForeColor = System.Drawing.Color.Black
        Me.AlarmWindowHideSecond.FormattingEnabled = True
        Me.AlarmWindowHideSecond.Items.AddRange(New Object() {"1", "3", "5", "8", "10", "15", "30"})
        Me.AlarmWindowHideSecond.Location = New System.Drawing.Point(1, 1)
        Me.AlarmWindowHideSecond.Name = "AlarmWindowHideSecond"
        Me.AlarmWindowHideSecond.Size = New System.Drawing.Size(52, 23)
        Me.AlarmWindowHideSecond.TabIndex = 541
        'Panel12
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.Controls.Add(Me.MemoReceiveHideSecond)
        Me.Panel12.Location = New System.Drawing.Point(86, 67)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(54, 25)
        Me.Panel12.TabIndex = 103
        'MemoReceiveHideSecond
        Me.MemoReceiveHideSecond.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MemoReceiveHideSecond.BackColor = System.Drawing.Color.White
        Me.MemoReceiveHideSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MemoReceiveHideSecond.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MemoReceiveHideSecond.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MemoReceiveHideSecond.ForeColor = System.Drawing.Color.Black
        Me.MemoReceiveHideSecond.FormattingEnabled = True
        Me.MemoReceiveHideSecond.Items.AddRange(New Object() {"0", "1", "3", "5", "8", "10", "15", "30"})
        Me.MemoReceiveHideSecond.Location = New System.Drawing.Point(1, 1)
        Me.MemoReceiveHideSecond.Name = "MemoReceiveHideSecond"
        Me.MemoReceiveHideSecond.Size = New System.Drawing.Size(52, 23)
        Me.MemoReceiveHideSecond.TabIndex = 541
        'UserLoginAlarmCheck
        Me.UserLoginAlarmCheck.BackColor = System.Drawing.Color.Transparent
        Me.UserLoginAlarmCheck.BackgroundImage = CType(resources.GetObject("UserLoginAlarmCheck.BackgroundImage"), System.Drawing.Image)
        Me.UserLoginAlarmCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.UserLoginAlarmCheck.ForeColor = System.Drawing.Color.Black
        Me.UserLoginAlarmCheck.Location = New System.Drawing.Point(86, 164)
        Me.UserLoginAlarmCheck.Name = "UserLoginAlarmCheck"
        Me.UserLoginAlarmCheck.Size = New System.Drawing.Size(135, 15)
        Me.UserLoginAlarmCheck.TabIndex = 113
        Me.UserLoginAlarmCheck.UxCheck = False
        Me.UserLoginAlarmCheck.UxColor = System.Drawing.Color.Black
        Me.UserLoginAlarmCheck.UxText = "사원 로그인시 알림"
        Me.UserLoginAlarmCheck.UxType = False
        'DialogAlarmCheck
        Me.DialogAlarmCheck.BackColor = System.Drawing.Color.Transparent
        Me.DialogAlarmCheck.BackgroundImage = CType(resources.GetObject("DialogAlarmCheck.BackgroundImage"), System.Drawing.Image)
        Me.DialogAlarmCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DialogAlarmCheck.ForeColor = System.Drawing.Color.Black
        Me.DialogAlarmCheck.Location = New System.Drawing.Point(86, 190)
        Me.DialogAlarmCheck.Name = "DialogAlarmCheck"
        Me.DialogAlarmCheck.Size = New System.Drawing.Size(187, 15)
        Me.DialogAlarmCheck.TabIndex = 112
        Me.DialogAlarmCheck.UxCheck = False
        Me.DialogAlarmCheck.UxColor = System.Drawing.Color.Black
        Me.DialogAlarmCheck.UxText = "대화 요청시 알림창으로 알림"
        Me.DialogAlarmCheck.UxType = False
        'WaitFlagCheck
        Me.WaitFlagCheck.BackColor = System.Drawing.Color.Transparent
        Me.WaitFlagCheck.BackgroundImage = CType(resources.GetObject("WaitFlagCheck.BackgroundImage"), System.Drawing.Image)
        Me.WaitFlagCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.WaitFlagCheck.ForeColor = System.Drawing.Color.Black
        Me.WaitFlagCheck.Location = New System.Drawing.Point(86, 241)
        Me.WaitFlagCheck.Name = "WaitFlagCheck"
        Me.WaitFlagCheck.Size = New System.Drawing.Size(15, 15)
        Me.WaitFlagCheck.TabIndex = 112
        Me.WaitFlagCheck.UxCheck = False
        Me.WaitFlagCheck.UxColor = System.Drawing.Color.Black
        Me.WaitFlagCheck.UxText = ""
        Me.WaitFlagCheck.UxType = False
        'AlarmWaveEffect
        Me.AlarmWaveEffect.BackColor = System.Drawing.Color.Transparent
        Me.AlarmWaveEffect.BackgroundImage = CType(resources.GetObject("AlarmWaveEffect.BackgroundImage"), System.Drawing.Image)
        Me.AlarmWaveEffect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AlarmWaveEffect.ForeColor = System.Drawing.Color.Black
        Me.AlarmWaveEffect.Location = New System.Drawing.Point(86, 299)
        Me.AlarmWaveEffect.Name = "AlarmWaveEffect"
        Me.AlarmWaveEffect.Size = New System.Drawing.Size(130, 15)
        Me.AlarmWaveEffect.TabIndex = 111
        Me.AlarmWaveEffect.UxCheck = False
        Me.AlarmWaveEffect.UxColor = System.Drawing.Color.Black
        Me.AlarmWaveEffect.UxText = "알림 시 소리 출력"
        Me.AlarmWaveEffect.UxType = False
        'Label14
        Me.Label14.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(2, 299)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 14)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "소리"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label23
        Me.Label23.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(2, 243)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 14)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "자리비움"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label24
        Me.Label24.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(2, 40)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 14)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "메시지"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label25
        Me.Label25.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(2, 164)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(84, 14)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "알림 창"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Panel_A03
        Me.Panel_A03.BackColor = System.Drawing.Color.White
        Me.Panel_A03.Controls.Add(Me.Panel29)
        Me.Panel_A03.Controls.Add(Me.Panel38)
        Me.Panel_A03.Controls.Add(Me.Panel36)
        Me.Panel_A03.Controls.Add(Me.Panel31)
        Me.Panel_A03.Controls.Add(Me.Panel30)
        Me.Panel_A03.Controls.Add(Me.PrivateGroupNicknameViewCheck)
        Me.Panel_A03.Controls.Add(Me.Panel18)
        Me.Panel_A03.Controls.Add(Me.CompanyGroupNicknameViewCheck)
        Me.Panel_A03.Controls.Add(Me.Panel17)
        Me.Panel_A03.Controls.Add(Me.Panel16)
        Me.Panel_A03.Controls.Add(Me.Panel19)
        Me.Panel_A03.Controls.Add(Me.Panel2)
        Me.Panel_A03.Controls.Add(Me.Label28)
        Me.Panel_A03.Controls.Add(Me.Label29)
        Me.Panel_A03.Controls.Add(Me.Label30)
        Me.Panel_A03.Location = New System.Drawing.Point(0, 66)
        Me.Panel_A03.Name = "Panel_A03"
        Me.Panel_A03.Size = New System.Drawing.Size(421, 341)
        Me.Panel_A03.TabIndex = 103
        'Panel29
        Me.Panel29.Controls.Add(Me.TextBox5)
        Me.Panel29.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel29.Location = New System.Drawing.Point(86, 297)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(302, 25)
        Me.Panel29.TabIndex = 4
        'TextBox5
        Me.TextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.ForeColor = System.Drawing.Color.Black
        Me.TextBox5.Location = New System.Drawing.Point(5, 6)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(292, 14)
        Me.TextBox5.TabIndex = 25
        'Panel38
        Me.Panel38.Controls.Add(Me.TextBox4)
        Me.Panel38.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel38.Location = New System.Drawing.Point(86, 263)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(302, 25)
        Me.Panel38.TabIndex = 3
        'TextBox4
        Me.TextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(5, 6)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(292, 14)
        Me.TextBox4.TabIndex = 25
        'Panel36
        Me.Panel36.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel36.BackColor = System.Drawing.Color.LightGray
        Me.Panel36.Location = New System.Drawing.Point(0, 335)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(421, 1)
        Me.Panel36.TabIndex = 122
        'Panel31
        Me.Panel31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.LightGray
        Me.Panel31.Location = New System.Drawing.Point(0, 146)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(421, 1)
        Me.Panel31.TabIndex = 120
        'Panel30
        Me.Panel30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.LightGray
        Me.Panel30.Location = New System.Drawing.Point(0, 48)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(421, 1)
        Me.Panel30.TabIndex = 119
        'PrivateGroupNicknameViewCheck
        Me.PrivateGroupNicknameViewCheck.BackColor = System.Drawing.Color.Transparent
        Me.PrivateGroupNicknameViewCheck.BackgroundImage = CType(resources.GetObject("PrivateGroupNicknameViewCheck.BackgroundImage"), System.Drawing.Image)
        Me.PrivateGroupNicknameViewCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PrivateGroupNicknameViewCheck.ForeColor = System.Drawing.Color.Black
        Me.PrivateGroupNicknameViewCheck.Location = New System.Drawing.Point(86, 118)
        Me.PrivateGroupNicknameViewCheck.Name = "PrivateGroupNicknameViewCheck"
        Me.PrivateGroupNicknameViewCheck.Size = New System.Drawing.Size(266, 15)
        Me.PrivateGroupNicknameViewCheck.TabIndex = 115
        Me.PrivateGroupNicknameViewCheck.UxCheck = False
        Me.PrivateGroupNicknameViewCheck.UxColor = System.Drawing.Color.Black
        Me.PrivateGroupNicknameViewCheck.UxText = "개인그룹에서 사원 대화명 보기"
        Me.PrivateGroupNicknameViewCheck.UxType = False
        'Panel18
        Me.Panel18.Controls.Add(Me.TextBox3)
        Me.Panel18.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel18.Location = New System.Drawing.Point(86, 229)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(302, 25)
        Me.Panel18.TabIndex = 2
        'TextBox3
        Me.TextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(5, 6)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(292, 14)
        Me.TextBox3.TabIndex = 25
        'CompanyGroupNicknameViewCheck
        Me.CompanyGroupNicknameViewCheck.BackColor = System.Drawing.Color.Transparent
        Me.CompanyGroupNicknameViewCheck.BackgroundImage = CType(resources.GetObject("CompanyGroupNicknameViewCheck.BackgroundImage"), System.Drawing.Image)
        Me.CompanyGroupNicknameViewCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CompanyGroupNicknameViewCheck.ForeColor = System.Drawing.Color.Black
        Me.CompanyGroupNicknameViewCheck.Location = New System.Drawing.Point(86, 94)
        Me.CompanyGroupNicknameViewCheck.Name = "CompanyGroupNicknameViewCheck"
        Me.CompanyGroupNicknameViewCheck.Size = New System.Drawing.Size(266, 15)
        Me.CompanyGroupNicknameViewCheck.TabIndex = 114
        Me.CompanyGroupNicknameViewCheck.UxCheck = False
        Me.CompanyGroupNicknameViewCheck.UxColor = System.Drawing.Color.Black
        Me.CompanyGroupNicknameViewCheck.UxText = "업체그룹에서 사원 대화명 보기"
        Me.CompanyGroupNicknameViewCheck.UxType = False
        'Panel17
        Me.Panel17.Controls.Add(Me.TextBox2)
        Me.Panel17.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel17.Location = New System.Drawing.Point(86, 195)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(302, 25)
        Me.Panel17.TabIndex = 1
        'TextBox2
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(5, 6)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(292, 14)
        Me.TextBox2.TabIndex = 25
        'Panel16
        Me.Panel16.Controls.Add(Me.TextBox1)
        Me.Panel16.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel16.Location = New System.Drawing.Point(86, 161)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(302, 25)
        Me.Panel16.TabIndex = 0
        'TextBox1
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(5, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(292, 14)
        Me.TextBox1.TabIndex = 25
        'Panel19
        Me.Panel19.BackColor = System.Drawing.Color.White
        Me.Panel19.Controls.Add(Me.DialogEndProcessCombo)
        Me.Panel19.Location = New System.Drawing.Point(86, 11)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(302, 25)
        Me.Panel19.TabIndex = 107
        'DialogEndProcessCombo
        Me.DialogEndProcessCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DialogEndProcessCombo.BackColor = System.Drawing.Color.White
        Me.DialogEndProcessCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DialogEndProcessCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DialogEndProcessCombo.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DialogEndProcessCombo.ForeColor = System.Drawing.Color.Black
        Me.DialogEndProcessCombo.FormattingEnabled = True
        Me.DialogEndProcessCombo.Items.AddRange(New Object() {"저장 여부 확인하기", "자동 저장", "저장 안함"})
        Me.DialogEndProcessCombo.Location = New System.Drawing.Point(1, 1)
        Me.DialogEndProcessCombo.Name = "DialogEndProcessCombo"
        Me.DialogEndProcessCombo.Size = New System.Drawing.Size(300, 23)
        Me.DialogEndProcessCombo.TabIndex = 541
        'Panel2
        Me.Panel2.Controls.Add(Me.MyNickNameText)
        Me.Panel2.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel2.Location = New System.Drawing.Point(86, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(302, 25)
        Me.Panel2.TabIndex = 104
        'MyNickNameText
        Me.MyNickNameText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyNickNameText.BackColor = System.Drawing.Color.White
        Me.MyNickNameText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyNickNameText.ForeColor = System.Drawing.Color.Black
        Me.MyNickNameText.Location = New System.Drawing.Point(5, 6)
        Me.MyNickNameText.Name = "MyNickNameText"
        Me.MyNickNameText.Size = New System.Drawing.Size(292, 14)
        Me.MyNickNameText.TabIndex = 25
        'Label28
        Me.Label28.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(2, 234)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 14)
        Me.Label28.TabIndex = 28
        Me.Label28.Text = "자동 메시지"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label29
        Me.Label29.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(2, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(84, 14)
        Me.Label29.TabIndex = 27
        Me.Label29.Text = "대화 내용"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label30
        Me.Label30.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(2, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(84, 14)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "대화 명"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Panel_A04
        Me.Panel_A04.BackColor = System.Drawing.Color.White
        Me.Panel_A04.Controls.Add(Me.Panel33)
        Me.Panel_A04.Controls.Add(Me.Panel32)
        Me.Panel_A04.Controls.Add(Me.Label18)
        Me.Panel_A04.Controls.Add(Me.Label17)
        Me.Panel_A04.Controls.Add(Me.Panel22)
        Me.Panel_A04.Controls.Add(Me.Panel23)
        Me.Panel_A04.Controls.Add(Me.Label19)
        Me.Panel_A04.Controls.Add(Me.Panel21)
        Me.Panel_A04.Controls.Add(Me.Label13)
        Me.Panel_A04.Controls.Add(Me.Button1)
        Me.Panel_A04.Controls.Add(Me.Panel24)
        Me.Panel_A04.Controls.Add(Me.Label15)
        Me.Panel_A04.Controls.Add(Me.Label22)
        Me.Panel_A04.Location = New System.Drawing.Point(0, 66)
        Me.Panel_A04.Name = "Panel_A04"
        Me.Panel_A04.Size = New System.Drawing.Size(421, 341)
        Me.Panel_A04.TabIndex = 104
        'Panel33
        Me.Panel33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel33.BackColor = System.Drawing.Color.LightGray
        Me.Panel33.Location = New System.Drawing.Point(0, 335)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(421, 1)
        Me.Panel33.TabIndex = 150
        'Panel32
        Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.LightGray
        Me.Panel32.Location = New System.Drawing.Point(0, 94)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(421, 1)
        Me.Panel32.TabIndex = 149
        'Panel22
        Me.Panel22.BackColor = System.Drawing.Color.White
        Me.Panel22.Controls.Add(Me.ComboBox4)
        Me.Panel22.Location = New System.Drawing.Point(149, 148)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(184, 25)
        Me.Panel22.TabIndex = 148
        'ComboBox4
        Me.ComboBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox4.BackColor = System.Drawing.Color.White
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox4.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ComboBox4.ForeColor = System.Drawing.Color.Black
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(1, 1)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(182, 23)
        Me.ComboBox4.TabIndex = 541
        'Panel23
        Me.Panel23.BackColor = System.Drawing.Color.White
        Me.Panel23.Controls.Add(Me.ComboBox3)
        Me.Panel23.Location = New System.Drawing.Point(149, 114)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(184, 25)
        Me.Panel23.TabIndex = 147
        'ComboBox3
        Me.ComboBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox3.BackColor = System.Drawing.Color.White
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox3.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ComboBox3.ForeColor = System.Drawing.Color.Black
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(1, 1)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(182, 23)
        Me.ComboBox3.TabIndex = 541
        'Panel21
        Me.Panel21.BackColor = System.Drawing.Color.White
        Me.Panel21.Controls.Add(Me.ComboBox2)
        Me.Panel21.Location = New System.Drawing.Point(150, 52)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(184, 25)
        Me.Panel21.TabIndex = 146
        'ComboBox2
        Me.ComboBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox2.BackColor = System.Drawing.Color.White
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox2.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.Color.Black
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(1, 1)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(182, 23)
        Me.ComboBox2.TabIndex = 541
        'Panel24
        Me.Panel24.BackColor = System.Drawing.Color.White
        Me.Panel24.Controls.Add(Me.ComboBox1)
        Me.Panel24.Location = New System.Drawing.Point(150, 18)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(184, 25)
        Me.Panel24.TabIndex = 107
        'ComboBox1
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.BackColor = System.Drawing.Color.White
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.Black
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(1, 1)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(182, 23)
        Me.ComboBox1.TabIndex = 541
        'Label15
        Me.Label15.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(2, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 14)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "영상"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label22
        Me.Label22.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(2, 135)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 14)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "음성"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'ToolTip1
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        'Form_Setting
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(422, 455)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Setting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "환경 설정"
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_01.ResumeLayout(False)
        Me.Panel_01.PerformLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_A05.ResumeLayout(False)
        Me.Panel_A05.PerformLayout()
        Me.Panel_A01.ResumeLayout(False)
        Me.Panel_A01.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel_D31.ResumeLayout(False)
        Me.Panel_A02.ResumeLayout(False)
        Me.Panel_A02.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel_A03.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel_A04.ResumeLayout(False)
        Me.Panel_A04.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PreDialog
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PreDialog))
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RichTextBox = New System.Windows.Forms.RichTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Icon_01 = New System.Windows.Forms.PictureBox()
        Me.Icon_03 = New System.Windows.Forms.PictureBox()
        Me.Icon_02 = New System.Windows.Forms.PictureBox()
        Me.Label_02 = New System.Windows.Forms.Label()
        Me.Label_01 = New System.Windows.Forms.Label()
        Me.Label_04 = New System.Windows.Forms.Label()
        Me.Label_03 = New System.Windows.Forms.Label()
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox_Resize = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Data_A01 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.Panel3.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        CType(Me.Icon_01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon_03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon_02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Data_A01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_OutLine.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox
        '
        Me.RichTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RichTextBox.BackColor = System.Drawing.Color.White
        Me.RichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.RichTextBox.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox.Location = New System.Drawing.Point(3, 77)
        Me.RichTextBox.MaxLength = 4000
        Me.RichTextBox.Name = "RichTextBox"
        Me.RichTextBox.ReadOnly = True
        Me.RichTextBox.Size = New System.Drawing.Size(442, 236)
        Me.RichTextBox.TabIndex = 0
        Me.RichTextBox.Text = ""
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Panel_Main)
        Me.Panel3.Controls.Add(Me.PictureBox_Min)
        Me.Panel3.Controls.Add(Me.PictureBox_Max)
        Me.Panel3.Controls.Add(Me.PictureBox_Icon)
        Me.Panel3.Controls.Add(Me.PictureBox_Close)
        Me.Panel3.Controls.Add(Me.Label_Title)
        Me.Panel3.Controls.Add(Me.PictureBox_Title)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.RichTextBox)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(200, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(448, 348)
        Me.Panel3.TabIndex = 102
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_Main.Controls.Add(Me.Icon_01)
        Me.Panel_Main.Controls.Add(Me.Icon_03)
        Me.Panel_Main.Controls.Add(Me.Icon_02)
        Me.Panel_Main.Controls.Add(Me.Label_02)
        Me.Panel_Main.Controls.Add(Me.Label_01)
        Me.Panel_Main.Controls.Add(Me.Label_04)
        Me.Panel_Main.Controls.Add(Me.Label_03)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(448, 49)
        Me.Panel_Main.TabIndex = 98
        '
        'Icon_01
        '
        Me.Icon_01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Icon_01.BackColor = System.Drawing.Color.Transparent
        Me.Icon_01.BackgroundImage = Global.Resource_Messenger.지난대화보기
        Me.Icon_01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Icon_01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon_01.Location = New System.Drawing.Point(365, 22)
        Me.Icon_01.Name = "Icon_01"
        Me.Icon_01.Size = New System.Drawing.Size(22, 22)
        Me.Icon_01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon_01.TabIndex = 88
        Me.Icon_01.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Icon_01, "대화")
        '
        'Icon_03
        '
        Me.Icon_03.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Icon_03.BackColor = System.Drawing.Color.Transparent
        Me.Icon_03.BackgroundImage = CType(resources.GetObject("Icon_03.BackgroundImage"), System.Drawing.Image)
        Me.Icon_03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Icon_03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon_03.Location = New System.Drawing.Point(422, 22)
        Me.Icon_03.Name = "Icon_03"
        Me.Icon_03.Size = New System.Drawing.Size(22, 22)
        Me.Icon_03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon_03.TabIndex = 86
        Me.Icon_03.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Icon_03, "삭제")
        '
        'Icon_02
        '
        Me.Icon_02.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Icon_02.BackColor = System.Drawing.Color.Transparent
        Me.Icon_02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Icon_02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon_02.Location = New System.Drawing.Point(394, 22)
        Me.Icon_02.Name = "Icon_02"
        Me.Icon_02.Size = New System.Drawing.Size(22, 22)
        Me.Icon_02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon_02.TabIndex = 87
        Me.Icon_02.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Icon_02, "프로필")
        '
        'Label_02
        '
        Me.Label_02.BackColor = System.Drawing.Color.Transparent
        Me.Label_02.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_02.ForeColor = System.Drawing.Color.White
        Me.Label_02.Location = New System.Drawing.Point(5, 26)
        Me.Label_02.Name = "Label_02"
        Me.Label_02.Size = New System.Drawing.Size(64, 14)
        Me.Label_02.TabIndex = 65
        Me.Label_02.Text = "날짜"
        '
        'Label_01
        '
        Me.Label_01.BackColor = System.Drawing.Color.Transparent
        Me.Label_01.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_01.ForeColor = System.Drawing.Color.White
        Me.Label_01.Location = New System.Drawing.Point(5, 7)
        Me.Label_01.Name = "Label_01"
        Me.Label_01.Size = New System.Drawing.Size(64, 14)
        Me.Label_01.TabIndex = 64
        Me.Label_01.Text = "대화상대"
        '
        'Label_04
        '
        Me.Label_04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_04.BackColor = System.Drawing.Color.Transparent
        Me.Label_04.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_04.ForeColor = System.Drawing.Color.White
        Me.Label_04.Location = New System.Drawing.Point(67, 26)
        Me.Label_04.Name = "Label_04"
        Me.Label_04.Size = New System.Drawing.Size(239, 14)
        Me.Label_04.TabIndex = 63
        '
        'Label_03
        '
        Me.Label_03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_03.BackColor = System.Drawing.Color.Transparent
        Me.Label_03.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_03.ForeColor = System.Drawing.Color.White
        Me.Label_03.Location = New System.Drawing.Point(67, 7)
        Me.Label_03.Name = "Label_03"
        Me.Label_03.Size = New System.Drawing.Size(239, 14)
        Me.Label_03.TabIndex = 62
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Global.Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(391, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 109
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Max
        '
        Me.PictureBox_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Max.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Max.Image = Global.Resource_Messenger.최대화1
        Me.PictureBox_Max.Location = New System.Drawing.Point(410, 5)
        Me.PictureBox_Max.Name = "PictureBox_Max"
        Me.PictureBox_Max.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Max.TabIndex = 108
        Me.PictureBox_Max.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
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
        Me.PictureBox_Icon.TabIndex = 99
        Me.PictureBox_Icon.TabStop = False
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(429, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Label_Title
        '
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Label_Title.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(26, 5)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(85, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "지난 대화 내용"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(448, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel2.Controls.Add(Me.PictureBox_Resize)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 316)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(448, 32)
        Me.Panel2.TabIndex = 100
        '
        'PictureBox_Resize
        '
        Me.PictureBox_Resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox_Resize.Image = Global.Resource_Messenger.받은쪽지_크기조절
        Me.PictureBox_Resize.Location = New System.Drawing.Point(430, 14)
        Me.PictureBox_Resize.Name = "PictureBox_Resize"
        Me.PictureBox_Resize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Resize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Resize.TabIndex = 104
        Me.PictureBox_Resize.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'PictureBox8
        '
        Me.PictureBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox8.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(200, 25)
        Me.PictureBox8.TabIndex = 94
        Me.PictureBox8.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(4, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 12)
        Me.Label5.TabIndex = 95
        Me.Label5.Text = "대화 상대 목록"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel14)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.PictureBox8)
        Me.Panel1.Controls.Add(Me.Data_A01)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 348)
        Me.Panel1.TabIndex = 103
        Me.Panel1.Visible = False
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel14.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel14.Location = New System.Drawing.Point(199, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(1, 348)
        Me.Panel14.TabIndex = 123
        '
        'Data_A01
        '
        Me.Data_A01.AllowUserToAddRows = False
        Me.Data_A01.AllowUserToDeleteRows = False
        Me.Data_A01.AllowUserToResizeColumns = False
        Me.Data_A01.AllowUserToResizeRows = False
        Me.Data_A01.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Data_A01.BackgroundColor = System.Drawing.Color.White
        Me.Data_A01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Data_A01.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Data_A01.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Data_A01.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(108, Byte), Integer))
        DataGridViewCellStyle37.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Data_A01.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.Data_A01.ColumnHeadersHeight = 24
        Me.Data_A01.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Data_A01.ColumnHeadersVisible = False
        Me.Data_A01.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle38.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle38.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Data_A01.DefaultCellStyle = DataGridViewCellStyle38
        Me.Data_A01.EnableHeadersVisualStyles = False
        Me.Data_A01.Location = New System.Drawing.Point(-1, 24)
        Me.Data_A01.Margin = New System.Windows.Forms.Padding(0)
        Me.Data_A01.Name = "Data_A01"
        Me.Data_A01.ReadOnly = True
        Me.Data_A01.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Data_A01.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.Data_A01.RowHeadersVisible = False
        Me.Data_A01.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle40.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Data_A01.RowsDefaultCellStyle = DataGridViewCellStyle40
        Me.Data_A01.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Data_A01.RowTemplate.ReadOnly = True
        Me.Data_A01.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Data_A01.Size = New System.Drawing.Size(200, 324)
        Me.Data_A01.TabIndex = 124
        Me.Data_A01.VirtualMode = True
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 22
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle41.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn3.HeaderText = "데이터"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.White
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel3)
        Me.Panel_OutLine.Controls.Add(Me.Panel1)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(650, 350)
        Me.Panel_OutLine.TabIndex = 104
        '
        'Form_PreDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(650, 350)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(450, 350)
        Me.Name = "Form_PreDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "지난 대화 내용"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel_Main.ResumeLayout(False)
        CType(Me.Icon_01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon_03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon_02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Data_A01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents Label_02 As System.Windows.Forms.Label
    Friend WithEvents Label_01 As System.Windows.Forms.Label
    Friend WithEvents Label_04 As System.Windows.Forms.Label
    Friend WithEvents Label_03 As System.Windows.Forms.Label
    Friend WithEvents Icon_01 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon_03 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon_02 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Data_A01 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

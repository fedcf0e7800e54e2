<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ServerInfo
    Inherits System.Windows.Forms.Form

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

    'Windows 폼 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고:  다음 프로시저는 Windows 폼 디자이너에 필요합니다.
    '수정하려면 Windows 폼 디자이너를 사용하고 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ServerInfo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Panel_01 = New System.Windows.Forms.Panel()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Button_01 = New System.Windows.Forms.Button()
        Me.Button_02 = New System.Windows.Forms.Button()
        Me.Panel_03 = New System.Windows.Forms.Panel()
        Me.Text_02 = New System.Windows.Forms.TextBox()
        Me.Panel_02 = New System.Windows.Forms.Panel()
        Me.Text_01 = New System.Windows.Forms.TextBox()
        Me.Label_02 = New System.Windows.Forms.Label()
        Me.Label_01 = New System.Windows.Forms.Label()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_01.SuspendLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        Me.Panel_03.SuspendLayout()
        Me.Panel_02.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.My.Resources.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(350, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Panel_01
        '
        Me.Panel_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_01.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_01.Controls.Add(Me.PictureBox_Close)
        Me.Panel_01.Controls.Add(Me.Label_Title)
        Me.Panel_01.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_01.Location = New System.Drawing.Point(0, 0)
        Me.Panel_01.Name = "Panel_01"
        Me.Panel_01.Size = New System.Drawing.Size(370, 25)
        Me.Panel_01.TabIndex = 122
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Global.My.Resources.Resource_Messenger.환경설정아이콘
        Me.PictureBox_Icon.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Icon.TabIndex = 118
        Me.PictureBox_Icon.TabStop = False
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Label_Title.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(26, 6)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(339, 14)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "접속할 서버 주소를 입력하세요."
        '
        'Panel_Main
        '
        Me.Panel_Main.BackColor = System.Drawing.Color.White
        Me.Panel_Main.Controls.Add(Me.Button_01)
        Me.Panel_Main.Controls.Add(Me.Button_02)
        Me.Panel_Main.Controls.Add(Me.Panel_03)
        Me.Panel_Main.Controls.Add(Me.Panel_02)
        Me.Panel_Main.Controls.Add(Me.Label_02)
        Me.Panel_Main.Controls.Add(Me.Label_01)
        Me.Panel_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(370, 155)
        Me.Panel_Main.TabIndex = 123
        '
        'Button_01
        '
        Me.Button_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Button_01.FlatAppearance.BorderSize = 0
        Me.Button_01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_01.ForeColor = System.Drawing.Color.White
        Me.Button_01.Location = New System.Drawing.Point(246, 114)
        Me.Button_01.Name = "Button_01"
        Me.Button_01.Size = New System.Drawing.Size(54, 30)
        Me.Button_01.TabIndex = 0
        Me.Button_01.Text = "확인"
        Me.Button_01.UseVisualStyleBackColor = False
        '
        'Button_02
        '
        Me.Button_02.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Button_02.FlatAppearance.BorderSize = 0
        Me.Button_02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_02.ForeColor = System.Drawing.Color.White
        Me.Button_02.Location = New System.Drawing.Point(305, 114)
        Me.Button_02.Name = "Button_02"
        Me.Button_02.Size = New System.Drawing.Size(54, 30)
        Me.Button_02.TabIndex = 1
        Me.Button_02.Text = "취소"
        Me.Button_02.UseVisualStyleBackColor = False
        '
        'Panel_03
        '
        Me.Panel_03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_03.Controls.Add(Me.Text_02)
        Me.Panel_03.Location = New System.Drawing.Point(107, 60)
        Me.Panel_03.Name = "Panel_03"
        Me.Panel_03.Size = New System.Drawing.Size(231, 25)
        Me.Panel_03.TabIndex = 3
        '
        'Text_02
        '
        Me.Text_02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_02.BackColor = System.Drawing.Color.White
        Me.Text_02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text_02.ForeColor = System.Drawing.Color.Black
        Me.Text_02.Location = New System.Drawing.Point(5, 6)
        Me.Text_02.MaxLength = 5
        Me.Text_02.Name = "Text_02"
        Me.Text_02.Size = New System.Drawing.Size(221, 14)
        Me.Text_02.TabIndex = 28
        '
        'Panel_02
        '
        Me.Panel_02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_02.Controls.Add(Me.Text_01)
        Me.Panel_02.Location = New System.Drawing.Point(107, 26)
        Me.Panel_02.Name = "Panel_02"
        Me.Panel_02.Size = New System.Drawing.Size(231, 25)
        Me.Panel_02.TabIndex = 2
        '
        'Text_01
        '
        Me.Text_01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_01.BackColor = System.Drawing.Color.White
        Me.Text_01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text_01.ForeColor = System.Drawing.Color.Black
        Me.Text_01.Location = New System.Drawing.Point(5, 6)
        Me.Text_01.MaxLength = 32
        Me.Text_01.Name = "Text_01"
        Me.Text_01.Size = New System.Drawing.Size(221, 14)
        Me.Text_01.TabIndex = 27
        '
        'Label_02
        '
        Me.Label_02.AutoSize = True
        Me.Label_02.Location = New System.Drawing.Point(25, 65)
        Me.Label_02.Name = "Label_02"
        Me.Label_02.Size = New System.Drawing.Size(57, 12)
        Me.Label_02.TabIndex = 110
        Me.Label_02.Text = "서버 포트"
        '
        'Label_01
        '
        Me.Label_01.AutoSize = True
        Me.Label_01.Location = New System.Drawing.Point(25, 31)
        Me.Label_01.Name = "Label_01"
        Me.Label_01.Size = New System.Drawing.Size(57, 12)
        Me.Label_01.TabIndex = 109
        Me.Label_01.Text = "서버 주소"
        '
        'Form_ServerInfo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(370, 180)
        Me.Controls.Add(Me.Panel_Main)
        Me.Controls.Add(Me.Panel_01)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_ServerInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "서버 주소 입력"
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_01.ResumeLayout(False)
        Me.Panel_01.PerformLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        Me.Panel_03.ResumeLayout(False)
        Me.Panel_03.PerformLayout()
        Me.Panel_02.ResumeLayout(False)
        Me.Panel_02.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel_01 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_03 As System.Windows.Forms.Panel
    Friend WithEvents Text_02 As System.Windows.Forms.TextBox
    Friend WithEvents Panel_02 As System.Windows.Forms.Panel
    Friend WithEvents Text_01 As System.Windows.Forms.TextBox
    Friend WithEvents Label_02 As System.Windows.Forms.Label
    Friend WithEvents Label_01 As System.Windows.Forms.Label
    Friend WithEvents Button_01 As System.Windows.Forms.Button
    Friend WithEvents Button_02 As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Popup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Popup))
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TransTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.LogoImage = New System.Windows.Forms.PictureBox()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.PromptLabel = New System.Windows.Forms.RichTextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Interval = 10000
        '
        'TransTimer
        '
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.LogoImage)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.TitleLabel)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(175, 110)
        Me.Panel_OutLine.TabIndex = 102
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(153, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 100
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'LogoImage
        '
        Me.LogoImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.LogoImage.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.LogoImage.Image = Global.Resource_Messenger.타이틀아이콘
        Me.LogoImage.Location = New System.Drawing.Point(4, 4)
        Me.LogoImage.Name = "LogoImage"
        Me.LogoImage.Size = New System.Drawing.Size(16, 16)
        Me.LogoImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoImage.TabIndex = 99
        Me.LogoImage.TabStop = False
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_Main.Controls.Add(Me.PromptLabel)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(173, 83)
        Me.Panel_Main.TabIndex = 98
        '
        'PromptLabel
        '
        Me.PromptLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PromptLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PromptLabel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PromptLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PromptLabel.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PromptLabel.ForeColor = System.Drawing.Color.White
        Me.PromptLabel.Location = New System.Drawing.Point(6, 7)
        Me.PromptLabel.Name = "PromptLabel"
        Me.PromptLabel.ReadOnly = True
        Me.PromptLabel.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.PromptLabel.Size = New System.Drawing.Size(161, 68)
        Me.PromptLabel.TabIndex = 63
        Me.PromptLabel.Text = ""
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.TitleLabel.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(26, 5)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(113, 14)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "..."
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(173, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_Popup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(175, 110)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Popup"
        Me.Opacity = 0R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents TransTimer As System.Windows.Forms.Timer
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents LogoImage As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PromptLabel As System.Windows.Forms.RichTextBox
End Class

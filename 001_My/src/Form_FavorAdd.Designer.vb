<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_FavorAdd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_FavorAdd))
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LinkURLText = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LinkText = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Ok_Button1 = New System.Windows.Forms.Button()
        Me.Cancel_Button1 = New System.Windows.Forms.Button()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.BackColor = System.Drawing.Color.White
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel4)
        Me.Panel_OutLine.Controls.Add(Me.Panel3)
        Me.Panel_OutLine.Controls.Add(Me.Label11)
        Me.Panel_OutLine.Controls.Add(Me.Label12)
        Me.Panel_OutLine.Controls.Add(Me.Ok_Button1)
        Me.Panel_OutLine.Controls.Add(Me.Cancel_Button1)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(350, 150)
        Me.Panel_OutLine.TabIndex = 104
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.LinkURLText)
        Me.Panel4.Location = New System.Drawing.Point(99, 66)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(238, 21)
        Me.Panel4.TabIndex = 1
        '
        'LinkURLText
        '
        Me.LinkURLText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkURLText.BackColor = System.Drawing.Color.White
        Me.LinkURLText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LinkURLText.ForeColor = System.Drawing.Color.Black
        Me.LinkURLText.Location = New System.Drawing.Point(5, 5)
        Me.LinkURLText.MaxLength = 255
        Me.LinkURLText.Name = "LinkURLText"
        Me.LinkURLText.Size = New System.Drawing.Size(228, 14)
        Me.LinkURLText.TabIndex = 30
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.LinkText)
        Me.Panel3.Location = New System.Drawing.Point(99, 36)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(238, 21)
        Me.Panel3.TabIndex = 0
        '
        'LinkText
        '
        Me.LinkText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkText.BackColor = System.Drawing.Color.White
        Me.LinkText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LinkText.ForeColor = System.Drawing.Color.Black
        Me.LinkText.Location = New System.Drawing.Point(5, 5)
        Me.LinkText.MaxLength = 32
        Me.LinkText.Name = "LinkText"
        Me.LinkText.Size = New System.Drawing.Size(228, 14)
        Me.LinkText.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 12)
        Me.Label11.TabIndex = 318
        Me.Label11.Text = "즐겨찾기 주소"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 12)
        Me.Label12.TabIndex = 317
        Me.Label12.Text = "즐겨찾기 이름"
        '
        'Ok_Button1
        '
        Me.Ok_Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ok_Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Ok_Button1.FlatAppearance.BorderSize = 0
        Me.Ok_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ok_Button1.ForeColor = System.Drawing.Color.White
        Me.Ok_Button1.Location = New System.Drawing.Point(217, 113)
        Me.Ok_Button1.Name = "Ok_Button1"
        Me.Ok_Button1.Size = New System.Drawing.Size(60, 30)
        Me.Ok_Button1.TabIndex = 315
        Me.Ok_Button1.Text = "추가"
        Me.Ok_Button1.UseVisualStyleBackColor = False
        '
        'Cancel_Button1
        '
        Me.Cancel_Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Cancel_Button1.FlatAppearance.BorderSize = 0
        Me.Cancel_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button1.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button1.Location = New System.Drawing.Point(283, 113)
        Me.Cancel_Button1.Name = "Cancel_Button1"
        Me.Cancel_Button1.Size = New System.Drawing.Size(60, 30)
        Me.Cancel_Button1.TabIndex = 316
        Me.Cancel_Button1.Text = "취소"
        Me.Cancel_Button1.UseVisualStyleBackColor = False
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
        Me.PictureBox_Close.Location = New System.Drawing.Point(329, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        '
        'Label_Title
        '
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Label_Title.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(26, 5)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(76, 14)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "즐겨찾기 추가"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(348, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Form_FavorAdd
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(350, 150)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form_FavorAdd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "즐겨찾기 추가"
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents Ok_Button1 As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LinkURLText As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LinkText As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class

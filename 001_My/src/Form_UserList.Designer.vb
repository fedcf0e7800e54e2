<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_UserList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_UserList))
        Me.SearchButton = New System.Windows.Forms.PictureBox()
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SearchText = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox_Resize = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.CompanyTree = New ExtensionTreeview()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Icon1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel_Cancel = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_Ok = New System.Windows.Forms.LinkLabel()
        Me.Ok_Button = New System.Windows.Forms.PictureBox()
        Me.Cancel_Button = New System.Windows.Forms.PictureBox()
        Me.Description_Label1 = New System.Windows.Forms.Label()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupListMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ok_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cancel_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.Image = Resource_Messenger.쪽지보관함_검색버튼
        Me.SearchButton.Location = New System.Drawing.Point(384, 369)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(20, 20)
        Me.SearchButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SearchButton.TabIndex = 67
        Me.SearchButton.TabStop = False
        Me.ToolTip1.SetToolTip(Me.SearchButton, "검색")
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.White
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel1)
        Me.Panel_OutLine.Controls.Add(Me.Panel2)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.SearchButton)
        Me.Panel_OutLine.Controls.Add(Me.CompanyTree)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(409, 420)
        Me.Panel_OutLine.TabIndex = 104
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.SearchText)
        Me.Panel1.Location = New System.Drawing.Point(3, 368)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(378, 22)
        Me.Panel1.TabIndex = 105
        '
        'SearchText
        '
        Me.SearchText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchText.BackColor = System.Drawing.Color.White
        Me.SearchText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchText.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.SearchText.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchText.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.SearchText.Location = New System.Drawing.Point(5, 4)
        Me.SearchText.Name = "SearchText"
        Me.SearchText.Size = New System.Drawing.Size(368, 14)
        Me.SearchText.TabIndex = 58
        Me.SearchText.Text = "그룹 또는 사원을 검색합니다."
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel2.Controls.Add(Me.PictureBox_Resize)
        Me.Panel2.Location = New System.Drawing.Point(0, 393)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(407, 25)
        Me.Panel2.TabIndex = 104
        '
        'PictureBox_Resize
        '
        Me.PictureBox_Resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox_Resize.Image = Resource_Messenger.쪽지보관함_크기조절
        Me.PictureBox_Resize.Location = New System.Drawing.Point(389, 7)
        Me.PictureBox_Resize.Name = "PictureBox_Resize"
        Me.PictureBox_Resize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Resize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Resize.TabIndex = 102
        Me.PictureBox_Resize.TabStop = False
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Resource_Messenger.타이틀아이콘
        Me.PictureBox_Icon.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Icon.TabIndex = 99
        Me.PictureBox_Icon.TabStop = False
        '
        'CompanyTree
        '
        Me.CompanyTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompanyTree.BackColor = System.Drawing.Color.White
        Me.CompanyTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CompanyTree.CheckBoxes = True
        Me.CompanyTree.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CompanyTree.ForeColor = System.Drawing.Color.Black
        Me.CompanyTree.Location = New System.Drawing.Point(3, 77)
        Me.CompanyTree.Name = "CompanyTree"
        Me.CompanyTree.ShowLines = False
        Me.CompanyTree.ShowPlusMinus = False
        Me.CompanyTree.ShowRootLines = False
        Me.CompanyTree.Size = New System.Drawing.Size(401, 286)
        Me.CompanyTree.TabIndex = 68
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_Main.Controls.Add(Me.Icon1)
        Me.Panel_Main.Controls.Add(Me.LinkLabel_Cancel)
        Me.Panel_Main.Controls.Add(Me.LinkLabel_Ok)
        Me.Panel_Main.Controls.Add(Me.Ok_Button)
        Me.Panel_Main.Controls.Add(Me.Cancel_Button)
        Me.Panel_Main.Controls.Add(Me.Description_Label1)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(407, 49)
        Me.Panel_Main.TabIndex = 98
        '
        'Icon1
        '
        Me.Icon1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Icon1.BackColor = System.Drawing.Color.Transparent
        Me.Icon1.BackgroundImage = CType(resources.GetObject("Icon1.BackgroundImage"), System.Drawing.Image)
        Me.Icon1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Icon1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon1.Location = New System.Drawing.Point(5, 24)
        Me.Icon1.Name = "Icon1"
        Me.Icon1.Size = New System.Drawing.Size(20, 20)
        Me.Icon1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Icon1.TabIndex = 116
        Me.Icon1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Icon1, "그룹 추가")
        '
        'LinkLabel_Cancel
        '
        Me.LinkLabel_Cancel.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_Cancel.AutoSize = True
        Me.LinkLabel_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_Cancel.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_Cancel.ForeColor = System.Drawing.Color.White
        Me.LinkLabel_Cancel.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_Cancel.LinkColor = System.Drawing.Color.White
        Me.LinkLabel_Cancel.Location = New System.Drawing.Point(374, 28)
        Me.LinkLabel_Cancel.Name = "LinkLabel_Cancel"
        Me.LinkLabel_Cancel.Size = New System.Drawing.Size(29, 19)
        Me.LinkLabel_Cancel.TabIndex = 113
        Me.LinkLabel_Cancel.TabStop = True
        Me.LinkLabel_Cancel.Text = "취소"
        Me.LinkLabel_Cancel.UseCompatibleTextRendering = True
        '
        'LinkLabel_Ok
        '
        Me.LinkLabel_Ok.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_Ok.AutoSize = True
        Me.LinkLabel_Ok.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_Ok.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_Ok.ForeColor = System.Drawing.Color.White
        Me.LinkLabel_Ok.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_Ok.LinkColor = System.Drawing.Color.White
        Me.LinkLabel_Ok.Location = New System.Drawing.Point(322, 28)
        Me.LinkLabel_Ok.Name = "LinkLabel_Ok"
        Me.LinkLabel_Ok.Size = New System.Drawing.Size(29, 19)
        Me.LinkLabel_Ok.TabIndex = 112
        Me.LinkLabel_Ok.TabStop = True
        Me.LinkLabel_Ok.Text = "확인"
        Me.LinkLabel_Ok.UseCompatibleTextRendering = True
        '
        'Ok_Button
        '
        Me.Ok_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ok_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ok_Button.Image = Resource_Messenger.확인
        Me.Ok_Button.Location = New System.Drawing.Point(303, 27)
        Me.Ok_Button.Name = "Ok_Button"
        Me.Ok_Button.Size = New System.Drawing.Size(16, 16)
        Me.Ok_Button.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ok_Button.TabIndex = 109
        Me.Ok_Button.TabStop = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cancel_Button.Image = Resource_Messenger.취소
        Me.Cancel_Button.Location = New System.Drawing.Point(355, 27)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(16, 16)
        Me.Cancel_Button.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Cancel_Button.TabIndex = 108
        Me.Cancel_Button.TabStop = False
        '
        'Description_Label1
        '
        Me.Description_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Description_Label1.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Description_Label1.ForeColor = System.Drawing.Color.White
        Me.Description_Label1.Location = New System.Drawing.Point(7, 7)
        Me.Description_Label1.Name = "Description_Label1"
        Me.Description_Label1.Size = New System.Drawing.Size(324, 14)
        Me.Description_Label1.TabIndex = 106
        Me.Description_Label1.Text = "그룹 또는 사원을 선택 후 [확인] 버튼을 눌러주세요."
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(388, 5)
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
        Me.Label_Title.Size = New System.Drawing.Size(69, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "사원 리스트"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(407, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'GroupListMenu
        '
        Me.GroupListMenu.BackColor = System.Drawing.Color.White
        Me.GroupListMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.GroupListMenu.ImageScalingSize = New System.Drawing.Size(18, 18)
        Me.GroupListMenu.Name = "UserListMenu"
        Me.GroupListMenu.Size = New System.Drawing.Size(61, 4)
        '
        'Form_UserList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(409, 420)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(340, 310)
        Me.Name = "Form_UserList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "사원 리스트"
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ok_Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cancel_Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SearchButton As System.Windows.Forms.PictureBox
    Friend WithEvents CompanyTree As ExtensionTreeview
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents Ok_Button As System.Windows.Forms.PictureBox
    Friend WithEvents Cancel_Button As System.Windows.Forms.PictureBox
    Friend WithEvents Description_Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SearchText As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel_Cancel As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_Ok As System.Windows.Forms.LinkLabel
    Friend WithEvents Icon1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupListMenu As System.Windows.Forms.ContextMenuStrip
End Class

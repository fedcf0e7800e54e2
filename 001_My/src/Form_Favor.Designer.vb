<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Favor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Favor))
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.SearchButton = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.Ok_Button1 = New System.Windows.Forms.Button()
        Me.Cancel_Button1 = New System.Windows.Forms.Button()
        Me.FavoriteTree = New ExtensionTreeview()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox_Resize = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Popup_02 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_즐겨찾기추가 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_즐겨찾기수정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_즐겨찾기삭제 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Popup_02.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.BackColor = System.Drawing.Color.White
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.SearchButton)
        Me.Panel_OutLine.Controls.Add(Me.Panel1)
        Me.Panel_OutLine.Controls.Add(Me.Ok_Button1)
        Me.Panel_OutLine.Controls.Add(Me.Cancel_Button1)
        Me.Panel_OutLine.Controls.Add(Me.FavoriteTree)
        Me.Panel_OutLine.Controls.Add(Me.Panel2)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Max)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(320, 475)
        Me.Panel_OutLine.TabIndex = 103
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.Image = Resource_Messenger.검색2
        Me.SearchButton.Location = New System.Drawing.Point(289, 378)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(24, 24)
        Me.SearchButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SearchButton.TabIndex = 317
        Me.SearchButton.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.SearchTextBox)
        Me.Panel1.Location = New System.Drawing.Point(5, 378)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(279, 24)
        Me.Panel1.TabIndex = 318
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchTextBox.BackColor = System.Drawing.Color.White
        Me.SearchTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchTextBox.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.SearchTextBox.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchTextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.SearchTextBox.Location = New System.Drawing.Point(5, 5)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(269, 14)
        Me.SearchTextBox.TabIndex = 158
        Me.SearchTextBox.Text = "바로가기 또는 즐겨찾기를 검색합니다."
        '
        'Ok_Button1
        '
        Me.Ok_Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ok_Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Ok_Button1.FlatAppearance.BorderSize = 0
        Me.Ok_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ok_Button1.ForeColor = System.Drawing.Color.White
        Me.Ok_Button1.Location = New System.Drawing.Point(108, 413)
        Me.Ok_Button1.Name = "Ok_Button1"
        Me.Ok_Button1.Size = New System.Drawing.Size(100, 30)
        Me.Ok_Button1.TabIndex = 315
        Me.Ok_Button1.Text = "즐겨찾기 추가"
        Me.Ok_Button1.UseVisualStyleBackColor = False
        '
        'Cancel_Button1
        '
        Me.Cancel_Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Cancel_Button1.FlatAppearance.BorderSize = 0
        Me.Cancel_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button1.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button1.Location = New System.Drawing.Point(213, 413)
        Me.Cancel_Button1.Name = "Cancel_Button1"
        Me.Cancel_Button1.Size = New System.Drawing.Size(100, 30)
        Me.Cancel_Button1.TabIndex = 316
        Me.Cancel_Button1.Text = "즐겨찾기 삭제"
        Me.Cancel_Button1.UseVisualStyleBackColor = False
        '
        'FavoriteTree
        '
        Me.FavoriteTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FavoriteTree.BackColor = System.Drawing.Color.White
        Me.FavoriteTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FavoriteTree.ForeColor = System.Drawing.Color.Black
        Me.FavoriteTree.HideSelection = False
        Me.FavoriteTree.ImageIndex = 0
        Me.FavoriteTree.ImageList = Me.ImageList
        Me.FavoriteTree.Indent = 22
        Me.FavoriteTree.ItemHeight = 19
        Me.FavoriteTree.Location = New System.Drawing.Point(5, 30)
        Me.FavoriteTree.Name = "FavoriteTree"
        Me.FavoriteTree.PathSeparator = "/"
        Me.FavoriteTree.SelectedImageIndex = 0
        Me.FavoriteTree.ShowLines = False
        Me.FavoriteTree.ShowNodeToolTips = True
        Me.FavoriteTree.ShowPlusMinus = False
        Me.FavoriteTree.ShowRootLines = False
        Me.FavoriteTree.Size = New System.Drawing.Size(308, 343)
        Me.FavoriteTree.TabIndex = 314
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "메인화면_폴더열림.bmp")
        Me.ImageList.Images.SetKeyName(1, "메인화면_폴더닫힘.bmp")
        Me.ImageList.Images.SetKeyName(2, "오프라인상태.png")
        Me.ImageList.Images.SetKeyName(3, "온라인상태.png")
        Me.ImageList.Images.SetKeyName(4, "자리비움상태.png")
        Me.ImageList.Images.SetKeyName(5, "다른작업중상태.png")
        Me.ImageList.Images.SetKeyName(6, "통화중상태.png")
        Me.ImageList.Images.SetKeyName(7, "회의중상태.png")
        Me.ImageList.Images.SetKeyName(8, "외근중상태.png")
        Me.ImageList.Images.SetKeyName(9, "메인화면_즐겨찾기상태.bmp")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel2.Controls.Add(Me.PictureBox_Resize)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.ForeColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(0, 448)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(318, 25)
        Me.Panel2.TabIndex = 110
        '
        'PictureBox_Resize
        '
        Me.PictureBox_Resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox_Resize.Image = Resource_Messenger.받은쪽지_크기조절
        Me.PictureBox_Resize.Location = New System.Drawing.Point(300, 7)
        Me.PictureBox_Resize.Name = "PictureBox_Resize"
        Me.PictureBox_Resize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Resize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Resize.TabIndex = 102
        Me.PictureBox_Resize.TabStop = False
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(261, 5)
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
        Me.PictureBox_Max.Image = Resource_Messenger.최대화1
        Me.PictureBox_Max.Location = New System.Drawing.Point(280, 5)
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
        Me.PictureBox_Icon.Image = Resource_Messenger.타이틀아이콘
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
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(299, 5)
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
        Me.Label_Title.Size = New System.Drawing.Size(199, 14)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "자주가는 사이트를 추가할 수 있습니다."
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(318, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Popup_02
        '
        Me.Popup_02.BackColor = System.Drawing.Color.White
        Me.Popup_02.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Popup_02.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_즐겨찾기추가, Me.Menu_즐겨찾기수정, Me.Menu_즐겨찾기삭제})
        Me.Popup_02.Name = "ContextMenuStrip1"
        Me.Popup_02.ShowImageMargin = False
        Me.Popup_02.ShowItemToolTips = False
        Me.Popup_02.Size = New System.Drawing.Size(122, 70)
        '
        'Menu_즐겨찾기추가
        '
        Me.Menu_즐겨찾기추가.Checked = True
        Me.Menu_즐겨찾기추가.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Menu_즐겨찾기추가.ForeColor = System.Drawing.Color.Black
        Me.Menu_즐겨찾기추가.Name = "Menu_즐겨찾기추가"
        Me.Menu_즐겨찾기추가.Size = New System.Drawing.Size(121, 22)
        Me.Menu_즐겨찾기추가.Text = "즐겨찾기 추가"
        '
        'Menu_즐겨찾기수정
        '
        Me.Menu_즐겨찾기수정.ForeColor = System.Drawing.Color.Black
        Me.Menu_즐겨찾기수정.Name = "Menu_즐겨찾기수정"
        Me.Menu_즐겨찾기수정.Size = New System.Drawing.Size(121, 22)
        Me.Menu_즐겨찾기수정.Text = "즐겨찾기 수정"
        '
        'Menu_즐겨찾기삭제
        '
        Me.Menu_즐겨찾기삭제.ForeColor = System.Drawing.Color.Black
        Me.Menu_즐겨찾기삭제.Name = "Menu_즐겨찾기삭제"
        Me.Menu_즐겨찾기삭제.Size = New System.Drawing.Size(121, 22)
        Me.Menu_즐겨찾기삭제.Text = "즐겨찾기 삭제"
        '
        'Form_Favor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(320, 475)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(320, 450)
        Me.Name = "Form_Favor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "즐겨찾기"
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Popup_02.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents FavoriteTree As ExtensionTreeview
    Friend WithEvents Ok_Button1 As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Popup_02 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu_즐겨찾기추가 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_즐겨찾기삭제 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchButton As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Menu_즐겨찾기수정 As System.Windows.Forms.ToolStripMenuItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_QuetionBox
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_QuetionBox))
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.Panel_01 = New System.Windows.Forms.Panel()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.LinkLabel_Cancel = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_Ok = New System.Windows.Forms.LinkLabel()
        Me.Ok_Button = New System.Windows.Forms.PictureBox()
        Me.Close_Button = New System.Windows.Forms.PictureBox()
        Me.Description_Label2 = New System.Windows.Forms.Label()
        Me.Description_Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel_01.SuspendLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.Ok_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Close_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel_01)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(442, 98)
        Me.Panel_OutLine.TabIndex = 103
        '
        'Panel_01
        '
        Me.Panel_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_01.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_01.Controls.Add(Me.Label_Title)
        Me.Panel_01.Controls.Add(Me.PictureBox_Close)
        Me.Panel_01.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_01.Location = New System.Drawing.Point(0, 0)
        Me.Panel_01.Name = "Panel_01"
        Me.Panel_01.Size = New System.Drawing.Size(440, 25)
        Me.Panel_01.TabIndex = 115
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Icon.BackgroundImage = Global.Resource_Messenger.타이틀아이콘
        Me.PictureBox_Icon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Icon.TabIndex = 99
        Me.PictureBox_Icon.TabStop = False
        '
        'Label_Title
        '
        Me.Label_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Label_Title.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(26, 5)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(280, 14)
        Me.Label_Title.TabIndex = 95
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(421, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.Panel_Main.Controls.Add(Me.LinkLabel_Cancel)
        Me.Panel_Main.Controls.Add(Me.LinkLabel_Ok)
        Me.Panel_Main.Controls.Add(Me.Ok_Button)
        Me.Panel_Main.Controls.Add(Me.Close_Button)
        Me.Panel_Main.Controls.Add(Me.Description_Label2)
        Me.Panel_Main.Controls.Add(Me.Description_Label1)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(440, 72)
        Me.Panel_Main.TabIndex = 98
        '
        'LinkLabel_Cancel
        '
        Me.LinkLabel_Cancel.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_Cancel.AutoSize = True
        Me.LinkLabel_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_Cancel.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_Cancel.ForeColor = System.Drawing.Color.White
        Me.LinkLabel_Cancel.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_Cancel.LinkColor = System.Drawing.Color.White
        Me.LinkLabel_Cancel.Location = New System.Drawing.Point(408, 51)
        Me.LinkLabel_Cancel.Name = "LinkLabel_Cancel"
        Me.LinkLabel_Cancel.Size = New System.Drawing.Size(29, 19)
        Me.LinkLabel_Cancel.TabIndex = 111
        Me.LinkLabel_Cancel.TabStop = True
        Me.LinkLabel_Cancel.Text = "취소"
        Me.LinkLabel_Cancel.UseCompatibleTextRendering = True
        '
        'LinkLabel_Ok
        '
        Me.LinkLabel_Ok.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_Ok.AutoSize = True
        Me.LinkLabel_Ok.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_Ok.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_Ok.ForeColor = System.Drawing.Color.White
        Me.LinkLabel_Ok.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_Ok.LinkColor = System.Drawing.Color.White
        Me.LinkLabel_Ok.Location = New System.Drawing.Point(355, 51)
        Me.LinkLabel_Ok.Name = "LinkLabel_Ok"
        Me.LinkLabel_Ok.Size = New System.Drawing.Size(29, 19)
        Me.LinkLabel_Ok.TabIndex = 110
        Me.LinkLabel_Ok.TabStop = True
        Me.LinkLabel_Ok.Text = "확인"
        Me.LinkLabel_Ok.UseCompatibleTextRendering = True
        '
        'Ok_Button
        '
        Me.Ok_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ok_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ok_Button.Image = Global.Resource_Messenger.확인
        Me.Ok_Button.Location = New System.Drawing.Point(336, 50)
        Me.Ok_Button.Name = "Ok_Button"
        Me.Ok_Button.Size = New System.Drawing.Size(16, 16)
        Me.Ok_Button.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Ok_Button.TabIndex = 109
        Me.Ok_Button.TabStop = False
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Close_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Close_Button.Image = Global.Resource_Messenger.취소
        Me.Close_Button.Location = New System.Drawing.Point(389, 50)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(16, 16)
        Me.Close_Button.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Close_Button.TabIndex = 108
        Me.Close_Button.TabStop = False
        '
        'Description_Label2
        '
        Me.Description_Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Description_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Description_Label2.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Description_Label2.ForeColor = System.Drawing.Color.White
        Me.Description_Label2.Location = New System.Drawing.Point(7, 27)
        Me.Description_Label2.Name = "Description_Label2"
        Me.Description_Label2.Size = New System.Drawing.Size(426, 14)
        Me.Description_Label2.TabIndex = 107
        Me.Description_Label2.Text = ".."
        '
        'Description_Label1
        '
        Me.Description_Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Description_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Description_Label1.Font = New System.Drawing.Font("돋움", 8.999999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Description_Label1.ForeColor = System.Drawing.Color.White
        Me.Description_Label1.Location = New System.Drawing.Point(8, 8)
        Me.Description_Label1.Name = "Description_Label1"
        Me.Description_Label1.Size = New System.Drawing.Size(426, 14)
        Me.Description_Label1.TabIndex = 106
        Me.Description_Label1.Text = ".."
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_QuetionBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(442, 98)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_QuetionBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ".."
        Me.TopMost = True
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_01.ResumeLayout(False)
        Me.Panel_01.PerformLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        CType(Me.Ok_Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Close_Button, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents Description_Label2 As System.Windows.Forms.Label
	Friend WithEvents Description_Label1 As System.Windows.Forms.Label
    Friend WithEvents Ok_Button As System.Windows.Forms.PictureBox
    Friend WithEvents Close_Button As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel_Cancel As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_Ok As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel_01 As System.Windows.Forms.Panel
	Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
	Friend WithEvents Label_Title As System.Windows.Forms.Label
	Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_gonji3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_gonji3))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Ux_Check = New Global.Ux_Check()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(658, 483)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("", System.UriKind.Relative)
        '
        'Ux_Check
        '
        Me.Ux_Check.BackColor = System.Drawing.Color.Transparent
        Me.Ux_Check.BackgroundImage = CType(resources.GetObject("Ux_Check.BackgroundImage"), System.Drawing.Image)
        Me.Ux_Check.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Ux_Check.ForeColor = System.Drawing.Color.Black
        Me.Ux_Check.Location = New System.Drawing.Point(5, 491)
        Me.Ux_Check.Name = "Ux_Check"
        Me.Ux_Check.Size = New System.Drawing.Size(223, 15)
        Me.Ux_Check.TabIndex = 103
        Me.Ux_Check.UxCheck = False
        Me.Ux_Check.UxColor = System.Drawing.Color.Black
        Me.Ux_Check.UxText = "오늘은 이 팝업을 띄우지 않습니다."
        Me.Ux_Check.UxType = False
        '
        'Form_gonji3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(659, 512)
        Me.Controls.Add(Me.Ux_Check)
        Me.Controls.Add(Me.WebBrowser1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_gonji3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "세무사랑2 팝업공지"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Ux_Check As Global.Ux_Check
End Class

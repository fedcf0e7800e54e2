Partial Class Form_Dialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents RichTextBox As RichTextBoxEx
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents SendButton As System.Windows.Forms.PictureBox
    Friend WithEvents UserListMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents LowerImage As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu_대화내용저장하기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_받은파일폴더열기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_지난대화보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_창닫기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_초대하기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_쪽지보내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_파일보내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_내상태설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_내대화명설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_항상위 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_환경설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_온라인 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_자리비움 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_다른작업중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_통화중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_회의중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_외근중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu_홈페이지가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PopupMenu_대화내용복사 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_대화내용모두선택 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MiniPopupMenu_붙여넣기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_모두선택 As System.Windows.Forms.ToolStripMenuItem
End Class

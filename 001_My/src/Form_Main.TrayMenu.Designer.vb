Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents MiniPopupMenu_외근중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_내대화명설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_Line1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MiniPopupMenu_로그아웃 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_끝내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrayPopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TrayPopupMenu_홈페이지가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TrayPopupMenu_내상태설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_온라인 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_자리비움 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_다른작업중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_통화중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_회의중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_외근중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_환경설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_Line2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TrayPopupMenu_로그인 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_로그아웃 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_Line3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TrayPopupMenu_메신저열기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPopupMenu_끝내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActionTimer As System.Windows.Forms.Timer
    Friend WithEvents StateTimer As System.Windows.Forms.Timer
    Friend WithEvents WaitTimer As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrivateTree As ExtensionTreeview
    Friend WithEvents CompanyTree As ExtensionTreeview
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchButton As System.Windows.Forms.PictureBox
    Friend WithEvents Label_MainCopyright As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Picture_Memo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Ad2 As System.Windows.Forms.Panel
    Friend WithEvents Picture_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents FavoriteTree As ExtensionTreeview
    Friend WithEvents Picture_Company As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Private As System.Windows.Forms.PictureBox

End Class

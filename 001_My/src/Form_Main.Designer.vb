Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents MyImage As System.Windows.Forms.PictureBox
    Friend WithEvents MyNickNameLabel As System.Windows.Forms.Label
    Friend WithEvents MyName As System.Windows.Forms.Label
    Friend WithEvents MemoLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LoginPanel As System.Windows.Forms.Panel
    Friend WithEvents LoggingPanel As System.Windows.Forms.Panel
    Friend WithEvents LoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents LoginID As System.Windows.Forms.TextBox
    Friend WithEvents TreePanel As System.Windows.Forms.Panel
    Friend WithEvents PopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PopupMenu_쪽지보내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_대화하기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_파일보내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_Line1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PopupMenu_친구추가 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_친구삭제 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_Line2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PopupMenu_그룹추가 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_그룹이름변경 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_그룹삭제 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_Line3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PopupMenu_모든사원보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_접속한사원만보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_프로필 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_환경설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PopupMenu_그룹전체열기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_그룹전체닫기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MiniPopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MiniPopupMenu_내상태설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_온라인 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_자리비움 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_다른작업중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_통화중 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_회의중 As System.Windows.Forms.ToolStripMenuItem
End Class

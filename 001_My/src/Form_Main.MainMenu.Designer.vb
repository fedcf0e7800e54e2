Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ReLoginTimer As System.Windows.Forms.Timer
    Friend WithEvents Label_Relogin1 As System.Windows.Forms.Label
    Friend WithEvents Label_Relogin2 As System.Windows.Forms.Label
    Friend WithEvents Button_LoginCancel As System.Windows.Forms.Button
    Friend WithEvents Button_Register As System.Windows.Forms.Button
    Friend WithEvents Button_Login As System.Windows.Forms.Button
    Friend WithEvents Panel_01 As System.Windows.Forms.Panel
    Friend WithEvents Label_03 As System.Windows.Forms.Label
    Friend WithEvents Label_04 As System.Windows.Forms.Label
    Friend WithEvents Popup_01 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu_항상위 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_환경설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Line01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_내아이피 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_지사일정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_메모지 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_웹하드 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_파일복구 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_시스템최적화 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_화상강의 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_전자우편 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_문자보내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_즐겨찾기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_공지사항 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_공지사항팝업관리 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Line02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_홈페이지 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_메신저정보 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Line03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_친구추가 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_친구삭제 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_그룹추가 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_그룹이름변경 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_그룹삭제 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Line04 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_로그아웃 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_종료 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Picture_gongji As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_fileopen As System.Windows.Forms.PictureBox
    Friend WithEvents IDSaveCheckBox As Ux_Check
    Friend WithEvents AutoLoginCheckBox As Ux_Check
    Friend WithEvents Panel_Ad1 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class

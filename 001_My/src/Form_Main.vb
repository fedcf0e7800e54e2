Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.ComponentModel
Imports System.Threading
Imports System.Media
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared WithEvents let handler methods attach through Handles clauses, and assigning
    ''' a different control to one of these fields moves those handlers from the old instance to the
    ''' new one, so replacing a control at run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Picture_Q01 through Picture_Q11 are eleven separate PictureBox fields listed out of numeric
    ''' order; declaration order has no effect on layout, which comes from the properties and parent
    ''' containers set where the controls are created.
    ''' </summary>
    Friend WithEvents Picture_Q01 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q10 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q09 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q08 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q07 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q06 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q05 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q04 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q03 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q02 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Q11 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The menu items and separators declared after Popup_02 appear in that menu only once they are
    ''' added to its Items collection, so declaring them as fields does not place them in the menu.
    ''' </summary>
    Friend WithEvents Popup_02 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PopupMenu_전체그룹보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_내그룹만보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Popup_접속한사원만보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_회원추가 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Picture_Ad2 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Ad1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Combo_X01 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Picture_Ad3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_X01 As System.Windows.Forms.Panel
    Friend WithEvents Text_X01 As System.Windows.Forms.TextBox
    Friend WithEvents Picture_X02 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_X01 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_A09 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The three column fields shape Data_A01 only after they are added to its Columns collection,
    ''' and the image column shows images rather than text in its cells.
    ''' </summary>
    Friend WithEvents Data_A01 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TempRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Popup_03 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_DelS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_DelA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel14 As System.Windows.Forms.Panel

    ''' <summary>
    ''' DragTreeNode stays Nothing until code assigns a node, so any code that reads it must handle
    ''' Nothing.
    ''' </summary>
    Private DragTreeNode As TreeNode

    ''' <summary>
    ''' Integer fields start at 0 until code assigns them.
    ''' </summary>
    Private LoginCounter As Integer
    ''' <summary>
    ''' UserCounter, like LoginCounter, is an instance field rather than Shared, so each new
    ''' Form_Main keeps its own count and nothing carries over between instances.
    ''' </summary>
    Private UserCounter As Integer

End Class

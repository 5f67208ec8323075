Option Compare Text
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.Util
Imports System.Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds the form's controls as Friend WithEvents fields in the designer-generated half of a
    ''' partial class. Designer code can create and assign them, and handlers elsewhere in FrmDOC
    ''' can bind to their events with Handles clauses. The fields cover layout panels, labels,
    ''' buttons, text boxes, a check box, two tab pages, two DataGridView grids, a context menu with
    ''' menu items, and two controls of the project types Uc_Gys and UC_imglist. Friend access lets
    ''' any code in the same assembly reach each control directly.
    ''' </summary>
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new menu item to it moves every Handles-bound
    ''' handler from the old instance to the new one. Until it is assigned, the field is Nothing and
    ''' none of those handlers can run.
    ''' </summary>
    Friend WithEvents 光标模式更改零售价方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btncgjh As System.Windows.Forms.Button
    Friend WithEvents btnpfxs As System.Windows.Forms.Button
    Friend WithEvents TabPage_history_xs As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_history_jh As System.Windows.Forms.TabPage
    Friend WithEvents dgvhistory_pf As System.Windows.Forms.DataGridView
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dgvhistory_jh As System.Windows.Forms.DataGridView
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents chkCzsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents btnSet_doc_yw_newadd_mode As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_doc_yw_newadd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnudoc_yw_newadd_simp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudoc_yw_newadd_all As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnselectdw As System.Windows.Forms.Button
    Friend WithEvents btnselecthjh As System.Windows.Forms.Button
    Friend WithEvents btnselectpp As System.Windows.Forms.Button
    Friend WithEvents btnselectcd As System.Windows.Forms.Button
    ''' <summary>
    ''' Uc_Gys is a control type from this project. As a WithEvents field, its declared events can
    ''' be handled through Handles clauses in the same way as the standard controls.
    ''' </summary>
    Friend WithEvents Uc_Gys1 As WindowsApplication1.Uc_Gys
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents txthyzk As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents UC_imglist1 As WindowsApplication1.UC_imglist
    Friend WithEvents btnsplib As System.Windows.Forms.Button
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Typed as ToolStripSeparator rather than ToolStripMenuItem, so it draws a divider line in its
    ''' menu instead of a clickable entry. ToolStripMenuItem4 below is declared the same way.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 商品编码自动创建规则ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 获取最新商品编码依据自动创建规则F8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnhistory_pf_more As System.Windows.Forms.Button
    Friend WithEvents btnhistory_jh_more As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtjfhgds As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label


End Class

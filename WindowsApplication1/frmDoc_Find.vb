' Declares the control fields and the disposal logic for a product search form, as one part of a
' partial class marked with the DesignerGenerated attribute. Its fields are context-menu items,
' separators, buttons, labels, a combo box and a check box. They are declared WithEvents so that
' handlers in another part of the class can attach to them with Handles clauses. A public string
' array is also exposed for other code to read or fill.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDoc_Find
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Dispose still runs if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing = True), and only if
            ' the container was created; when the form holds no container-managed components,
            ' components stays Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal runs on both the explicit and the finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Reassigning any WithEvents field moves its Handles-bound event handlers to the new object
    ''' automatically.
    ''' </summary>
    Friend WithEvents 复制条形码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制商品名称ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fields named ToolStripMenuItem plus a number are declared as ToolStripSeparator, not as menu
    ''' items, so they carry no Click logic.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 设置查询结果显示顺序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbselect_readme As System.Windows.Forms.Label
    Friend WithEvents btnhelp As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 显示两种单价的差价利润ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示与商品发生过采购业务的供应商ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 将当前选中行置为选取状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 取消当前选中行的选取状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 选取所有行ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 反向选取所有行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 取消所有行的选取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 将商品信息直接下发到大华秤ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnpan_find_disp As System.Windows.Forms.Button
    Friend WithEvents 表格式录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbdisp_mode As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnchgsl As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnprnpos As System.Windows.Forms.Button
    Friend WithEvents 查看商品图片ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 生成商品二维码微商城ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 隐藏没有选中的行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 隐藏选中的行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示所有行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkdoc_find_dt_save As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing until assigned or ReDim'd; it must be
    ''' checked before indexing or reading Length.
    ''' </summary>
    Public Select_SP_2() As String


End Class

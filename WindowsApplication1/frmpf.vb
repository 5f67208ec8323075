' Declares part of a Windows form: a Dispose override that frees the designer's component
' container, a button, a context menu with its items, and private state fields. Option Compare
' Text makes string comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base disposal run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, and are skipped when the
            ' container is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnth As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_th As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 进行提货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 查看商品的提货操作记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从Excel文件导入商品信息数量单价折扣 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btndj_hd As System.Windows.Forms.Button

    Private _Cur_Dj_Type As String

    '以下用于网格设置

    '以下是新的 DGV 设置用

    '以下用于商品

    Private _Th_Flag As Boolean
    Private _Zf_Flag As Boolean

    ''' <summary>
    ''' Both arrays are declared without bounds, so they stay Nothing until assigned or ReDim'd.
    ''' </summary>
    Dim Check_Kcsl_SPBH() As String
    Dim Check_Kcsl_SL() As Decimal


End Class

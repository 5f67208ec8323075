Option Strict Off
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added no non-visual components. The
            ' disposing check limits managed cleanup to explicit Dispose calls and skips finalizer
            ' calls.
            If disposing AndAlso components IsNot Nothing Then
                ' Container.Dispose disposes each component that was added to the container, so
                ' non-visual components registered there are released here rather than through the
                ' Controls tree.
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base control is still torn down even if disposing the
            ' component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are WithEvents fields, so any Handles clauses follow the field. Assigning a different
    ''' control moves those handlers to it, and setting the field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents Pandj As System.Windows.Forms.Panel
    ''' <summary>
    ''' Setting Checked from code raises CheckedChanged just as a click does, so any handler on
    ''' these ChkDefault_ boxes also runs when another member ticks or clears them.
    ''' </summary>
    Friend WithEvents ChkDefault_dj As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A TextBox's Text is "" rather than Nothing when empty, and TextChanged fires for assignments
    ''' made in code too, not only for typing.
    ''' </summary>
    Friend WithEvents txtdj As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, so renaming
    ''' or removing one can break callers outside this class.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ChkDefault_bzq As System.Windows.Forms.CheckBox
    Friend WithEvents PanRq As System.Windows.Forms.Panel
    ''' <summary>
    ''' A DateTimePicker's Value is a DateTime and can't be blank; assigning a value outside the
    ''' MinDate to MaxDate range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents DTPscrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPdqrq As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' SelectedIndex is -1 while no list item is chosen; when the drop-down style allows typing,
    ''' Text can hold a value that is not in Items.
    ''' </summary>
    Friend WithEvents CmbBzq_dw As System.Windows.Forms.ComboBox
    Friend WithEvents Txtbzq As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ChkDefault_dqrq As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDefault_scrq As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolStripMenuItem does not make sibling items exclusive: ticking one leaves the others'
    ''' Checked unchanged, so a one-of-several choice among these items has to be kept in code, and
    ''' Checked toggles on click only when CheckOnClick is True.
    ''' </summary>
    Friend WithEvents 退货数量超过可退数提醒ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退货数量超过可退数ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退货数量超过可退数不提醒ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite the MenuItem suffix this is a ToolStripSeparator: it has no Checked state or
    ''' drop-down items and only draws a dividing line; the same holds for every field here whose
    ''' name starts with Line, and for ToolStripMenuItem1 to ToolStripMenuItem4.
    ''' </summary>
    Friend WithEvents Line退货数量超过可退数ToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 商品备注不录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line商品备注ToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 商品备注要求录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品备注ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbhjh As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Hiding or disabling a Panel hides or disables every control placed inside it, whatever that
    ''' child's own Visible or Enabled setting is.
    ''' </summary>
    Friend WithEvents Panbz As System.Windows.Forms.Panel
    Friend WithEvents txtbz As System.Windows.Forms.TextBox
    Friend WithEvents ChkDefault_bz As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ChkDefault_hjh As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Btnok and btnSet_sp_find are plain Button fields. Any default-button or Enter-key behaviour
    ''' for them has to be wired up somewhere other than this declaration.
    ''' </summary>
    Friend WithEvents Panbtn As System.Windows.Forms.Panel
    Friend WithEvents Btnok As System.Windows.Forms.Button
    Friend WithEvents btnSet_sp_find As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panhjh As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ChkDefault_zk As System.Windows.Forms.CheckBox
    Friend WithEvents PanZk As System.Windows.Forms.Panel
    Friend WithEvents txtzk As System.Windows.Forms.TextBox
    Friend WithEvents 货架号不录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 货架号要求录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears on right-click only for controls whose ContextMenuStrip property
    ''' points to it, or when Show is called; declaring it here attaches it to nothing.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 添加新商品档案ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineAddNewspToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 商品录入时的筛选设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line单价取值ToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 单价取值ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零售价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批发价1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批发价2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批发价3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 进货价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 最后进货价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 按客户信息中设定的定价方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line折扣ToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 折扣ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 折扣要求录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 折扣不录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line保质期生产日期到期日期ToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 保质期生产日期到期日期ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日期所有商品都录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日期只有商品的保质期不为0的才显示录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日期不录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line存放的货架号ToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 存放的货架号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Labels can't take focus, so Tab order and Enter-key navigation pass over lbthsl,
    ''' lbthsl_DispText, lbslname and lbspxx.
    ''' </summary>
    Friend WithEvents lbthsl As System.Windows.Forms.Label
    Friend WithEvents lbthsl_DispText As System.Windows.Forms.Label
    Friend WithEvents ChkDefault_sl As System.Windows.Forms.CheckBox
    Friend WithEvents Txtsl As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_spbh As System.Windows.Forms.Button
    Friend WithEvents TxtSpbh As System.Windows.Forms.TextBox
    Friend WithEvents lbslname As System.Windows.Forms.Label
    Friend WithEvents 导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 从txt文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从Excel文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 从进货单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从批发单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从盘点单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从报损单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从报溢单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从转仓单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A disabled ToolStripMenuItem raises no Click for the user and its drop-down can't be opened,
    ''' so disabling a parent item also shuts off its sub-items.
    ''' </summary>
    Friend WithEvents 录入相同商品的处理方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 进行提示并选择处理方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新增一行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数量累加在相同商品上ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用新录入的数量覆盖相同商品的数量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 跳过相同的商品不添加商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 促销价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 优先使用记忆的上次进货单价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从调拨单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 按条件筛选导入商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanXLH As System.Windows.Forms.Panel
    Friend WithEvents TxtXLH As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 序列号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 序列号要求录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 序列号不录入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line序列号ToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Pansp As System.Windows.Forms.Panel
    Friend WithEvents Panrow1 As System.Windows.Forms.Panel
    Friend WithEvents Panrow2 As System.Windows.Forms.Panel
    Friend WithEvents Panthsl As System.Windows.Forms.Panel
    Friend WithEvents 查看商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbspxx As System.Windows.Forms.Label
    Friend WithEvents 删除商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Panel1, Button1 and Button2 keep the designer's default names; what each does is set by its
    ''' Handles clauses and properties, not by anything in the name.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panrowspxx As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents 定制格式导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' PerformClick on a Button raises Click only while the button can be selected, so calling it
    ''' on a hidden or disabled button does nothing.
    ''' </summary>
    Friend WithEvents btnselecthjh As System.Windows.Forms.Button
    Friend WithEvents autoenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This is a public field, so any code holding the control can read or overwrite it at any
    ''' time, and no event fires when it changes.
    ''' </summary>
    Public Already_Find_spbh As String   '用于通过其它方式查找到商品后的返回商品编号
    '2012.7.16增加
    Private Class_Dgv As Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Neither SqlStr nor Dt has an initializer. Both are Nothing until assigned, so any member
    ''' that uses them must run after they are set or it throws NullReferenceException.
    ''' </summary>
    Private SqlStr As System.Text.StringBuilder
    ''' <summary>
    ''' Option Strict Off lets values read from Dt's rows, which come back as Object, convert
    ''' implicitly at run time; a DBNull cell then throws InvalidCastException when it is assigned
    ''' to a String or numeric variable.
    ''' </summary>
    Private Dt As System.Data.DataTable

    ''' <summary>
    ''' These String fields start as Nothing. VB's = operator treats Nothing as equal to "", so
    ''' comparisons with "" succeed, but calling a String method on an unassigned field throws.
    ''' </summary>
    Private DjType As String
    ''' <summary>
    ''' Both flags start as False until something sets them.
    ''' </summary>
    Private Have_BzRq_Hjh_Flag As Boolean
    ''' <summary>
    ''' Set_Th_Flag reads and writes this field directly, with no validation or side effect.
    ''' </summary>
    Private Th_Flag As Boolean '退货标志
    ''' <summary>
    ''' Written by Set_Dwbh; in that file Option Compare Text makes string = comparisons ignore
    ''' case, while comparisons in this file follow whatever Option Compare setting applies here.
    ''' </summary>
    Private Dwbh As String
    ''' <summary>
    ''' Set_Dwbh passes this field and Dj_Val_Yxjy to Get_kh_DefaultDjType only for the two document
    ''' types it checks; otherwise both keep their previous value, which is Nothing until something
    ''' sets it.
    ''' </summary>
    Private Dj_Val_type As String
    Private Dj_Val_Yxjy As String '是否优先使用记忆的上次进货单价

    Private Dgv_Name As String

    Private CkName As String
    ''' <summary>
    ''' Created when the control is constructed, so SP is never Nothing unless code assigns it; one
    ''' instance serves all members of this control.
    ''' </summary>
    Private SP As New Class_SP
End Class

' Declares the state of the frmqt form: the controls it shows, held as Friend WithEvents fields,
' plus the arrays, strings and helper objects that the form's methods share. Nothing here runs.
' Every field starts at its type's default: Nothing for objects, strings and arrays, and 0 for the
' Integer. So each value has to be assigned before anything reads it. Friend members can be
' reached from any code in the same assembly. The Public ones can be reached from any code that
' holds a reference to the form.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports WindowsApplication1.Class_SkyUtil

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    '必需的组件设计器
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each control field is declared WithEvents, a method can attach to its events with a
    ''' Handles clause. Assigning a new object to the field moves those handlers onto the new
    ''' object. Renaming a field breaks every Handles clause and reference that spells the old name.
    ''' </summary>
    Friend WithEvents pantop As System.Windows.Forms.Panel
    Friend WithEvents txtdjbh As System.Windows.Forms.Label
    Friend WithEvents txtgh As System.Windows.Forms.Label
    Friend WithEvents chkprn As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtjyzk As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents optxs As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LBCK As System.Windows.Forms.Label
    Friend WithEvents btnhyk As System.Windows.Forms.Button
    Friend WithEvents optth As System.Windows.Forms.RadioButton
    Friend WithEvents chkdefault_sl As System.Windows.Forms.CheckBox
    Friend WithEvents txtsl As System.Windows.Forms.TextBox
    Friend WithEvents txtbhtm As System.Windows.Forms.TextBox
    Friend WithEvents LBBHTM As System.Windows.Forms.Label
    Friend WithEvents txthjsl As System.Windows.Forms.TextBox
    Friend WithEvents lbjsfs_mc As System.Windows.Forms.Label
    Friend WithEvents txthjje As System.Windows.Forms.TextBox
    Friend WithEvents btnchgSL As System.Windows.Forms.Button
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnjyzk As System.Windows.Forms.Button
    Friend WithEvents btndpzk As System.Windows.Forms.Button
    Friend WithEvents btnqxjy As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents LBDJBZ As System.Windows.Forms.Label
    Friend WithEvents dgvprn As System.Windows.Forms.DataGridView
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents txthjspzl As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LBHY As System.Windows.Forms.Label
    Friend WithEvents BtnChg_ZD_Je As System.Windows.Forms.Button
    Friend WithEvents BtnJs_Cash As System.Windows.Forms.Button
    Friend WithEvents btnother As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents txthjyhje As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txthjLsjje As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txthjje_sou As System.Windows.Forms.TextBox
    Friend WithEvents txthjfdsphjje As System.Windows.Forms.TextBox
    Friend WithEvents txthjcbje As System.Windows.Forms.TextBox
    Friend WithEvents txthjfdje As System.Windows.Forms.TextBox
    Friend WithEvents cmbywy As System.Windows.Forms.ComboBox
    Friend WithEvents LBYWY As System.Windows.Forms.Label
    Friend WithEvents BtnSelectHD As System.Windows.Forms.Button
    Friend WithEvents PicDoc As System.Windows.Forms.PictureBox
    Friend WithEvents btndoc_find As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel_Btn As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnjygq As System.Windows.Forms.Button
    Friend WithEvents btnjytc As System.Windows.Forms.Button
    Friend WithEvents btnOpenCash As System.Windows.Forms.Button
    Friend WithEvents BtnComputer As System.Windows.Forms.Button
    Friend WithEvents btnLock_Screen As System.Windows.Forms.Button
    Friend WithEvents BtnCj As System.Windows.Forms.Button
    Friend WithEvents BtnRj As System.Windows.Forms.Button
    Friend WithEvents BtnSet_Wjsb As System.Windows.Forms.Button
    Friend WithEvents BtnSet_Para As System.Windows.Forms.Button
    Friend WithEvents BtnSet_Table As System.Windows.Forms.Button
    Friend WithEvents BtnIn_Sp As System.Windows.Forms.Button
    Friend WithEvents BtnLsjr_Find As System.Windows.Forms.Button
    Friend WithEvents BtnCrjjr_Find As System.Windows.Forms.Button
    Friend WithEvents BtnJbbb As System.Windows.Forms.Button
    Friend WithEvents BtnRe_Prn As System.Windows.Forms.Button
    Friend WithEvents BtnChg_Gh As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Paninput_sp As System.Windows.Forms.Panel
    Friend WithEvents PanInput As System.Windows.Forms.Panel
    Friend WithEvents PanMain As System.Windows.Forms.Panel
    Friend WithEvents MnuDoc_Find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSelectHd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LBBHTM_Get_Focus As System.Windows.Forms.Label
    Friend WithEvents MnuHyk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuChgSL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudpzk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnujyzk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuqxjy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuChg_ZD_Je As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuJs_Cash As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuJygq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnujytc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOpenCash As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRe_Prn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuChg_GH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuLock_Screen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuComputer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuIn_SP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuLsjr_Find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCrjjr_Find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuJbbb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSet_Wjsb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSet_Para As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSet_Table As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnAddHy As System.Windows.Forms.Button
    Friend WithEvents MnuAddHy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_In_Sp As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' These identifiers contain non-ASCII characters, which VB allows. Every reference must match
    ''' them exactly. Each pair differs only by the trailing 2, so they are easy to confuse when
    ''' wiring handlers.
    ''' </summary>
    Friend WithEvents 从txt文件导入ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从Excel文件导入ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从txt文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从Excel文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnUseHyJf As System.Windows.Forms.Button
    Friend WithEvents MnuUseHyJf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnHy_Lsqk_Js As System.Windows.Forms.Button
    Friend WithEvents MnuHy_Lsqk_Js As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, and only while Enabled is True.
    ''' Its handlers can therefore touch controls directly, but a slow handler freezes the whole
    ''' form until it returns.
    ''' </summary>
    Friend WithEvents Timer_time As System.Windows.Forms.Timer
    Friend WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Paninput_hjqt As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtStoreName As System.Windows.Forms.Label
    Friend WithEvents lbhykh As System.Windows.Forms.Label
    Friend WithEvents PanHeader3 As System.Windows.Forms.Panel
    Friend WithEvents PanHeader2 As System.Windows.Forms.Panel
    Friend WithEvents lbhy_info As System.Windows.Forms.Label
    Friend WithEvents lbjqbh As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PanHeader4 As System.Windows.Forms.Panel
    Friend WithEvents PanBz As System.Windows.Forms.Panel
    Friend WithEvents PanYwy As System.Windows.Forms.Panel
    Friend WithEvents PanCk As System.Windows.Forms.Panel
    Friend WithEvents MnuOfflineSale_Down As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOfflineSale_Upload As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This and the other Forms timers behave like Timer_time. Each fires only while enabled, and
    ''' their Tick events never overlap on the UI thread. One handler running long therefore delays
    ''' all the others.
    ''' </summary>
    Friend WithEvents Timer_OfflineSale As System.Windows.Forms.Timer
    Friend WithEvents BtnTh_SOu_Djbh As System.Windows.Forms.Button
    Friend WithEvents MNUTh_SOu_Djbh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSys_Rec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSoft_Update As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer_Sp As System.Windows.Forms.SplitContainer
    Friend WithEvents FlowLayoutDoc As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents MnuPrnSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuset_gsxx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnZsSp As System.Windows.Forms.Button
    Friend WithEvents MnuZsSp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSet_Offlinesale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbUp_Dj_info_And_Jygq As System.Windows.Forms.Label
    Friend WithEvents BtnXLH_Input As System.Windows.Forms.Button
    Friend WithEvents MnuXLH_Input As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuHy_Chg_Pass As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnHy_Chg_pass As System.Windows.Forms.Button
    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread, not the UI thread. A handler must
    ''' marshal through Invoke or BeginInvoke before it touches any control. The port must be opened
    ''' before any read or write. Open throws UnauthorizedAccessException if another process already
    ''' holds the port.
    ''' </summary>
    Friend WithEvents SerialPort_Dahua As System.IO.Ports.SerialPort
    Friend WithEvents Paninput_hjje As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutDocSPLBmin As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutDocSPLBmax As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chklike As System.Windows.Forms.CheckBox
    Friend WithEvents txtcpbh As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnminlb_left As System.Windows.Forms.Button
    Friend WithEvents btnmaxlb_left As System.Windows.Forms.Button
    Friend WithEvents btndoc_down As System.Windows.Forms.Button
    Friend WithEvents btndoc_up As System.Windows.Forms.Button
    Friend WithEvents btnminlb_right As System.Windows.Forms.Button
    Friend WithEvents btnmaxlb_right As System.Windows.Forms.Button
    Friend WithEvents chkTouchScreen As System.Windows.Forms.CheckBox
    Friend WithEvents Timerqt2_disp_GG As System.Windows.Forms.Timer
    Friend WithEvents Panywlx As System.Windows.Forms.Panel
    Friend WithEvents Paninput_left As System.Windows.Forms.Panel
    Friend WithEvents lbmain As System.Windows.Forms.Label
    Friend WithEvents btnhjje_del_xsd As System.Windows.Forms.Button
    Friend WithEvents Mnuhjje_del_xsd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btnaddsp As System.Windows.Forms.Button
    Friend WithEvents MnuAddsp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnFindSp As System.Windows.Forms.Button
    Friend WithEvents lbkcsl As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lbggxx As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txthjdxje As System.Windows.Forms.TextBox
    Friend WithEvents Timer_GD_disp As System.Windows.Forms.Timer
    Friend WithEvents panyd As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtyddh As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtydkh As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dtpydsj As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnyd_input As System.Windows.Forms.Button
    Friend WithEvents btnyd_find As System.Windows.Forms.Button
    Friend WithEvents Mnuyd_input As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnuyd_find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnyd_find2 As System.Windows.Forms.Button
    Friend WithEvents BtnHy_CZ As System.Windows.Forms.Button
    Friend WithEvents MnuHy_CZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnwmsp As System.Windows.Forms.Button

    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until it is assigned or
    ''' ReDim'd. Indexing one before that throws NullReferenceException. VB bounds are inclusive and
    ''' zero-based: for example, ReDim DGVCOL_name(3) creates four slots, numbered 0 through 3.
    ''' </summary>
    Private DGVCOL_name() As String
    ''' <summary>
    ''' Each element holds a System.Type, and after ReDim each element is Nothing until it is set.
    ''' </summary>
    Private DGVCOL_Type() As Type
    ''' <summary>
    ''' After ReDim, Boolean elements default to False.
    ''' </summary>
    Private DGVCOL_DispFlag() As Boolean
    Private DGVCOL_Sort() As String
    ''' <summary>
    ''' This reference starts as Nothing and needs a New instance before any member is called on it.
    ''' </summary>
    Private Class_Dgv As Class_SQLRD_DT_DGV
    Private SP As Class_SP
    Private SqlStr As String
    Private Dt As DataTable
    ''' <summary>
    ''' Dim at class level is Private, so this field and the other Dim fields below are visible only
    ''' inside frmqt. After ReDim, String elements start as Nothing and Decimal elements start at 0.
    ''' ReDim without Preserve discards whatever the array already held.
    ''' </summary>
    Dim Check_Kcsl_SPBH() As String
    ''' <summary>
    ''' Decimal avoids the binary rounding that Double would add to the values stored here. For
    ''' example, 0.1 + 0.2 stays exactly 0.3.
    ''' </summary>
    Dim Check_Kcsl_SL() As Decimal
    Dim hy As Class_hy
    ''' <summary>
    ''' This starts as Nothing; calling a member on it before a New instance is assigned throws
    ''' NullReferenceException.
    ''' </summary>
    Dim CLdjj As Class_djj
    ''' <summary>
    ''' Both String arrays start as Nothing and share the same bound rules as the arrays above.
    ''' </summary>
    Dim LS_ShortCutKeys() As String
    Dim LS_ShortCutKeys_Name() As String
    ''' <summary>
    ''' This is a Public Integer, so it starts at 0, and any code holding a reference to the form
    ''' can change it at any time.
    ''' </summary>
    Public MoveLen As Integer
    ''' <summary>
    ''' These arrays hold user-control instances. After ReDim, every slot is Nothing and needs its
    ''' own New before use. A control created this way only becomes visible once it is added to a
    ''' parent's Controls collection.
    ''' </summary>
    Dim Doc() As uc_spinfo
    Dim MinLb() As uc_lb_min
    Dim MaxLb() As uc_lb_max
    ''' <summary>
    ''' These strings start as Nothing. Calling Length or any other instance member on them then
    ''' throws NullReferenceException, while Len() and String.IsNullOrEmpty accept Nothing.
    ''' </summary>
    Dim Cur_MaxLb As String
    Dim Cur_MinLb As String
    ''' <summary>
    ''' This is a Public field with no property around it, so other classes can write any value,
    ''' including Nothing, at any time without this form noticing.
    ''' </summary>
    Public QTLS_ZL_input_str As String
    Public zzsy_in_hykh As String

    ''' <summary>
    ''' These three private strings start as Nothing and keep whatever was last assigned, for as
    ''' long as the form instance lives.
    ''' </summary>
    Dim _Up_Djbh As String
    Dim _Str_Up_Dj_Info As String
    Dim _Str_Jygq_Num As String

End Class

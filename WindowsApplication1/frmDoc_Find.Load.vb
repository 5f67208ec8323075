' Prepares the find form. The constructor enables the import and export menu items and the
' stock-count button from OC_Check_Ygqx results and preloads the display-mode choices. Load then
' fills the search panel, TVLB, the warehouse selector and the store list.
Imports System.Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工

Partial Public Class frmDoc_Find
    Inherits System.Windows.Forms.Form

    Dim CLass_Dgv As New Class_SQLRD_DT_DGV

    Dim SqlStr As New StringBuilder
    Dim Dt As New DataTable

    ''' <summary>
    ''' Passed to OC_Treeview_Load_lb when the form loads.
    ''' </summary>
    Dim Item_Type As String = "商品"

    Dim Sumcol_Text As String = "商品名称"
    Dim Sumcol_hjcols() As String = {"库存数"}

    Dim Cur_Find_Type As String = "sql"

    ''' <summary>
    ''' Set on DGV GotFocus and cleared on LostFocus, so it is True only while the grid holds focus.
    ''' </summary>
    Dim Dgv_Select_Focust_Flag As Boolean = False

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        从excel文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("导入商品", False, "")
        从mdb文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("导入商品", False, "")
        导出为mdb文件ToolStripMenuItem.Enabled = OC_Check_Ygqx("导出商品", False, "")
        导出为excel文件ToolStripMenuItem.Enabled = OC_Check_Ygqx("导出商品", False, "")

        cmbdisp_mode.Items.Clear()
        cmbdisp_mode.Items.Add("详细模式")
        cmbdisp_mode.Items.Add("简洁模式")
        ' The default is chosen only after both items have been added.
        cmbdisp_mode.Text = "简洁模式"

        btnchgsl.Visible = OC_Check_Ygqx("库存盘点_存为正式单", False, "")

    End Sub

    Private Sub DGV_GotFocus(sender As Object, e As EventArgs) Handles DGV.GotFocus
        Dgv_Select_Focust_Flag = True
    End Sub

    Private Sub DGV_LostFocus(sender As Object, e As EventArgs) Handles DGV.LostFocus
        Dgv_Select_Focust_Flag = False
    End Sub

    Private Sub frmadd_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)

        UC_find_windows_sp1.lbf1.Visible = True

        Call OC_Treeview_Load_lb(TVLB, Item_Type, Nothing)

        Call UC_Select_Ck1.Init_Val("", True)

        Call Mdl_填充.Fill_StoreName(CmbStoreName, True, False, True)

        ' Called directly, with Nothing for e, so the layout is applied once at load and not only
        ' on later resizes.
        Call UC_find_windows_sp1_Resize(Me, Nothing)

        '是否在单据查询窗口保存退出时，记住DGV列
        chkdoc_find_dt_save.Checked = IIf(LOC_int_doc_find_dt_save = 1, True, False)

    End Sub

End Class

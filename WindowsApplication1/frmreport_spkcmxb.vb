Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 商品库存明细表: every stock move (库存动态表) of the period, for one warehouse or all, filtered
''' by the product search panel; the stock summary frmreport_spkchzb opens it with its own range,
''' warehouse and filter.
''' </summary>
Public Class frmreport_spkcmxb
    Inherits frmreport_spmx_Base

    Public Sub New()
        InitializeComponent()
        ' The rights check runs in the constructor. Without the right the form closes; with it,
        ' the product filter is filled.
        Check_Qx("报表_商品库存汇总表\明细表")
    End Sub

    Private Sub InitializeComponent()
        Init_Layout("商品库存明细表", 300, 36)
        BtnFind.Text = "&F 统计" : BtnPrn.Text = "&P 打印" : Btnclose.Text = "&X 关闭"
        Report_Add_Field(pandj, "起始时间:", DTPrq1, 8, 8, 150)
        Report_Add_Field(pandj, "终止时间:", DTPrq2, 240, 8, 150)
        Report_Add_Field(pandj, "仓库:", cmbck, 472, 8, 120)
        cmbck.DropDownStyle = ComboBoxStyle.DropDownList
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.CancelButton = Btnclose
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        DTPrq1.Value = Get_ReportFind_Start_Date()
        DTPrq2.Value = Get_ReportFind_End_Date()
        Fill_Ck(cmbck, YwDj_Type.Bs_zsd, True, True, True)
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    ''' <summary>Lists the moves of the period: a positive quantity is a receipt, a negative one an issue.</summary>
    Public Sub Find_sp()
        Dim Para As New List(Of Object)
        ' The left join keeps moves whose product is missing from 新商品信息; their barcode, name, spec
        ' and unit come back empty.
        Dim Sqlstr As String = "select 库存动态表.日期,库存动态表.单据编号,库存动态表.业务,库存动态表.单位名称,库存动态表.仓库,库存动态表.商品编号," &
            "新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.单位,库存动态表.数量,库存动态表.单价,库存动态表.金额," &
            "库存动态表.成本金额,库存动态表.工号 from 库存动态表 left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号" &
            " where 库存动态表.日期 between ? and ?"
        Para.Add(DTPrq1.Value) : Para.Add(DTPrq2.Value)
        If cmbck.Text <> "所有仓库" And cmbck.Text <> "" Then Sqlstr &= " and 库存动态表.仓库=?" : Para.Add(cmbck.Text)
        ' The product filter joins the query only while its panel is shown. Its clause comes from
        ' the filter control as text and adds no values to Para.
        If Find_SP_Window_FLag Then Sqlstr &= " and " & UC_find_windows_sp1.Get_SQLstr("", cmbck.Text)
        ' Sorting by product and then date groups each product's moves in time order.
        Sqlstr &= " order by 库存动态表.商品编号,库存动态表.日期"
        Me.Cursor = Cursors.WaitCursor
        Try
            Dt = CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray)
            ' Both new columns are inserted at 数量's current position: 入库数量 pushes 数量 one place
            ' right, then 出库数量 takes that spot. This leaves 入库数量, 出库数量 where 数量 was once it is
            ' removed.
            Dt.Columns.Add("入库数量", GetType(Decimal)).SetOrdinal(Dt.Columns("数量").Ordinal)
            Dt.Columns.Add("出库数量", GetType(Decimal)).SetOrdinal(Dt.Columns("数量").Ordinal)
            For Each R As DataRow In Dt.Rows
                ' For example, a quantity of 3 becomes 入库 3 and 出库 0, and -5 becomes 入库 0 and 出库
                ' 5. Zero counts as a receipt of 0.
                Dim Sl As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("数量"))
                R("入库数量") = IIf(Sl >= 0, Sl, 0D)
                R("出库数量") = IIf(Sl < 0, -Sl, 0D)
            Next
            Dt.Columns.Remove("数量")
            ' Totals are taken for both split quantities and both amounts.
            Report_Dt_To_Dgv(CLass_Dgv, Dt, Me, DGV, "单据编号", {"入库数量", "出库数量", "金额", "成本金额"})
            Set_DGV_YgQx(DGV, {"成本金额"}, {"入库数量", "出库数量"})
        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' A header click goes to the same helper that filled the grid.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
End Class

Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 商品销售明细表: every retail and wholesale line (库存动态表) of the period, filtered like the
''' summary frmreport_spxshzb, which opens it for a product; the product archive opens it for one
''' product through doc_history_pf_more.
''' </summary>
Public Class frmreport_spxsmxb
    Inherits frmreport_spmx_Base

    ''' <summary>
    ''' Customer picker; Find_sp filters on 库存动态表.单位编号 only when GetBh returns a non-empty code.
    ''' </summary>
    Friend WithEvents Uc_kh1 As New Uc_kh
    Friend WithEvents cmbStoreName As New ComboBox
    Friend WithEvents cmbgh As New ComboBox
    Friend WithEvents cmbywy As New ComboBox
    ''' <summary>
    ''' Both business checkboxes start ticked. Find_sp refuses to query while both are cleared, so
    ''' at least one must stay on.
    ''' </summary>
    Friend WithEvents chkyw_ls As New CheckBox
    Friend WithEvents chkyw_pf As New CheckBox

    ''' <summary>The one product the archive asked for ("" = no such filter).</summary>
    Dim Doc_Spbh As String = ""

    Public Sub New()
        InitializeComponent()
        Check_Qx("报表_商品销售汇总表\明细表")
    End Sub

    Private Sub InitializeComponent()
        Init_Layout("商品销售明细表", 400, 66)
        BtnFind.Text = "查询" : BtnPrn.Text = "打印" : Btnclose.Text = "关闭"
        Report_Add_Field(pandj, "起始时间:", DTPrq1, 8, 8, 150)
        Report_Add_Field(pandj, "终止时间:", DTPrq2, 240, 8, 150)
        Report_Add_Field(pandj, "客户:", Uc_kh1, 472, 8, 200)
        Report_Add_Field(pandj, "仓库:", cmbck, 8, 36, 100)
        Report_Add_Field(pandj, "门店:", cmbStoreName, 190, 36, 100)
        Report_Add_Field(pandj, "制单工号:", cmbgh, 372, 36, 80)
        Report_Add_Field(pandj, "业务员:", cmbywy, 534, 36, 80)
        chkyw_ls.Text = "零售" : chkyw_ls.Checked = True : chkyw_ls.SetBounds(700, 36, 60, 22)
        chkyw_pf.Text = "批发" : chkyw_pf.Checked = True : chkyw_pf.SetBounds(762, 36, 60, 22)
        pandj.Controls.Add(chkyw_ls)
        pandj.Controls.Add(chkyw_pf)
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        DTPrq1.Value = Get_ReportFind_Start_Date()
        DTPrq2.Value = Get_ReportFind_End_Date()
        Uc_kh1.Fill_Val(False, DTPrq1)
        Fill_Ck(cmbck, "", True, True, True)
        Fill_StoreName(cmbStoreName, True, True, True)
        Report_Fill_Gh(cmbgh)
        Report_Fill_Gh(cmbywy)
    End Sub

    ''' <summary>The product archive's "more" button: the whole wholesale history of product Spbh.</summary>
    Public Sub doc_history_pf_more(ByVal Spbh As String)
        ' Doc_Spbh is never cleared on this form, so every later 查询 click is also restricted to
        ' this product.
        Doc_Spbh = Spbh
        LBmain.Text = "商品销售明细表-" & Spbh & " " & New Class_SP().Get_Sp_mc(Spbh)
        ' Moving the start to the earliest date the picker allows makes the range cover the
        ' product's whole history up to DTPrq2.
        DTPrq1.Value = DateTimePicker.MinimumDateTime
        chkyw_pf.Checked = True
        ' With only 批发 ticked, Find_sp takes the single-business branch and filters on Pf_zsd.
        chkyw_ls.Checked = False
        Find_sp()
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    Sub Find_sp()
        If chkyw_ls.Checked = False And chkyw_pf.Checked = False Then
            MessageBox.Show("至少需要选择一种业务!")
            Exit Sub
        End If
        Dim Para As New List(Of Object)
        ' Quantity, amount and cost are negated so stock-movement signs read as sales, e.g. a
        ' stored 数量 of -3 shows as 销售数量 3. The left join keeps lines whose product has no 新商品信息
        ' row, with empty product columns.
        Dim Sqlstr As String = "select 库存动态表.日期,库存动态表.单据编号,库存动态表.业务,库存动态表.单位名称 as 客户,库存动态表.仓库,库存动态表.商品编号," &
            "新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.单位,库存动态表.数量*-1 as 销售数量,库存动态表.单价," &
            "库存动态表.金额*-1 as 销售金额,库存动态表.成本金额*-1 as 销售成本,库存动态表.工号,库存动态表.业务员,库存动态表.门店名称 " &
            " from 库存动态表 left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号 where 库存动态表.日期 between ? and ?"
        ' The placeholders are positional, so each filter below appends its SQL text and its value
        ' together to keep Para in the same order as the ? marks.
        Para.Add(DTPrq1.Value) : Para.Add(DTPrq2.Value)
        If chkyw_ls.Checked And chkyw_pf.Checked Then
            Sqlstr &= " and 库存动态表.业务 in (?,?)" : Para.Add(YwDj_Type.Pf_zsd) : Para.Add(YwDj_Type.Lsd)
        Else
            ' Exactly one checkbox is ticked here; IIf picks the business type of the ticked one.
            Sqlstr &= " and 库存动态表.业务=?" : Para.Add(IIf(chkyw_pf.Checked, YwDj_Type.Pf_zsd, YwDj_Type.Lsd))
        End If
        If Doc_Spbh <> "" Then Sqlstr &= " and 库存动态表.商品编号=?" : Para.Add(Doc_Spbh)
        If Uc_kh1.GetBh() <> "" Then Sqlstr &= " and 库存动态表.单位编号=?" : Para.Add(Uc_kh1.GetBh())
        ' "所有仓库" and an empty text both mean no warehouse filter; "所有门店" works the same way on the
        ' next line.
        If cmbck.Text <> "所有仓库" And cmbck.Text <> "" Then Sqlstr &= " and 库存动态表.仓库=?" : Para.Add(cmbck.Text)
        If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then Sqlstr &= " and 库存动态表.门店名称=?" : Para.Add(cmbStoreName.Text)
        If cmbgh.Text <> "" Then Sqlstr &= " and 库存动态表.工号=?" : Para.Add(cmbgh.Text)
        If cmbywy.Text <> "" Then Sqlstr &= " and 库存动态表.业务员=?" : Para.Add(cmbywy.Text)
        If Find_SP_Window_FLag Then
            ' The product-window condition is appended as text and adds nothing to Para, so its
            ' placeholders must not need values.
            Dim SqlendStr As String = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
            If SqlendStr <> "" Then Sqlstr &= " and " & SqlendStr
        End If
        Sqlstr &= " order by 库存动态表.日期"
        Me.Cursor = Cursors.WaitCursor
        Try
            Dt = CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray)
            ' Gross profit is worked out per row after the query: 销售金额 100 and 销售成本 70 give 销售毛利
            ' 30.
            Dt.Columns.Add("销售毛利", GetType(Decimal))
            For Each R As DataRow In Dt.Rows
                R("销售毛利") = OC_DbFiledVal_Ret_DecimalVal(R("销售金额")) - OC_DbFiledVal_Ret_DecimalVal(R("销售成本"))
            Next
            Report_Dt_To_Dgv(CLass_Dgv, Dt, Me, DGV, "单据编号", {"销售数量", "销售金额", "销售成本", "销售毛利"})
            Set_DGV_YgQx(DGV, {"销售成本", "销售毛利"}, {})
        Catch ex As Exception
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on success and on error alike, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class

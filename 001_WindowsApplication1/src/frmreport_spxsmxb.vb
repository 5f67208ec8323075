Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 商品销售明细表: every retail and wholesale line (库存动态表) of the period, filtered like the
''' summary frmreport_spxshzb, which opens it for a product; the product archive opens it for one
''' product through doc_history_pf_more.
''' </summary>
Public Class frmreport_spxsmxb
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBmain As New Label
    Friend WithEvents Pan_btn As New Panel
    Friend WithEvents BtnFind As New Button
    Friend WithEvents btnfind_sp As New Button
    Friend WithEvents BtnPrn As New Button
    Friend WithEvents Btnclose As New Button
    Friend WithEvents Pan_find As New Panel
    Friend WithEvents pandj As New Panel
    Friend WithEvents Pansp As New Panel
    Friend WithEvents DTPrq1 As New DateTimePicker
    Friend WithEvents DTPrq2 As New DateTimePicker
    Friend WithEvents Uc_kh1 As New Uc_kh
    Friend WithEvents cmbck As New ComboBox
    Friend WithEvents cmbStoreName As New ComboBox
    Friend WithEvents cmbgh As New ComboBox
    Friend WithEvents cmbywy As New ComboBox
    Friend WithEvents chkyw_ls As New CheckBox
    Friend WithEvents chkyw_pf As New CheckBox
    Friend WithEvents UC_find_windows_sp1 As New UC_find_windows_sp
    Friend WithEvents DGV As New DataGridView

    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim Dt As New DataTable
    Dim Find_SP_Window_FLag As Boolean = False
    ''' <summary>The one product the archive asked for ("" = no such filter).</summary>
    Dim Doc_Spbh As String = ""

    Public Sub New()
        InitializeComponent()
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("报表_商品销售汇总表\明细表", True, "") = False Then
            Me.Close()
        Else
            Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        End If
    End Sub

    Private Sub InitializeComponent()
        Me.Text = "商品销售明细表"
        Me.Size = New Size(1000, 600)
        Pan_btn.Dock = DockStyle.Top : Pan_btn.Height = 40
        LBmain.Text = "商品销售明细表" : LBmain.Font = New Font(LBmain.Font.FontFamily, 14, FontStyle.Bold)
        LBmain.SetBounds(8, 8, 400, 26)
        Pan_btn.Controls.Add(LBmain)
        Dim X As Integer = 420
        For Each B As Button In {BtnFind, btnfind_sp, BtnPrn, Btnclose}
            B.SetBounds(X, 6, IIf(B Is btnfind_sp, 140, 70), 28) : X += B.Width + 6
            Pan_btn.Controls.Add(B)
        Next
        BtnFind.Text = "查询" : btnfind_sp.Text = "增加商品筛选条件▼" : BtnPrn.Text = "打印" : Btnclose.Text = "关闭"

        pandj.Dock = DockStyle.Top : pandj.Height = 66
        Add_Field("起始时间:", DTPrq1, 8, 8, 150)
        Add_Field("终止时间:", DTPrq2, 240, 8, 150)
        Add_Field("客户:", Uc_kh1, 472, 8, 200)
        Add_Field("仓库:", cmbck, 8, 36, 100)
        Add_Field("门店:", cmbStoreName, 190, 36, 100)
        Add_Field("制单工号:", cmbgh, 372, 36, 80)
        Add_Field("业务员:", cmbywy, 534, 36, 80)
        chkyw_ls.Text = "零售" : chkyw_ls.Checked = True : chkyw_ls.SetBounds(700, 36, 60, 22)
        chkyw_pf.Text = "批发" : chkyw_pf.Checked = True : chkyw_pf.SetBounds(762, 36, 60, 22)
        pandj.Controls.Add(chkyw_ls)
        pandj.Controls.Add(chkyw_pf)
        For Each D As DateTimePicker In {DTPrq1, DTPrq2}
            D.Format = DateTimePickerFormat.Custom : D.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Next

        Pansp.Dock = DockStyle.Top : Pansp.Visible = False
        UC_find_windows_sp1.Location = New Point(0, 0)
        Pansp.Controls.Add(UC_find_windows_sp1)
        Pan_find.Dock = DockStyle.Top
        Pan_find.Controls.Add(Pansp)
        Pan_find.Controls.Add(pandj)
        Pan_find.Height = pandj.Height

        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan_find)
        Me.Controls.Add(Pan_btn)
    End Sub

    Private Sub Add_Field(ByVal Caption As String, ByVal C As Control, ByVal L As Integer, ByVal T As Integer, ByVal W As Integer)
        Dim Lb As New Label With {.Text = Caption, .AutoSize = True}
        Lb.Location = New Point(L, T + 4)
        C.SetBounds(L + 66, T, W, 22)
        pandj.Controls.Add(Lb)
        pandj.Controls.Add(C)
    End Sub

    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        DTPrq1.Value = Get_ReportFind_Start_Date()
        DTPrq2.Value = Get_ReportFind_End_Date()
        Uc_kh1.Fill_Val(False, DTPrq1)
        Fill_Ck(cmbck, "", True, True, True)
        Fill_StoreName(cmbStoreName, True, True, True)
        Fill_Gh(cmbgh)
        Fill_Gh(cmbywy)
    End Sub

    ''' <summary>The employees' numbers, after an empty entry that means "all".</summary>
    Private Sub Fill_Gh(ByVal Cmb As ComboBox)
        Cmb.Items.Clear()
        Cmb.Items.Add("")
        For Each R As DataRow In CNmain.RunSql_Para_Table("select 工号 from 员工信息 order by 工号").Rows
            Cmb.Items.Add(OC_DbFiledVal_Ret_StrVal(R("工号")))
        Next
    End Sub

    ''' <summary>The product archive's "more" button: the whole wholesale history of product Spbh.</summary>
    Public Sub doc_history_pf_more(ByVal Spbh As String)
        Doc_Spbh = Spbh
        LBmain.Text = "商品销售明细表-" & Spbh & " " & New Class_SP().Get_Sp_mc(Spbh)
        DTPrq1.Value = DateTimePicker.MinimumDateTime
        chkyw_pf.Checked = True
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
        Dim Sqlstr As String = "select 库存动态表.日期,库存动态表.单据编号,库存动态表.业务,库存动态表.单位名称 as 客户,库存动态表.仓库,库存动态表.商品编号," &
            "新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.单位,库存动态表.数量*-1 as 销售数量,库存动态表.单价," &
            "库存动态表.金额*-1 as 销售金额,库存动态表.成本金额*-1 as 销售成本,库存动态表.工号,库存动态表.业务员,库存动态表.门店名称 " &
            " from 库存动态表 left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号 where 库存动态表.日期 between ? and ?"
        Para.Add(DTPrq1.Value) : Para.Add(DTPrq2.Value)
        If chkyw_ls.Checked And chkyw_pf.Checked Then
            Sqlstr &= " and 库存动态表.业务 in (?,?)" : Para.Add(YwDj_Type.Pf_zsd) : Para.Add(YwDj_Type.Lsd)
        Else
            Sqlstr &= " and 库存动态表.业务=?" : Para.Add(IIf(chkyw_pf.Checked, YwDj_Type.Pf_zsd, YwDj_Type.Lsd))
        End If
        If Doc_Spbh <> "" Then Sqlstr &= " and 库存动态表.商品编号=?" : Para.Add(Doc_Spbh)
        If Uc_kh1.GetBh() <> "" Then Sqlstr &= " and 库存动态表.单位编号=?" : Para.Add(Uc_kh1.GetBh())
        If cmbck.Text <> "所有仓库" And cmbck.Text <> "" Then Sqlstr &= " and 库存动态表.仓库=?" : Para.Add(cmbck.Text)
        If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then Sqlstr &= " and 库存动态表.门店名称=?" : Para.Add(cmbStoreName.Text)
        If cmbgh.Text <> "" Then Sqlstr &= " and 库存动态表.工号=?" : Para.Add(cmbgh.Text)
        If cmbywy.Text <> "" Then Sqlstr &= " and 库存动态表.业务员=?" : Para.Add(cmbywy.Text)
        If Find_SP_Window_FLag Then
            Dim SqlendStr As String = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
            If SqlendStr <> "" Then Sqlstr &= " and " & SqlendStr
        End If
        Sqlstr &= " order by 库存动态表.日期"
        Me.Cursor = Cursors.WaitCursor
        Try
            Dt = CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray)
            Dt.Columns.Add("销售毛利", GetType(Decimal))
            For Each R As DataRow In Dt.Rows
                R("销售毛利") = OC_DbFiledVal_Ret_DecimalVal(R("销售金额")) - OC_DbFiledVal_Ret_DecimalVal(R("销售成本"))
            Next
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = "单据编号"
            CLass_Dgv.T_Sumcol_hjcols = {"销售数量", "销售金额", "销售成本", "销售毛利"}
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Set_DGV_YgQx(DGV, {"销售成本", "销售毛利"}, {})
        Catch ex As Exception
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        Dim fr As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name, LBmain.Text, "起始时间:" & Me.DTPrq1.Text & vbCrLf & "终止时间:" & Me.DTPrq2.Text)
        If fr Is Nothing OrElse fr.IsDisposed <> False Then Exit Sub
        fr.ShowDialog()
        fr.Dispose()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' The sum row has no document type.
        Dim Ywlx As String = OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("业务").Value)
        If Ywlx = "" Then Exit Sub
        Look_YWDJ(Ywlx, OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("单据编号").Value), False, False)
    End Sub

    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            Pansp.Visible = False
            Pan_find.Height = pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            Pansp.Visible = True
            Pansp.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
            Pan_find.Height = pandj.Height + Pansp.Height
        End If
    End Sub

    ''' <summary>Setting this also shows or hides the product filter panel.</summary>
    Public Property Find_SP_Window_FLag_SetAndRet As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property

    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub
End Class

Option Compare Text

Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyHD.Mdl_零售活动
Imports WindowsApplication1.MyDevice.Mdl_硬件接口

''' <summary>
''' The retail window's own start and upkeep: its constructors and Load, the grid of the sale,
''' starting a new sale, the checks before products are entered, and the buttons and menu items
''' that had no code.
''' </summary>
Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>JE_Row_Chg's Row_Proc: 1 增加 2 删除 3 更改 4 无商品 5 重算合计.</summary>
    Public Enum _ChgRowreason
        AddRow = 1
        DelRow = 2
        ChgRow = 3
        NoRow = 4
        SummaryRow = 5
    End Enum

    ''' <summary>合计抹零: the total is shown (and settled) without its decimals.</summary>
    Private Hjje_Del_Xsd_Flag As Boolean = False

    Public Sub New()
        Me.New(True)
    End Sub

    ''' <summary>
    ''' With Check_Qx_Flag the signed-in employee's 前台零售 right is checked first, as the other
    ''' document windows do; without it the window closes and its callers find it disposed. The
    ''' grid and the helper classes are made here, so the sale methods also work on a window that
    ''' is never shown.
    ''' </summary>
    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        InitializeComponent()
        If Check_Qx_Flag Then
            If Not OC_Check_Ygqx("前台零售", True, "") Then
                Me.Close()
                Exit Sub
            End If
        End If
        SP = New Class_SP
        hy = New Class_hy
        CLdjj = New Class_djj
        Class_Dgv = New Class_SQLRD_DT_DGV
        LS_ShortCutKeys = New String() {}
        LS_ShortCutKeys_Name = New String() {}
        Dgv_init()
    End Sub

    ''' <summary>The timers and the scale's port go with the window.</summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub frmqt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Loc_Str_QTLS_Window_Text
        chkprn.Checked = (LOC_Int_prn_lsdj = 1)
        lbkcsl.Visible = (LOC_Int_QTLS_Disp_Kcsl = 1)
        PanYwy.Visible = (LOA_Int_QTLS_useywy = 1)
        MoveLen = LOC_Int_Qtls_Fun_Btn_TouchScreen_Width
        chkTouchScreen.Checked = Check_Is_TouchScreen_LS_Windows()
        SplitContainer_Sp.Panel2Collapsed = Not chkTouchScreen.Checked
        Chg_Yg(False)
    End Sub

    ''' <summary>
    ''' Closing with lines entered asks first, and so does closing with parked sales when
    ''' 前台零售有交易挂起时进行提醒 is set; Close_Window_Prompt_Flag off closes without asking.
    ''' </summary>
    Private Sub frmqt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Close_Window_Prompt_Flag Then
            If DGV.Rows.Count > 0 Then
                If MessageBox.Show("当前已经录入了交易商品，您确认要退出零售吗？", "退出", MessageBoxButtons.YesNo) = DialogResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf LOC_Int_QTLS_jygq_exit_prompt = 1 Then
                Dim Num As Long = MyQTLS.Mdl_QTLS.Read_Jygq_RecNum(OC_Curr_StoreName, OC_Curr_jqbh)
                If Num > 0 AndAlso MessageBox.Show("还有" & Num.ToString & "笔挂单没有取出，您确认要退出零售吗？", "退出", MessageBoxButtons.YesNo) = DialogResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-退出")
    End Sub

#Region "表格"
    ''' <summary>
    ''' The sale's lines: a new table of the product fields that filed_SP_DR_ADD fills and the
    ''' sale's own (数量, 单价, 折扣, 金额, 活动名称, 活动类型, 序列号), bound to DGV through Class_Dgv
    ''' as the document windows do. The sale's columns show by default, the product's others not.
    ''' </summary>
    Private Sub Dgv_init()
        Dim Disp_Cols() As String = {"序号", "商品编号", "条形码", "商品名称", "规格型号", "单位", "数量", "单价", "折扣", "金额", "活动名称", "活动类型", "序列号", "当前仓库库存"}
        Dim Other_Cols() As String = {"类别", "货架号", "产地", "品牌", "微商城分类", "供应商", "总库存数", "库存下限", "零售价", "零售折扣", "最低零售价", "会员价",
                                      "批发价1", "批发价2", "批发价3", "促销价", "进货价", "最后进货价", "成本单价", "返点商品", "返点率", "代销商品", "代销点数",
                                      "积分商品", "积分价", "特价商品", "生产日期", "保质期", "到期日期"}
        DGVCOL_name = Disp_Cols.Concat(Other_Cols).ToArray
        ReDim DGVCOL_Type(DGVCOL_name.GetUpperBound(0))
        ReDim DGVCOL_DispFlag(DGVCOL_name.GetUpperBound(0))
        Dt = New DataTable
        For I As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            DGVCOL_DispFlag(I) = (I <= Disp_Cols.GetUpperBound(0))
            Select Case DGVCOL_name(I)
                Case "序号"
                    DGVCOL_Type(I) = GetType(Integer)
                Case "商品编号", "条形码", "商品名称", "规格型号", "单位", "活动名称", "活动类型", "序列号", "类别", "货架号", "产地", "品牌", "微商城分类", "供应商", "保质期"
                    DGVCOL_Type(I) = GetType(String)
                Case "返点商品", "代销商品", "积分商品", "特价商品"
                    DGVCOL_Type(I) = GetType(Boolean)
                Case "生产日期", "到期日期"
                    DGVCOL_Type(I) = GetType(Date)
                Case Else
                    DGVCOL_Type(I) = GetType(Decimal)
            End Select
            Dt.Columns.Add(DGVCOL_name(I), DGVCOL_Type(I))
            If DGVCOL_Type(I) Is GetType(String) Then Dt.Columns(I).DefaultValue = ""
        Next
        With Class_Dgv
            .T_Add_NO = True
            .T_Dgv = DGV
            .T_Dt = Dt
            .T_RowHeadersVisible = False
            .T_SQLreader = Nothing
            .T_Sumcol_hjcols = {}
            .T_Sumcol_Text = ""
            .T_table_Name = Me.Name & "." & DGV.Name
            .T_DGVCOL_name = DGVCOL_name
            .T_DGVCOL_DispFlag = DGVCOL_DispFlag
            .OC_Dt_To_Dgv()
        End With
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>The grid's columns shown by default, for the 表格设置 window.</summary>
    ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Starts a new sale: empty grid and totals, the next number shown, no member, remark or
    ''' salesman, discount 1, 合计抹零 off; after a return the window goes back to 销售 when
    ''' 退货一笔完成后自动恢复成销售 is set. All_Flag also refills the warehouses (the machine's retail
    ''' warehouse chosen), salesmen and remarks, shows the employee, and always goes back to 销售.
    ''' </summary>
    Public Sub Clear_Val(Optional ByVal All_Flag As Boolean = False)
        Dgv_init()
        If All_Flag Then
            Fill_Ck(cmbck, YwDj_Type.Lsd, False, True, True)
            Fill_Ywdjbz(cmbdjbz)
            cmbywy.Items.Clear()
            Dim Yg() As String = Get_all_StoreName_Look_yg_arr(OC_Curr_StoreName, False)
            If Yg IsNot Nothing Then cmbywy.Items.AddRange(Yg)
            Chg_Yg(False)
        End If
        If All_Flag Or LOA_Int_QTLS_thtoxs = 1 Then
            TH_Flag = False
            optxs.Checked = True
        End If
        Hjje_Del_Xsd_Flag = False
        txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Lsd, False, False)
        txtjyzk.Text = 1.ToString(OC_format_ZK_Xsd)
        lbhykh.Text = ""
        lbhy_info.Text = ""
        cmbdjbz.Text = ""
        cmbywy.Text = ""
        lbkcsl.Text = ""
        txtbhtm.Text = ""
        If chkdefault_sl.Checked = False Or txtsl.Text = "" Then txtsl.Text = "1"
        PicDoc.Image = Nothing
        PicDoc.Tag = ""
        abort_dj.Mdl_异常结算单据.cls()
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ClsAllRow, Nothing, 0, 0)
        YD_Close()
    End Sub

    ''' <summary>
    ''' Takes the lines of the promotions named in Hdmc out of them: their promotion marks are
    ''' cleared and their price and discount go back to what Get_Ls_DjANDZk gives, so that Check_HD
    ''' can apply the promotions afresh.
    ''' </summary>
    Public Sub Clear_Hdmc_Samp_Row(ByVal ParamArray Hdmc() As String)
        If Hdmc Is Nothing Then Exit Sub
        For Each r As DataGridViewRow In DGV.Rows
            Dim Mc As String = r.Cells("活动名称").Value.ToString
            If Mc = "" OrElse Not Hdmc.Contains(Mc) Then Continue For
            Dim Sou_Sl As Decimal = CDec(r.Cells("数量").Value)
            Dim Sou_Je As Decimal = CDec(r.Cells("金额").Value)
            Dim Dj, Zk As Decimal
            Get_Ls_DjANDZk(r.Cells("商品编号").Value.ToString, Sou_Sl, Dj, Zk, 0)
            r.Cells("活动名称").Value = ""
            r.Cells("活动类型").Value = ""
            r.Cells("单价").Value = Dj
            r.Cells("折扣").Value = Zk
            r.Cells("金额").Value = je_to_zero(Dj * Sou_Sl * Zk)
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, r, Sou_Sl, Sou_Je)
        Next
    End Sub

    ''' <summary>Products are entered once a warehouse is chosen.</summary>
    Private Function Check_Input_conditon() As Boolean
        If cmbck.Text = "" Then
            MessageBox.Show("您还没有设置默认的零售仓库，请先选择仓库 或是 在菜单:【基本数据维护】-【管理门店信息及所属的仓库和机器】设置默认仓库")
            If cmbck.Visible = True And cmbck.Enabled = True Then cmbck.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 相同商品合并 (前台零售相同商品合并在一行显示): a product already on a line of its own (same
    ''' price and discount, no promotion, no serial number) takes the new quantity on that line.
    ''' Returns 1 when merged, 0 when a new line is wanted.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        If LOC_Int_QTLS_Input_SampSp_HB <> 1 Then Return 0
        For Each r As DataGridViewRow In DGV.Rows
            If r.Cells("商品编号").Value.ToString = Add_Row_Field.spbh AndAlso r.Cells("活动类型").Value.ToString = "" _
                AndAlso r.Cells("序列号").Value.ToString = "" _
                AndAlso CDec(r.Cells("单价").Value) = Add_Row_Field.Dj AndAlso CDec(r.Cells("折扣").Value) = Add_Row_Field.Zk Then
                Dim Sou_Sl As Decimal = CDec(r.Cells("数量").Value)
                Dim Sou_Je As Decimal = CDec(r.Cells("金额").Value)
                r.Cells("数量").Value = Sou_Sl + Add_Row_Field.sl
                r.Cells("金额").Value = je_to_zero(CDec(r.Cells("单价").Value * r.Cells("数量").Value * r.Cells("折扣").Value))
                JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, r, Sou_Sl, Sou_Je)
                Return 1
            End If
        Next
        Return 0
    End Function

    ''' <summary>The total after 合计抹零 (its decimals dropped when on), in the price format.</summary>
    Private Function qtjelj_je_xs(ByVal Je As Decimal) As String
        If Hjje_Del_Xsd_Flag Then Je = Fix(Je)
        Return Je.ToString(LOA_Str_dj_xsd)
    End Function

    ''' <summary>
    ''' 删除商品: removes the current line (the last one when none is current) once the 零售_删除商品
    ''' right is there or another employee gives it; Qx_Checked_Flag says the caller already asked.
    ''' The other lines of its promotion leave the promotion, which is then checked again.
    ''' </summary>
    Private Sub Del_Row(ByVal Qx_Checked_Flag As Boolean)
        If DGV.Rows.Count = 0 Then
            MessageBox.Show("没有商品可以删除！")
            Exit Sub
        End If
        If Not Qx_Checked_Flag AndAlso Not OC_Check_Ygqx("零售_删除商品", False, "") Then
            Dim Frm As New frmenter("零售_删除商品")
            If Frm.ShowDialog() <> DialogResult.OK Then Exit Sub
        End If
        Dim r As DataGridViewRow = If(DGV.CurrentRow, DGV.Rows(DGV.Rows.Count - 1))
        Dim Spbh As String = r.Cells("商品编号").Value.ToString
        Dim Hdmc As String = r.Cells("活动名称").Value.ToString
        If LOA_Int_Qtls_Sysrec_ALL = 1 Then
            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-删除商品-商品编号:" & Spbh & ",数量:" & r.Cells("数量").Value.ToString & ",金额:" & r.Cells("金额").Value.ToString)
        End If
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.DelRow, r, 0, 0)
        Dt.Rows.Remove(CType(r.DataBoundItem, DataRowView).Row)
        abort_dj.Mdl_异常结算单据.del(YwDj_Type.Lsd, txtdjbh.Text, Spbh)
        Class_Dgv.OC_Dgv_XH_rewrite()
        If Hdmc <> "" Then Clear_Hdmc_Samp_Row(Hdmc)
        Check_HD(Me, "")
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
        Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)
    End Sub

    ''' <summary>
    ''' Opens the cash drawer: its command (开箱指令) goes to its port (开箱端口); Kxzl and Kxdk, when
    ''' given, stand for those settings. The drawer's sound is played.
    ''' </summary>
    Private Sub OPEN_CASH(ByVal Kxzl As String, ByVal Kxdk As String)
        If Kxzl = "" Then Kxzl = LOC_Str_kxzl & ""
        If Kxdk = "" Then Kxdk = LOC_Str_kxdk & ""
        Qx_Open(Kxzl, Kxdk)
        PlaySound_Fn(MyVal.Con_SoundType.Open_Cash)
    End Sub

    ''' <summary>
    ''' 更换操作员: with Sign_In_Flag another employee signs in as at the start and becomes the
    ''' current one. The header shows the current employee, store and machine.
    ''' </summary>
    Private Sub Chg_Yg(ByVal Sign_In_Flag As Boolean)
        If Sign_In_Flag Then
            If Not Sign_In(New frmenter("")) Then
                txtbhtm.Focus()
                Exit Sub
            End If
            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-更换操作员")
        End If
        txtgh.Text = OC_Curr_Gh
        txtStoreName.Text = OC_Curr_StoreName
        lbjqbh.Text = OC_Curr_jqbh
        txtbhtm.Focus()
    End Sub

#Region "没有代码的按钮"
    ''' <summary>Enter in the code/barcode box enters the product, found as the 查找 settings say.</summary>
    Private Sub txtbhtm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbhtm.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Bhtm_Keydown("like")
        End If
    End Sub

    Private Sub btndpzk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndpzk.Click, mnudpzk.Click
        Chg_DPZK()
    End Sub

    ''' <summary>合计抹零: the total drops its decimals; pressed again, it keeps them again.</summary>
    Private Sub btnhjje_del_xsd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhjje_del_xsd.Click, Mnuhjje_del_xsd.Click
        If DGV.Rows.Count > 0 Then
            Hjje_Del_Xsd_Flag = Not Hjje_Del_Xsd_Flag
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
            If LOA_Int_Qtls_Sysrec_ALL = 1 Then Sysrec_Add(Now, OC_Curr_Gh, "前台零售-合计抹零,合计金额:" & txthjje.Text)
            Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)
        End If
        txtbhtm.Focus()
    End Sub

    ''' <summary>
    ''' 修改整单金额: a new total for the sale (with the 交易折扣 right). The lines in no promotion
    ''' take the discount new / old, not below their lowest retail price (as 整单打折 does), and what
    ''' rounding leaves goes on the last of them. With 修改整单合计金额 limited (LOC_Int_QTLS_ssje) the
    ''' total may come down by LOA_Sng_QTLS_ssje_ss at most.
    ''' </summary>
    Private Sub BtnChg_ZD_Je_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChg_ZD_Je.Click, MnuChg_ZD_Je.Click
        Try
            If DGV.Rows.Count = 0 Then
                MessageBox.Show("没有交易商品，不可以修改整单金额！")
                Exit Sub
            End If
            If OC_Check_Ygqx("交易折扣", False, "") = False Then
                Dim frm1 As New frmenter("交易折扣")
                If frm1.ShowDialog <> DialogResult.OK Then Exit Sub
            End If
            Dim Frm As New frmqt_chg_dj
            Frm.Text = "修改整单金额"
            Frm.txtsl.Text = txthjje.Text
            If Frm.ShowDialog <> DialogResult.OK Then Exit Sub
            Dim Je_New As Decimal = CDec(Frm.txtsl.Text)
            Dim Je_Old As Decimal = CDec(txthjje_sou.Text)
            If LOC_Int_QTLS_ssje = 1 AndAlso Je_Old - Je_New > CDec(LOA_Sng_QTLS_ssje_ss) Then
                MessageBox.Show("整单合计金额最多只可以减少:" & CDec(LOA_Sng_QTLS_ssje_ss).ToString(LOA_Str_dj_xsd) & " !")
                Exit Sub
            End If
            Dim Je_Hd As Decimal = 0
            For Each dr As DataGridViewRow In DGV.Rows
                If dr.Cells("活动类型").Value.ToString <> "" Then Je_Hd += CDec(dr.Cells("金额").Value)
            Next
            If Je_Old - Je_Hd = 0 Then
                MessageBox.Show("当前商品都已参加了活动，不可以修改整单金额！")
                Exit Sub
            End If
            Dim Bl As Decimal = (Je_New - Je_Hd) / (Je_Old - Je_Hd)
            Dim Last_Row As DataGridViewRow = Nothing
            Dim Zdj_Flag As Boolean = False
            For Each dr As DataGridViewRow In DGV.Rows
                If dr.Cells("活动类型").Value.ToString <> "" Then Continue For
                Dim sl_old As Decimal = CDec(dr.Cells("数量").Value)
                Dim Row_Je As Decimal = CDec(dr.Cells("金额").Value)
                Dim dj As Decimal = CDec(dr.Cells("单价").Value)
                Dim zk As Decimal = CDec(dr.Cells("折扣").Value) * Bl
                If dj <> 0 AndAlso zk * dj < CDec(dr.Cells("最低零售价").Value) Then
                    zk = CDec(dr.Cells("最低零售价").Value) / dj
                    Zdj_Flag = True
                End If
                abort_dj.Mdl_异常结算单据.insert(YwDj_Type.Lsd, txtdjbh.Text, dr.Cells("商品编号").Value.ToString, dj, CDec(dr.Cells("折扣").Value), dj, zk, "修改整单金额:" & Je_New.ToString(LOA_Str_dj_xsd))
                dr.Cells("折扣").Value = zk
                dr.Cells("金额").Value = je_to_zero(dj * sl_old * zk)
                JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, dr, sl_old, Row_Je)
                Last_Row = dr
            Next
            Dim Diff As Decimal = Je_New - CDec(txthjje_sou.Text)
            If Not Zdj_Flag AndAlso Diff <> 0 Then
                Dim Last_Je As Decimal = CDec(Last_Row.Cells("金额").Value)
                Last_Row.Cells("金额").Value = Last_Je + Diff
                JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Last_Row, CDec(Last_Row.Cells("数量").Value), Last_Je)
            End If
            If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-修改整单金额,原金额:" & Je_Old.ToString(LOA_Str_dj_xsd) & ",新金额:" & txthjje.Text)
            End If
            Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)
        Catch ex As Exception
            MessageBox.Show("修改整单金额失败！" & vbCrLf & ex.Message)
        Finally
            txtbhtm.Focus()
        End Try
    End Sub

    ''' <summary>录入序列号: the serial numbers of the current line; they are checked when the sale is settled.</summary>
    Private Sub btnXLH_Input_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnXLH_Input.Click, MnuXLH_Input.Click
        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("您还没有选中商品，请点击表格选择商品！")
            Exit Sub
        End If
        Dim Xlh As String = InputBox("请录入商品【" & DGV.CurrentRow.Cells("商品名称").Value.ToString & "】的序列号:", "录入序列号", DGV.CurrentRow.Cells("序列号").Value.ToString)
        If Xlh.Trim <> "" Then DGV.CurrentRow.Cells("序列号").Value = Xlh.Trim
        txtbhtm.Focus()
    End Sub
#End Region

End Class

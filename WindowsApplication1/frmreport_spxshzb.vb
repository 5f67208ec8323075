Option Compare Text
Imports System.Management
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports NPOI
Imports NPOI.SS
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports WindowsApplication1.MyProg


''' <summary>
''' Sales summary report form. Find_sp builds one SQL statement that totals sales and purchase rows
''' of 库存动态表 per 商品编号 over the chosen dates, adds derived columns in a DataTable, and passes the
''' table to CLass_Dgv, which puts it in DGV with a closing total row. The other handlers print,
''' chart, open the detail form or build a purchase document from that grid.
''' </summary>
Public Class frmreport_spxshzb
    ''' <summary>
    ''' Kept for the life of the form: Find_sp reassigns its T_ settings on every query, and the
    ''' column-header click handler passes clicks to it.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim Dt As New DataTable
    ''' <summary>
    ''' True while the product filter panel is shown. Only then are the UC_find_windows_sp1
    ''' conditions and the Txtcxdjbh promotion number added to the query. Set it through
    ''' Find_SP_Window_FLag_SetAndRet so the panel layout follows.
    ''' </summary>
    Dim Find_SP_Window_FLag As Boolean = False
    ''' <summary>
    ''' When True the rows are ordered by the raw mx.销售数量 ascending. Since the displayed quantity is
    ''' that value times -1, raw -50 and -10 show as 50 then 10, i.e. largest sales first.
    ''' </summary>
    Public Phb_Flag As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Without the permission the form is closed at once and the product filter control is
        ' never filled.
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("报表_商品销售汇总表\明细表", True, "") = False Then
            Me.Close()
        Else
            Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        End If
    End Sub

    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Assigning the flag to itself still runs the property setter, so the filter panel is laid
        ' out for the current flag when the form first appears.
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        DTPrq1.Value = Mdl_公共子程序.Get_ReportFind_Start_Date
        DTPrq2.Value = Mdl_公共子程序.Get_ReportFind_End_Date
        Uc_kh1.Fill_Val(False, DTPrq1)
        Fill_Ck(cmbck, "", True, True, True)
        Fill_Yggh(cmbgh)
        Fill_Yggh(cmbywy)
        Fill_StoreName(cmbStoreName, True, True, True)
        ' Runs the resize handler once so Pansp and Pan_find get their heights from the filter
        ' control after loading.
        UC_find_windows_sp1_Resize(Me, Nothing)
    End Sub
    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        Dim fr As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name _
                                , "商品销售汇总表", "起始时间:" & Me.DTPrq1.Text & vbCrLf & "终止时间:" & Me.DTPrq2.Text)
        ' The form is only shown if constructing it did not leave it disposed.
        If fr Is Nothing OrElse fr.IsDisposed <> False Then
            Exit Sub
        End If
        fr.ShowDialog()
        fr.Dispose()
    End Sub


    Private Sub BtnFind_Click_1(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub
    Private Sub btnchart_Click(sender As System.Object, e As System.EventArgs) Handles btnchart.Click
        ' Rows.Count - 1 leaves out the last grid row, which Find_sp fills as the total row.
        Chart_Disp(Me.DGV, Me.LBmain.Text, "商品名称", {"销售数量", "销售金额", "销售成本", "销售毛利", "日均数量", "日均金额"}, Me.DGV.Rows.Count - 1, False)
    End Sub

    ''' <summary>
    ''' Builds and runs the report query from the current control values, computes derived columns
    ''' row by row, binds the result to DGV, then applies column rights through Check_Qx.
    ''' </summary>
    Sub Find_sp()
        ' Mono keeps a grid scrolled right at its old first column once the columns are gone, and
        ' its next paint fails; moving to the first cell scrolls it back first.
        If Me.DGV.RowCount > 0 Then Me.DGV.CurrentCell = Me.DGV(0, 0)
        Me.DGV.DataSource = Nothing
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Dim SumBygroup_Col() As String = {"销售数量", "销售金额", "销售毛利"}
        ' Sized to four fixed names plus one per warehouse in cmbck: with 3 warehouses the upper
        ' bound is 3+3 = 6, giving slots 0..3 fixed and 4..6 for the warehouses.
        ReDim SumBygroup_Col(cmbck.Items.Count - 1 + 3 + 1)
        SumBygroup_Col(0) = "销售数量"
        SumBygroup_Col(1) = "销售金额"
        SumBygroup_Col(2) = "销售毛利"
        SumBygroup_Col(3) = "采购数量"
        For i As Integer = 0 To cmbck.Items.Count - 1
            SumBygroup_Col(i + 4) = cmbck.Items(i).ToString
        Next
        Dim SumCol_Name = "商品编号"
        Dim SqlendStr As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            ' This check sits inside Try, so Exit Sub still passes through Finally and the wait
            ' cursor is reset.
            If chkyw_ls.Checked = False And chkyw_pf.Checked = False Then
                MessageBox.Show("至少需要选择一种业务!")
                Exit Sub
            End If
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            Dim sqlstr As String
            Dim sqlstr_cg As String
            ' Sales sums are taken as stored. cmd_prior later multiplies them by -1 for display.
            sqlstr = "select 库存动态表.商品编号,sum(库存动态表.数量) as 销售数量,sum(库存动态表.金额) as 销售金额,sum(库存动态表.成本金额) as 销售成本 "
            sqlstr &= " from  库存动态表   "
            ' Filter text comes only from the visible product panel; otherwise SqlendStr stays ""
            ' and neither the join nor the extra conditions are added.
            If Find_SP_Window_FLag = True Then SqlendStr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
            If SqlendStr <> "" Then
                ' The filter text is appended to the WHERE after this join, so its conditions can
                ' refer to 新商品信息 columns.
                sqlstr &= " left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            End If
            ' Between is inclusive at both ends. Both dates use OC_format_DateTime and ###
            ' delimiters, the same as the purchase query below.
            sqlstr &= " where 库存动态表.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If SqlendStr <> "" Then sqlstr &= " and  " & SqlendStr
            ' Single quotes are doubled in every typed value so it stays inside its quoted SQL
            ' literal.
            If Uc_kh1.GetBh() <> "" Then sqlstr &= " and  库存动态表.单位编号 ='" & Uc_kh1.GetBh.Replace("'", "''") & "'"
            If Find_SP_Window_FLag = True Then
                If Me.Txtcxdjbh.Text <> "" Then
                    ' Subquery limits the report to products listed on the given promotion
                    ' document.
                    Dim Tmp_sql = "select 商品编号 from 商品促销单明细表 where 单据编号='" & Me.Txtcxdjbh.Text.Replace("'", "''") & "'"
                    sqlstr &= " and 库存动态表.商品编号 in (" & Tmp_sql & ")"
                End If
            End If
            ' Both boxes give one IN list with both business types. A single box gives its own
            ' type. The case with neither box ticked was rejected above.
            If chkyw_pf.Checked = True And chkyw_ls.Checked Then
                sqlstr &= " and 库存动态表.业务  in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.Lsd & "')"
            Else
                If chkyw_pf.Checked = True Then sqlstr &= " and 库存动态表.业务  in ('" & YwDj_Type.Pf_zsd & "')"
                If chkyw_ls.Checked = True Then sqlstr &= " and 库存动态表.业务  in ('" & YwDj_Type.Lsd & "')"
            End If
            ' "所有仓库" and, for stores, "" or "所有门店" mean no restriction.
            If cmbck.Text <> "所有仓库" Then sqlstr &= " and 库存动态表.仓库='" & cmbck.Text.Replace("'", "''") & "'"
            If (cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店") Then sqlstr &= " and  库存动态表.门店名称 ='" & cmbStoreName.Text.Replace("'", "''") & "'"
            If cmbgh.Text <> "" Then sqlstr &= " and 库存动态表.工号='" & cmbgh.Text.Replace("'", "''") & "'"
            If cmbywy.Text <> "" Then sqlstr &= " and 库存动态表.业务员='" & cmbywy.Text.Replace("'", "''") & "'"

            sqlstr &= " group by 库存动态表.商品编号"

            ' The purchase query shares the date range and product filter. It is not limited by
            ' customer, warehouse, store, 工号, 业务员 or the business boxes, and counts only Jh_zsd
            ' rows.
            sqlstr_cg = "select 库存动态表.商品编号,sum(库存动态表.数量) as 采购数量,sum(库存动态表.金额) as 采购金额  "
            sqlstr_cg &= " from  库存动态表   "
            If Find_SP_Window_FLag = True Then SqlendStr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
            If SqlendStr <> "" Then
                sqlstr_cg &= " left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            End If
            sqlstr_cg &= " where 库存动态表.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If SqlendStr <> "" Then sqlstr_cg &= " and  " & SqlendStr
            sqlstr_cg &= " and 库存动态表.业务  in ('" & YwDj_Type.Jh_zsd & "')"
            sqlstr_cg &= " group by 库存动态表.商品编号"


            Dim cmd_tmp As String = ""
            ' Left join from sales: a product with purchases but no sales in the range is absent,
            ' and a sold product with no purchases gets null 采购数量 and 采购金额.
            cmd_tmp = "select  xsmx.*,cgmx.采购数量,cgmx.采购金额  from  (" & sqlstr & ") xsmx left join (" & sqlstr_cg & ") cgmx  on xsmx.商品编号=cgmx.商品编号"

            Dim cmd_prior As String
            ' Product details come from 新商品信息. 其它属性2 is exposed as 供应商, and the three sales sums
            ' are negated here.
            cmd_prior = "select  [新商品信息].[商品编号],[新商品信息].[条形码],[新商品信息].[商品名称],[新商品信息].[规格型号],[新商品信息].[类别],[新商品信息].[其它属性2] as 供应商,[新商品信息].[单位],[新商品信息].进货价,[新商品信息].最后进货价,mx.采购数量,mx.采购金额,mx.销售数量*-1 as 销售数量,mx.销售金额*-1 as 销售金额,销售成本*-1 as 销售成本 "
            cmd_prior &= " from  (" & cmd_tmp & ") mx left join 新商品信息  on mx.商品编号=新商品信息.商品编号"

            Dim Sqlstr_end As String = cmd_prior
            If Phb_Flag = True Then
                Sqlstr_end &= " order by mx.销售数量  "
            Else
                Sqlstr_end &= " order by mx.商品编号 "
            End If
            ' RunSql hands back an open reader. Dt.Load consumes it, and Finally closes it.
            CNmain.RunSql(Sqlstr_end, Dr)
            Dt = New DataTable
            Dt.Load(Dr)
            ' 序号 is moved to column 0. It and the columns added after it are filled in the loop
            ' below.
            Dt.Columns.Add("序号", GetType(Integer)).SetOrdinal(0)
            Dt.Columns.Add("销售毛利", GetType(Decimal))
            Dt.Columns.Add("毛利率", GetType(Decimal))
            Dt.Columns.Add("日均数量", GetType(Decimal))
            Dt.Columns.Add("日均金额", GetType(Decimal))
            Dt.Columns.Add("平均售价", GetType(Decimal))
            For i As Integer = 0 To Me.cmbck.Items.Count - 1
                ' One column per warehouse, named after the cmbck item. They stay DBNull unless
                ' chkdisp_kcsl is ticked.
                Dt.Columns.Add(Me.cmbck.Items(i).ToString, GetType(Decimal))
            Next
            Dim _Sp As New Class_SP
            ' Counts both end days: with both pickers at the same time of day, the 1st to the 31st
            ' gives 30+1 = 31. A result of 0 or less is replaced by 1 in the divisions below.
            Dim Days As Integer = DateDiff(DateInterval.Day, Me.DTPrq1.Value, Me.DTPrq2.Value) + 1
            For i As Integer = 0 To Dt.Rows.Count - 1
                Dt.Rows(i)("序号") = i + 1
                ' After the sign flip, e.g. 销售金额 100 and 销售成本 70 give 销售毛利 30.
                Dt.Rows(i)("销售毛利") = Dt.Rows(i)("销售金额") - Dt.Rows(i)("销售成本")
                Dt.Rows(i)("毛利率") = Cmp_Mll(Dt.Rows(i)("销售金额"), Dt.Rows(i)("销售毛利"))
                ' With 62 sold over 31 days, 日均数量 is 2.
                Dt.Rows(i)("日均数量") = Dt.Rows(i)("销售数量") / IIf(Days <= 0, 1, Days)
                Dt.Rows(i)("日均金额") = Dt.Rows(i)("销售金额") / IIf(Days <= 0, 1, Days)
                ' 200 over 4 units gives 50. A quantity of 0 divides by 1, so 平均售价 then equals
                ' 销售金额.
                Dt.Rows(i)("平均售价") = Dt.Rows(i)("销售金额") / IIf(Dt.Rows(i)("销售数量") = 0, 1, Dt.Rows(i)("销售数量"))
                If Me.chkdisp_kcsl.Checked = True Then
                    For j As Integer = 0 To Me.cmbck.Items.Count - 1
                        ' One Get_SP_KCSL call per product per warehouse, so the work grows with
                        ' rows × warehouses.
                        Dt.Rows(i)(Me.cmbck.Items(j).ToString) = _Sp.Get_SP_KCSL(Dt.Rows(i)("商品编号").ToString, Me.cmbck.Items(j).ToString)
                    Next
                End If

            Next
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = Me.DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_Name
            ' The array built at the top: the three sales columns, 采购数量, and every warehouse
            ' column.
            CLass_Dgv.T_Sumcol_hjcols = SumBygroup_Col
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            If Check_Dt_ColName_Exist_Flag(Dt, "供应商") = False Then
                Dt.Columns.Add("供应商", GetType(String))
            End If

            ' Blanks 供应商 in every row, including the 其它属性2 values loaded by the query, so the
            ' column stays empty until btndispgys fills it.
            For i = 0 To Dt.Rows.Count - 1
                If Dt.Rows(i).RowState = DataRowState.Deleted Then
                    Continue For
                End If
                Dt.Rows(i)("供应商") = ""
            Next
            ' The selection column and the total row are added to Dt before it is bound to DGV.
            CLass_Dgv.T_Add_Select = True
            CLass_Dgv.OC_Dt_Add_Select()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            ' The last grid row gets its 毛利率 from its own 销售金额 and 销售毛利 through the same Cmp_Mll
            ' used for each product row.
            Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells("毛利率").Value = Cmp_Mll(Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells("销售金额").Value, Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells("销售毛利").Value)
            ' Runs after binding because it addresses DGV columns by name.
            Check_Qx()
        Catch ex As Exception
            Prompt_Proc_Close()
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on success, error and early exit alike. The prompt is closed a second time
            ' after an error, which the catch block already did.
            If IsNothing(Dr) = False Then Dr.Close()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' Passes the cost, profit and purchase-price columns and the warehouse column names to
    ''' Set_DGV_YgQx. When stock display is off it then hides every warehouse column.
    ''' </summary>
    Private Sub Check_Qx()
        Dim Sumby As String() = {"销售成本", "销售毛利", "毛利率", "进货价", "最后进货价"}
        ' Exactly one slot per warehouse. With an empty cmbck the array has no elements.
        Dim Hjcol_Text(cmbck.Items.Count - 1) As String
        For i As Integer = 0 To cmbck.Items.Count - 1
            Hjcol_Text(i) = cmbck.Items(i).ToString
        Next
        Set_DGV_YgQx(Me.DGV, Sumby, Hjcol_Text)
        If Me.chkdisp_kcsl.Checked = False Then
            For i As Integer = 0 To cmbck.Items.Count - 1
                Me.DGV.Columns(cmbck.Items(i).ToString).Visible = False
            Next
        End If
    End Sub
    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        Dim fr As New frmDgvMenu(Me, Me.DGV, "", Nothing, Nothing)
        fr.Left = MousePosition.X
        fr.Top = MousePosition.Y
        fr.ShowDialog()
        fr.Dispose()
        ' Re-applied after the column menu closes, so warehouse columns are hidden again whenever
        ' chkdisp_kcsl is off.
        Check_Qx()
    End Sub
    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    Private Sub lookmx()
        Dim _bh As String
        If IsNothing(Me.DGV.CurrentRow) OrElse Me.DGV.CurrentRow.Index = Me.DGV.Rows.Count - 1 Then
            _bh = ""
        Else
            _bh = Me.DGV.CurrentRow.Cells("商品编号").Value.ToString
        End If
        Dim fr As New frmreport_spxsmxb
        If fr Is Nothing OrElse fr.IsDisposed <> False Then
            Exit Sub
        End If
        ' Show raises the detail form's Load first, so everything copied below is set after its
        ' Load handler has run.
        fr.Show()
        Copy_UC_find_windows_sp(Me.UC_find_windows_sp1, fr.UC_find_windows_sp1)
        ' Copying the flag through the property also lays out the detail form's filter panel to
        ' match this one.
        fr.Find_SP_Window_FLag_SetAndRet = Me.Find_SP_Window_FLag_SetAndRet
        fr.UC_find_windows_sp1.Uc_Gys1.SetBh(Me.UC_find_windows_sp1.Uc_Gys1.GetBh)
        fr.Uc_kh1.SetBh(Me.Uc_kh1.GetBh)
        fr.cmbgh.Text = Me.cmbgh.Text
        fr.cmbywy.Text = Me.cmbywy.Text
        fr.DTPrq1.Value = Me.DTPrq1.Value
        fr.DTPrq2.Value = Me.DTPrq2.Value
        fr.cmbck.Text = Me.cmbck.Text
        fr.cmbStoreName.Text = Me.cmbStoreName.Text
        fr.chkyw_ls.Checked = Me.chkyw_ls.Checked
        fr.chkyw_pf.Checked = Me.chkyw_pf.Checked
        ' Runs last, once every criterion has been copied, because the detail query reads those
        ' controls.
        fr.Find_sp()
    End Sub
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles Btnlookmx.Click
        Call lookmx()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        Call lookmx()
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub btndispgys_Click(sender As System.Object, e As System.EventArgs) Handles btndispgys.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If MessageBox.Show("此操作会在表格的【供应商】列显示与商品发生过采购业务的【供应商名称与价格】,您确认要继续吗？", "提示", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim _sp As New Class_SP
            ' Every grid row is visited, including the total row. Each gets the text
            ' Get_SpJh_ALLGys_Mc_Jhj_Text returns for its 商品编号.
            For Each dr As System.Windows.Forms.DataGridViewRow In Me.DGV.Rows
                dr.Cells("供应商").Value = _sp.Get_SpJh_ALLGys_Mc_Jhj_Text(OC_DbFiledVal_Ret_StrVal(dr.Cells("商品编号").Value))
            Next
        Catch ex As Exception
            MsgBox("显示供应商出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btncreat_cg_Click(sender As System.Object, e As System.EventArgs) Handles btncreat_cg.Click
        Call Cread_Data()
    End Sub

    ''' <summary>
    ''' Collects 商品编号 and 销售数量 from all rows or only ticked ones into two parallel arrays that grow
    ''' by one element per match, then hands them to Creat_New_Windows_jh_bh.
    ''' </summary>
    Private Sub Cread_Data()
        Dim hjcol As String = "销售数量"
        Dim msgbox_flag As MsgBoxResult = MsgBox("选择的商品:" & vbCrLf & "是(Yes):所有商品" & vbCrLf & "否(No ):选中的商品" & vbCrLf & "取消(Cancel):返回", MsgBoxStyle.YesNoCancel)
        ' 2 is MsgBoxResult.Cancel.
        If msgbox_flag = 2 Then Exit Sub
        Dim bdsp_sp() As String = Nothing
        Dim bd_sl() As Decimal = Nothing
        Dim bdsp_index As Integer = -1
        For Each dr As DataGridViewRow In Me.DGV.Rows
            If msgbox_flag = MsgBoxResult.Yes Or (msgbox_flag = MsgBoxResult.No And OC_DbFiledVal_Ret_BooleanVal(dr.Cells("选取").Value)) Then
                ' Rows with an empty 商品编号 are skipped, so they never add a document line.
                If OC_DbFiledVal_Ret_StrVal(dr.Cells("商品编号").Value) <> "" Then
                    bdsp_index += 1
                    ReDim Preserve bdsp_sp(bdsp_index)
                    ReDim Preserve bd_sl(bdsp_index)
                    bdsp_sp(bdsp_index) = dr.Cells("商品编号").Value
                    bd_sl(bdsp_index) = OC_DbFiledVal_Ret_DecimalVal(dr.Cells(hjcol).Value)
                End If
            End If
        Next
        ' -1 means no row was collected.
        If bdsp_index = -1 Then
            MessageBox.Show("没有商品需要生成单据！")
            Exit Sub
        End If
        Creat_New_Windows_jh_bh(bdsp_sp, bd_sl)

    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub


    Private Sub BtnSelect_djbh_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect_djbh.Click
        Dim _fr As New frmset_spcx_find
        If _fr Is Nothing OrElse _fr.IsDisposed <> False Then
            Exit Sub
        End If
        _fr.BtnSelect_djbh.Visible = True
        If _fr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the first chosen document number is used. An upper bound of -1 means nothing
            ' was chosen.
            If _fr.Select_djbh.GetUpperBound(0) >= 0 Then
                Me.Txtcxdjbh.Text = _fr.Select_djbh(0)
            End If
        End If
        _fr.Dispose()
    End Sub

    Private Sub DGV_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseClick
        If e.ColumnIndex = -1 Then
            Exit Sub
        End If
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        If Me.DGV.Columns(e.ColumnIndex).Name <> "选取" Then
            Exit Sub
        End If
        ' A DBNull tick becomes True. Otherwise the value is inverted.
        If IsDBNull(Me.DGV.Rows(e.RowIndex).Cells("选取").Value) Then
            Me.DGV.Rows(e.RowIndex).Cells("选取").Value = True
        Else
            Me.DGV.Rows(e.RowIndex).Cells("选取").Value = Not Me.DGV.Rows(e.RowIndex).Cells("选取").Value
        End If
        Dim curr_Value As Boolean = Me.DGV.Rows(e.RowIndex).Cells("选取").Value
        ' Clicking the box in the last row copies its new value to every row: turning it to True
        ' ticks all rows, turning it to False clears them.
        If e.RowIndex = Me.DGV.Rows.Count - 1 Then
            For i = 0 To Me.DGV.Rows.Count - 1
                Me.DGV.Rows(i).Cells("选取").Value = curr_Value
            Next
        End If
    End Sub

    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        Select Case e.KeyCode
            Case Keys.Space
                If IsNothing(Me.DGV.CurrentRow) Then
                    Exit Sub
                End If
                ' Unlike a mouse click, Space leaves a DBNull tick unchanged.
                If Me.DGV.CurrentRow.Cells("选取").Value Is System.DBNull.Value Then
                    Exit Sub
                End If
                Me.DGV.CurrentRow.Cells("选取").Value = Not Me.DGV.CurrentRow.Cells("选取").Value
        End Select
    End Sub

    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' Pansp ends at the filter control's bottom edge, and Pan_find ends at Pansp's bottom
        ' edge.
        Me.Pansp.Height = Me.UC_find_windows_sp1.Top + Me.UC_find_windows_sp1.Height
        Me.Pan_find.Height = Me.Pansp.Height + Me.Pansp.Top
    End Sub

    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            Me.Pansp.Visible = False
            ' With the panel hidden, the search area shrinks to the height of pandj.
            Me.Pan_find.Height = Me.pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            Me.Pansp.Visible = True
            Me.Pansp.Height = Me.UC_find_windows_sp1.Top + Me.UC_find_windows_sp1.Height
            Me.Pan_find.Height = Me.Pansp.Top + Me.Pansp.Height
        End If
    End Sub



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

    ''' <summary>The row-choice menu: ticks of 选取 and hiding rows by them, as in frmDoc_Find.</summary>
    Private Sub Row_Select_Menu_Click(sender As Object, e As EventArgs) Handles 将当前选中行置为选取状态ToolStripMenuItem.Click, 取消当前选中行的选取状态ToolStripMenuItem.Click,
            选取所有行ToolStripMenuItem1.Click, 反向选取所有行ToolStripMenuItem.Click, 取消所有行的选取ToolStripMenuItem.Click,
            隐藏没有选中的行ToolStripMenuItem.Click, 隐藏选中的行ToolStripMenuItem.Click, 显示所有行ToolStripMenuItem.Click
        ' Select Case True runs the first branch whose menu item is the sender. The first two
        ' branches act on DGV.SelectedRows, the other branches on the whole grid.
        Select Case True
            Case sender Is 将当前选中行置为选取状态ToolStripMenuItem : Dgv_Set_Select(Me.DGV.SelectedRows, True)
            Case sender Is 取消当前选中行的选取状态ToolStripMenuItem : Dgv_Set_Select(Me.DGV.SelectedRows, False)
            Case sender Is 选取所有行ToolStripMenuItem1 : Dgv_Set_Select(Me.DGV.Rows, True)
            Case sender Is 反向选取所有行ToolStripMenuItem : Dgv_Reverse_Select(Me.DGV)
            Case sender Is 取消所有行的选取ToolStripMenuItem : Dgv_Set_Select(Me.DGV.Rows, False)
            Case sender Is 隐藏没有选中的行ToolStripMenuItem : Dgv_Hide_Rows(Me.DGV, False)
            Case sender Is 隐藏选中的行ToolStripMenuItem : Dgv_Hide_Rows(Me.DGV, True)
            Case sender Is 显示所有行ToolStripMenuItem : Dgv_Show_All_Rows(Me.DGV)
        End Select
    End Sub
End Class

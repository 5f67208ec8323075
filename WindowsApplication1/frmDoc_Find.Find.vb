' Product lookup form: it builds an OLE DB query over the product table from the chosen
' warehouses, the store and one of three filter sources (search control, category tree,
' caller-supplied condition), then loads the rows into the grid. Find_sp does the work, and every
' search path (button, F5, the search control's KeyDown, the tree, Set_Window_Findsql) funnels
' into it with a Cur_Find_Type tag. Results reach the grid through shared T_ fields that must be
' set before each OC_ helper is called. Set_Window_Work_State switches the form between
' single-pick, multi-pick and management use. Option Compare Text makes the string tests on
' sentinel texts and sort choices ignore case.
Option Compare Text

Imports System.Data.OleDb

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工

Partial Public Class frmDoc_Find
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps F1–F9 to the form's actions, each only when the target control is both visible and
    ''' enabled, so a button hidden by the current work mode can't be fired by its key. When
    ''' Dgv_Select_Focust_Flag is set, digit keys 1–9 (main row or keypad) also jump to that grid
    ''' row and pick it.
    ''' </summary>
    Private Sub frmDoc_Find_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown '窗体 的 KeyDown 事件
        '调用键盘快捷命令
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                If UC_find_windows_sp1.Enabled = True And UC_find_windows_sp1.Visible = True Then
                    UC_find_windows_sp1.Txtspbh.Focus()
                End If
            Case System.Windows.Forms.Keys.F2
                If BtnSelect_Sp_1.Visible = True And BtnSelect_Sp_1.Enabled = True Then
                    BtnSelect_Sp_1_Click(sender, e) '调用选择按钮
                End If
            Case System.Windows.Forms.Keys.F3
                If BtnSelect_Sp_2.Visible = True And BtnSelect_Sp_2.Enabled = True Then
                    BtnSelect_Sp_2_Click(sender, e) '调用选择按钮
                End If
            Case System.Windows.Forms.Keys.F5
                If BtnFind.Visible = True And BtnFind.Enabled = True Then
                    BtnFind_Click(sender, e) '调用查询按钮
                End If
            Case System.Windows.Forms.Keys.F6
                If BtnLook.Visible = True And BtnLook.Enabled = True Then
                    BtnLook_Click(sender, e) '调用查看按钮
                End If
            Case System.Windows.Forms.Keys.F7
                If BtnAdd.Visible = True And BtnAdd.Enabled = True Then
                    BtnAdd_Click(sender, e) '调用添加按钮
                End If
            Case System.Windows.Forms.Keys.F8
                If BtnDel.Visible = True And BtnDel.Enabled = True Then
                    BtnDel_Click(sender, e) '调用删除按钮
                End If
            Case System.Windows.Forms.Keys.F9
                If btnchgsl.Visible = True And btnchgsl.Enabled = True Then
                    btnchgsl_Click(sender, e) '调用批量调整库存数
                End If
        End Select

        ' Digit shortcuts apply only while this shared flag is set, so otherwise typing digits
        ' does nothing extra here.
        If Dgv_Select_Focust_Flag = False Then
            Exit Sub
        End If
        '输入数字，切换到第几行
        Dim I_Dont_Rows As Integer = 0
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.D1, System.Windows.Forms.Keys.NumPad1
                I_Dont_Rows = 1
            Case System.Windows.Forms.Keys.D2, System.Windows.Forms.Keys.NumPad2
                I_Dont_Rows = 2
            Case System.Windows.Forms.Keys.D3, System.Windows.Forms.Keys.NumPad3
                I_Dont_Rows = 3
            Case System.Windows.Forms.Keys.D4, System.Windows.Forms.Keys.NumPad4
                I_Dont_Rows = 4
            Case System.Windows.Forms.Keys.D5, System.Windows.Forms.Keys.NumPad5
                I_Dont_Rows = 5
            Case System.Windows.Forms.Keys.D6, System.Windows.Forms.Keys.NumPad6
                I_Dont_Rows = 6
            Case System.Windows.Forms.Keys.D7, System.Windows.Forms.Keys.NumPad7
                I_Dont_Rows = 7
            Case System.Windows.Forms.Keys.D8, System.Windows.Forms.Keys.NumPad8
                I_Dont_Rows = 8
            Case System.Windows.Forms.Keys.D9, System.Windows.Forms.Keys.NumPad9
                I_Dont_Rows = 9
        End Select
        ' Any key other than 1–9 leaves I_Dont_Rows at 0 and stops here.
        If I_Dont_Rows = 0 Then
            Exit Sub
        End If
        ' Rows.Count - 1 keeps the last grid row out of reach: with 4 rows, keys 1–3 select rows
        ' 0–2, and key 4 exits.
        If Me.DGV.Rows.Count - 1 < I_Dont_Rows Then
            Exit Sub
        End If
        ' Moving CurrentCell first makes that row current, so Ret_sp picks it.
        Me.DGV.CurrentCell = Me.DGV.Rows(I_Dont_Rows - 1).Cells(0)
        Ret_sp() '选择一种商品
    End Sub
    Private Sub UC_find_windows_sp1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UC_find_windows_sp1.KeyDown
        ' Each KeyDown raised by the search control runs a search in "sql" mode, using the
        ' control's own criteria.
        Cur_Find_Type = "sql"
        Find_sp(Cur_Find_Type)

        ' When results are not being accumulated and the grid holds more than one row, focus goes
        ' to the grid for picking. Otherwise focus returns to whichever field the search control
        ' last reported.
        If ChkNo_Clear_Dgv.Checked = False Then
            If Me.DGV.DataSource IsNot Nothing Then
                If Me.DGV.Rows.Count > 1 Then
                    Me.DGV.Focus()
                    Exit Sub     '这一句很重要哦，当只有一种商品的时候，是不执行的，
                End If
            End If
        End If
        ' Focusing the remembered control can fail; such errors are swallowed so the search result
        ' still stands.
        Try
            If IsNothing(UC_find_windows_sp1.Cur_Focus_Object) = False Then
                UC_find_windows_sp1.Cur_Focus_Object.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' "单选" shows the single-pick button, turns off multi-select, hides the category panel and
    ''' shrinks the form by half that panel's width. "多选" turns on multi-select and shows the
    ''' multi-pick button. Any other text shows the add, delete and stock-adjust buttons. It returns
    ''' True for every input. Find_sp reads DGV.MultiSelect to show the "选取" column, so call this
    ''' before searching.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Select Case _Work_State_str
            Case "单选"
                BtnAdd.Visible = False
                BtnDel.Visible = False
                btnchgsl.Visible = False
                Me.DGV.MultiSelect = False
                显示两种单价的差价利润ToolStripMenuItem.Visible = False
                BtnSelect_Sp_1.Visible = True
                BtnSelect_Sp_2.Visible = False
                lbselect_readme.Visible = True
                PanTv.Visible = False
                Splitter1.Width = 0
                ' Width is reduced only in this mode; calling it twice would shrink the form
                ' twice.
                Me.Width = Me.Width - PanTv.Width / 2
            Case "多选"
                BtnAdd.Visible = False
                BtnDel.Visible = False
                btnchgsl.Visible = False
                Me.DGV.MultiSelect = True
                显示两种单价的差价利润ToolStripMenuItem.Visible = False
                BtnSelect_Sp_1.Visible = False
                BtnSelect_Sp_2.Visible = True
                lbselect_readme.Visible = True
            Case Else
                BtnAdd.Visible = True
                BtnDel.Visible = True
                btnchgsl.Visible = True
                BtnSelect_Sp_1.Visible = False
                BtnSelect_Sp_2.Visible = False
                lbselect_readme.Visible = False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Runs a search whose filter is the caller's raw SQL condition, appended after WHERE or AND.
    ''' With Find_btn_Hide_Flag set, the search panel, tree and splitter are hidden and the grid
    ''' fills the form.
    ''' </summary>
    Public Sub Set_Window_Findsql(ByVal Outform_in_Sqlstr As String, ByVal Find_btn_Hide_Flag As Boolean)
        If Find_btn_Hide_Flag = True Then
            BtnFind.Visible = False
            Pan_find.Visible = False
            PanTv.Visible = False
            Splitter1.Visible = False
            Me.DGV.Left = 0
            Me.DGV.Dock = DockStyle.Fill
        End If
        Cur_Find_Type = "outform_in_sqlstr"
        Find_sp(Cur_Find_Type, Outform_in_Sqlstr)
    End Sub
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The dialog receives this grid and a key built from form and grid names. Export is
        ' enabled only with the "导出商品" permission.
        Dim f2 As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name, "商品信息", "")

        If f2 Is Nothing OrElse f2.IsDisposed = True Then
            Exit Sub
        End If

        f2.btnoutxls.Enabled = OC_Check_Ygqx("导出商品", False, "")
        f2.ShowDialog()
        ' ShowDialog does not dispose the form on close, so it is disposed here explicitly.
        f2.Dispose()
    End Sub
    Private Sub TVLB_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TVLB.DoubleClick
        ' A tree double-click searches by the selected category and its subcategories (the Else
        ' branch in Find_sp).
        Cur_Find_Type = "tvlb"
        Find_sp(Cur_Find_Type)
    End Sub
    Private Sub TVLB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TVLB.KeyDown
        ' Enter acts like a double-click, but only when a node is selected; without one, Find_sp
        ' would apply no category filter.
        If e.KeyCode = Keys.Enter Then
            If TVLB.SelectedNode Is Nothing Then
                Exit Sub
            End If
            TVLB_DoubleClick(Me, Nothing)
        End If
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Try
            ' The button stays disabled during the search because Find_sp calls
            ' Application.DoEvents, which could otherwise let a second click start a nested
            ' search. Finally re-enables it even when the search throws.
            BtnFind.Enabled = False
            Cur_Find_Type = "sql"
            Find_sp(Cur_Find_Type)
        Catch ex As Exception

        Finally
            BtnFind.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' 查询商品
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' Builds the product query in the shared SqlStr. The query has four shapes: with or
        ' without store pricing, each with all warehouses or a subset. Find_Type then adds one
        ' filter and the saved sort order is appended. Rows are read into Dt, store prices
        ' override base prices, earlier results may be merged in, and the grid is rebound. With no
        ' warehouse selected it shows a message and runs no query.
        Set_Btnpan_find_Text()
        Dim CK_Sql_str As String
        Dim Disp_Kc_Sql_str As String = ""
        ' True once the query already has a WHERE clause, so each later filter is joined with "
        ' and " instead of " where ".
        Dim Pan_Disp_Kc_Sql_str As Boolean = False
        Dim Reader As OleDbDataReader
        Dim Sqltxt, SqlTemp As String
        Dim SQl_wj仓库 As String

        Dim I As Integer
        Dim j As Integer
        Dim Dt_Temp As DataTable

        SqlStr = New System.Text.StringBuilder

        CK_Sql_str = UC_Select_Ck1.Get_Select_Ck_To_Str
        If CK_Sql_str = "" Then
            MessageBox.Show("请先选择一个仓库！")
            Exit Sub
        End If
        ' Store pricing is skipped when the feature flag is 0, or when the store box says "所有门店"
        ' or is empty.
        If LOA_Int_FDJG_Use = 0 Or CmbStoreName.Text = "所有门店" Or CmbStoreName.Text = "" Then
            If CK_Sql_str = "所有仓库" Then
                ' The 门店_ columns are filled from base columns, with 门店_有效 set to false, so every
                ' query shape returns the same helper columns that the row loop and Columns.Remove
                ' calls expect.
                SqlStr.Append("select [商品编号],[拼音编号],[条形码],[商品名称],[规格型号],[类别],[单位],[数量] as [库存数],[其它属性2] as [供应商],[零售价],[零售价] as 门店_零售价,[零售折扣],[零售折扣] as 门店_零售折扣,false as 门店_有效")
                SqlStr.Append(",[最低零售价] ,[会员折扣] , [会员价],[会员价] as 门店_会员价,[批发价1],[批发价2],[批发价3],[进货价],[最后进货价],[成本单价],[货架号],[货架号] as 门店_货架号,[产地],[品牌]")
                If cmbdisp_mode.Text = "详细模式" Then
                    SqlStr.Append(",[库存下限],[促销商品],[促销价],[返点商品],[返点率],[代销商品],[代销点数] ,[积分商品],积分价,积分换购点数,[特价商品]")
                End If
                '新加一项
                SqlStr.Append(",[称重商品]")

                If cmbdisp_mode.Text = "详细模式" Then
                    SqlStr.Append(",[生产日期],[保质期],[保质期单位],[到期日期],[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
                End If
                If cmbdisp_mode.Text = "详细模式" Then
                    SqlStr.Append(",[其它属性1] as 微商城分类,[库存指向商品编号],[商品箱装数量],[商品简介],[图片路径],[停用]  ")
                End If
                ' Plain-pricing queries end with no WHERE, so Pan_Disp_Kc_Sql_str is set False
                ' below.
                SqlStr.Append(" from [新商品信息] ")
            Else
                SqlStr.Append("select 新商品信息.[商品编号],[拼音编号],[条形码],[商品名称],[规格型号],[类别],[单位],wj仓库.[数量] as [库存数],[其它属性2] as [供应商],[零售价],[零售价] as 门店_零售价,[零售折扣],[零售折扣] as 门店_零售折扣,false as 门店_有效")
                SqlStr.Append(",[最低零售价] ,[会员折扣],[会员价],[会员价] as 门店_会员价,[批发价1],[批发价2],[批发价3],[进货价],[最后进货价], [成本单价],[货架号],[货架号] as 门店_货架号,[产地],[品牌]")
                If cmbdisp_mode.Text = "详细模式" Then
                    SqlStr.Append(",[库存下限],[促销商品],[促销价],[返点商品],[返点率],[代销商品],[代销点数] ,[积分商品],积分价,积分换购点数,[特价商品]")
                End If
                '新加一项
                SqlStr.Append(",[称重商品]")

                If cmbdisp_mode.Text = "详细模式" Then
                    SqlStr.Append(",[生产日期],[保质期],[保质期单位],[到期日期],[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
                End If
                If cmbdisp_mode.Text = "详细模式" Then
                    SqlStr.Append(",[其它属性1] as 微商城分类,[库存指向商品编号],[商品箱装数量],[商品简介],[图片路径],[停用]  ")
                End If
                SQl_wj仓库 = ""
                ' Stock is summed per product over the chosen warehouses only. The left join keeps
                ' products that have no stock rows in those warehouses, with a null stock.
                SQl_wj仓库 = "select 商品编号,sum(数量) as 数量  from wj仓库 where 仓库 in (" & CK_Sql_str & ") group by 商品编号"
                SqlStr.Append(" from [新商品信息] left join (" & SQl_wj仓库 & ")   wj仓库 on 新商品信息.商品编号=wj仓库.商品编号  ")
            End If
            Pan_Disp_Kc_Sql_str = False
        Else
            If CK_Sql_str = "所有仓库" Then
                SqlStr.Append("select [商品编号],[条形码],[商品名称],[规格型号],[类别],[单位],[数量] as [库存数],[其它属性2] as 供应商,  [库存下限],[零售价],[零售折扣]")
                SqlStr.Append(",[最低零售价]  ,[会员折扣],[会员价],[批发价1],[批发价2],[批发价3],[进货价],[最后进货价],  [成本单价],[促销商品],[促销价],[返点商品],[返点率],[代销商品],[代销点数] ,[积分商品],积分价,积分换购点数,[特价商品],[称重商品]")
                SqlStr.Append(",[生产日期],[保质期],[保质期单位],[到期日期],[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
                SqlStr.Append(",[货架号],[产地],[品牌],[其它属性1] as 微商城分类,[库存指向商品编号],[商品箱装数量],[商品简介],[图片路径],[停用]  ")
                SqlStr.Append(",[拼音编号],删除")

                SqlStr.Append(" from [新商品信息] ")
                Pan_Disp_Kc_Sql_str = False
            Else
                SqlStr.Append("select 新商品信息.[商品编号],[条形码],[商品名称],[规格型号],[类别],[单位],wj仓库.[数量] as [库存数],[其它属性2] as 供应商,  [库存下限],[零售价],[零售折扣]")
                SqlStr.Append(",[最低零售价] ,[会员折扣],[会员价],[批发价1],[批发价2],[批发价3],[进货价],[最后进货价],  [成本单价],[促销商品],[促销价],[返点商品],[返点率],[代销商品],[代销点数] ,[积分商品],积分价,积分换购点数,[特价商品],[称重商品]")
                SqlStr.Append(",[生产日期],[保质期],[保质期单位],[到期日期],[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
                SqlStr.Append(",[货架号],[产地],[品牌],[其它属性1] as 微商城分类,[库存指向商品编号],[商品箱装数量],[商品简介],[图片路径],[停用] ")
                SqlStr.Append(",[拼音编号],删除")


                SQl_wj仓库 = ""
                SQl_wj仓库 = "select 商品编号,sum(数量) as 数量 from wj仓库 where 仓库 in (" & CK_Sql_str & ") group by 商品编号"

                SqlStr.Append(" from [新商品信息] left join (" & SQl_wj仓库 & ") as wj仓库 on 新商品信息.商品编号=wj仓库.商品编号  ")
            End If
            ' The inner query is wrapped and joined to 分店价格表 for the chosen store; the store name
            ' has single quotes doubled. This outer query already has a WHERE, hence
            ' Pan_Disp_Kc_Sql_str = True.
            Dim SqlStr_up As New System.Text.StringBuilder

            SqlStr_up.Append("select 新商品信息.[商品编号],[拼音编号],[条形码],[商品名称],[规格型号],[类别],[单位],[库存数], 供应商,新商品信息.零售价,ckjg.[零售价] as 门店_零售价,新商品信息.零售折扣,ckjg.[零售折扣] as 门店_零售折扣,ckjg.有效 as 门店_有效")
            SqlStr_up.Append(", [最低零售价],[会员折扣],新商品信息.会员价,ckjg.[会员价] as 门店_会员价,[批发价1],[批发价2],[批发价3],[进货价],[最后进货价],[成本单价],新商品信息.货架号,ckjg.[货架号] as 门店_货架号,[产地],[品牌]")
            If cmbdisp_mode.Text = "详细模式" Then
                SqlStr_up.Append(",[库存下限],[促销商品],[促销价],[返点商品],[返点率],[代销商品],[代销点数] ,[积分商品],积分价,积分换购点数,[特价商品]")
            End If
            '新加一项
            SqlStr_up.Append(",[称重商品]")
            If cmbdisp_mode.Text = "详细模式" Then
                SqlStr_up.Append(",[生产日期],[保质期],[保质期单位],[到期日期],[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
            End If
            If cmbdisp_mode.Text = "详细模式" Then
                SqlStr_up.Append(",微商城分类,[库存指向商品编号],[商品箱装数量],[商品简介],[图片路径], 停用  ")
            End If

            SqlStr_up.Append(" from (" & SqlStr.ToString & ") as  新商品信息  left join 分店价格表 ckjg on 新商品信息.商品编号=ckjg.商品编号 where 门店名称='" & Replace(CmbStoreName.Text, "'", "''") & "'")

            SqlStr = SqlStr_up
            Pan_Disp_Kc_Sql_str = True
        End If
        Sqltxt = ""

        Select Case Find_Type.ToLower
            Case "sql"
                Sqltxt = Me.UC_find_windows_sp1.Get_SQLstr(Me.CmbStoreName.Text, CK_Sql_str)
                ' When the search control's status panel is hidden, products with 停用 set are
                ' excluded.
                If Me.UC_find_windows_sp1.Pan_state.Visible = False Then
                    Sqltxt += " and [新商品信息].[停用] = false"
                End If
                If Sqltxt <> "" Then
                    Sqltxt = "select 商品编号 from 新商品信息 where " & Sqltxt
                    ' The criteria become a subquery on product numbers, so they also work when
                    ' the outer query is the wrapped store-pricing form.
                    SqlStr.Append(IIf(Pan_Disp_Kc_Sql_str = True, " and ", " where ") & "[新商品信息].[商品编号] in (" & Sqltxt & ")")
                    Pan_Disp_Kc_Sql_str = True
                End If
            Case "outform_in_sqlstr"
                Sqltxt = Outform_in_Sqlstr
                If Sqltxt <> "" Then
                    SqlStr.Append(IIf(Pan_Disp_Kc_Sql_str = True, " and ", " where ") & Sqltxt)
                    Pan_Disp_Kc_Sql_str = True
                End If
            Case Else
                ' With no tree node selected, the category branch adds no filter and returns all
                ' products.
                If Me.TVLB.SelectedNode Is Nothing Then
                    Sqltxt = ""
                Else
                    Sqltxt = " [新商品信息].[类别] in (" & OC_Get_lb_Son(Me.TVLB.SelectedNode.Text, Item_Type) & ")"
                    Sqltxt += " and [新商品信息].[停用] = false"
                End If
                If Sqltxt <> "" Then
                    SqlStr.Append(IIf(Pan_Disp_Kc_Sql_str = True, " and ", " where ") & Sqltxt)
                    Pan_Disp_Kc_Sql_str = True
                End If
        End Select
        SqlTemp = ""
        ' The stock sort column depends on the query shape: plain [数量] for all warehouses,
        ' wj仓库.[数量] for the joined subset, or the [库存数] alias exposed by the wrapped store query.
        If LOA_Int_FDJG_Use = 0 Or CmbStoreName.Text = "所有门店" Or CmbStoreName.Text = "" Then
            SqlTemp = "[数量]"
            If CK_Sql_str <> "所有仓库" Then
                SqlTemp = "wj仓库." & SqlTemp
            End If
        Else
            SqlTemp = "[库存数]"
        End If
        ' With both sort keys set, each gets " desc" when direction is "从大到小". For example, main
        ' 类别, second 库存数, a warehouse subset without store pricing gives " order by [新商品信息].[类别]
        ' desc , wj仓库.[数量]  desc".
        If LOC_Str_default_DOC_FIND_Sort_Main <> "" And LOC_Str_default_DOC_FIND_Sort_Sec <> "" Then
            Select Case LOC_Str_default_DOC_FIND_Sort_Main
                Case "库存数"
                    SqlStr.Append(" order by " & SqlTemp & " ")
                Case Else
                    SqlStr.Append(" order by [新商品信息].[" & LOC_Str_default_DOC_FIND_Sort_Main & "] ")
            End Select

            If LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小" Then
                SqlStr.Append(" desc")
            End If

            Select Case LOC_Str_default_DOC_FIND_Sort_Sec
                Case "库存数"
                    SqlStr.Append(" , " & SqlTemp & " ")
                Case Else
                    SqlStr.Append(" , [新商品信息].[" & LOC_Str_default_DOC_FIND_Sort_Sec & "] ")
            End Select

            If LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小" Then
                SqlStr.Append(" desc")
            End If
        Else
            ' Reached when at most one sort key is set; that key alone becomes the ORDER BY, and
            ' with neither set the query is unsorted.
            If LOC_Str_default_DOC_FIND_Sort_Main <> "" Then
                Select Case LOC_Str_default_DOC_FIND_Sort_Main
                    Case "库存数"
                        SqlStr.Append(" order by " & SqlTemp & " ")
                    Case Else
                        SqlStr.Append(" order by [新商品信息].[" & LOC_Str_default_DOC_FIND_Sort_Main & "] ")
                End Select

                If LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小" Then
                    SqlStr.Append(" desc")
                End If
            End If
            If LOC_Str_default_DOC_FIND_Sort_Sec <> "" Then
                Select Case LOC_Str_default_DOC_FIND_Sort_Sec
                    Case "库存数"
                        SqlStr.Append(" order by " & SqlTemp & " ")
                    Case Else
                        SqlStr.Append(" order by [新商品信息].[" & LOC_Str_default_DOC_FIND_Sort_Sec & "] ")
                End Select

                If LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小" Then
                    SqlStr.Append(" desc")
                End If
            End If
        End If

        Reader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A search driven by a caller-supplied condition runs without the progress prompt;
            ' other modes show it and pump messages so it paints.
            Select Case Find_Type.ToLower
                Case "outform_in_sqlstr"
                Case Else
                    Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                    Application.DoEvents()
            End Select

            '注意 注意  DGV 里面不要加入 拼音编号 列，要不更新数据的时候，拼音编号里面的单引号没有办法更新
            Dim Sql_Out As String = Replace(SqlStr.ToString, ",[拼音编号]", "", 1, 1)

            CNmain.RunSql(Sql_Out.ToString, Reader)


            Console.WriteLine("Sql exec end:" & Now.ToString(OC_format_DateTime))
            Dt_Temp = New DataTable


            Dt = New DataTable

            ' OC_SQLreader_fill_DT reads its input from the shared T_Dt and T_SQLreader fields, so
            ' they must be set before the call.
            T_Dt = Dt
            T_SQLreader = Reader
            Call OC_SQLreader_fill_DT()
            ' Columns are made writable so the store override below can overwrite base price
            ' columns.
            For I = 0 To T_Dt.Columns.Count - 1
                T_Dt.Columns(I).ReadOnly = False
            Next I
            ' Where the store row is marked valid, its retail price, discount, member price and
            ' shelf number replace the base values; the helper columns are then dropped.
            For I = 0 To T_Dt.Rows.Count - 1
                If T_Dt.Rows(I).Item("门店_有效") = True Then
                    T_Dt.Rows(I).Item("零售价") = T_Dt.Rows(I).Item("门店_零售价")
                    T_Dt.Rows(I).Item("零售折扣") = T_Dt.Rows(I).Item("门店_零售折扣")
                    T_Dt.Rows(I).Item("会员价") = T_Dt.Rows(I).Item("门店_会员价")
                    T_Dt.Rows(I).Item("货架号") = T_Dt.Rows(I).Item("门店_货架号")
                End If
            Next I
            T_Dt.Columns.Remove("门店_有效")
            T_Dt.Columns.Remove("门店_零售价")
            T_Dt.Columns.Remove("门店_零售折扣")
            T_Dt.Columns.Remove("门店_会员价")
            T_Dt.Columns.Remove("门店_货架号")

            ' With accumulation on, the grid's current table is copied, its sum row removed and
            ' the new rows merged in, so repeated searches add to the list.
            If ChkNo_Clear_Dgv.Checked = True Then
                If Me.DGV.DataSource IsNot Nothing Then
                    Dt_Temp = Me.DGV.DataSource
                    Dim Dt_Temp_2 As DataTable
                    Dt_Temp_2 = Dt_Temp.Copy
                    Call OC_DT_del_SumRow(Dt_Temp_2)
                    Dt_Temp_2.Merge(T_Dt)
                    T_Dt = Dt_Temp_2
                End If
            End If


            ' The grid, sum-column settings and table name are handed to the OC_ helpers through
            ' shared fields before OC_Dt_Add_No through OC_Dt_To_Dgv run.
            T_Dgv = Me.DGV
            T_Sumcol_Text = Sumcol_Text
            T_Sumcol_hjcols = Sumcol_hjcols
            T_Add_NO = True
            T_RowHeadersVisible = True
            T_table_Name = Get_Tab_Dgv_Name()
            If Check_Dt_ColName_Exist_Flag(Dt, "差价利润%") = False Then
                Dt.Columns.Add("差价利润%", GetType(Decimal))
            End If

            For j = 0 To Dt.Rows.Count - 1
                ' Deleted rows are skipped because reading or writing their items throws.
                If Dt.Rows(j).RowState = DataRowState.Deleted Then
                    Continue For
                End If
                Dt.Rows(j).Item("差价利润%") = 0

            Next j
            ' Order matters: row numbers, then the selection column, then the sum row, then
            ' binding to the grid.
            Call OC_Dt_Add_No()
            T_Add_Select = True
            Call OC_Dt_Add_Select()
            Call OC_DT_Add_SumRow(Nothing, Nothing, "", "") '加入总行
            Call OC_Dt_To_Dgv()


            ' Permission hiding runs after binding because it works on the grid's columns.
            Call Check_Qx()
            Console.WriteLine("dgv disp end:" & Now.ToString(OC_format_DateTime))

            If DGV.Rows.Count > 0 Then
                DGV.Focus()
            End If
            ' The "选取" checkbox column appears only when the grid allows multi-select.
            DGV.Columns("选取").Visible = DGV.MultiSelect
            Call DGVHeight_Add()
        Catch ex As Exception
            ' Any failure from query to binding shows the message. Finally still closes the prompt
            ' and reader and restores the cursor.
            MsgBox("查询失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
        Finally
            Prompt_Proc_Close()
            If IsNothing(Reader) = False Then
                Reader.Close()
            End If

            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Set_DGV_YgQx receives the purchase and cost price columns and the stock column in two
    ''' separate lists. Without "查看进货价", the two menu items that use purchase data are disabled.
    ''' </summary>
    Private Sub Check_Qx()
        Dim arr_Qx() As String = {"进货价", "最后进货价", "成本单价"}
        Dim arr_Qx_zdy() As String = {"库存数"}
        Call Set_DGV_YgQx(DGV, arr_Qx, arr_Qx_zdy)
        If OC_Check_Ygqx("查看进货价", False, "") = False Then
            显示两种单价的差价利润ToolStripMenuItem.Enabled = False
            显示与商品发生过采购业务的供应商ToolStripMenuItem.Enabled = False
        End If
    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Opens the add-product window through Class_SP. The grid is not refreshed here.
        Dim f1 As New Class_SP
        f1.OPEN_window_SP_Add(False, "", False)
    End Sub

    Private Sub BtnLook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook.Click
        Call Look_Doc() '查看
    End Sub

End Class

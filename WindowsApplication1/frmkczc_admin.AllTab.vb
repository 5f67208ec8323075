' Searches the transfer-slip table [转仓单] using the filter controls on the "all" tab, then fills
' dgv_all in one of three shapes: one row per line with product details, one row per slip, or
' totals per product. Each search builds its SQL in the form-level SqlStr and loads the result
' into the shared Dt. Receipt-status columns are worked out in memory by Dt_Set_Jszt_hz and
' Dt_Set_Jszt_mx. The table, the grid and the columns to total are then handed to CLass_Dgv, which
' adds the totals row and binds the grid. Option Compare Text makes every string comparison here
' case-insensitive, including the "所有仓库" checks and the Select Case on status text.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyProg.Mdl_全局变量
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyProg.Mdl_单据打开_删除
Imports WindowsApplication1.MyProg.Mdl_数据库相关
Partial Public Class frmkczc_admin
    Inherits Form

#Region "All 所有的转仓单"
    ''' <summary>
    ''' Lists each matching transfer line with its product details. A Find_Type of "sql" takes the
    ''' product condition from UC_find_windows_sp_all, "outform_in_sqlstr" uses Outform_in_Sqlstr
    ''' unchanged, and any other value adds no product condition.
    ''' </summary>
    Private Sub Find_all_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim Reader As OleDb.OleDbDataReader
        ' The numeric columns summed into the totals row, and the text column in which that row
        ' shows its label.
        Dim Sumcol_hjcols() As String = {"数量", "成本金额", "接收数量", "拒收数量"}
        Dim Sumcol_Text As String = "商品名称"
        Dim Where_store As String = ""
        Dim TableName As String

        Reader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try

            TableName = "[转仓单]"
            SqlStr = "select dj.单据编号, dj.日期,dj.审核时间, dj.转出仓库, dj.转入仓库,dj.合计数量,dj.合计接收数,dj.合计拒收数"
            SqlStr += ",dj.[商品编号],[条形码],[商品名称],[类别],[单位],[零售价]"
            SqlStr += ",dj.成本单价,dj.数量,dj.成本金额,dj.接收数量,dj.接收时间,dj.接收备注,dj.拒收数量,dj.拒收时间,dj.拒收原因,dj.备注,dj.工号,dj.门店名称"
            SqlStr += ",[规格型号],产地,品牌,其它属性1 as 微商城分类,其它属性2 as 供应商,dj.id"
            SqlStr += " from " & TableName & " as dj "
            ' A left join keeps lines whose 商品编号 has no product record; their product columns come
            ' back null.
            SqlStr += " left join [新商品信息] on dj.[商品编号]=[新商品信息].[商品编号] "
            ' Keeps only rows whose 作废 equals YwDj_Zt.YXDJ. Every later filter is appended with
            ' "and", so this base clause must come first.
            SqlStr += " where [作废]='" & YwDj_Zt.YXDJ & "'"

            '单据日期
            If chkzdrq_all.Checked Then
                ' Between includes both ends. Both dates are formatted with OC_format_DateTime.
                SqlStr += " and [日期] between ###" & dtpzdrq1_all.Value.ToString(OC_format_DateTime) & "### and ###" & dtpzdrq2_all.Value.ToString(OC_format_DateTime) & "###"
            End If

            If chkshrq_all.Checked Then
                ' Audit-time bounds are written as quoted values in the same format, and both ends
                ' are inclusive.
                SqlStr += " and [审核时间] >='" & dtpshrq1_all.Value.ToString(OC_format_DateTime) & "' and [审核时间] <='" & dtpshrq2_all.Value.ToString(OC_format_DateTime) & "'"
            End If

            If txtdjbh_all.Text <> "" Then
                ' Substring match on the slip number. Single quotes are doubled so that typed text
                ' stays inside the literal.
                SqlStr += " and [单据编号] like '%" & Replace(txtdjbh_all.Text, "'", "''") & "%'"
            End If

            ' "所有仓库" means no filter on this warehouse.
            If cmbckin_all.Text <> "所有仓库" Then
                SqlStr += " and [转入仓库]='" & Replace(cmbckin_all.Text, "'", "''") & "'"
            End If

            If cmbckout_all.Text <> "所有仓库" Then
                SqlStr += " and [转出仓库]='" & Replace(cmbckout_all.Text, "'", "''") & "'"
            End If

            '接收状态，新 “完成_全部接收”代替 “完成(全部收]”且“完成(有拒收)”
            Select Case cmbjszt_all.Text
                ' 所有 adds nothing. 完成 covers both completed states. For example, 数量 10 with 接收数量 7
                ' and 拒收数量 3 passes 完成 and 完成_有拒收 but not 完成_全部接收, while 10/7/0 passes only 等待接收.
                ' In this view each line is tested on its own.
                Case "所有"
                Case "完成"
                    SqlStr += " and dj.数量= dj.接收数量 + dj.拒收数量"
                Case "完成_全部接收"
                    SqlStr += " and dj.数量=dj.接收数量 and dj.拒收数量=0"
                Case "完成_有拒收"
                    SqlStr += " and dj.数量=dj.接收数量 + dj.拒收数量  and dj.拒收数量<>0"
                Case "等待接收"
                    SqlStr += " and dj.数量<>dj.接收数量 + dj.拒收数量"
            End Select

            Select Case Find_Type.ToLower
                Case "sql"
                    Where_store = UC_find_windows_sp_all.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr"  '外部直接传入SQLstr
                    Where_store = Outform_in_Sqlstr
            End Select

            If Where_store <> "" Then
                ' The parentheses keep an OR inside the product condition from escaping the
                ' earlier and-clauses. The condition can name product columns directly because
                ' 新商品信息 is joined.
                SqlStr += " and (" & Where_store & ")"
            End If

            ' Keeps the lines of one slip together, in stored id order.
            SqlStr += " order by dj.[单据编号],dj.[id] "

            '加载数据
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, Reader)
            Dt = New DataTable
            Dt.Load(Reader)

            ' Both status methods add a column and position it next to 审核时间 or 类别. Those columns
            ' must therefore exist, and calling either method twice on one table throws a
            ' duplicate-column error.
            Dt_Set_Jszt_hz(Dt)
            Dt_Set_Jszt_mx(Dt)

            ' The slip totals are selected so Dt_Set_Jszt_hz can derive 单据接收状态. 合计数量 and
            ' 合计接收数 are dropped once both status columns exist, so these removals must stay
            ' below the two status calls.
            Dt.Columns.Remove("id")
            Dt.Columns.Remove("合计数量")
            Dt.Columns.Remove("合计接收数")
            ' Unbinds the grid before CLass_Dgv rebinds it with the new table.
            dgv_all.DataSource = Nothing

            ' CLass_Dgv is shared by the searches. It is given the table, the grid, the label
            ' column and the summed columns, then asked to add the totals row and bind.
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = dgv_all
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_all()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            ' Check_Qx runs again after each rebinding.
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            ' Reader is still Nothing if the query failed before returning one. The cursor and the
            ' progress prompt are restored on every path.
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>
    ''' Gives one row per slip. [转仓单] repeats a slip's header values and totals on each of its
    ''' lines, so distinct over those columns collapses every slip to a single row. The status
    ''' filters here compare slip totals.
    ''' </summary>
    Private Sub Find_all_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim Reader As OleDb.OleDbDataReader
        Dim Sumcol_hjcols() As String = {"合计数量", "合计金额", "合计接收数", "合计拒收数"}
        Dim Sumcol_Text As String = "审核时间"
        Dim Where_store As String = ""
        Dim TableName As String

        Reader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try

            TableName = "[转仓单]"
            SqlStr = "select distinct 单据编号, 日期,审核时间,转出仓库, 转入仓库"
            SqlStr += " ,合计数量,合计金额,合计接收数,合计拒收数,单据备注,工号,门店名称,机器编号"
            SqlStr += " from " & TableName
            SqlStr += " where [作废]='" & YwDj_Zt.YXDJ & "'"

            '单据日期
            If chkzdrq_all.Checked Then
                SqlStr += " and [日期] between ###" & dtpzdrq1_all.Value.ToString(OC_format_DateTime) & "### and ###" & dtpzdrq2_all.Value.ToString(OC_format_DateTime) & "###"
            End If

            If chkshrq_all.Checked Then
                SqlStr += " and [审核时间] >='" & dtpshrq1_all.Value.ToString(OC_format_DateTime) & "' and [审核时间] <='" & dtpshrq2_all.Value.ToString(OC_format_DateTime) & "'"
            End If

            If txtdjbh_all.Text <> "" Then
                SqlStr += " and [单据编号] like '%" & Replace(txtdjbh_all.Text, "'", "''") & "%'"
            End If

            If cmbckin_all.Text <> "所有仓库" Then
                SqlStr += " and [转入仓库]='" & Replace(cmbckin_all.Text, "'", "''") & "'"
            End If

            If cmbckout_all.Text <> "所有仓库" Then
                SqlStr += " and [转出仓库]='" & Replace(cmbckout_all.Text, "'", "''") & "'"
            End If

            '接收状态，新 “完成_全部接收”代替 “完成(全部收]”且“完成(有拒收)”
            Select Case cmbjszt_all.Text
                Case "所有"
                Case "完成"
                    SqlStr += " and 合计数量= 合计接收数 + 合计拒收数"
                Case "完成_全部接收"
                    SqlStr += " and 合计数量=合计接收数 and 合计拒收数=0"
                Case "完成_有拒收"
                    SqlStr += " and 合计数量=合计接收数 + 合计拒收数  and 合计拒收数<>0"
                Case "等待接收"
                    SqlStr += " and 合计数量<>合计接收数 + 合计拒收数"

            End Select

            Select Case Find_Type.ToLower
                Case "sql"
                    Where_store = UC_find_windows_sp_all.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr"  '外部直接传入SQLstr
                    Where_store = Outform_in_Sqlstr
            End Select

            If Where_store <> "" Then
                ' The product condition becomes an IN subquery on 商品编号, so a slip is listed when
                ' any one of its lines matches.
                SqlStr += " and [商品编号] in (select [商品编号] from [新商品信息] where " & Where_store & ")"
            End If

            SqlStr += " order by [单据编号]"

            '加载数据
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, Reader)
            Dt = New DataTable
            Dt.Load(Reader)
            ' Only the slip-level status is added, because this result has no 类别 column.
            Dt_Set_Jszt_hz(Dt)

            dgv_all.DataSource = Nothing

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = dgv_all
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_temp()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            Check_Qx()

        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' Gives totals per product. The inner query filters lines and sums them per 商品编号; the outer
    ''' query adds product details and sorts by product name.
    ''' </summary>
    Private Sub Find_all_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim Reader As OleDb.OleDbDataReader
        Dim Sumcol_hjcols() As String = {"数量", "成本金额", "接收数量", "拒收数量"}
        Dim Sumcol_Text As String = "商品名称"
        Dim Where_store As String = ""
        Dim TableName As String
        Dim strSql As String

        Reader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try

            TableName = "[转仓单]"
            SqlStr = "select 商品编号,sum(数量) as 数量,sum(成本金额) as 成本金额,sum(接收数量) as 接收数量,sum(拒收数量) as 拒收数量 from " & TableName
            SqlStr += " where [作废]='" & YwDj_Zt.YXDJ & "'"

            '单据日期
            If chkzdrq_all.Checked Then
                SqlStr += " and [日期] between ###" & dtpzdrq1_all.Value.ToString(OC_format_DateTime) & "### and ###" & dtpzdrq2_all.Value.ToString(OC_format_DateTime) & "###"
            End If

            If chkshrq_all.Checked Then
                SqlStr += " and [审核时间] >='" & dtpshrq1_all.Value.ToString(OC_format_DateTime) & "' and [审核时间] <='" & dtpshrq2_all.Value.ToString(OC_format_DateTime) & "'"
            End If

            If txtdjbh_all.Text <> "" Then
                SqlStr += " and [单据编号] like '%" & Replace(txtdjbh_all.Text, "'", "''") & "%'"
            End If

            If cmbckin_all.Text <> "所有仓库" Then
                SqlStr += " and [转入仓库]='" & Replace(cmbckin_all.Text, "'", "''") & "'"
            End If

            If cmbckout_all.Text <> "所有仓库" Then
                SqlStr += " and [转出仓库]='" & Replace(cmbckout_all.Text, "'", "''") & "'"
            End If

            '接收状态，新 “完成_全部接收”代替 “完成(全部收]”且“完成(有拒收)”
            Select Case cmbjszt_all.Text
                Case "所有"
                Case "完成"
                    ' Status conditions are tested on each line before summing. For example, 等待接收
                    ' totals only the lines not yet fully received or rejected.
                    SqlStr += " and 数量= 接收数量 + 拒收数量"
                Case "完成_全部接收"
                    SqlStr += " and 数量=接收数量 and 拒收数量=0"
                Case "完成_有拒收"
                    SqlStr += " and 数量=接收数量 + 拒收数量  and 拒收数量<>0"
                Case "等待接收"
                    SqlStr += " and 数量<>接收数量 + 拒收数量"
            End Select

            Select Case Find_Type.ToLower
                Case "sql"
                    Where_store = UC_find_windows_sp_all.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr"  '外部直接传入SQLstr
                    Where_store = Outform_in_Sqlstr
            End Select

            If Where_store <> "" Then
                SqlStr += " and 商品编号 in ( select 商品编号 from 新商品信息 where " & Where_store & ")"
            End If

            SqlStr += " group by 商品编号"

            strSql = ""
            strSql = "Select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,sp.零售价,dj.数量,dj.成本金额,接收数量,拒收数量,[规格型号],产地,品牌,其它属性1 as 微商城分类,其它属性2 as 供应商 "
            ' The grouped query becomes derived table dj. The left join keeps product codes
            ' missing from 新商品信息.
            strSql += " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号"
            strSql += " order by sp.商品名称 "

            '加载数据
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(strSql, Reader)
            Dt = New DataTable
            ' Dt starts empty here. CLass_Dgv fills it from T_SQLreader in OC_SQLreader_fill_DT,
            ' before the totals row is added.
            dgv_all.DataSource = Nothing

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Reader
            CLass_Dgv.T_Dgv = dgv_all
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_all()
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            Check_Qx()

        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub DGV_all_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_all.ColumnHeaderMouseClick
        ' Passes the clicked column index to CLass_Dgv.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub BtnDgvSet_all_Click(sender As System.Object, e As System.EventArgs) Handles btndgvset_all.Click
        Dim frmDgvm As frmDgvMenu

        ' Opens the grid-settings dialog at the mouse position, for the layout key of the current
        ' mode. It is modal and disposed on return, and Check_Qx runs again afterwards.
        frmDgvm = New frmDgvMenu(Me, Me.dgv_all, Get_Tab_Dgv_Name_all(), Nothing, Nothing)
        frmDgvm.Left = MousePosition.X
        frmDgvm.Top = MousePosition.Y
        frmDgvm.ShowDialog()
        frmDgvm.Dispose()

        Check_Qx()
    End Sub

    Private Sub btnlook_all_Click(sender As System.Object, e As System.EventArgs) Handles btnlook_all.Click
        Dim djbh As String = ""

        ' CurrentRow is Nothing when the grid is empty or has no current cell.
        If IsNothing(Me.dgv_all.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Return
        End If
        ' Opens the chosen slip by its 单据编号.
        djbh = Me.dgv_all.CurrentRow.Cells("单据编号").Value.ToString()
        Look_YWDJ(YwDj_Type.Zc_zsd, djbh, False, False)
    End Sub


    ''' <summary>
    ''' Wired to Click, so clicking an option reruns the search with "sql" even when that option was
    ''' already selected.
    ''' </summary>
    Private Sub Optdispmode_dj_all_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_all_dj.Click
        If Optdispmode_all_dj.Checked Then
            Find_all_sp("sql", "")
        End If
    End Sub

    Private Sub Optdispmode_mx_all_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_all_mx.Click
        If Optdispmode_all_mx.Checked Then
            Find_all_sp("sql", "")
        End If
    End Sub

    Private Sub Optdispmode_tj_all_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_all_tj.Click
        If Optdispmode_all_tj.Checked Then
            Find_all_sp("sql", "")
        End If
    End Sub

    ''' <summary>
    ''' The layout key is the form name, the grid name and a mode suffix. In slip mode, when neither
    ''' option is checked, the key is an empty string.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name_all() As String
        If Optdispmode_all_mx.Checked Then
            Return Me.Name & "." & Me.dgv_all.Name & ".明细"
        ElseIf Optdispmode_all_tj.Checked Then
            Return Me.Name & "." & Me.dgv_all.Name & ".汇总"
        Else
            Return ""
        End If
    End Function

    Private Sub btncopydj_all_Click(sender As Object, e As EventArgs) Handles btncopydj_all.Click
        Dim djbh As String = ""
        If IsNothing(Me.dgv_all.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Return
        End If
        djbh = Me.dgv_all.CurrentRow.Cells("单据编号").Value.ToString()
        ' Same as btnlook_all_Click except that the last argument to Look_YWDJ is True.
        Look_YWDJ(YwDj_Type.Zc_zsd, djbh, False, True)
    End Sub

    Private Sub btnnewadd_all_Click(sender As Object, e As EventArgs) Handles btnnewadd_all.Click
        Dim t_kczc As frmkczc

        ' Creates a new frmkczc. If Set_Window_Work_State("新增") returns False, the form is
        ' disposed without being shown; otherwise it is shown modeless.
        t_kczc = New frmkczc(True)
        If (t_kczc Is Nothing OrElse t_kczc.IsDisposed()) Then
        Else
            If Not t_kczc.Set_Window_Work_State("新增") Then
                t_kczc.Dispose()
                Return
            End If
            t_kczc.Show()
        End If
    End Sub
#End Region

    Private Sub BtnHelp_temp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp_temp.Click, btnhelp_zc.Click, btnhelp_zr.Click, btnhelp_all.Click
        ' One handler serves the help buttons of all four tabs.
        MyProg.Mdl_公共子程序.Show_Help("库存转仓")
    End Sub

    ''' <summary>
    ''' Runs in Shown, when the controls have their final sizes. Each search panel is made just tall
    ''' enough to reach the bottom edge of its search control.
    ''' </summary>
    Private Sub frmkczc_admin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '设置查找工具条目的高度
        Pan_find_temp.Height = UC_find_windows_sp_temp.Height + UC_find_windows_sp_temp.Top
        Pan_find_zc.Height = UC_find_windows_sp_zc.Height + UC_find_windows_sp_zc.Top
        Pan_find_zr.Height = UC_find_windows_sp_zr.Height + UC_find_windows_sp_zr.Top
        Pan_find_all.Height = UC_find_windows_sp_all.Height + UC_find_windows_sp_all.Top
    End Sub

    ''' <summary>
    ''' Derives each slip's status from its totals, with 等待接收 as the default. Totals of 10/10/0 give
    ''' 完成_全部接收 and 10/7/3 give 完成_有拒收. Totals of 10/7/0, or any with a nonzero 拒收数 that don't
    ''' balance, stay 等待接收. The two tests can never both pass, because one needs 拒收数 = 0 and the
    ''' other needs it nonzero.
    ''' </summary>
    Private Sub Dt_Set_Jszt_hz(ByRef DT As DataTable)
        DT.Columns.Add("单据接收状态", GetType(String)).SetOrdinal(DT.Columns("审核时间").Ordinal + 1) '添加列，并设置列的位置

        For Each r As DataRow In DT.Rows
            Dim th As String = ""

            '默认为等待接收
            th = "等待接收"

            '完成_全部接收  是指：
            '1，所有商品的数量=接收数量
            '2，所有商品的拒收数量=0
            If OC_DbFiledVal_Ret_DecimalVal(r("合计数量")) = OC_DbFiledVal_Ret_DecimalVal(r("合计接收数")) And OC_DbFiledVal_Ret_DecimalVal(r("合计拒收数")) = 0 Then
                th = "完成_全部接收"
            End If

            '完成_有拒收 是指：
            '1，所有商品的数量=接收数量+拒收数量
            '2，所有商品的拒收数量<>0
            If (OC_DbFiledVal_Ret_DecimalVal(r("合计数量")) = OC_DbFiledVal_Ret_DecimalVal(r("合计接收数")) + OC_DbFiledVal_Ret_DecimalVal(r("合计拒收数"))) _
            And (OC_DbFiledVal_Ret_DecimalVal(r("合计拒收数")) <> 0) Then
                th = "完成_有拒收"
            End If
            r("单据接收状态") = th
        Next
    End Sub


    Private Sub Dt_Set_Jszt_mx(ByRef DT As DataTable)
        ' The same status rules as the slip-level version, applied to each line's 数量, 接收数量 and
        ' 拒收数量. The new column is placed right after 类别.
        DT.Columns.Add("商品接收状态", GetType(String)).SetOrdinal(DT.Columns("类别").Ordinal + 1) '添加列，并设置列的位置

        For Each r As DataRow In DT.Rows
            Dim th As String = ""

            '默认为等待接收
            th = "等待接收"

            '完成_全部接收  是指：
            '1，所有商品的数量=接收数量
            '2，所有商品的拒收数量=0
            If OC_DbFiledVal_Ret_DecimalVal(r("数量")) = OC_DbFiledVal_Ret_DecimalVal(r("接收数量")) And OC_DbFiledVal_Ret_DecimalVal(r("拒收数量")) = 0 Then
                th = "完成_全部接收"
            End If

            '完成_有拒收 是指：
            '1，所有商品的数量=接收数量+拒收数量
            '2，所有商品的拒收数量<>0
            If (OC_DbFiledVal_Ret_DecimalVal(r("数量")) = OC_DbFiledVal_Ret_DecimalVal(r("接收数量")) + OC_DbFiledVal_Ret_DecimalVal(r("拒收数量"))) _
            And (OC_DbFiledVal_Ret_DecimalVal(r("拒收数量")) <> 0) Then
                th = "完成_有拒收"
            End If
            r("商品接收状态") = th
        Next
    End Sub
#Region " 其他公共功能"

    Private Sub btnfun_all_Click(sender As System.Object, e As System.EventArgs) Handles btnfun_all.Click
        ' MousePosition is in screen coordinates, which is what this Show overload takes.
        ContextMenuStrip_fun_all.Show(MousePosition.X, MousePosition.Y)
    End Sub

#End Region

    ''' <summary>
    ''' One handler closes the form from the close button of any of the four tabs.
    ''' </summary>
    Private Sub btnclose_temp_Click(sender As System.Object, e As System.EventArgs) Handles btnclose_temp.Click, btnclose_zc.Click, btnclose_zr.Click, btnclose_all.Click
        Me.Close()
    End Sub
End Class

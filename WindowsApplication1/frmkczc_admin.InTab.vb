' Queries and edits warehouse transfer slips (转仓单) as seen from the receiving warehouse (转入仓库),
' with two row editors that the dgv_zc and dgv_all grids also use. Find_zr_sp_tj builds a
' per-product summary query from the _zr filter controls and runs it through CNmain. It then hands
' the reader to CLass_Dgv, which fills a DataTable, appends a totals row and binds dgv_zr.
' Chg_djsl_nojss and WriteSL each take the current grid row, open a modal input form, write the
' new quantities, then re-run the query for the grid that called them. Option Compare Text makes
' the string comparisons here case-insensitive, including Select Case on combo text.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ

Partial Public Class frmkczc_admin
    Inherits System.Windows.Forms.Form

    '查询语句

    Private Sub Find_zr_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        '查找转仓单
        '入口参数；
        '1、find_type：("sql")-----用本窗体定义的条件查找,
        '              ("outform_in_sqlstr")------用传入的参数(outform_in_sqlstr)作为条件查找
        '              (其他查找：暂时不定义)
        '2、outform_in_sqlstr：用在其它窗体构造的条件语句，在本窗体中使用，(一般用在商品categtory窗体中)
        Dim sum_name As String = "商品名称"
        ' These four columns are passed to CLass_Dgv as the columns it totals; sum_name is passed
        ' as its text column.
        Dim Sumcol_hjcols() As String = {"数量", "成本金额", "接收数量", "拒收数量"}
        Dim uc_sp_sqlstr As String = ""
        Dim SQLReader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim str_zczsd As String = "[转仓单]"
            SqlStr = "select 商品编号,sum(数量) as 数量,sum(成本金额) as 成本金额,sum(接收数量) as 接收数量,sum(拒收数量) as 拒收数量 from " & str_zczsd

            ' The warehouse branch always opens the WHERE clause, so every later filter can safely
            ' begin with " and".
            If cmbckin_zr.Text = "所有本店仓库" Then
                ' The subquery limits results to the warehouses that belong to the current store.
                Dim sqlstr_ck As String = "select 名称 as 转入仓库 from 仓库信息 where 门店名称='" & Mdl_全局变量.OC_Curr_StoreName & "'"
                SqlStr &= " where 转入仓库  in(" & sqlstr_ck & ")"
            Else
                SqlStr &= " where 转入仓库 = '" & Replace(cmbckin_zr.Text, "'", "''") & "'"
            End If
            If chkzdrq_zr.Checked Then SqlStr &= " and [日期] between ###" & dtpzdrq1_zr.Value.ToString(Mdl_全局变量.OC_format_DateTime) _
                & "### and ###" & dtpzdrq2_zr.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###"
            If chkshrq_zr.Checked Then SqlStr &= " and [审核时间] >='" & dtpshrq1_zr.Value.ToString(Mdl_全局变量.OC_format_DateTime) _
                & "' and [审核时间] <='" & dtpshrq2_zr.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "'"
            If txtdjbh_zr.Text <> "" Then SqlStr &= " and [单据编号] like '%" & Replace(txtdjbh_zr.Text, "'", "''") & "%'"
            If cmbckout_zr.Text <> "所有仓库" Then SqlStr &= " and [转出仓库]='" & Replace(cmbckout_zr.Text, "'", "''") & "'"

            ' These status filters sit before GROUP BY, so they test each slip line, not the
            ' product's summed totals. A line with 数量 10, 接收 7 and 拒收 3 matches 完成 and 完成_有拒收 but
            ' not 完成_全部接收. A line with 数量 10, 接收 7 and 拒收 0 matches only 等待接收. "所有" adds nothing.
            Select Case cmbjszt_zr.Text
                Case "所有"
                Case "完成"
                    SqlStr &= " and 数量= 接收数量 + 拒收数量"
                Case "完成_全部接收"
                    SqlStr &= " and 数量=接收数量 and 拒收数量=0"
                Case "完成_有拒收"
                    SqlStr &= " and 数量=接收数量 + 拒收数量  and 拒收数量<>0"
                Case "等待接收"
                    SqlStr &= " and 数量<>接收数量 + 拒收数量"
            End Select


            ' ToLower together with Option Compare Text lets "SQL" and "sql" match alike. Any
            ' other value leaves uc_sp_sqlstr empty, so no product filter is applied.
            Select Case Find_Type.ToLower
                Case "sql"

                    '本窗体自主定义的条件
                    uc_sp_sqlstr = UC_find_windows_sp_zr.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr"
                    '用外部定义的条件来查找（主要目的是商品分类时使用）
                    uc_sp_sqlstr = Outform_in_Sqlstr
            End Select
            ' The product condition goes into a subquery on 新商品信息, so the caller supplies only a
            ' WHERE body, with no "where" keyword.
            If uc_sp_sqlstr <> "" Then
                SqlStr &= " and 商品编号 in ( select 商品编号 from 新商品信息 where " & uc_sp_sqlstr & ")"
            End If

            ' Grouping by 商品编号 alone gives one row per product, summed across every slip that
            ' passes the filters.
            SqlStr &= " group by 商品编号"

            Dim sqlstr2 As String = ""
            sqlstr2 = "Select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,sp.零售价,dj.数量,dj.成本金额,接收数量,拒收数量,[规格型号],产地,品牌,其它属性1 as 微商城分类,其它属性2 as 供应商 "
            ' The LEFT JOIN keeps aggregated rows even when 新商品信息 has no matching product; those
            ' rows get null descriptive columns. The outer query also adds the product details
            ' that GROUP BY could not select.
            sqlstr2 &= " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号"
            sqlstr2 &= " order by sp.商品名称 "
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(sqlstr2, SQLReader)
            '' 数据源 属于SQL语句形成数据
            Dt = New DataTable '引用数据源
            ' The grid is detached before the helper fills the new table, so it does not stay
            ' bound to the previous query's table.
            dgv_zr.DataSource = Nothing

            ' Every T_ property must be set before the three calls below. The order of those calls
            ' matters: fill the table from the open reader, append the totals row, then bind the
            ' table to dgv_zr.
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQLReader
            CLass_Dgv.T_Dgv = dgv_zr
            CLass_Dgv.T_Sumcol_Text = sum_name
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            ' The layout key depends on which display-mode option is checked.
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_zr()
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()
            ' Exit Sub skips the Catch but not the Finally, so the reader, the cursor and the
            ' progress prompt are released on success and on error alike.
            Exit Sub
        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)

        Finally
            ' SQLReader stays Nothing if RunSql threw before assigning it, hence the check.
            If Not IsNothing(SQLReader) Then SQLReader.Close()

            Me.Cursor = Cursors.Default

            Prompt_Proc_Close()

        End Try

    End Sub


    Private Sub DGV_zr_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_zr.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub BtnDgvSet_zr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndgvset_zr.Click
        ' The settings dialog receives the same layout key as CLass_Dgv, so both refer to the same
        ' layout. It opens at the mouse position and is disposed once it closes.
        Dim Dvsform As New frmDgvMenu(Me, dgv_zr, Get_Tab_Dgv_Name_zr(), Nothing, Nothing)
        Dvsform.Left = MousePosition.X : Dvsform.Top = MousePosition.Y
        Dvsform.ShowDialog()
        Dvsform.Dispose()
        Check_Qx()
    End Sub
    Private Sub btnlook_zr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook_zr.Click
        Dim djbh As String = ""
        If IsNothing(dgv_zr.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
        Else
            djbh = dgv_zr.CurrentRow.Cells("单据编号").Value.ToString
            ' The view button and the copy button below make the same call and differ only in the
            ' last argument: False here, True for copy.
            Look_YWDJ(YwDj_Type.Zc_zsd, djbh, False, False)
        End If
    End Sub

    Private Sub btncopydj_zr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncopy_zr.Click
        Dim djbh As String = ""
        If IsNothing(dgv_zr.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
        Else
            djbh = dgv_zr.CurrentRow.Cells("单据编号").Value.ToString
            Look_YWDJ(YwDj_Type.Zc_zsd, djbh, False, True)
        End If

    End Sub
    Private Sub Optdispmode_dj_zr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_zr_dj.CheckedChanged
        ' CheckedChanged also fires on the option being unchecked. Testing Checked means a mode
        ' switch runs the query once, not twice.
        If Optdispmode_zr_dj.Checked = True Then
            Find_zr_sp("sql", "")
        End If
    End Sub
    Private Sub Optdispmode_mx_zr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_zr_mx.CheckedChanged
        If Optdispmode_zr_mx.Checked = True Then
            Find_zr_sp("sql", "")
        End If
    End Sub

    Private Sub Optdispmode_tj_zr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_zr_tj.CheckedChanged
        If Optdispmode_zr_tj.Checked = True Then
            Find_zr_sp("sql", "")
        End If
    End Sub

    ''' <summary>
    ''' The form and grid names plus a mode suffix give keys such as frmkczc_admin.dgv_zr.明细. When
    ''' the Optdispmode_zr_dj option, or no option, is checked, the result is "".
    ''' </summary>
    Private Function Get_Tab_Dgv_Name_zr() As String
        If Optdispmode_zr_mx.Checked Then Return Me.Name & "." & dgv_zr.Name & ".明细"
        If Optdispmode_zr_tj.Checked Then Return Me.Name & "." & dgv_zr.Name & ".汇总"
        Return ""

    End Function

    Private Sub btnchg_djsl_nojssl_zc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchg_djsl_nojssl_zc.Click
        Me.Chg_djsl_nojss(dgv_zc)
    End Sub
    Private Sub 更改商品的转仓数拒收数ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更改商品的转仓数拒收数ToolStripMenuItem.Click
        Me.Chg_djsl_nojss(dgv_all)
    End Sub
    ''' <summary>
    ''' Shared by dgv_zc and dgv_all; the grid's Name decides which query is re-run at the end.
    ''' </summary>
    Private Sub Chg_djsl_nojss(ByRef DGV As DataGridView)
        '修改转仓单中的商品的转仓数和拒收数
        With DGV
            ''检查选择行
            If IsNothing(.CurrentRow) Then MessageBox.Show("请先选择表格中要修改的商品!") : Exit Sub
            Try
                ''读取当前行的信息
                Dim djbh As String
                Dim spbh As String
                djbh = OC_DbFiledVal_Ret_StrVal(.CurrentRow.Cells("单据编号").Value)
                spbh = OC_DbFiledVal_Ret_StrVal(.CurrentRow.Cells("商品编号").Value)
                ' A row without a slip number or a product code exits without any message.
                If djbh = "" Or spbh = "" Then Exit Sub
                ''是否应该受月结账制约
                Dim datestr_ As Date = Nothing
                datestr_ = OC_DbFiledVal_Ret_DateVal(.CurrentRow.Cells("日期").Value)
                ' Check_JZ_Date is given the row's date and decides whether the change may go
                ' ahead.
                If Check_JZ_Date(datestr_) = False Then Exit Sub
                '打开输入窗体
                Dim jgf As New frmkczc_input_nojssl(djbh, spbh)
                ' Cancel disposes the dialog and changes nothing. On OK the dialog is still read
                ' below and disposed only after the history entry is written.
                If jgf.ShowDialog = Windows.Forms.DialogResult.Cancel Then jgf.Dispose() : Exit Sub
                '读取修改后的数据
                Dim new_zcsl As Decimal = 0
                ' Any entry that is not numeric becomes 0 and is not rejected.
                If IsNumeric(jgf.txtdjsl.Text) Then new_zcsl = CDec(jgf.txtdjsl.Text)
                Dim new_nojssl As Decimal = 0
                If IsNumeric(jgf.txtnojssl.Text) Then new_nojssl = CDec(jgf.txtnojssl.Text)
                ''修改转仓商品
                SqlStr = "update 转仓单 set " & _
                    " 数量=" & new_zcsl & _
                    ",成本金额=成本单价*" & new_zcsl & _
                    ",拒收数量=" & new_nojssl & _
                    " where 单据编号='" & Replace(djbh, "'", "''") & "' and 商品编号='" & Replace(spbh, "'", "''") & "'"
                CNmain.RunSql(SqlStr)

                ''修改合计信息
                Dim djhj_reader As OleDb.OleDbDataReader = Nothing
                ' The totals are summed again over every line of the slip and then written to
                ' every row with that 单据编号. For lines of 4 and 6, each row gets 合计数量 10.
                SqlStr = "select sum(数量) as hjsl,sum(成本金额) as hjje,sum(接收数量) as hjjs,sum(拒收数量) as hjnojs from 转仓单 where 单据编号='" & Replace(djbh, "'", "''") & "'"
                CNmain.RunSql(SqlStr, djhj_reader)
                If djhj_reader.HasRows Then
                    djhj_reader.Read()

                    Dim djhjsl As Decimal
                    Dim djhjje As Decimal
                    Dim djhjjs As Decimal
                    Dim djhjnojs As Decimal
                    djhjsl = OC_DbFiledVal_Ret_DecimalVal(djhj_reader("hjsl"))
                    djhjje = OC_DbFiledVal_Ret_DecimalVal(djhj_reader("hjje"))
                    djhjjs = OC_DbFiledVal_Ret_DecimalVal(djhj_reader("hjjs"))
                    djhjnojs = OC_DbFiledVal_Ret_DecimalVal(djhj_reader("hjnojs"))
                    djhj_reader.Close()
                    SqlStr = "update 转仓单 set " & _
                              " 合计数量=" & djhjsl & _
                              ",合计金额=" & djhjje & _
                              ",合计接收数=" & djhjjs & _
                              ",合计拒收数=" & djhjnojs & _
                              " where 单据编号='" & Replace(djbh, "'", "''") & "'"
                    CNmain.RunSql(SqlStr)
                End If
                ' This covers an empty result, where the reader was never closed inside the If.
                If Not djhj_reader.IsClosed Then djhj_reader.Close()
                ''记录操作痕迹
                Dj_Operation_History_Add(YwDj_Type.Zc_zsd, djbh, "更改单据数、拒收数", "商品编号=" & spbh.ToString & ",原单据数:" & jgf.Sou_djsl.ToString(OC_format_Num) & " ,新单据数:" & new_zcsl.ToString(OC_format_Num) & _
                                         ",原拒收数:" & jgf.Sou_nojssl.ToString(OC_format_Num) & " ,新拒收数:" & new_nojssl.ToString(OC_format_Num))
                jgf.Dispose()

                Select Case DGV.Name
                    Case dgv_zc.Name
                        Find_zc_sp("sql", "")
                    Case dgv_all.Name
                        Find_all_sp("sql", "")
                End Select
            Catch ex As Exception
                MessageBox.Show("填写接收、拒收数量失败！" & vbCrLf & ex.Message)
            End Try
        End With
    End Sub
    Private Sub btnwriteSL_zr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnwriteSL_zr.Click
        WriteSL(dgv_zr)
    End Sub
    Private Sub 商品填写接收与拒收数量ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 商品填写接收与拒收数量ToolStripMenuItem.Click
        WriteSL(dgv_all)
    End Sub

    ''' <summary>
    ''' Writes received and rejected quantities for the current row of dgv_zr or dgv_all. It refuses
    ''' to write unless the two add up to the slip quantity.
    ''' </summary>
    Private Sub WriteSL(ByRef DGV As DataGridView)
        Try
            Dim djbh As String = ""
            Dim spbh As String = ""
            Dim spmc As String = ""
            With DGV
                ''检查选择行
                If IsNothing(.CurrentRow) Then MessageBox.Show("请先选择表格中要修改的商品") : Exit Sub
                ''读取当前行的信息
                djbh = OC_DbFiledVal_Ret_StrVal(.CurrentRow.Cells("单据编号").Value.ToString)
                spmc = OC_DbFiledVal_Ret_StrVal(.CurrentRow.Cells("商品名称").Value.ToString)
                spbh = OC_DbFiledVal_Ret_StrVal(.CurrentRow.Cells("商品编号").Value.ToString)
                If djbh = "" Or spbh = "" Then Exit Sub
                '打开输入窗体
                Dim jgf As New frmkczc_input_recsl_jssl(djbh, spbh)
                If jgf.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                '读取修改后的数据
                Dim recsl As Decimal = 0
                If IsNumeric(jgf.txtrecsl.Text) Then recsl = CDec(jgf.txtrecsl.Text)
                Dim nojssl As Decimal = 0
                If IsNumeric(jgf.txtnojssl.Text) Then nojssl = CDec(jgf.txtnojssl.Text)
                '检查接收、拒收数量
                Dim str_ As _Zc_rec_nojs = Nothing
                ' The slip quantity comes from ZCD_Get_sl, not from the grid cell; if that lookup
                ' fails, the method exits.
                If Not ZCD_Get_sl(djbh, spbh, str_) Then Exit Sub
                ' Example: 转仓数量 10, 接收 8 and 拒收 1 give 9, which is not 10. A message shows the
                ' three figures and nothing is written.
                If recsl + nojssl <> str_.ZCSL Then
                    ' SqlStr is reused here only as the text buffer for the message.
                    SqlStr = "接收数量 + 拒收数量 不等于 转仓数量,操作失败!" & System.Environment.NewLine & _
                    System.Environment.NewLine & "转仓单号:" & djbh & " , 商品:" & spmc
                    SqlStr = SqlStr & System.Environment.NewLine & "转仓数量:" & str_.ZCSL.ToString(OC_format_Num)
                    SqlStr = SqlStr & System.Environment.NewLine & "接收数量:" & recsl.ToString(OC_format_Num)
                    SqlStr = SqlStr & System.Environment.NewLine & "拒收数量:" & nojssl.ToString(OC_format_Num)

                    MessageBox.Show(SqlStr)
                    Exit Sub
                End If
                ''写入表格中
                Dim ZcNojs As New _Zc_rec_nojs  '采购情况中的商品信息
                ZcNojs.djbh = djbh
                ZcNojs.spbh = spbh
                ' Both flags are set, so Zc_Chg_SL receives the received and the rejected
                ' quantities, times and remarks together, along with the operator number
                ' OC_Curr_Gh.
                ZcNojs.recsl_Flag = True
                ZcNojs.recsl = recsl
                ' The dialog times are passed as text in OC_format_DateTime.
                ZcNojs.recsj_text = jgf.dtprecsj.Value.ToString(OC_format_DateTime)
                ZcNojs.recbz = jgf.cmbrecbz.Text
                ZcNojs.nojssl_Flag = True
                ZcNojs.nojssl = nojssl
                ZcNojs.nojssj_text = jgf.dtpnojssj.Value.ToString(OC_format_DateTime)
                ZcNojs.nojsbz = jgf.cmbnojsbz.Text
                ZcNojs.RecNojs_Gh = OC_Curr_Gh ''登记工号
                Zc_Chg_SL(ZcNojs)

                ' The grid that called the method is refreshed by name; a call from any other grid
                ' refreshes nothing.
                Select Case DGV.Name
                    Case dgv_zr.Name
                        Find_zr_sp("sql", "")
                    Case dgv_all.Name
                        Find_all_sp("sql", "")
                End Select

            End With
        Catch ex As Exception
            MessageBox.Show("填写接收、拒收数量失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    '定义选中数字数组
    ''' <summary>
    ''' Collects the selected rows into the parallel arrays below, all indexed 0 to selectnum. Rows
    ''' missing 商品编号 or 单据编号 are skipped. selectnum stays -1 when nothing qualifies.
    ''' </summary>
    Private Function Get_Select_Dgv_Zc_Zr_info(ByRef DGV As DataGridView) As Boolean
        '读取转仓的接收拒收信息
        selectnum = -1
        Dim djbh As String
        ' Rows are gathered in the order of DGV.SelectedRows, and each qualifying row grows the
        ' six arrays by one. Three qualifying rows give selectnum 2.
        For Each row As DataGridViewRow In DGV.SelectedRows

            Dim spbh As String
            spbh = OC_DbFiledVal_Ret_StrVal(row.Cells("商品编号").Value)
            djbh = OC_DbFiledVal_Ret_StrVal(row.Cells("单据编号").Value)
            Dim Data_ As String
            Data_ = OC_DbFiledVal_Ret_DateVal(row.Cells("日期").Value)
            If spbh <> "" And djbh <> "" Then
                selectnum += 1
                ReDim Preserve Rettxm(selectnum)
                ReDim Preserve Retmc(selectnum)
                ReDim Preserve Retspbh(selectnum)
                ReDim Preserve Retdjbh(selectnum)
                ReDim Preserve RetZCSL(selectnum)
                ReDim Preserve Retdate(selectnum)
                Rettxm(selectnum) = OC_DbFiledVal_Ret_StrVal(row.Cells("条形码").Value)
                Retmc(selectnum) = OC_DbFiledVal_Ret_StrVal(row.Cells("商品名称").Value)
                Retspbh(selectnum) = spbh
                Retdjbh(selectnum) = djbh
                RetZCSL(selectnum) = OC_DbFiledVal_Ret_DecimalVal(row.Cells("数量").Value)
                Retdate(selectnum) = Data_
                ' The closing-date check runs after the row is stored. On the first row that
                ' fails, the function returns False and the arrays keep the rows gathered so far.
                If Check_JZ_Date(Data_) = False Then Return False
            End If
        Next
        If selectnum = -1 Then
            MsgBox("请先选择表格中的商品！", MsgBoxStyle.Information) : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This button and the context-menu item below share Rec_select_sp_zr and differ only in which
    ''' grid they pass.
    ''' </summary>
    Private Sub btnrec_select_sp_zr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrec_select_sp_zr.Click
        Rec_select_sp_zr(dgv_zr)
    End Sub
    Private Sub 选中商品全部接收ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选中商品全部接收ToolStripMenuItem.Click
        Rec_select_sp_zr(dgv_all)
    End Sub
End Class

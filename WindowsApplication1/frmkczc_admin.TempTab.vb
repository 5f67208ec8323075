' Two transfer-order views share this form. One is a per-product summary of pending transfers from
' [转仓待审核单] shown in DGV_temp; the other is the 转仓单 document grid dgv_zc, by document or by line.
' Each query is built as text from the filter controls and run by CNmain.RunSql into an
' OleDbDataReader. The rows go into the form-level Dt and are passed through CLass_Dgv, which adds
' a total row and binds the grid. SqlStr, Dt and CLass_Dgv are form-wide, so every search
' overwrites what the last one left. The checked radio button picks the query and the layout name.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

Partial Public Class frmkczc_admin
    Inherits System.Windows.Forms.Form

#Region "----临时库存----"

    ''' <summary>
    ''' Groups pending transfers by product within the date range and the current store. An optional
    ''' document-number substring, inbound warehouse and product condition narrow the rows. Unlike
    ''' the zc searches, the reader is handed to CLass_Dgv, which fills Dt itself through
    ''' OC_SQLreader_fill_DT.
    ''' </summary>
    Private Sub Find_temp_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim KCB As OleDbDataReader

        Dim Sel_Sql_In As String

        Dim Sumcol_Text, SumcolNames() As String

        Dim Curr_Store_kczc_sp As String
        Dim Str_Sql As String

        ' The two quantity columns are totalled in the sum row that OC_DT_Add_SumRow appends, and
        ' 商品名称 is passed as T_Sumcol_Text.
        SumcolNames = {"数量", "成本金额"}
        Sumcol_Text = "商品名称"
        Curr_Store_kczc_sp = ""
        KCB = Nothing

        Me.Cursor = Cursors.WaitCursor
        Try 'Begin Try
            Sel_Sql_In = "[转仓待审核单]"
            SqlStr = "select 商品编号,sum(数量) as 数量,sum(成本金额) as 成本金额 from " & Sel_Sql_In
            SqlStr = SqlStr & " where [日期] between ###" & DTPrq1_temp.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2_temp.Value.ToString(OC_format_DateTime) & "###"

            If Txtdjbh_temp.Text <> "" Then
                SqlStr = SqlStr & " and [单据编号] like '%" & Replace(Txtdjbh_temp.Text, "'", "''") & "%'"
            End If

            SqlStr = SqlStr & " and 门店名称='" & Replace(OC_Curr_StoreName, "'", "''") & "'"

            ' Under Option Compare Text this comparison ignores case; the literal "所有仓库" means no
            ' inbound-warehouse filter.
            If cmbckin_temp.Text <> "所有仓库" Then
                SqlStr = SqlStr & " and [转入仓库]='" & Replace(cmbckin_temp.Text, "'", "''") & "'"
            End If

            ' The lower-cased Find_Type picks where the product condition comes from. "sql" reads
            ' it from the search control, and "outform_in_sqlstr" takes the caller's text. Any
            ' other value leaves Curr_Store_kczc_sp empty, so no product filter is added.
            Select Case Find_Type.ToLower
                Case "sql"
                    Curr_Store_kczc_sp = UC_find_windows_sp_temp.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr"
                    Curr_Store_kczc_sp = Outform_in_Sqlstr
            End Select

            ' The condition is a WHERE fragment on 新商品信息 columns, which the grouped pending table
            ' lacks, so it is applied through a 商品编号 subquery.
            If Curr_Store_kczc_sp <> "" Then
                SqlStr = SqlStr & " and 商品编号 in ( select 商品编号 from 新商品信息 where " & Curr_Store_kczc_sp & ")"
            End If

            ' One row per product code: two pending orders carrying 3 and 5 of one product give a
            ' single row with 数量 8.
            SqlStr = SqlStr & " group by 商品编号"

            Str_Sql = ""
            Str_Sql = "Select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,sp.零售价,dj.数量,dj.成本金额,[规格型号],产地,品牌,其它属性1 as 微商城分类,其它属性2 as 供应商 "
            ' The grouped query becomes the derived table dj. The left join keeps codes missing
            ' from 新商品信息, with their name and price fields left null.
            Str_Sql = Str_Sql & " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号"

            Str_Sql = Str_Sql & " order by sp.商品名称 "
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(Str_Sql, KCB)

            ' A fresh table is created and the grid unbound before CLass_Dgv refills and rebinds
            ' it, so old rows and the old sum row never carry over.
            Dt = New DataTable
            DGV_temp.DataSource = Nothing

            CLass_Dgv.T_Dt = Dt

            CLass_Dgv.T_SQLreader = KCB
            CLass_Dgv.T_Dgv = DGV_temp
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = SumcolNames

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_temp()
            CLass_Dgv.OC_SQLreader_fill_DT()

            ' The sum row is added after the fill and before OC_Dt_To_Dgv, so it is included when
            ' the table reaches the grid.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()
        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on success and on error alike: the reader is closed if it was opened, and the
            ' wait cursor and progress prompt are removed.
            If Not IsNothing(KCB) Then KCB.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub

    ''' <summary>
    ''' Header clicks are forwarded by column index to CLass_Dgv, which holds the bound table.
    ''' </summary>
    Private Sub DGV_temp_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_temp.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub BtnDgvSet_temp_Click(sender As Object, e As EventArgs) Handles BtnDgvSet_temp.Click
        Dim BtnSet_Frm As frmDgvMenu

        ' The layout dialog gets the same mode-specific name used when the grid was filled.
        ' Check_Qx is re-run after it closes, as after each search.
        BtnSet_Frm = New frmDgvMenu(Me, DGV_temp, Get_Tab_Dgv_Name_temp, Nothing, Nothing)
        BtnSet_Frm.Left = MousePosition.X
        BtnSet_Frm.Top = MousePosition.Y
        BtnSet_Frm.ShowDialog()
        BtnSet_Frm.Dispose()
        Check_Qx()
    End Sub

    Private Sub btnlook_temp_Click(sender As Object, e As EventArgs) Handles btnlook_temp.Click
        Dim DJBH As String = ""

        ' CurrentRow is Nothing when the grid is empty or nothing is focused.
        If IsNothing(DGV_temp.CurrentRow) Then
            MsgBox("请先在表格中选择一行！") : Exit Sub
        End If

        ' Needs a 单据编号 column in the grid; the per-product summary built by Find_temp_sp_tj has
        ' none, so Cells throws there.
        DJBH = DGV_temp.CurrentRow.Cells("单据编号").Value.ToString

        ' Same call as the copy button except for the last argument, which is False here and True
        ' there.
        Look_YWDJ(YwDj_Type.Zc_ydd, DJBH, False, False)
    End Sub

    Private Sub Optdispmode_dj_temp_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_temp_dj.CheckedChanged
        ' CheckedChanged fires for the button losing its check as well, so testing Checked makes a
        ' mode switch run one search, not two.
        If Optdispmode_temp_dj.Checked Then
            Find_temp_sp("sql", "")
        End If
    End Sub

    Private Sub Optdispmode_mx_temp_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_temp_mx.CheckedChanged
        If Optdispmode_temp_mx.Checked Then
            Find_temp_sp("sql", "")
        End If
    End Sub

    Private Sub Optdispmode_tj_temp_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_temp_tj.CheckedChanged
        If Optdispmode_temp_tj.Checked Then
            Find_temp_sp("sql", "")
        End If
    End Sub

    Private Sub btndel_temp_Click(sender As Object, e As EventArgs) Handles btndel_temp.Click
        Dim ISOK As Boolean
        Dim Rule_Col As String = "单据编号"

        Dim Selected_DJBH() As String

        ' The user confirms before the selection is checked, so the question is asked even when no
        ' rows are selected.
        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Starts as an empty array, so Selected_DJBH holds nothing but what Select_Dgv_Rows puts
        ' into it.
        ReDim Selected_DJBH(-1)

        '判断是否选中了单据
        ISOK = Select_Dgv_Rows(DGV_temp, Rule_Col, Selected_DJBH, False, False, True, False)
        If ISOK Then
            ' After deletion the row numbers are rewritten, then the grid is queried again.
            Del_YWDJ(YwDj_Type.Zc_ydd, Selected_DJBH, True, True)
            CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Find_temp_sp("sql", "")
        Else
            MsgBox("您还没有选中单据，请点击表格进行选择")
        End If

    End Sub

    ''' <summary>
    ''' Layout key built from the form name, the grid name and the mode, for example
    ''' "&lt;form&gt;.DGV_temp.明细". It returns an empty string when no mode button is checked.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name_temp() As String
        If Optdispmode_temp_dj.Checked Then
            Return Me.Name + "." + DGV_temp.Name + ".单据"
        ElseIf Optdispmode_temp_mx.Checked Then
            Return Me.Name + "." + DGV_temp.Name + ".明细"
        ElseIf Optdispmode_temp_tj.Checked Then
            Return Me.Name + "." + DGV_temp.Name + ".汇总"
        Else
            Return ""
        End If
    End Function

    Private Sub BtnDjsh_temp_Click(sender As Object, e As EventArgs) Handles BtnDjsh_temp.Click
        ' An empty array is passed to Select_Dgv_Rows to collect the chosen document numbers.
        Dim Select_Arr(-1) As String
        Dim frm As frmkczc_djsh

        Dim ISOK As Boolean
        Dim Rule_Col As String = "单据编号"

        ISOK = Select_Dgv_Rows(DGV_temp, Rule_Col, Select_Arr, False, False, True, False)

        If ISOK Then
            frm = New frmkczc_djsh(Select_Arr)
            ' The grid is refreshed only when the audit dialog closes with OK.
            If frm.ShowDialog() = DialogResult.OK Then
                '审核完成后刷新一下
                Find_temp_sp("sql", "")
            End If
            frm.Dispose()
        Else
            MsgBox("您还没有选中单据，请点击表格选择单据")
        End If
    End Sub

    Private Sub btncopydj_temp_Click(sender As Object, e As EventArgs) Handles btncopydj_temp.Click
        Dim DJBH As String = ""

        If IsNothing(DGV_temp.CurrentRow) Then
            MsgBox("请先在表格中选择一行！") : Exit Sub
        End If

        DJBH = DGV_temp.CurrentRow.Cells("单据编号").Value.ToString


        Look_YWDJ(YwDj_Type.Zc_ydd, DJBH, False, True)

    End Sub

    Private Sub btnnewadd_temp_Click(sender As Object, e As EventArgs) Handles btnnewadd_temp.Click
        Dim frm As frmkczc

        Dim isok As Boolean = False

        frm = New frmkczc(True)

        ' The new form is checked for IsDisposed before use, since the constructor may already
        ' have disposed it.
        If frm Is Nothing OrElse frm.IsDisposed Then
            isok = True
        End If

        If isok Then
            Exit Sub
        End If

        ' If Set_Window_Work_State("新增") returns False, the form is disposed unshown; otherwise it
        ' opens modeless.
        isok = Not frm.Set_Window_Work_State("新增")
        If isok Then
            frm.Dispose()
        Else
            frm.Show()
        End If
    End Sub
#End Region


    Private Sub UC_find_windows_sp_zc_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp_zc.Resize
        ' Keeps the search panel tall enough to reach the bottom edge of the embedded search
        ' control whenever that control resizes.
        Pan_find_zc.Height = UC_find_windows_sp_zc.Height + UC_find_windows_sp_zc.Top
    End Sub

    Private Sub BtnPrn_zc_Click(sender As Object, e As EventArgs) Handles btnprn_zc.Click
        Dim frm As frmprndgv

        ' The print form gets the grid, its layout name, a title and the two creation-date texts
        ' as a two-line subtitle.
        frm = New frmprndgv(dgv_zc, Get_Tab_Dgv_Name_zc, "转仓单", "起始时间:" & dtpzdrq1_zc.Text & vbCrLf & "终止时间:" & dtpzdrq2_zc.Text)

        If frm IsNot Nothing AndAlso Not frm.IsDisposed Then
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

    Private Sub BtnFind_zc_Click(sender As Object, e As EventArgs) Handles BtnFind_zc.Click
        Find_zc_sp("sql", "")
    End Sub

    ''' <summary>
    ''' Sets button visibility for the current mode first. View, copy and to-temp buttons appear in
    ''' every mode except the summary; the quantity-change button appears only in line mode. This
    ''' runs even while the form is hidden, and the search is skipped then. The query matching the
    ''' checked mode runs, then Dgv_NoJs_Row_Bkcolor styles dgv_zc.
    ''' </summary>
    Public Sub Find_zc_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        btnchg_djsl_nojssl_zc.Visible = False
        btnToTemp_zc.Visible = False

        btnlook_zc.Visible = False : btncopydj_zc.Visible = False

        If Not Optdispmode_zc_tj.Checked Then
            btnlook_zc.Visible = True : btncopydj_zc.Visible = True

            btnToTemp_zc.Visible = True
        End If

        If Optdispmode_zc_mx.Checked Then btnchg_djsl_nojssl_zc.Visible = True

        If Not Me.Visible Then Exit Sub

        If Optdispmode_zc_dj.Checked Then Call Find_zc_sp_hz(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_zc_mx.Checked Then Call Find_zc_sp_mx(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_zc_tj.Checked Then Call Find_zc_sp_tj(Find_Type, Outform_in_Sqlstr)

        Call Dgv_NoJs_Row_Bkcolor(dgv_zc)


    End Sub

    ''' <summary>
    ''' Line-level search: each 转仓单 row is joined to its product, filtered the same way as the
    ''' header search, and ordered so that each document's lines stay together.
    ''' </summary>
    Private Sub Find_zc_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim KCB As OleDbDataReader

        Dim Sel_Sql_In As String

        Dim Sumcol_Text, SumcolNames() As String

        Dim Curr_Store_kczc_sp As String

        SumcolNames = {"数量", "成本金额", "接收数量", "拒收数量"}
        Sumcol_Text = "商品名称"
        Curr_Store_kczc_sp = ""
        KCB = Nothing


        Me.Cursor = Cursors.WaitCursor
        Try 'Begin Try
            SqlStr = "select dj.单据编号, dj.日期,dj.审核时间, dj.转出仓库, dj.转入仓库,dj.合计数量,dj.合计接收数,dj.合计拒收数"
            SqlStr = SqlStr & ",dj.[商品编号],[条形码],[商品名称],[类别],[单位],[零售价]"
            SqlStr = SqlStr & ",dj.成本单价,dj.数量,dj.成本金额,dj.接收数量,dj.接收时间,dj.接收备注,dj.拒收数量,dj.拒收时间,dj.拒收原因,dj.备注,dj.工号,dj.门店名称"
            SqlStr = SqlStr & ",[规格型号],产地,品牌,其它属性1 as 微商城分类,其它属性2 as 供应商,dj.id"
            SqlStr = SqlStr & " from 转仓单 as dj "
            SqlStr = SqlStr & " left join [新商品信息] on dj.[商品编号]=[新商品信息].[商品编号] "


            ' "所有本店仓库" expands to every warehouse that 仓库信息 lists under the current store; any
            ' other text must match 转出仓库 exactly.
            If cmbckout_zc.Text = "所有本店仓库" Then
                Sel_Sql_In = "select 名称 as 转出仓库 from 仓库信息 where 门店名称='" & Replace(OC_Curr_StoreName, "'", "''") & "'"
                SqlStr = SqlStr & " where 转出仓库  in (" & Sel_Sql_In & ")"
            Else
                SqlStr = SqlStr & " where 转出仓库 = '" & Replace(cmbckout_zc.Text, "'", "''") & "'"
            End If

            If chkzdrq_zc.Checked Then SqlStr = SqlStr & " and [日期] between ###" & dtpzdrq1_zc.Value.ToString(OC_format_DateTime) & "### and ###" & dtpzdrq2_zc.Value.ToString(OC_format_DateTime) & "###"
            ' Each date filter applies only when its checkbox is ticked; the audit-time range is
            ' inclusive at both ends.
            If chkshrq_zc.Checked Then SqlStr = SqlStr & " and [审核时间] >='" & dtpshrq1_zc.Value.ToString(OC_format_DateTime) & "' and [审核时间] <='" & dtpshrq2_zc.Value.ToString(OC_format_DateTime) & "'"

            If txtdjbh_zc.Text <> "" Then
                SqlStr = SqlStr & " and [单据编号] like '%" & Replace(txtdjbh_zc.Text, "'", "''") & "%'"
            End If

            If cmbckin_zc.Text <> "所有仓库" Then
                SqlStr = SqlStr & " and [转入仓库]='" & Replace(cmbckin_zc.Text, "'", "''") & "'"
            End If

            ' Receipt status: with 数量 10, 接收数量 7 and 拒收数量 3, the row passes 完成 and 完成_有拒收. With
            ' 接收数量 7 and 拒收数量 0 it passes only 等待接收; "所有" adds no condition.
            Select Case cmbjszt_zc.Text
                Case "所有"
                Case "完成"
                    SqlStr = SqlStr & " and dj.数量= dj.接收数量 + dj.拒收数量"
                Case "完成_全部接收"
                    SqlStr = SqlStr & " and dj.数量=dj.接收数量 and dj.拒收数量=0"
                Case "完成_有拒收"
                    SqlStr = SqlStr & " and dj.数量=dj.接收数量 + dj.拒收数量  and dj.拒收数量<>0"
                Case "等待接收"
                    SqlStr = SqlStr & " and dj.数量<>dj.接收数量 + dj.拒收数量"
            End Select

            Select Case Find_Type.ToLower
                Case "sql"
                    Curr_Store_kczc_sp = UC_find_windows_sp_zc.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr"
                    Curr_Store_kczc_sp = Outform_in_Sqlstr
            End Select

            If Curr_Store_kczc_sp <> "" Then
                ' 新商品信息 is already joined here, so the product fragment is applied directly in
                ' parentheses instead of through a subquery.
                SqlStr = SqlStr & " and (" & Curr_Store_kczc_sp & ")"
            End If

            SqlStr = SqlStr & " order by dj.[单据编号],dj.[id] "

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, KCB)

            Dt = New DataTable
            Dt.Load(KCB)
            ' Both status helpers run while id and the header totals are still in the table; those
            ' three columns are removed afterwards so they do not show in the line grid.
            Call Dt_Set_Jszt_hz(Dt) : Call Dt_Set_Jszt_mx(Dt)

            Dt.Columns.Remove("id")
            Dt.Columns.Remove("合计数量")
            Dt.Columns.Remove("合计接收数")

            dgv_zc.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt

            CLass_Dgv.T_Dgv = dgv_zc

            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = SumcolNames

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_zc()

            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            Check_Qx()
        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(KCB) Then KCB.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub

    ''' <summary>
    ''' Header-level search: DISTINCT over header-only columns turns a document's line rows into a
    ''' single row whenever their header fields agree. Totals are summed from 合计 columns, not from
    ''' line quantities.
    ''' </summary>
    Private Sub Find_zc_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim KCB As OleDbDataReader

        Dim Sel_Sql_In As String

        Dim Sumcol_Text, SumcolNames() As String

        Dim Curr_Store_kczc_sp As String

        SumcolNames = {"合计数量", "合计金额", "合计接收数", "合计拒收数"}
        Sumcol_Text = "审核时间"
        Curr_Store_kczc_sp = ""
        KCB = Nothing

        Me.Cursor = Cursors.WaitCursor
        Try 'Begin Try
            Sel_Sql_In = "[转仓单]"

            SqlStr = "select distinct 单据编号, 日期,审核时间, 转出仓库, 转入仓库"
            SqlStr = SqlStr & " ,合计数量,合计金额,合计接收数,合计拒收数,单据备注,工号,门店名称,机器编号"
            SqlStr = SqlStr & " from " & Sel_Sql_In

            If cmbckout_zc.Text = "所有本店仓库" Then
                Sel_Sql_In = "select 名称 as 转出仓库 from 仓库信息 where 门店名称='" & Replace(OC_Curr_StoreName, "'", "''") & "'"
                SqlStr = SqlStr & " where 转出仓库  in(" & Sel_Sql_In & ")"
            Else
                SqlStr = SqlStr & " where 转出仓库 = '" & Replace(cmbckout_zc.Text, "'", "''") & "'"
            End If

            If chkzdrq_zc.Checked Then SqlStr = SqlStr & " and [日期] between ###" & dtpzdrq1_zc.Value.ToString(OC_format_DateTime) & "### and ###" & dtpzdrq2_zc.Value.ToString(OC_format_DateTime) & "###"
            If chkshrq_zc.Checked Then SqlStr = SqlStr & " and [审核时间] >='" & dtpshrq1_zc.Value.ToString(OC_format_DateTime) & "' and [审核时间] <='" & dtpshrq2_zc.Value.ToString(OC_format_DateTime) & "'"

            If txtdjbh_zc.Text <> "" Then
                SqlStr = SqlStr & " and [单据编号] like '%" & Replace(txtdjbh_zc.Text, "'", "''") & "%'"
            End If

            If cmbckin_zc.Text <> "所有仓库" Then
                SqlStr = SqlStr & " and [转入仓库]='" & Replace(cmbckin_zc.Text, "'", "''") & "'"
            End If

            ' Same status rules as the line search, applied to the header totals instead of
            ' per-line quantities.
            Select Case cmbjszt_zc.Text
                Case "所有"
                Case "完成"
                    SqlStr = SqlStr & " and 合计数量= 合计接收数 + 合计拒收数"
                Case "完成_全部接收"
                    SqlStr = SqlStr & " and 合计数量=合计接收数 and 合计拒收数=0"
                Case "完成_有拒收"
                    SqlStr = SqlStr & " and 合计数量=合计接收数 + 合计拒收数  and 合计拒收数<>0"
                Case "等待接收"
                    SqlStr = SqlStr & " and 合计数量<>合计接收数 + 合计拒收数"
            End Select

            Select Case Find_Type.ToLower
                Case "sql"
                    Curr_Store_kczc_sp = UC_find_windows_sp_zc.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr"
                    Curr_Store_kczc_sp = Outform_in_Sqlstr
            End Select

            If Curr_Store_kczc_sp <> "" Then
                ' 新商品信息 is not joined here, so a document is kept when any of its lines has a
                ' product matching the condition.
                SqlStr = SqlStr & " and [商品编号] in (select [商品编号] from [新商品信息] where " & Curr_Store_kczc_sp & ")"
            End If

            SqlStr = SqlStr & " order by [单据编号]"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, KCB)

            Dt = New DataTable
            Dt.Load(KCB)
            ' Only the header status helper runs, since these rows carry no line fields.
            Call Dt_Set_Jszt_hz(Dt)

            dgv_zc.DataSource = Nothing

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = dgv_zc

            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = SumcolNames

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_zc()

            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            Check_Qx()

        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(KCB) Then KCB.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub
End Class

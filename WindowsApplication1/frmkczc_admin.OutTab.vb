Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ

Partial Public Class frmkczc_admin
    Inherits System.Windows.Forms.Form

#Region "转出、转入仓库"
    ''' <summary>Fills the box with 所有本店仓库 and the warehouses of the store, and selects 所有本店仓库.</summary>
    Private Sub Fill_CK_In_StoreName(ByVal Cmb As ComboBox, ByVal StoreName As String)
        ' The list is cleared first, so calling this again for another store does not leave the
        ' previous store's warehouses. 所有本店仓库 goes first because Ck_Where and Find_zr_sp_tj test
        ' for exactly that text.
        Cmb.Items.Clear()
        Cmb.Items.Add("所有本店仓库")
        For Each Ck As _Ck_Info In SysVal_Ck_Info
            ' Option Compare Text makes this store-name comparison case-insensitive.
            If Ck.StoreName = StoreName Then Cmb.Items.Add(Ck.CkName)
        Next
        ' Setting Text to the first entry makes the widest warehouse filter the default.
        Cmb.Text = "所有本店仓库"
    End Sub

    ''' <summary>The warehouse condition of a tab: one warehouse, or all warehouses of the current store.</summary>
    Private Function Ck_Where(ByVal ColName As String, ByVal Ck As String, ByVal Para As List(Of Object)) As String
        ' OleDb placeholders are positional. The value added to Para here must therefore come
        ' before any value Zc_Where adds, which is why callers call Ck_Where first.
        If Ck = "所有本店仓库" Then
            ' Appending "" turns a Nothing store name into an empty string, so the parameter is
            ' always a string.
            Para.Add(OC_Curr_StoreName & "")
            ' The clause starts with " where", so it must be the first condition. Zc_Where then
            ' continues with " and".
            Return " where " & ColName & " in (select 名称 from 仓库信息 where 门店名称=?)"
        End If
        ' Any other text is matched as one warehouse name. It is passed as a parameter, so quotes
        ' in it need no doubling.
        Para.Add(Ck)
        Return " where " & ColName & "=?"
    End Function

    ''' <summary>The quantity, received and rejected quantities of a product on a transfer document.</summary>
    Private Function ZCD_Get_sl(ByVal Djbh As String, ByVal Spbh As String, ByRef Ret As _Zc_rec_nojs) As Boolean
        Dim Rs As OleDbDataReader = Nothing
        Try
            ' Both values are bound in order to the two placeholders.
            Rs = CNmain.RunSql_Para_Reader("select 数量,接收数量,拒收数量 from 转仓单 where 单据编号=? and 商品编号=?", Djbh, Spbh)
            ' The message is shown here, so callers such as WriteSL only stop on False.
            If Not Rs.Read Then
                MsgBox("转仓单 " & Djbh & " 中没有商品 " & Spbh & "！")
                Return False
            End If
            ' Only the first matching row is read.
            Ret.djbh = Djbh
            Ret.spbh = Spbh
            Ret.ZCSL = OC_DbFiledVal_Ret_DecimalVal(Rs("数量"))
            Ret.recsl = OC_DbFiledVal_Ret_DecimalVal(Rs("接收数量"))
            Ret.nojssl = OC_DbFiledVal_Ret_DecimalVal(Rs("拒收数量"))
            Return True
        Catch ex As Exception
            MsgBox("读取转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Finally also runs after the early Return False and after the error message, so the
            ' reader is closed on every path.
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function
#End Region

#Region "我转出的"
    ''' <summary>
    ''' Each display mode gets its own layout key, so column settings saved in one mode are not
    ''' applied to another. No mode checked gives "".
    ''' </summary>
    Private Function Get_Tab_Dgv_Name_zc() As String
        If Optdispmode_zc_dj.Checked Then Return Me.Name & "." & dgv_zc.Name & ".单据"
        If Optdispmode_zc_mx.Checked Then Return Me.Name & "." & dgv_zc.Name & ".明细"
        If Optdispmode_zc_tj.Checked Then Return Me.Name & "." & dgv_zc.Name & ".汇总"
        Return ""
    End Function

    ''' <summary>Sent-out transfers summed per product, as Find_zr_sp_tj does for the received ones.</summary>
    Private Sub Find_zc_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' Values are added in placeholder order: the warehouse first, then dates, number and the
        ' other warehouse from Zc_Where.
        Dim Para As New List(Of Object)
        SqlStr = "select 商品编号,sum(数量) as 数量,sum(成本金额) as 成本金额,sum(接收数量) as 接收数量,sum(拒收数量) as 拒收数量 from 转仓单"
        SqlStr &= Ck_Where("转出仓库", cmbckout_zc.Text, Para)
        ' With Hj "", the state test uses the plain line columns inside the grouped query. It
        ' therefore filters single lines before grouping, and a product's sums include only lines
        ' that pass.
        SqlStr &= Zc_Where(chkzdrq_zc, dtpzdrq1_zc, dtpzdrq2_zc, chkshrq_zc, dtpshrq1_zc, dtpshrq2_zc, txtdjbh_zc, "转入仓库", cmbckin_zc.Text, cmbjszt_zc.Text, "", Para)
        Dim Sp_Where As String = Sp_Sql(Find_Type, Outform_in_Sqlstr, UC_find_windows_sp_zc)
        ' The product condition is inserted as SQL text, outside Para.
        If Sp_Where <> "" Then SqlStr &= " and 商品编号 in (select 商品编号 from 新商品信息 where " & Sp_Where & ")"
        ' Grouping follows every condition, because this whole query becomes the derived table dj.
        SqlStr &= " group by 商品编号"
        Dim Sql As String = "select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,sp.零售价,dj.数量,dj.成本金额,接收数量,拒收数量,[规格型号],产地,品牌,其它属性1 as 微商城分类,其它属性2 as 供应商"
        Sql &= " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号 order by sp.商品名称"
        ' Jszt_Flag False adds no receiving-state columns to the per-product rows. The sum row is
        ' labelled in the 商品名称 column.
        Fill_Zc_Dgv(dgv_zc, Sql, Para, {"数量", "成本金额", "接收数量", "拒收数量"}, "商品名称", Get_Tab_Dgv_Name_zc(), False, False)
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons. Only the newly checked one runs the query, so a switch
    ''' gives one reload.
    ''' </summary>
    Private Sub Optdispmode_zc_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_zc_dj.CheckedChanged, Optdispmode_zc_mx.CheckedChanged, Optdispmode_zc_tj.CheckedChanged
        If CType(sender, RadioButton).Checked Then Find_zc_sp("sql", "")
    End Sub

    Private Sub DGV_zc_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_zc.ColumnHeaderMouseClick
        ' The click goes to CLass_Dgv, which holds the grid and table set by the most recent load.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub btndgvset_zc_Click(sender As Object, e As EventArgs) Handles btndgvset_zc.Click
        ' The layout key must match the one used when loading, so changes apply to the mode on
        ' screen.
        Dim Frm As New frmDgvMenu(Me, dgv_zc, Get_Tab_Dgv_Name_zc(), Nothing, Nothing)
        Frm.Left = MousePosition.X : Frm.Top = MousePosition.Y
        Frm.ShowDialog()
        Frm.Dispose()
        Check_Qx()
    End Sub

    Private Sub btnlook_zc_Click(sender As Object, e As EventArgs) Handles btnlook_zc.Click
        If IsNothing(dgv_zc.CurrentRow) Then MsgBox("请先在表格中选择一行！") : Exit Sub
        Look_YWDJ(YwDj_Type.Zc_zsd, OC_DbFiledVal_Ret_StrVal(dgv_zc.CurrentRow.Cells("单据编号").Value), False, False)
    End Sub

    Private Sub btncopydj_zc_Click(sender As Object, e As EventArgs) Handles btncopydj_zc.Click
        If IsNothing(dgv_zc.CurrentRow) Then MsgBox("请先在表格中选择一行！") : Exit Sub
        Look_YWDJ(YwDj_Type.Zc_zsd, OC_DbFiledVal_Ret_StrVal(dgv_zc.CurrentRow.Cells("单据编号").Value), False, True)
        ' The temporary-documents grid is reloaded once the copy dialog has closed.
        Find_temp_sp("sql", "")
    End Sub

    Private Sub btnToTemp_zc_Click(sender As Object, e As EventArgs) Handles btnToTemp_zc.Click
        Zcd_To_Temp(dgv_zc)
    End Sub

    Private Sub 撤消为临时单据ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 撤消为临时单据ToolStripMenuItem.Click
        Zcd_To_Temp(dgv_all)
    End Sub

    ''' <summary>
    ''' Makes the chosen formal transfers temporary again: the received quantities go back from the
    ''' receiving warehouse to the sending one, their stock movements are deleted, and the lines move
    ''' to 转仓待审核单 under a new temporary number.
    ''' </summary>
    Private Sub Zcd_To_Temp(ByVal DGV As DataGridView)
        Dim Djbh() As String = Nothing
        ' Djbh is filled from the 单据编号 column of the selected rows. A False return stops before
        ' the question is asked.
        If Not Select_Dgv_Rows(DGV, "单据编号", Djbh, False, True, True, False) Then Exit Sub
        If MsgBox("您确认要把选中的单据撤消为临时单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        For Each Bh As String In Djbh
            ' Ordering by id keeps the lines in their entry order in the new temporary document.
            Dim Dt_Dj As DataTable = CNmain.RunSql_Para_Table("select * from 转仓单 where 单据编号=? order by id", Bh)
            ' A number with no lines is skipped, and the loop goes on to the next one.
            If Dt_Dj.Rows.Count = 0 Then Continue For
            ' A closing-date failure stops the whole loop. Documents already converted stay
            ' converted, later ones are left untouched, and the grids are still refreshed below.
            If Not Check_JZ_Date(OC_DbFiledVal_Ret_DateVal(Dt_Dj.Rows(0)("日期"))) Then Exit For
            ' The new number is obtained before the transaction. An empty number stops the loop.
            Dim New_Djbh As String = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Zc_ydd, True, True)
            If New_Djbh = "" Then Exit For
            Try
                ' Each document has its own transaction, so one failure undoes only that document.
                CNmain.BeginTransaction()
                For Each R As DataRow In Dt_Dj.Rows
                    ' Only the received quantity moves back. For example, 7 received of 10 takes 7
                    ' from the receiving warehouse and adds 7 to the sending one; the 3 not
                    ' received change no stock here.
                    Dim Recsl As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("接收数量"))
                    SP.SPKC_Add(R("商品编号"), R("转入仓库"), -Recsl, True, False, "", False, 0D)
                    SP.SPKC_Add(R("商品编号"), R("转出仓库"), Recsl, True, False, "", False, 0D)
                    ' The received and rejected columns are not copied, so the temporary lines
                    ' start without them.
                    CNmain.RunSql_Para_Insert("转仓待审核单", "单据编号,日期,转出仓库,转入仓库,合计数量,合计金额,商品编号,成本单价,数量,成本金额,备注,单据备注,工号,门店名称,机器编号",
                                              New_Djbh, R("日期"), R("转出仓库"), R("转入仓库"), R("合计数量"), R("合计金额"), R("商品编号"), R("成本单价"), R("数量"), R("成本金额"),
                                              R("备注"), R("单据备注"), R("工号"), R("门店名称"), R("机器编号"))
                Next
                ' The document's stock movements recorded under business type Zc_zsd are removed.
                CNmain.RunSql_Para("delete from 库存动态表 where 单据编号=? and 业务=?", Bh, YwDj_Type.Zc_zsd)
                CNmain.RunSql_Para("delete from 转仓单 where 单据编号=?", Bh)
                CNmain.Commit()
            Catch ex As Exception
                ' The rollback undoes this document's stock changes, inserts and deletes. The loop
                ' then stops.
                CNmain.Rollback()
                MsgBox("撤消为临时单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Exit For
            End Try
            ' History and the system log are written only after a commit, under the new number,
            ' with the old number in the note.
            Dj_Operation_History_Add(YwDj_Type.Zc_ydd, New_Djbh, "撤消为临时单据", "原单据:" & Bh)
            Sysrec_Add(Now, OC_Curr_Gh, "库存转仓-撤消为临时单据-单号:" & Bh & ",临时单号:" & New_Djbh)
        Next
        Find_temp_sp("sql", "")
        Find_zc_sp("sql", "")
        Find_all_sp("sql", "")
    End Sub
#End Region

#Region "转入我的"
    Public Sub Find_zr_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' The document and detail views can be looked at and copied, received or rejected; the
        ' quantities can be filled in only line by line.
        btnlook_zr.Visible = Not Optdispmode_zr_tj.Checked
        ' Filling in quantities needs one line's 单据编号 and 商品编号. Only the detail query returns
        ' both, so btnwriteSL_zr is shown in detail mode alone.
        btncopy_zr.Visible = Not Optdispmode_zr_tj.Checked
        btnrec_select_sp_zr.Visible = Not Optdispmode_zr_tj.Checked
        btnnojs_select_sp_zr.Visible = Not Optdispmode_zr_tj.Checked
        btnwriteSL_zr.Visible = Optdispmode_zr_mx.Checked

        ' Buttons are set even while the form is hidden, but no query runs then.
        If Not Me.Visible Then Exit Sub
        If Optdispmode_zr_dj.Checked Then Find_zr_sp_hz(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_zr_mx.Checked Then Find_zr_sp_mx(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_zr_tj.Checked Then Find_zr_sp_tj(Find_Type, Outform_in_Sqlstr)
        ' Rows are coloured after every load, whatever the mode.
        Dgv_NoJs_Row_Bkcolor(dgv_zr)
    End Sub

    Private Sub Find_zr_sp_hz(ByVal Find_Type As String, ByVal Outform_in_Sqlstr As String)
        Dim Para As New List(Of Object)
        ' Totals are written to every line of a document, so distinct over these header columns
        ' gives one row per document. The product filter keeps documents with at least one
        ' matching line.
        Dim Sql As String = "select distinct 单据编号,日期,审核时间,转出仓库,转入仓库,合计数量,合计金额,合计接收数,合计拒收数,单据备注,工号,门店名称,机器编号 from 转仓单"
        Sql &= Ck_Where("转入仓库", cmbckin_zr.Text, Para)
        ' "合计" makes the state test compare the document totals rather than single lines.
        Sql &= Zc_Where(chkzdrq_zr, dtpzdrq1_zr, dtpzdrq2_zr, chkshrq_zr, dtpshrq1_zr, dtpshrq2_zr, txtdjbh_zr, "转出仓库", cmbckout_zr.Text, cmbjszt_zr.Text, "合计", Para)
        Dim Sp_Where As String = Sp_Sql(Find_Type, Outform_in_Sqlstr, UC_find_windows_sp_zr)
        If Sp_Where <> "" Then Sql &= " and 商品编号 in (select 商品编号 from 新商品信息 where " & Sp_Where & ")"
        Sql &= " order by 单据编号"
        ' The sum row is labelled in the 审核时间 column.
        Fill_Zc_Dgv(dgv_zr, Sql, Para, {"合计数量", "合计金额", "合计接收数", "合计拒收数"}, "审核时间", Get_Tab_Dgv_Name_zr(), True, False)
    End Sub

    Private Sub Find_zr_sp_mx(ByVal Find_Type As String, ByVal Outform_in_Sqlstr As String)
        Dim Para As New List(Of Object)
        Dim Sql As String = "select dj.单据编号,dj.日期,dj.审核时间,dj.转出仓库,dj.转入仓库,dj.合计数量,dj.合计接收数,dj.合计拒收数"
        Sql &= ",dj.商品编号,条形码,商品名称,类别,单位,零售价,dj.成本单价,dj.数量,dj.成本金额,dj.接收数量,dj.接收时间,dj.接收备注,dj.拒收数量,dj.拒收时间,dj.拒收原因,dj.备注,dj.工号,dj.门店名称"
        Sql &= ",规格型号,产地,品牌,其它属性1 as 微商城分类,其它属性2 as 供应商,dj.id"
        Sql &= " from 转仓单 as dj left join 新商品信息 on dj.商品编号=新商品信息.商品编号"
        Sql &= Ck_Where("转入仓库", cmbckin_zr.Text, Para)
        ' The "dj." prefix turns the state test into dj.数量, dj.接收数量 and dj.拒收数量, which are the
        ' transfer line's own columns.
        Sql &= Zc_Where(chkzdrq_zr, dtpzdrq1_zr, dtpzdrq2_zr, chkshrq_zr, dtpshrq1_zr, dtpshrq2_zr, txtdjbh_zr, "转出仓库", cmbckout_zr.Text, cmbjszt_zr.Text, "dj.", Para)
        Dim Sp_Where As String = Sp_Sql(Find_Type, Outform_in_Sqlstr, UC_find_windows_sp_zr)
        If Sp_Where <> "" Then Sql &= " and dj.商品编号 in (select 商品编号 from 新商品信息 where " & Sp_Where & ")"
        Sql &= " order by dj.单据编号,dj.id"
        ' Mx_Flag True drops id, 合计数量 and 合计接收数 after the state columns are computed, so they are
        ' selected only for that step.
        Fill_Zc_Dgv(dgv_zr, Sql, Para, {"数量", "成本金额", "接收数量", "拒收数量"}, "商品名称", Get_Tab_Dgv_Name_zr(), True, True)
    End Sub

    ''' <summary>
    ''' The conditions after the warehouse one: dates, number, the other warehouse and the receiving
    ''' state. Hj is "合计" for the per-document totals, else the line columns' prefix.
    ''' </summary>
    Private Function Zc_Where(ByVal Chkzdrq As CheckBox, ByVal Zdrq1 As DateTimePicker, ByVal Zdrq2 As DateTimePicker,
                              ByVal Chkshrq As CheckBox, ByVal Shrq1 As DateTimePicker, ByVal Shrq2 As DateTimePicker,
                              ByVal Txtdjbh As TextBox, ByVal Ck_Col As String, ByVal Ck As String, ByVal Jszt As String,
                              ByVal Hj As String, ByVal Para As List(Of Object)) As String
        Dim S As String = ""
        If Chkzdrq.Checked Then
            ' Both bounds are inclusive, and the dates are passed as strings in
            ' OC_format_DateTime.
            S &= " and 日期>=? and 日期<=?"
            Para.Add(Zdrq1.Value.ToString(OC_format_DateTime)) : Para.Add(Zdrq2.Value.ToString(OC_format_DateTime))
        End If
        If Chkshrq.Checked Then
            S &= " and 审核时间>=? and 审核时间<=?"
            Para.Add(Shrq1.Value.ToString(OC_format_DateTime)) : Para.Add(Shrq2.Value.ToString(OC_format_DateTime))
        End If
        If Txtdjbh.Text <> "" Then
            S &= " and 单据编号 like ?"
            Para.Add("%" & Txtdjbh.Text & "%")
        End If
        ' "所有仓库" adds no condition on the other warehouse.
        If Ck <> "所有仓库" Then
            S &= " and " & Ck_Col & "=?"
            Para.Add(Ck)
        End If
        Dim Sl, Js, Nojs As String
        ' Hj "合计" gives 合计数量, 合计接收数 and 合计拒收数. Hj "dj." gives dj.数量, dj.接收数量 and dj.拒收数量.
        If Hj = "合计" Then
            Sl = "合计数量" : Js = "合计接收数" : Nojs = "合计拒收数"
        Else
            Sl = Hj & "数量" : Js = Hj & "接收数量" : Nojs = Hj & "拒收数量"
        End If
        ' Only column names are written into this text, never user input. "所有" or any other value
        ' adds nothing. For example, quantity 10 with 6 received and 0 rejected counts as 等待接收.
        Select Case Jszt
            Case "完成"
                S &= " and " & Sl & "=" & Js & "+" & Nojs
            Case "完成_全部接收"
                S &= " and " & Sl & "=" & Js & " and " & Nojs & "=0"
            Case "完成_有拒收"
                S &= " and " & Sl & "=" & Js & "+" & Nojs & " and " & Nojs & "<>0"
            Case "等待接收"
                S &= " and " & Sl & "<>" & Js & "+" & Nojs
        End Select
        Return S
    End Function

    ''' <summary>The product condition: from the tab's filter control ("sql") or given by the caller.</summary>
    Private Function Sp_Sql(ByVal Find_Type As String, ByVal Outform_in_Sqlstr As String, ByVal Uc As UC_find_windows_sp) As String
        ' Find_Type is compared in lower case. Any other value gives "", so no product condition
        ' is added.
        Select Case Find_Type.ToLower
            Case "sql"
                Return Uc.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
            Case "outform_in_sqlstr"
                Return Outform_in_Sqlstr
        End Select
        Return ""
    End Function

    ''' <summary>Loads the query into the grid with its sum row; Jszt_Flag adds the receiving-state columns.</summary>
    Private Sub Fill_Zc_Dgv(ByVal Dgv As DataGridView, ByVal Sql As String, ByVal Para As List(Of Object), ByVal Sumcols() As String,
                            ByVal Sumcol_Text As String, ByVal Table_Name As String, ByVal Jszt_Flag As Boolean, ByVal Mx_Flag As Boolean)
        Me.Cursor = Cursors.WaitCursor
        Try
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' Para.ToArray keeps the order in which values were added, which matches the order of
            ' the placeholders.
            Dt = CNmain.RunSql_Para_Table(Sql, Para.ToArray)
            ' The state columns are computed before the sum row is added, so that row is not
            ' evaluated by them.
            If Jszt_Flag Then Dt_Set_Jszt_hz(Dt)
            If Mx_Flag Then
                Dt_Set_Jszt_mx(Dt)
                ' Removal comes after both state calls, so those calls still see these columns.
                Dt.Columns.Remove("id")
                Dt.Columns.Remove("合计数量")
                Dt.Columns.Remove("合计接收数")
            End If
            ' The grid is unbound before the new table is attached.
            Dgv.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = Dgv
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Table_Name
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            ' Permissions are applied after binding, to the grid as it now stands.
            Check_Qx()
        Catch ex As Exception
            ' Errors are shown in a message box, not thrown. Finally restores the cursor and
            ' closes the prompt on every path.
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub btnfind_zr_Click(sender As Object, e As EventArgs) Handles btnfind_zr.Click
        Find_zr_sp("sql", "")
    End Sub

    Private Sub btnprn_zr_Click(sender As Object, e As EventArgs) Handles btnprn_zr.Click
        ' The heading carries the two order-date pickers' text whether or not the date filter is
        ' checked.
        Dim Frm As New frmprndgv(dgv_zr, Get_Tab_Dgv_Name_zr(), "转仓单", "起始时间:" & dtpzdrq1_zr.Text & vbCrLf & "终止时间:" & dtpzdrq2_zr.Text)
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub UC_find_windows_sp_zr_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp_zr.Resize
        ' The panel ends where the filter control ends. For example, Top 8 and Height 120 give a
        ' panel height of 128.
        Pan_find_zr.Height = UC_find_windows_sp_zr.Height + UC_find_windows_sp_zr.Top
    End Sub
#End Region

    Private Sub Dgv_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV_temp.MouseUp, dgv_zc.MouseUp, dgv_zr.MouseUp
        ' The temporary, sent and received grids share the general right-click handling.
        If e.Button = MouseButtons.Right Then proc_dgv_mouse_right(sender, e, MousePosition, "")
    End Sub

    ''' <summary>The right button on the all-documents grid opens its 其他功能 menu when that button may be used.</summary>
    Private Sub dgv_all_MouseUp(sender As Object, e As MouseEventArgs) Handles dgv_all.MouseUp
        If e.Button <> MouseButtons.Right Then Exit Sub
        ' When the 其他功能 button is hidden or disabled, the general right-click handling runs
        ' instead of its menu.
        If btnfun_all.Visible And btnfun_all.Enabled Then
            ContextMenuStrip_fun_all.Show(MousePosition.X, MousePosition.Y)
        Else
            proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub
End Class

' Handles bulk receiving and rejecting of 转仓单 lines from the dgv_zr and dgv_all grids, applies the
' resulting stock changes, and drives the search, print and pick actions of the dgv_all tab.
' Rec_select_sp_zr and Nojs_select_sp_zr each gather a selection, ask for a remark through
' frmselect_cmb, build one _Zc_rec_nojs per line and pass it to Zc_Chg_SL. Zc_Chg_SL rewrites the
' 库存动态表 entries and stock balances, then the line's quantities and the document totals. Each batch
' ends with a reload of the source grid through Find_zr_sp or Find_all_sp, which also resets the
' menus to suit the display mode.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Partial Public Class frmkczc_admin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives in full every line of the chosen rows. In per-document mode each selected 单据编号
    ''' expands to all of its lines; otherwise each selected line goes through as it is.
    ''' </summary>
    Private Sub Rec_select_sp_zr(ByRef DGV As DataGridView)
        Dim Dr As OleDbDataReader = Nothing
        Try
            ' A grid other than dgv_zr or dgv_all leaves this False, so it takes the per-line path
            ' and no grid is reloaded at the end.
            Dim Flag_dj As Boolean = False
            Select Case DGV.Name
                Case dgv_zr.Name
                    If Optdispmode_zr_dj.Checked Then
                        Flag_dj = True
                    Else : Flag_dj = False
                    End If
                Case dgv_all.Name
                    If Optdispmode_all_dj.Checked Then
                        Flag_dj = True
                    Else : Flag_dj = False
                    End If
            End Select
            If Flag_dj = True Then
                Dim Selectdjbh() As String = Nothing
                ' Select_Dgv_Rows fills Selectdjbh with the 单据编号 of the selected rows; a False
                ' result means nothing usable was chosen.
                If Select_Dgv_Rows(DGV, "单据编号", Selectdjbh, False, False, True, False) = False Then Exit Sub
                Dim frm_getnum As New frmselect_cmb
                '获取备注
                frm_getnum.lbmc.Text = "接收备注:"
                frm_getnum.cmbmc.DropDownStyle = ComboBoxStyle.DropDown
                With frm_getnum
                    Fill_Ywdjbz(.cmbmc)
                End With
                ' Cancelling the remark dialog quits before any line is touched, so a batch is
                ' either started in full or not at all.
                If frm_getnum.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                Dim Rec_nojs As _Zc_rec_nojs
                ' Taken once, so every line of every document in this batch gets the same receive
                ' time.
                Dim dateRec As DateTime = Now

                For k As Integer = 0 To Selectdjbh.GetUpperBound(0)
                    ' The reader is passed to RunSql by reference and reused for each document, so
                    ' the previous one is closed first.
                    If Not IsNothing(Dr) Then Dr.Close()
                    CNmain.RunSql("select 单据编号,商品编号,数量 from 转仓单 where 单据编号='" + Replace(Selectdjbh(k), "'", "''") + "'", Dr)
                    Do While Dr.Read
                        ' A document that is received in full sets the receive quantity to the
                        ' line's 数量 and the reject quantity to 0. Both flags are True, so
                        ' Zc_Chg_SL also writes the zero reject and clears any earlier rejection.
                        Rec_nojs = New _Zc_rec_nojs
                        Rec_nojs.djbh = Selectdjbh(k)
                        Rec_nojs.spbh = Dr.Item("商品编号")
                        Rec_nojs.recsl_Flag = True
                        Rec_nojs.recsl = Dr.Item("数量")
                        Rec_nojs.recsj_text = dateRec.ToString(OC_format_DateTime)
                        Rec_nojs.recbz = frm_getnum.cmbmc.Text
                        Rec_nojs.nojssl_Flag = True
                        Rec_nojs.nojssl = 0
                        Rec_nojs.nojssj_text = ""
                        Rec_nojs.nojsbz = ""
                        Rec_nojs.RecNojs_Gh = OC_Curr_Gh
                        Zc_Chg_SL(Rec_nojs)
                    Loop
                Next
            Else
                ' In per-line mode Get_Select_Dgv_Zc_Zr_info supplies Retdjbh, Retspbh and
                ' RetZCSL. The loop below reads these three arrays by the same index.
                If Get_Select_Dgv_Zc_Zr_info(DGV) = False Then Exit Sub
                Dim frm_getnum As New frmselect_cmb
                '获取备注
                frm_getnum.lbmc.Text = "接收备注:"
                frm_getnum.cmbmc.DropDownStyle = ComboBoxStyle.DropDown
                With frm_getnum
                    Fill_Ywdjbz(.cmbmc)
                End With
                If frm_getnum.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

                Dim Rec_nojs As _Zc_rec_nojs
                For k As Integer = 0 To Retdjbh.GetUpperBound(0)
                    Rec_nojs = New _Zc_rec_nojs
                    Rec_nojs.djbh = Retdjbh(k)
                    Rec_nojs.spbh = Retspbh(k)
                    Rec_nojs.recsl_Flag = True
                    Rec_nojs.recsl = RetZCSL(k)
                    ' Unlike the per-document path, the time is read again for each line.
                    Dim cur_date As DateTime = Now
                    Rec_nojs.recsj_text = cur_date.ToString(OC_format_DateTime)
                    Rec_nojs.recbz = frm_getnum.cmbmc.Text
                    Rec_nojs.nojssl_Flag = True
                    Rec_nojs.nojssl = 0
                    Rec_nojs.nojssj_text = ""
                    Rec_nojs.nojsbz = ""
                    Rec_nojs.RecNojs_Gh = OC_Curr_Gh
                    Zc_Chg_SL(Rec_nojs)
                Next
            End If

            ' The grid is reloaded so the new receive and reject quantities show up.
            Select Case DGV.Name
                Case dgv_zr.Name
                    Find_zr_sp("sql", "")
                Case dgv_all.Name
                    Find_all_sp("sql", "")
            End Select
        Catch ex As Exception
            MessageBox.Show("接收失败！" + ControlChars.NewLine + ex.Message)
        Finally
            ' Closes the reader left over from the last document, including when an exception cut
            ' the loop short.
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Sub
    Private Sub btnnojs_select_sp_zr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnojs_select_sp_zr.Click
        Nojs_select_sp_zr(dgv_zr)
    End Sub

    Private Sub 选中商品全部拒收ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选中商品全部拒收ToolStripMenuItem.Click
        Nojs_select_sp_zr(dgv_all)
    End Sub
    ''' <summary>
    ''' Mirror of Rec_select_sp_zr. Each line gets receive quantity 0 with blank receive time and
    ''' remark, and its full quantity is written as the reject quantity.
    ''' </summary>
    Private Sub Nojs_select_sp_zr(ByRef DGV As DataGridView)
        Dim Dr As OleDbDataReader = Nothing
        Try
            Dim Flag_dj As Boolean = False
            Select Case DGV.Name
                Case dgv_zr.Name
                    If Optdispmode_zr_dj.Checked Then
                        Flag_dj = True
                    Else : Flag_dj = False
                    End If
                Case dgv_all.Name
                    If Optdispmode_all_dj.Checked Then
                        Flag_dj = True
                    Else : Flag_dj = False
                    End If
            End Select
            If Flag_dj = True Then
                Dim Selectdjbh() As String = Nothing
                If Select_Dgv_Rows(DGV, "单据编号", Selectdjbh, False, False, True, False) = False Then Exit Sub
                Dim frm_getnum As New frmselect_cmb
                '获取备注
                frm_getnum.lbmc.Text = "接收备注:"
                frm_getnum.cmbmc.DropDownStyle = ComboBoxStyle.DropDown
                With frm_getnum
                    Fill_Ywdjbz(.cmbmc)
                End With
                If frm_getnum.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                Dim Rec_nojs As _Zc_rec_nojs
                Dim dateRec As DateTime = Now

                For k As Integer = 0 To Selectdjbh.GetUpperBound(0)
                    If Not IsNothing(Dr) Then Dr.Close()
                    CNmain.RunSql("select 单据编号,商品编号,数量 from 转仓单 where 单据编号='" + Replace(Selectdjbh(k), "'", "''") + "'", Dr)
                    Do While Dr.Read
                        Rec_nojs = New _Zc_rec_nojs
                        Rec_nojs.djbh = Selectdjbh(k)
                        Rec_nojs.spbh = Dr.Item("商品编号")
                        Rec_nojs.recsl_Flag = True
                        ' Zc_Chg_SL still runs the receive branch with 0. If the line had been
                        ' received before, its stock entries are reversed and its 接收数量 is reset.
                        Rec_nojs.recsl = 0
                        Rec_nojs.recsj_text = ""
                        Rec_nojs.recbz = ""
                        Rec_nojs.nojssl_Flag = True
                        ' In per-document mode the rejected amount is the line's 数量 straight from
                        ' 转仓单.
                        Rec_nojs.nojssl = Dr.Item("数量")
                        Rec_nojs.nojssj_text = dateRec.ToString(OC_format_DateTime)
                        Rec_nojs.nojsbz = frm_getnum.cmbmc.Text
                        Rec_nojs.RecNojs_Gh = OC_Curr_Gh
                        Zc_Chg_SL(Rec_nojs)
                    Loop
                Next
            Else
                If Get_Select_Dgv_Zc_Zr_info(DGV) = False Then Exit Sub
                Dim frm_getnum As New frmselect_cmb
                '获取备注
                frm_getnum.lbmc.Text = "拒收原因:"
                frm_getnum.cmbmc.DropDownStyle = ComboBoxStyle.DropDown
                With frm_getnum
                    Fill_Ywdjbz(.cmbmc)
                End With
                If frm_getnum.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

                Dim Rec_nojs As _Zc_rec_nojs
                For k As Integer = 0 To Retdjbh.GetUpperBound(0)
                    Rec_nojs = New _Zc_rec_nojs
                    Rec_nojs.djbh = Retdjbh(k)
                    Rec_nojs.spbh = Retspbh(k)
                    Rec_nojs.recsl_Flag = True
                    Rec_nojs.recsl = 0
                    Rec_nojs.recsj_text = ""
                    Rec_nojs.recbz = ""
                    Rec_nojs.nojssl_Flag = True
                    ' RetZCSL(k) is the quantity of the selected line, so the whole line is
                    ' rejected.
                    Rec_nojs.nojssl = RetZCSL(k)
                    Dim Cur_date As DateTime = Now
                    Rec_nojs.nojssj_text = Cur_date.ToString(OC_format_DateTime)
                    Rec_nojs.nojsbz = frm_getnum.cmbmc.Text
                    Rec_nojs.RecNojs_Gh = OC_Curr_Gh
                    Zc_Chg_SL(Rec_nojs)
                Next
            End If
            Select Case DGV.Name
                Case dgv_zr.Name
                    Find_zr_sp("sql", "")
                Case dgv_all.Name
                    Find_all_sp("sql", "")
            End Select
        Catch ex As Exception
            MessageBox.Show("接收失败！" + ControlChars.NewLine + ex.Message)
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Sub

    '接收拒收时，更改库存
    Private Function Zc_Chg_SL(ByVal rec_nojs As _Zc_rec_nojs) As Boolean
        ' Applies one line's receive and reject quantities. It returns False when the 单据编号 and
        ' 商品编号 pair has no row or a stock entry fails to insert, and True once the document totals
        ' are written.
        Dim dr As OleDbDataReader = Nothing
        Try
            Dim dj_cbdj, dj_sl As Decimal
            Dim Rec_sl, Nojs_sl As Decimal
            Dim Cc_ck, Jr_ck As String
            dj_cbdj = 0
            dj_sl = 0
            Rec_sl = 0
            Nojs_sl = 0
            Cc_ck = ""
            Jr_ck = ""

            ' Reads the current state of the line: cost price, warehouses, and the quantities
            ' received and rejected so far. The first matching row is the one used.
            CNmain.RunSql("select 工号,门店名称,机器编号,数量,成本单价,转出仓库,转入仓库,接收数量,拒收数量 from 转仓单 where 单据编号='" + Replace(rec_nojs.djbh, "'", "''") + "' and 商品编号='" + Replace(rec_nojs.spbh, "'", "''") + "'", dr)
            If Not dr.HasRows Then
                Return False
            End If
            dr.Read()
            dj_cbdj = OC_DbFiledVal_Ret_DecimalVal(dr("成本单价"))
            dj_sl = OC_DbFiledVal_Ret_DecimalVal(dr("数量"))
            Rec_sl = OC_DbFiledVal_Ret_DecimalVal(dr("接收数量"))
            Nojs_sl = OC_DbFiledVal_Ret_DecimalVal(dr("拒收数量"))
            Cc_ck = OC_DbFiledVal_Ret_StrVal(dr("转出仓库"))
            Jr_ck = OC_DbFiledVal_Ret_StrVal(dr("转入仓库"))
            '更改库存信息
            '修改商品的接收信息（转仓单）
            If rec_nojs.recsl_Flag = True Then
                '对同一个单据中的同一个商品，清空以前接收过的进库
                If Rec_sl <> 0 Then
                    '先删除以转入库房为操作库的所有库存动态库存信息，再新添加（清空以前接收过的）
                    '在删除原有为转入库房为操作库的库存数量后添加回出货库房
                    CNmain.RunSql("delete * from 库存动态表 where 单据编号='" + Replace(rec_nojs.djbh, "'", "''") + "' and 商品编号='" + Replace(rec_nojs.spbh, "'", "''") + "' and 业务='" + YwDj_Type.Zc_zsd + "'")
                    ' Reverses the earlier receipt before the new one is applied. With a previous
                    ' 接收数量 of 3, 3 is taken off 转入仓库 and put back into 转出仓库, so receiving again
                    ' does not count the goods twice.
                    SP.SPKC_Add(rec_nojs.spbh, Jr_ck, -1 * Rec_sl, True, False, "", False, 0D)
                    SP.SPKC_Add(rec_nojs.spbh, Cc_ck, Rec_sl, True, False, "", False, 0D)
                End If

                ' A receive quantity of 0, as sent by a rejection, skips the new entries. The
                ' earlier receipt then stays reversed with nothing in its place.
                If rec_nojs.recsl <> 0 Then
                    '添加库存动态
                    '库存中出货
                    SP.Kcdtb.djbh = rec_nojs.djbh
                    SP.Kcdtb.dwbh = ""
                    SP.Kcdtb.dwmc = ""
                    SP.Kcdtb.rq = CDate(rec_nojs.recsj_text.ToString).ToString(OC_format_DateTime)
                    SP.Kcdtb.ywlx = YwDj_Type.Zc_zsd
                    SP.Kcdtb.ck = Cc_ck
                    SP.Kcdtb.spbh = rec_nojs.spbh
                    ' The outgoing entry is negative and is valued at cost price. Receiving 5 at
                    ' 成本单价 2.5 gives sl -5 and je/cbje -12.5 on 转出仓库.
                    SP.Kcdtb.sl = rec_nojs.recsl * (-1)
                    SP.Kcdtb.dj = dj_cbdj
                    SP.Kcdtb.je = SP.Kcdtb.sl * SP.Kcdtb.dj
                    SP.Kcdtb.cbdj = dj_cbdj
                    SP.Kcdtb.cbje = SP.Kcdtb.sl * SP.Kcdtb.dj
                    ' 工号, 门店名称 and 机器编号 are copied from the 转仓单 row that was read above, not from
                    ' the current operator.
                    SP.Kcdtb.gh = dr("工号")
                    SP.Kcdtb.ywy = ""
                    SP.Kcdtb.StoreName = dr("门店名称")
                    SP.Kcdtb.Jqbh = dr("机器编号")
                    SP.Kcdtb.Dxds = 0
                    SP.Kcdtb.Dxje = 0
                    SP.Kcdtb.fdje = 0
                    SP.Kcdtb.fdl = 0
                    ' A failed insert returns False here, so the stock balance and 转仓单 updates
                    ' below are not reached for this line.
                    If Not SP.kcdtb_add(SP.Kcdtb) Then Return False

                    '库存中进货
                    SP.Kcdtb.djbh = rec_nojs.djbh
                    SP.Kcdtb.dwbh = ""
                    SP.Kcdtb.dwmc = ""
                    SP.Kcdtb.rq = CDate(rec_nojs.recsj_text.ToString).ToString(OC_format_DateTime)
                    SP.Kcdtb.ywlx = YwDj_Type.Zc_zsd
                    SP.Kcdtb.ck = Jr_ck
                    SP.Kcdtb.spbh = rec_nojs.spbh
                    ' The matching incoming entry goes to 转入仓库. It is positive, so the pair nets
                    ' to zero across the two warehouses, for example +5 and +12.5.
                    SP.Kcdtb.sl = rec_nojs.recsl
                    SP.Kcdtb.dj = dj_cbdj
                    SP.Kcdtb.je = SP.Kcdtb.sl * SP.Kcdtb.dj
                    SP.Kcdtb.cbdj = dj_cbdj
                    SP.Kcdtb.cbje = SP.Kcdtb.sl * SP.Kcdtb.dj
                    SP.Kcdtb.gh = dr("工号")
                    SP.Kcdtb.ywy = ""
                    SP.Kcdtb.StoreName = dr("门店名称")
                    SP.Kcdtb.Jqbh = dr("机器编号")
                    SP.Kcdtb.Dxds = 0
                    SP.Kcdtb.Dxje = 0
                    SP.Kcdtb.fdje = 0
                    SP.Kcdtb.fdl = 0
                    If Not SP.kcdtb_add(SP.Kcdtb) Then Return False

                    '添加库存表
                    SP.SPKC_Add(rec_nojs.spbh, Jr_ck, rec_nojs.recsl, True, False, "", False, 0D)
                    SP.SPKC_Add(rec_nojs.spbh, Cc_ck, -1 * rec_nojs.recsl, True, False, "", False, 0D)
                End If
                '对接收信息保存
                CNmain.RunSql("update 转仓单 set 接收数量=" & rec_nojs.recsl & ",接收时间='" & Replace(rec_nojs.recsj_text, "'", "''") & "',接收备注='" & Replace(rec_nojs.recbz, "'", "''") & "',接收拒收工号='" & Replace(rec_nojs.RecNojs_Gh, "'", "''") & "' where 单据编号='" & Replace(rec_nojs.djbh, "'", "''") & "' and 商品编号='" & Replace(rec_nojs.spbh, "'", "''") & "'")
                '添加单据操作历史
                Dj_Operation_History_Add(YwDj_Type.Zc_zsd, rec_nojs.djbh, "接收商品", "商品编号=" + rec_nojs.spbh.ToString + ",接收数量=" + rec_nojs.recsl.ToString(OC_format_Num))
            End If
            ' Runs after the receive branch. A single call can therefore set 接收数量 and 拒收数量
            ' together, and the callers set both.
            If rec_nojs.nojssl_Flag = True Then
                '更改拒收信息
                CNmain.RunSql("update 转仓单 set 拒收数量=" & rec_nojs.nojssl & ",拒收时间='" & Replace(rec_nojs.nojssj_text, "'", "''") & "',拒收原因='" & Replace(rec_nojs.nojsbz, "'", "''") & "',接收拒收工号='" & Replace(rec_nojs.RecNojs_Gh, "'", "''") & "' where 单据编号='" & Replace(rec_nojs.djbh, "'", "''") & "' and 商品编号='" & Replace(rec_nojs.spbh, "'", "''") & "'")
                '添加单据操作历史
                Dj_Operation_History_Add(YwDj_Type.Zc_zsd, rec_nojs.djbh, "拒收商品", "商品编号=" + rec_nojs.spbh.ToString + ",拒收数量=" + rec_nojs.nojssl.ToString(OC_format_Num))
            End If
            Dim rec_sl_all As Decimal = 0
            Dim nojs_sl_all As Decimal = 0
            If Not IsNothing(dr) Then dr.Close()
            ' Totals are summed over every line of the document, so the header figures include
            ' lines this batch did not touch.
            CNmain.RunSql("select sum(接收数量) as 接收数量,sum(拒收数量) as 拒收数量 from 转仓单  where 单据编号='" + Replace(rec_nojs.djbh, "'", "''") + "'", dr)
            ' With no rows both totals stay 0; the update below still runs and writes zeros.
            If dr.HasRows Then
                dr.Read()
                rec_sl_all = OC_DbFiledVal_Ret_DecimalVal(dr("接收数量"))
                nojs_sl_all = OC_DbFiledVal_Ret_DecimalVal(dr("拒收数量"))
            End If
            If Not IsNothing(dr) Then dr.Close()
            ' Without a product condition, this update writes the same 合计接收数 and 合计拒收数 to every
            ' row of the document.
            CNmain.RunSql("update 转仓单 set 合计接收数=" & rec_sl_all & ",合计拒收数=" & nojs_sl_all & " where 单据编号='" & Replace(rec_nojs.djbh, "'", "''") & "'")
            Return True
        Catch ex As Exception
            ' The error is shown here and False is returned, so the calling loop moves on to the
            ' next line.
            MessageBox.Show("库存转仓接收、拒收失败！" + ControlChars.NewLine + ex.Message)
            Return False
        Finally
            If Not IsNothing(dr) Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Sizes the search panel so it reaches the bottom edge of UC_find_windows_sp_all when that
    ''' control changes height.
    ''' </summary>
    Private Sub UC_find_windows_sp_all_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp_all.Resize
        Pan_find_all.Height = UC_find_windows_sp_all.Height + UC_find_windows_sp_all.Top
    End Sub
    ''' <summary>
    ''' A visible select button means the form is open as a picker: it returns the chosen 单据编号
    ''' through Select_djbh and closes with OK. Otherwise the button opens the current row through
    ''' btnlook_all_Click.
    ''' </summary>
    Private Sub BtnSelect_djbh_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselect_djbh_all.Click
        If btnselect_djbh_all.Visible = True Then
            If Ret_djbh_all() Then
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            btnlook_all_Click(dgv_all, e)
        End If
    End Sub
    Private Sub DGV_all_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_all.KeyDown
        ' Enter closes the form only in picker mode; in normal use the key is left alone.
        If e.KeyCode = Keys.Enter Then
            If btnselect_djbh_all.Visible = True Then
                If Ret_djbh_all() Then
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Select_djbh is set to a single empty entry first, so a caller reading it after a False
    ''' result finds "" and not an earlier selection.
    ''' </summary>
    Private Function Ret_djbh_all() As Boolean
        ReDim Select_djbh(0)
        Select_djbh(0) = ""
        If dgv_all.CurrentRow Is Nothing Then MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information) : Return False

        ReDim Select_djbh(0)
        ' The current row is used, not the multi-row selection, so only one document is returned.
        Select_djbh(0) = dgv_all.Rows(dgv_all.CurrentRow.Index).Cells("单据编号").Value.ToString
        If Select_djbh(0) = "" Then MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information) : Return False
        Return True
    End Function
    Private Sub BtnPrn_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn_all.Click
        ' The print header carries the start and end dates from the two date pickers on this tab.
        Dim Frm_Prn As New frmprndgv(dgv_all, Get_Tab_Dgv_Name_all(), "转仓单", "起始时间:" + dtpzdrq1_all.Text + ControlChars.NewLine + "终止时间:" + dtpzdrq2_all.Text)
        ' If the print form came back already disposed, nothing is shown.
        If Frm_Prn Is Nothing OrElse Frm_Prn.IsDisposed Then Exit Sub
        Frm_Prn.ShowDialog()
        Frm_Prn.Dispose()
    End Sub
    Private Sub BtnFind_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfind_all.Click
        Find_all_sp("sql", "")
    End Sub
    ''' <summary>
    ''' First sets which buttons and context-menu items the current display mode allows, then runs
    ''' the search for that mode. Find_Type and Outform_in_Sqlstr are passed on unchanged.
    ''' </summary>
    Public Sub Find_all_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        btnlook_all.Visible = False
        btncopydj_all.Visible = False
        ' Viewing and copying a document are offered in every mode except Optdispmode_all_tj.
        If Optdispmode_all_tj.Checked = False Then
            btnlook_all.Visible = True
            btncopydj_all.Visible = True
        End If
        更改商品的转仓数拒收数ToolStripMenuItem.Visible = False
        撤消为临时单据ToolStripMenuItem.Visible = False
        If Optdispmode_all_tj.Checked = False Then 撤消为临时单据ToolStripMenuItem.Visible = True
        If Optdispmode_all_mx.Checked = True Then 更改商品的转仓数拒收数ToolStripMenuItem.Visible = True

        选中商品全部接收ToolStripMenuItem.Visible = False
        选中商品全部拒收ToolStripMenuItem.Visible = False
        商品填写接收与拒收数量ToolStripMenuItem.Visible = False
        ' In per-document mode the two bulk items act on whole documents, and their text is
        ' changed to match. Typing in quantities is offered only in detail mode.
        If Optdispmode_all_dj.Checked = True Then
            选中商品全部接收ToolStripMenuItem.Text = "选中单据全部接收"
            选中商品全部拒收ToolStripMenuItem.Text = "选中单据全部拒收"
            选中商品全部接收ToolStripMenuItem.Visible = True
            选中商品全部拒收ToolStripMenuItem.Visible = True
        End If

        If Optdispmode_all_mx.Checked = True Then
            选中商品全部接收ToolStripMenuItem.Text = "选中商品全部接收"
            选中商品全部拒收ToolStripMenuItem.Text = "选中商品全部拒收"
            选中商品全部接收ToolStripMenuItem.Visible = True
            选中商品全部拒收ToolStripMenuItem.Visible = True
            商品填写接收与拒收数量ToolStripMenuItem.Visible = True
        End If
        ' Menu state is set even while the form is hidden, but the query and the row colouring run
        ' only once the form is visible.
        If Me.Visible = False Then Exit Sub
        If Optdispmode_all_dj.Checked = True Then
            Find_all_sp_hz(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_all_mx.Checked = True Then
            Find_all_sp_mx(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_all_tj.Checked = True Then
            Find_all_sp_tj(Find_Type, Outform_in_Sqlstr)
        End If
        ' Row colours are applied after any of the three searches, so they follow the rows that
        ' were just loaded.
        Dgv_NoJs_Row_Bkcolor(dgv_all)
    End Sub
End Class

' Reverses the void on a wholesale sale document inside one database transaction. It reads the
' header, sets the document back to valid, and posts a receipt document and a customer balance
' change. It then walks the detail lines to take stock back out, restore serial numbers, write
' stock-adjustment rows and update customer price quantities. It commits only if every step
' succeeds; a failure either jumps to label 1 or lands in the Catch block, and both roll back. The
' remaining handlers open context menus, help and operation history, add rows in bulk from the
' input control, and merge grid rows that have the same product, price and discount.
Option Compare Text

Imports System.Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.OffLineSale


Partial Public Class frmpf
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only after the commit. The prompt comes first, so a "No" answer never touches
    ''' the database.
    ''' </summary>
    Public Function Dj_CXZF(ByVal djbh As String) As Boolean


        ' Builds the single detail line that is passed with the receipt header to Skd_Add.
        Dim Xspf As MyDJ.Mdl_金额_收款单_付款单._DJStruct_Skd_mx
        Dim Skd_Zb As MyDJ.Mdl_金额_收款单_付款单._DJStruct_Skd_ZB


        Dim CK As String
        Dim Kcsl As Decimal
        Dim dj As Decimal
        Dim je As Decimal
        Dim cbdj As Decimal
        Dim cbje As Decimal
        Dim fdl As Decimal
        Dim fdje As Decimal
        Dim dxds As Decimal
        Dim dxje As Decimal
        Dim skje As Decimal
        Dim qlje As Decimal

        Dim khdm As String
        Dim khmc As String

        Dim Ywy As String
        Dim gh As String
        Dim djrq As Date

        Dim sp As Class_SP

        ' One reader serves both queries. It is closed after each load and again in Finally and
        ' after label 1, so it is closed on every exit path.
        Dim RD As OleDb.OleDbDataReader = Nothing
        Dim DT As DataTable

        ' True while the transaction is open. It is cleared after each explicit Rollback or
        ' Commit, so the Catch block and label 1 only roll back a transaction that is still open.
        Dim Localtrans As Boolean = False
        Dim Skd_djbh As String = ""


        If MsgBox("您确认要对单据:" & djbh & " 进行撤消作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return False
        End If

        ' Collects the products whose stock was reduced, for SP_KCSL_cj_proc after the commit. An
        ' upper bound of -1 means the list is empty, and a product can appear more than once.
        Dim Zf_spbh() As String = Nothing
        Dim Zf_spbh_ubound As Integer = -1

        Dim KC_Write_Flag As Boolean = False

        ' The stock check uses Cur_Dj_Type as it stands on the form; the value is replaced from
        ' the document header later.
        If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
            If Check_kc(djbh, "撤消作废") = False Then
                Return False
            End If
        End If


        RD = Nothing
        khdm = ""
        khmc = ""


        sp = New Class_SP

        ck = ""
        Kcsl = 0
        dj = 0
        je = 0
        cbdj = 0
        cbje = 0
        fdl = 0
        fdje = 0
        dxds = 0
        dxje = 0
        gh = ""
        Ywy = ""
        DT = New DataTable

        Cursor = Cursors.WaitCursor

        ' The transaction starts before the header is read, so the read, the status update and all
        ' postings succeed or fail together.
        CNmain.BeginTransaction()
        Localtrans = True

        Try
            SqlStr = New StringBuilder
            SqlStr.Append("select 单据编号,业务类型,[客户编号],[作废],[退货],[仓库],[日期],[工号],[业务员],合计金额,已收款,去零,门店名称,结算方式 from [批发总表] ")
            ' Single quotes are doubled so the document number stays inside the SQL literal.
            SqlStr.Append(" where [单据编号]='" & Replace(djbh, "'", "''") & "'")
            CNmain.RunSql(SqlStr.ToString, RD)

            If RD.HasRows = False Then
                Cursor = Cursors.Default
                CNmain.Rollback()
                Localtrans = False

                MsgBox("单据不存在，不能撤消作废！")
                Return False
            End If

            DT = New DataTable
            DT.Load(RD)
            If Not IsNothing(RD) Then
                RD.Close()
            End If

            ' Only a document whose void column holds "作废" can be restored; anything else is
            ' rolled back and rejected.
            If DT.Rows(0).Item("作废") <> "作废" Then
                Cursor = Cursors.Default
                CNmain.Rollback()
                Localtrans = False


                MsgBox("单据已经是有效状态，不能再次撤消作废！")
                Return False
            End If

            ' Selects which serial-number path each detail line takes below.
            TH_Flag = IIf(DT.Rows(0).Item("退货") = "退货", True, False)

            '作废单据输出
            '-------------------------------------------

            ck = DT.Rows(0).Item("仓库")
            djrq = OC_DbFiledVal_Ret_DateVal(DT.Rows(0).Item("日期"))
            khdm = DT.Rows(0).Item("客户编号")
            khmc = KH.KH_Read_Val(khdm, "", "客户")
            gh = DT.Rows(0).Item("工号")
            Ywy = DT.Rows(0).Item("业务员")
            ' From here on, every pf_cjtzd test follows the document's own type rather than the
            ' form's.
            Cur_Dj_Type = DT.Rows(0).Item("业务类型")

            SqlStr = New StringBuilder
            ' The status is flipped first. If any later step fails, the rollback undoes this
            ' change as well.
            SqlStr.Append("update [批发总表] set [作废]='" & YwDj_Zt.YXDJ & "'")
            SqlStr.Append(" where [单据编号]='" & Replace(djbh, "'", "''") & "'")
            CNmain.RunSql(SqlStr.ToString)

            je = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(0).Item("合计金额"))
            skje = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(0).Item("已收款"))
            qlje = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(0).Item("去零"))

            ' Rebuilds a receipt from the document's total, received and rounding amounts. The
            ' date comes from the DTPrq control, not from the document date.
            Skd_Zb = New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Skd_ZB
            Skd_djbh = ""
            Skd_Zb.djbh = ""
            Skd_Zb.Bz = "撤消作废单据"
            Skd_Zb.DjType = Cur_Dj_Type
            Skd_Zb.DjType_djbh = DT.Rows(0).Item("单据编号").ToString
            Skd_Zb.DwType = YwDj_DwType.Kh
            Skd_Zb.DwType_Dwbh = DT.Rows(0).Item("客户编号").ToString
            Skd_Zb.Skje = skje
            Skd_Zb.Dec_YSkje = 0
            Skd_Zb.StoreName = DT.Rows(0).Item("门店名称").ToString
            Skd_Zb.Jsfs = DT.Rows(0).Item("结算方式").ToString
            Skd_Zb.Qlje = qlje
            Skd_Zb.DjJe = je
            Skd_Zb.Rq = DTPrq.Value
            Skd_Zb.Jqbh = OC_Curr_jqbh
            Skd_Zb.ZF_state = YwDj_Zt.YXDJ
            Skd_Zb.cz_bz = ""



            Xspf.djbh = ""
            Xspf.Xh = 1
            Xspf.Rq = Skd_Zb.Rq
            Xspf.Skqx = ""
            Xspf.Zje = Skd_Zb.DjJe
            Xspf.Sou_Qkje = Skd_Zb.DjJe
            Xspf.Bcskje = Skd_Zb.Skje
            Xspf.BcQlje = Skd_Zb.Qlje
            ' Outstanding balance = total − received − rounding; for example, 1000 − 600 − 5 =
            ' 395.
            Xspf.New_Qkje = Xspf.Zje - Xspf.Bcskje - Xspf.BcQlje
            Xspf.Ywlx = Cur_Dj_Type
            Xspf.Ywlx_djbh = Skd_Zb.DjType_djbh

            ' An empty number returned by Skd_Add is treated as failure and jumps to the rollback
            ' at label 1.
            Skd_djbh = MyDJ.Mdl_金额_收款单_付款单.Skd_Add(Skd_Zb, New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Skd_mx() {Xspf})
            If Skd_djbh = "" Then
                GoTo 1
            End If


            ' Applies the document's total, received and rounding amounts to the customer's
            ' balance; a False result aborts everything.
            If KH.Kh_Je_Chg(DT.Rows(0).Item("客户编号").ToString, je, skje, 0, qlje) = False Then
                GoTo 1
            End If

            '-----------------------------------------------------------------------------




            ReDim sp.Pfdj(0)


            SqlStr = New StringBuilder
            SqlStr.Append("select [商品编号],[数量],[折后单价],[金额],[成本单价],[成本金额],返点率,返点金额,[序列号],代销点数,代销金额 from [批发明细表] ")
            SqlStr.Append(" where [单据编号]='" & Replace(djbh, "'", "''") & "'")
            ' Reads every detail line of the same document, inside the same transaction.
            CNmain.RunSql(SqlStr.ToString, RD)

            DT = New DataTable
            DT.Load(RD)
            If Not IsNothing(RD) Then
                RD.Close()
            End If

            For i = 0 To DT.Rows.Count - 1
                Kcsl = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("数量"))
                dj = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("折后单价"))
                je = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("金额"))
                cbdj = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("成本单价"))
                cbje = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("成本金额"))
                fdl = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("返点率"))
                fdje = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("返点金额"))
                dxds = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("代销点数"))
                dxje = OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("代销金额"))


                '批量修改库存
                If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then

                    '库存数量回调
                    '---------------------------------
                    If sp.SPKC_Add(DT.Rows(i).Item("商品编号"), ck, Kcsl * (-1), False, False, "", True, Kcsl) = False Then
                        GoTo 1
                    End If
                    ' Kcsl * (-1) is negative whenever the line quantity is positive (5 becomes
                    ' -5), meaning stock was taken out. Such products are recorded only when the
                    ' form is not in the offline state.
                    If Kcsl * (-1) < 0 And Cur_OffLine_State_Flag = False Then  ''产生了负库存
                        Zf_spbh_ubound = Zf_spbh_ubound + 1
                        ReDim Preserve Zf_spbh(Zf_spbh_ubound)
                        Zf_spbh(Zf_spbh_ubound) = DT.Rows(i).Item("商品编号")
                    End If

                    '序列号回调
                    '-------------------------------------------------------------------------
                    If TH_Flag = False Then
                        ' For a normal sale, the serial numbers are re-registered as sold to this
                        ' customer under this document, using the document date. For a return,
                        ' they are marked through the return path instead.
                        If sp.Xlh_Sale_Add(DT.Rows(i).Item("商品编号").ToString, DT.Rows(i).Item("序列号").ToString, djrq.ToString("yyyy-MM-dd"), djbh, khdm, YwDj_Type.Pf_zsd) = False Then
                            GoTo 1
                        End If
                    Else
                        If sp.Xlh_Sale_Zf_Or_Th(DT.Rows(i).Item("商品编号").ToString, DT.Rows(i).Item("序列号").ToString, djbh, "退货") = False Then
                            GoTo 1
                        End If
                    End If
                End If



                '库存调整表回写
                '-------------------------------------------------
                sp.Kcdtb.djbh = djbh
                ' Writes one adjustment row per detail line, including lines of the pf_cjtzd type.
                sp.Kcdtb.dwbh = khdm
                sp.Kcdtb.dwmc = khmc
                sp.Kcdtb.rq = djrq
                sp.Kcdtb.ywlx = Cur_Dj_Type
                sp.Kcdtb.ck = ck
                sp.Kcdtb.spbh = DT.Rows(i).Item("商品编号").ToString

                ' For pf_cjtzd, quantity, cost amount, rebate amount and consignment amount are
                ' written as zero. Otherwise they are negated; for example, quantity 5 and cost 40
                ' become -5 and -40.
                sp.Kcdtb.sl = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, Kcsl * (-1), 0)
                sp.Kcdtb.dj = dj
                ' The sales amount is negated for every type, including pf_cjtzd.
                sp.Kcdtb.je = je * (-1)
                sp.Kcdtb.cbdj = cbdj
                sp.Kcdtb.cbje = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, cbje * (-1), 0)
                sp.Kcdtb.gh = gh
                sp.Kcdtb.ywy = Ywy
                sp.Kcdtb.fdl = fdl
                sp.Kcdtb.fdje = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, fdje * (-1), 0)
                sp.Kcdtb.Dxds = dxds
                sp.Kcdtb.Dxje = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, dxje * (-1), 0)
                ' The store name comes from the form's text box, while the receipt above used the
                ' header's store name.
                sp.Kcdtb.StoreName = Me.txtStoreName.Text
                sp.Kcdtb.Jqbh = OC_Curr_jqbh

                If sp.kcdtb_add(sp.Kcdtb) = False Then
                    GoTo 1
                End If

                If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
                    ' Updates the customer price quantity one line at a time, using the unnegated
                    ' quantity.
                    ReDim sp.Pfdj(0)
                    sp.Pfdj(0).Spbh = DT.Rows(i).Item("商品编号")
                    sp.Pfdj(0).Khbh = khdm
                    sp.Pfdj(0).Sl = Kcsl
                    If sp.Khdj_Chg_SL(sp.Pfdj) = False Then
                        GoTo 1
                    End If
                End If


            Next

            Sysrec_Add(Now(), OC_Curr_Gh, "批发销售-单据撤消作废-单号:" & djbh)

            ' The history entry is written under Pf_zsd whatever the document's own type is.
            If Dj_Operation_History_Add(YwDj_Type.Pf_zsd, djbh, "撤消作废", "") = False Then
                GoTo 1
            End If

            CNmain.Commit()
            Localtrans = False

            ' Runs after the commit on the products collected above, for the document's warehouse.
            sp.SP_KCSL_cj_proc(Zf_spbh, ck)


            MsgBox("撤消作废操作成功！")
            Return True
        Catch ex As Exception
            ' If the exception came after the commit, Localtrans is already False and nothing is
            ' rolled back.
            If Localtrans = True Then
                CNmain.Rollback()
            End If
            MsgBox("单据撤消作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical)
            Return False
        Finally
            ' Runs on every Return and also when a GoTo leaves the Try block.
            Cursor = Cursors.Default

            If Not IsNothing(RD) Then
                RD.Close()
            End If
        End Try

1:
        ' Reached only by a GoTo from inside Try, after Finally has already run. The transaction
        ' is still open at this point, so it is rolled back here.
        If Localtrans = True Then
            CNmain.Rollback()
        End If

        If Not IsNothing(RD) Then
            RD.Close()
        End If

        Cursor = Cursors.Default
        Return False
    End Function

    Private Sub BtnLook_Click(sender As Object, e As EventArgs) Handles BtnLook.Click
        ' Opens the menu at the current mouse position in screen coordinates.
        ContextMenuStrip_Look.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看本单的操作记录ToolStripMenuItem.Click
        ' The history type is Pf_ydd while the save button is both enabled and visible, and Pf_zsd
        ' otherwise.
        Mdl_单据打开_删除.Look_Dj_Operation_History(IIf(BtnSave.Enabled = True And BtnSave.Visible = True, YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd), Txtdjbh.Text)
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        Show_Help("批发销售")
    End Sub

    Private Sub UC_input_key1_KeyDown(sender As Object, e As KeyEventArgs) Handles UC_input_key1.KeyDown
        ' Adds rows unless both the typed product number and the first buffered entry's product
        ' number are empty.
        If UC_input_key1.TxtSpbh.Text = "" Then
            If Ret_Input_Val(0).spbh = "" Then
                Exit Sub
            End If
        End If
        批量增加行(False)
    End Sub

    ''' <summary>
    ''' A mouse click adds rows with the progress form shown and an error report at the end.
    ''' </summary>
    Private Sub UC_input_key1_MouseClick(sender As Object, e As MouseEventArgs) Handles UC_input_key1.MouseClick
        批量增加行(True)
    End Sub

    Sub 批量增加行(ByVal Prompt_Flag As Boolean)
        ' The progress total is the number of buffered entries, which is the upper bound plus one.
        Dim frmproc As New frmproc_in(1, Ret_Input_Val.GetUpperBound(0) + 1)
        Dim i As Integer

        If Prompt_Flag = True Then
            frmproc.Show(Me)
        End If

        InData_Err_Init()

        ' Stops early as soon as the progress form reports its end flag.
        For i = 0 To Ret_Input_Val.GetUpperBound(0)
            If frmproc.Get_End_Flag = True Then
                Exit For
            End If

            frmproc.Add_1()
            Application.DoEvents()

            ' The third argument is True only for the last entry. A failure is logged with the
            ' entry's source text and its 1-based position.
            If Add_row(Ret_Input_Val(i), False, IIf(i = Ret_Input_Val.GetUpperBound(0), True, False), True) = False Then
                InData_Err_AddRec(Ret_Input_Val(i).Sou_Text, i + 1)
            End If
        Next

        frmproc.Dispose()

        If DGV.Rows.Count > 0 Then
            DGV.FirstDisplayedScrollingRowIndex = DGV.Rows.Count - 1
        End If

        ' A loop that completes leaves i one past the last index, so it is clamped back. For
        ' example, three entries give an upper bound of 2; i ends at 3 and is set to 2.
        If i > Ret_Input_Val.GetUpperBound(0) Then
            i = Ret_Input_Val.GetUpperBound(0)
        End If

        ' The error report is shown only when the progress form was shown.
        If Prompt_Flag = True Then
            InData_Err_Disp_Report(i, "")
        End If
    End Sub

    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        ContextMenuStrip_tool.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 相同商品进行合并ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        Dim cell_obj As DataGridViewCell
        Dim colcount As Integer = 0


        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        ' Compares every pair of rows. A later match adds its quantity and amount to the earlier
        ' row and has its product number set to "已合并". For example, rows A(2, 20) and A(3, 30)
        ' become A(5, 50) plus one marked row, and marked rows are never used as the target of
        ' another merge.
        For i = 0 To DGV.Rows.Count - 2
            For j = i + 1 To DGV.Rows.Count - 1
                If DGV.Rows(i).Cells("商品编号").Value = DGV.Rows(j).Cells("商品编号").Value AndAlso DGV.Rows(i).Cells("商品编号").Value.ToString <> "已合并" Then
                    If DGV.Rows(i).Cells("单价").Value = DGV.Rows(j).Cells("单价").Value Then
                        If DGV.Rows(i).Cells("折扣").Value = DGV.Rows(j).Cells("折扣").Value Then


                            cell_obj = DGV.Rows(i).Cells("数量")
                            cell_obj.Value += DGV.Rows(j).Cells("数量").Value

                            cell_obj = DGV.Rows(i).Cells("金额")
                            cell_obj.Value += DGV.Rows(j).Cells("金额").Value

                            DGV.Rows(j).Cells("商品编号").Value = "已合并"


                            colcount += 1
                        End If
                    End If
                End If
            Next
        Next

        ' Removes marked rows from the bottom up so the remaining indices stay valid.
        For j = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(j).Cells("商品编号").Value = "已合并" Then
                DGV.Rows.RemoveAt(j)
            End If
        Next

        ' Row numbers are rewritten, the temporary save rebuilt and a log entry written only when
        ' at least one row was merged.
        If colcount > 0 Then
            Class_Dgv.OC_Dgv_XH_rewrite()
            Re_Creat_ALL(TempSave_Djbh_Rq, Uc_kh1.Getmc, cmbck.Text, YwDj_Type.Pf_zsd, TH_Flag, DGV)
            Sysrec_Add(Now(), OC_Curr_Gh, "批发销售-相同商品合并")
        End If

        ' colcount is the number of rows that were folded into another row and removed.
        MessageBox.Show("合并操作完成，共将 " & colcount & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub 调整折扣ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 调整折扣ToolStripMenuItem.Click
        Chg_Zk()
    End Sub

End Class

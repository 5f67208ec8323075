' Saves the purchase document on this form and returns its new document number, or "" when
' anything stops the save. Save_dj first validates the form and settles on a save type: Jh_zsd or
' Jh_ydd, chosen by dialog or forced to Jh_zsd when Djsh_Flag is True. It then opens one
' transaction on CNmain and writes the header through JHD_ADD_ZB and each grid row through
' JHD_ADD_MXB. For Jh_zsd it also updates product cost, serial numbers, stock, the stock ledger, a
' payment document and the supplier balance. Any step reporting False returns "", and Finally
' rolls back because Tran_State is only cleared after Commit. With Option Compare Text, string
' comparisons in this file are case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyDJBH

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Djsh_Flag True skips the save-type dialog and treats the save as turning the source document
    ''' Sou_djbh into Jh_zsd. The history is then re-pointed rather than added, and the source is
    ''' deleted without asking.
    ''' </summary>
    Private Function Save_dj(ByVal Djsh_Flag As Boolean) As String
        ' Checks the form, END_QCJZ and the date in DTPrq in that order. Each check runs before
        ' any database write, so a False result here leaves nothing to undo.
        If Check_Save() = False Then Return ""
        If END_QCJZ(False) = False Then Return ""
        If Check_JZ_Date(DTPrq.Value) = False Then Return ""

        Dim local_jhcz_type As String = ""
        If Djsh_Flag = False Then
            ' The dialog is built with Jh_zsd as its context. A form that has already been
            ' disposed aborts the save.
            Dim DjTypeSelectDlg As Frmdjsavetype_select = New Frmdjsavetype_select(WindowsApplication1.YwDj_Type.Jh_zsd)
            If DjTypeSelectDlg Is Nothing OrElse DjTypeSelectDlg.IsDisposed = True Then Return ""
            Dim Dlg_Result As System.Windows.Forms.DialogResult = DjTypeSelectDlg.ShowDialog()
            ' A form shown with ShowDialog is only hidden when it closes, so it is disposed here
            ' explicitly once its result has been read.
            DjTypeSelectDlg.Dispose()
            ' Yes maps to Jh_zsd and No maps to Jh_ydd. Any other result, such as Cancel or
            ' closing the dialog, aborts the save with "".
            Select Case Dlg_Result
                Case System.Windows.Forms.DialogResult.Yes
                    local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd
                Case System.Windows.Forms.DialogResult.No
                    local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_ydd
                Case Else
                    Return ""
            End Select
        Else
            local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd
        End If
        Dim SpCls As Class_SP = New Class_SP
        ' Every grid row must pass check_dgv_bkid_exist before stock is checked or anything is
        ' written.
        If SpCls.check_dgv_bkid_exist(Me.DGV, True) = False Then
            Return ""
        End If
        ' The pre-save stock check only runs when saving as Jh_zsd and Cur_Dj_Type is not
        ' Jh_cjtzd, the same condition under which SPKC_Add runs later. The arrays are class
        ' fields resized to the row count. With zero rows ReDim gives empty arrays and the loop
        ' does not run.
        If (local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd) And (Me.Cur_Dj_Type <> WindowsApplication1.YwDj_Type.Jh_cjtzd) Then
            '添加到检测原库存检测 必须条目
            ReDim Check_Kcsl_SPBH(Me.DGV.Rows.Count - 1)
            ReDim Check_Kcsl_SL(Me.DGV.Rows.Count - 1)
            Dim ROWindex As Integer = 0
            For ROWindex = 0 To Me.DGV.Rows.Count - 1
                Check_Kcsl_SPBH(ROWindex) = CStr(Me.DGV.Rows(ROWindex).Cells("商品编号").Value)
                ' For a return (TH_Flag) the quantity is negated, so 5 becomes -5. The check
                ' therefore receives the same signed quantity that SPKC_Add later applies for that
                ' row.
                Check_Kcsl_SL(ROWindex) = CDec(Me.DGV.Rows(ROWindex).Cells("数量").Value)
                If Me.TH_Flag = True Then
                    Check_Kcsl_SL(ROWindex) *= -1
                End If
            Next
            Dim FKC_SpCls As Class_SP = New Class_SP()
            ' SPKC_Check_FKC gets the codes, the signed quantities and the warehouse text. A False
            ' result aborts before the transaction starts.
            If FKC_SpCls.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_SL, Me.cmbck.Text, True) = False Then Return ""
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim Save_SpCls As Class_SP = New Class_SP
        Dim Dr As OleDbDataReader = Nothing
        Dim Tran_State As Boolean = False

        ' From here until Commit, every early Return in the Try still passes through Finally.
        ' Because Tran_State is True, Finally rolls back whatever was already written.
        CNmain.BeginTransaction()
        Tran_State = True
        Try
            ' When editing an existing document, saving as Jh_zsd takes a fresh number and leaves
            ' the source in place until after commit. Saving as Jh_ydd deletes the source inside
            ' the transaction and re-inserts it under its own number.
            If Me.Sou_djbh <> "" Then
                Me.Txtdjbh.Text = Sou_djbh
                '转正式单时才取新单据编号 begin
                If local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd Then
                    '获取新的单据编号
                    Me.Txtdjbh.Text = GetORSet_New_Djbh(local_jhcz_type, True, True)
                Else
                    If Del_YWDJ(Sou_Dj_Type, New String() {Me.Txtdjbh.Text}, False, False) = False Then Return ""
                End If

                '转正式单时才取新单据编号 end
            Else
                '获取新的单据编号
                Me.Txtdjbh.Text = GetORSet_New_Djbh(local_jhcz_type, True, True)
            End If

            ' Only Jh_zsd consumes a supplier serial and a daily serial. Jh_ydd stores zero,
            ' formatted with OC_format_Lsh and parsed back with CInt further down.
            If local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd Then
                Me.Txtgyslsh.Text = GYS.SetAndRet_New_GysLsh(Me.Uc_Gys1.GetBh())
                Me.txtdrlsh.Text = GYS.Get_New_jhdrLsh(Me.DTPrq.Value)

            Else
                Me.Txtgyslsh.Text = 0.ToString(OC_format_Lsh)
                Me.txtdrlsh.Text = 0.ToString(OC_format_Lsh)
            End If

            ' An empty number from GetORSet_New_Djbh aborts the save, and Finally rolls back.
            If Me.Txtdjbh.Text = "" Then Return ""

            'Insert
            Dim ZB_data As WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单._DJStruct_Jhd_ZB = Nothing
            ZB_data.djbh = Me.Txtdjbh.Text
            ZB_data.ck = Me.cmbck.Text
            ZB_data.djbz = Me.cmbdjbz.Text
            ZB_data.drlsh = CInt(Me.txtdrlsh.Text)
            ' The saved timestamp is the picker's date plus the current clock time. It is written
            ' back to DTPrq so the form shows exactly what was stored.
            ZB_data.rq = CDate(Me.DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time))
            Me.DTPrq.Value = ZB_data.rq
            ' The payment deadline is pinned to 23:59:59 on the chosen day, so the whole of that
            ' day counts as within the deadline.
            ZB_data.fkqx_date = CDate(Me.dtpfkqx.Value.ToString(OC_format_Date) & " " & "23:59:59")
            Me.dtpfkqx.Value = ZB_data.fkqx_date
            ZB_data.gh = OC_Curr_Gh
            ZB_data.gysbh = Me.Uc_Gys1.GetBh()
            ZB_data.gyslsh = CInt(Me.Txtgyslsh.Text)
            ZB_data.hjje = 0
            ' Each total falls back to 0 when its textbox is not numeric, so blank fields never
            ' reach CDec.
            If IsNumeric(Me.txthjje.Text) = True Then ZB_data.hjje = CDec(Me.txthjje.Text)
            ZB_data.hjql = 0
            If IsNumeric(Me.txtqlje.Text) = True Then ZB_data.hjql = CDec(Me.txtqlje.Text)
            ZB_data.hjsl = 0
            If IsNumeric(Me.txthjsl.Text) = True Then ZB_data.hjsl = CDec(Me.txthjsl.Text)
            ZB_data.hjyfje = 0
            If IsNumeric(Me.txtyfje.Text) = True Then ZB_data.hjyfje = CDec(Me.txtyfje.Text)
            ZB_data.hjyfzk = 0
            If IsNumeric(Me.txtyfzk.Text) = True Then ZB_data.hjyfzk = CDec(Me.txtyfzk.Text)
            ZB_data.StoreName = OC_Curr_StoreName
            ZB_data.jsfs = Me.cmbjsfs.Text
            ' TH_Flag and ZF_Flag are stored as text values in the header rather than as booleans.
            ZB_data.th = IIf(TH_Flag = True, "退货", "进货")
            ZB_data.zf = IIf(ZF_Flag = True, "作废", "有效")
            ZB_data.JgType = Me.cmbJgType.Text
            ZB_data.Jqbh = OC_Curr_jqbh
            ZB_data.Dj_Type = Me.Cur_Dj_Type

            ZB_data.Prn_times = 0       '打印次数，默认为0
            ZB_data.Prn_DateTime_Str = ""       '打印时间字符串 默认为 空

            '如果是退货
            If TH_Flag = True Then
                ZB_data.hjsl *= -1
                ZB_data.hjje *= -1
                ZB_data.hjyfje *= -1
                ZB_data.hjql *= -1
                ZB_data.hjyfzk *= -1
            End If

            ' The header must be inserted before the detail rows, which reference ZB_data.djbh.
            If JHD_ADD_ZB(ZB_data, local_jhcz_type) = False Then Return ""

            'Insert
            For ROWindex As Integer = 0 To Me.DGV.Rows.Count - 1
                ' MX_data is declared inside the loop, so each row starts from default values.
                Dim MX_data As WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单._DJStruct_Jhd_MX = Nothing
                MX_data.djbh = ZB_data.djbh
                MX_data.spbh = CStr(Me.DGV.Rows(ROWindex).Cells("商品编号").Value)
                MX_data.sl = CDec(Me.DGV.Rows(ROWindex).Cells("数量").Value)
                MX_data.dj = CDec(Me.DGV.Rows(ROWindex).Cells("单价").Value)
                'DEC表数据存放格式
                '进货单位 按进货单位和折扣存放单价
                '销售出库时 按销售单位、折扣和售价调整 来计算实际售出单位
                MX_data.zk = CDec(Me.DGV.Rows(ROWindex).Cells("折扣").Value)
                ' zkdj is the discounted unit cost, for example dj 10 with zk 0.9 gives 9. It is
                ' the price passed to SP_Chg_CBJ and SP_Chg_ZhjhSjAndDj, and the dj and cbdj of
                ' the ledger row.
                MX_data.zkdj = MX_data.dj * MX_data.zk '实际执行单价（成本价）
                MX_data.je = CDec(Me.DGV.Rows(ROWindex).Cells("金额").Value)
                MX_data.hjh = Me.DGV.Rows(ROWindex).Cells("存放货架号").Value.ToString
                MX_data.bz = Me.DGV.Rows(ROWindex).Cells("备注").Value.ToString
                MX_data.Xlh = Me.DGV.Rows(ROWindex).Cells("序列号").Value.ToString

                '如果是退货
                If TH_Flag = True Then
                    ' Only the row quantity and amount are negated for returns. dj, zk and zkdj
                    ' stay positive.
                    MX_data.sl *= -1
                    MX_data.je *= -1
                End If

                ' If any shelf-life column is missing or its value cannot be converted, all five
                ' shelf-life fields are reset to empty or zero. The row is still saved.
                Try
                    MX_data.scrq = Me.DGV.Rows(ROWindex).Cells("商品生产日期").Value.ToString
                    MX_data.Dqrq = Me.DGV.Rows(ROWindex).Cells("商品到期日期").Value.ToString
                    MX_data.Bzq = CInt(Me.DGV.Rows(ROWindex).Cells("商品保质期").Value)
                    MX_data.Bzqdw = Me.DGV.Rows(ROWindex).Cells("商品保质期单位").Value.ToString
                    MX_data.BzqANDdw = MX_data.Bzq.ToString & MX_data.Bzqdw.ToString

                Catch ex As Exception
                    '没有生产日期和到期日期_began
                    MX_data.scrq = ""
                    MX_data.Dqrq = ""
                    MX_data.Bzq = 0
                    MX_data.Bzqdw = ""
                    MX_data.BzqANDdw = ""
                    '没有生产日期和到期日期_end
                End Try

                If JHD_ADD_MXB(MX_data, local_jhcz_type, ZB_data.Dj_Type) = False Then Return ""

                ' Product-level updates only run for Jh_zsd rows whose Cur_Dj_Type is not
                ' Jh_cjtzd. A Jh_ydd save writes only the header and detail rows.
                If local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd Then
                    If Me.Cur_Dj_Type <> WindowsApplication1.YwDj_Type.Jh_cjtzd Then
                        ' Not TH_Flag tells SP_Chg_CBJ whether the row is a purchase or a return.
                        ' The signed quantity and zkdj go with it.
                        If Save_SpCls.SP_Chg_CBJ(MX_data.spbh, MX_data.sl, MX_data.zkdj, Not TH_Flag) = False Then Return ""
                        If TH_Flag = False Then
                            '进货扫描序列号写库
                            If Save_SpCls.Xlh_Jh_Add(MX_data.spbh, MX_data.Xlh, ZB_data.rq.ToString("yyyy-MM-dd"), ZB_data.djbh, ZB_data.gysbh) = False Then Return ""
                        Else
                            '退货作废序列号
                            If Save_SpCls.Xlh_Jh_Zf_Or_Th(MX_data.spbh, MX_data.Xlh, ZB_data.djbh, "退货") = False Then Return ""
                        End If
                        ' The stock change uses the signed quantity, so a return reduces stock in
                        ' the header's warehouse.
                        If Save_SpCls.SPKC_Add(MX_data.spbh, ZB_data.ck, MX_data.sl, True, False, "", False, 0D) = False Then Return ""
                        If Save_SpCls.Update_Spxx_Hjh(MX_data.spbh, MX_data.hjh, OC_Curr_StoreName) = False Then Return ""
                        If Save_SpCls.Update_Spxx_bzqANDrq(MX_data.spbh, MX_data.scrq, MX_data.Bzq, MX_data.Bzqdw, MX_data.Dqrq) = False Then Return ""
                        If Save_SpCls.Chg_min_sp_cbj(MX_data.spbh) = False Then Return ""
                        If Save_SpCls.Chg_max_sp_cbj(MX_data.spbh) = False Then Return ""

                        ' The latest purchase date and price are only updated for purchases, so a
                        ' return never overwrites them.
                        If TH_Flag = False Then
                            '修改最近进货日期、最近进货单价
                            If Save_SpCls.SP_Chg_ZhjhSjAndDj(MX_data.spbh, Me.DTPrq.Value.ToString(OC_format_DateTime), MX_data.zkdj) = False Then Return ""
                        End If
                        If Save_SpCls.SP_Chg_TotalJhSL(MX_data.spbh, MX_data.sl) = False Then Return ""
                    End If

                    ' Kcdtb is a structure held on Save_SpCls and reused for every row. All of its
                    ' fields are assigned again on each pass before kcdtb_add. A ledger row is
                    ' written for every Jh_zsd row, Jh_cjtzd included.
                    Save_SpCls.Kcdtb.djbh = ZB_data.djbh
                    Save_SpCls.Kcdtb.dwbh = ZB_data.gysbh
                    Save_SpCls.Kcdtb.dwmc = Me.Uc_Gys1.Getmc()
                    Save_SpCls.Kcdtb.rq = CDate(ZB_data.rq.ToString(WindowsApplication1.OC_format_DateTime))
                    Save_SpCls.Kcdtb.ywlx = Me.Cur_Dj_Type
                    Save_SpCls.Kcdtb.ck = ZB_data.ck
                    Save_SpCls.Kcdtb.spbh = MX_data.spbh
                    ' For Jh_cjtzd the ledger quantity and cost amount are forced to 0, so only
                    ' the price is recorded. Other types carry the signed row quantity.
                    Save_SpCls.Kcdtb.sl = CDec(IIf(Me.Cur_Dj_Type <> YwDj_Type.Jh_cjtzd, MX_data.sl, 0))
                    Save_SpCls.Kcdtb.dj = MX_data.zkdj
                    Save_SpCls.Kcdtb.je = MX_data.je
                    Save_SpCls.Kcdtb.cbdj = MX_data.zkdj
                    Save_SpCls.Kcdtb.cbje = CDec(IIf(Me.Cur_Dj_Type <> YwDj_Type.Jh_cjtzd, MX_data.je, 0))
                    Save_SpCls.Kcdtb.gh = ZB_data.gh
                    Save_SpCls.Kcdtb.ywy = ""
                    Save_SpCls.Kcdtb.fdl = 0
                    Save_SpCls.Kcdtb.fdje = 0
                    Save_SpCls.Kcdtb.StoreName = Me.txtStoreName.Text
                    Save_SpCls.Kcdtb.Jqbh = OC_Curr_jqbh
                    If Save_SpCls.kcdtb_add(Save_SpCls.Kcdtb) = False Then Return ""
                    If Save_SpCls.Sp_Update_Gys(Save_SpCls.Kcdtb.spbh, Save_SpCls.Kcdtb.dwmc) = False Then Return ""
                End If
            Next

            ' The payment document and the supplier balance change are only produced for Jh_zsd.
            ' They are written inside the same transaction as the document itself.
            If local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd Then
                If Me.Cur_Dj_Type <> WindowsApplication1.YwDj_Type.Jh_cjtzd Then
                    If jhdj_Add() = False Then Return ""
                End If

                Dim Fkd_Djbh As String = ""
                Dim Fkd_ZB_Data As WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单._DJStruct_Fkd_ZB = Nothing
                Fkd_ZB_Data.djbh = ""      '当为""时，单据编号自动为时间+序号格式
                ' The note gains the save-time payment prefix when either the paid amount or hjql
                ' is nonzero. The document remark is appended after it.
                Fkd_ZB_Data.Bz = IIf(ZB_data.hjyfje <> 0 Or ZB_data.hjql <> 0, "单据保存时付款_", "") & ZB_data.djbz
                '以上为主表内容
                Fkd_ZB_Data.DjType = Me.Cur_Dj_Type
                Fkd_ZB_Data.DjType_djbh = ZB_data.djbh
                Fkd_ZB_Data.DwType = WindowsApplication1.YwDj_DwType.Gys
                Fkd_ZB_Data.DwType_Dwbh = ZB_data.gysbh
                Fkd_ZB_Data.DjJe = ZB_data.hjje
                Fkd_ZB_Data.Fkje = ZB_data.hjyfje
                Fkd_ZB_Data.Qlje = ZB_data.hjql
                Fkd_ZB_Data.Dec_YFkje = 0
                Fkd_ZB_Data.StoreName = ZB_data.StoreName
                Fkd_ZB_Data.Jsr = ZB_data.gh
                Fkd_ZB_Data.Jsfs = ZB_data.jsfs
                Fkd_ZB_Data.Rq = ZB_data.rq
                '以上为其他表数据，非主表
                Fkd_ZB_Data.Jqbh = OC_Curr_jqbh
                Fkd_ZB_Data.ZF_state = WindowsApplication1.YwDj_Zt.YXDJ
                Fkd_ZB_Data.cz_bz = ""

                Dim fkd_mx_data As WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单._DJStruct_Fkd_mx = Nothing
                fkd_mx_data.djbh = ""
                fkd_mx_data.Xh = 1
                fkd_mx_data.Rq = Fkd_ZB_Data.Rq
                fkd_mx_data.Fkqx = ""
                fkd_mx_data.Zje = Fkd_ZB_Data.DjJe
                fkd_mx_data.Sou_Qkje = Fkd_ZB_Data.DjJe
                fkd_mx_data.BcFkje = Fkd_ZB_Data.Fkje
                fkd_mx_data.BcQlje = Fkd_ZB_Data.Qlje
                ' The outstanding amount after this save is the total minus paid minus hjql. For
                ' example, 1000 - 600 - 50 = 350.
                fkd_mx_data.New_Qkje = fkd_mx_data.Zje - fkd_mx_data.BcFkje - fkd_mx_data.BcQlje
                fkd_mx_data.Ywlx = Fkd_ZB_Data.DjType
                fkd_mx_data.Ywlx_djbh = Fkd_ZB_Data.DjType_djbh

                ' Fkd_Add returns the new payment document number, and "" signals failure, which
                ' aborts the save.
                Fkd_Djbh = Fkd_Add(Fkd_ZB_Data, New WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单._DJStruct_Fkd_mx() {fkd_mx_data})
                If Fkd_Djbh = "" Then Return ""

                If GYS.Gys_Je_Chg(Me.Uc_Gys1.GetBh(), ZB_data.hjje, ZB_data.hjyfje, 0, ZB_data.hjql) = False Then Return ""
            End If
            'Add End

            'System_Record Add
            If Djsh_Flag = False Then
                If Dj_Operation_History_Add(local_jhcz_type, Me.Txtdjbh.Text, "保存单据", "") = False Then Return ""
            Else
                If Dj_Operation_History_Chg(YwDj_Type.Jh_ydd, Sou_djbh, YwDj_Type.Jh_zsd, Me.Txtdjbh.Text) = False Then Return ""
            End If

            '----------------------------进货单据扫描图片数据保存
            If ywdj_pic.ywdj_pic.ywdj_save(YwDj_Type.Jh_zsd, Me.Txtdjbh.Text, Me.UC_ywdj_pic_list1) = False Then Return ""
            '----------------------------

            CNmain.Commit()

            ' This deletion runs after Commit, outside the transaction, so its outcome cannot undo
            ' the saved document.
            If wxxcx_in_djbh <> "" Then
                WindowsApplication1.Wxxcx.MDL_wxxcx.deldj(wxxcx_in_djbh)
            End If

            ' Tran_State is cleared right after Commit so Finally does not roll back a committed
            ' transaction.
            Tran_State = False

            Me.Cursor = Cursors.Default

            If Djsh_Flag = False Then
                ' The follow-up for a Jh_ydd source saved as Jh_zsd depends on
                ' LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd. When it is 0 the user is asked whether to delete
                ' the source. Any other value deletes the source automatically and logs it. These
                ' deletions happen after commit and their result is not checked.
                If Sou_djbh <> "" And Sou_Dj_Type = YwDj_Type.Jh_ydd And local_jhcz_type = YwDj_Type.Jh_zsd Then

                    If LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
                        If MsgBox("单据保存成功！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "单据编号:" & ZB_data.djbh & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "是否要删除这张待审核单？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                            Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "采购进货-单据保存-正式单据-单号:" & Me.Txtdjbh.Text & ",供应商:" & Me.Uc_Gys1.Getmc() & ",删除原待审核单据:" & Sou_djbh)
                        End If
                    Else
                        '记录日志：香港管理人员未看到是否删除待审核单的弹出信息；或没有及时选择
                        Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "采购进货-单据保存-" & IIf(local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd, "正式单", "待审核") & "-单号:" & Me.Txtdjbh.Text & ",供应商:" & Me.Uc_Gys1.Getmc() & ",删除原待审核单据:" & Sou_djbh)

                        Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                        '记录日志：香港管理人员未看到是否删除待审核单的弹出信息；或没有及时选择
                        MsgBox("单据保存成功！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "单据编号:" & ZB_data.djbh & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "原待审核单据【" & Sou_djbh & "】已自动删除")

                    End If

                Else
                    Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "采购进货-单据保存-" & IIf(local_jhcz_type = WindowsApplication1.YwDj_Type.Jh_zsd, "正式单", "待审核") & "-单号:" & ZB_data.djbh & ",供应商:" & Me.Uc_Gys1.Getmc())
                    MsgBox("单据保存成功！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "单据编号:" & ZB_data.djbh)
                End If

                ' Sou_djbh is set to the new number before Prn_Dj, which prints from that field.
                If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Sou_djbh = Me.Txtdjbh.Text
                    Prn_Dj(local_jhcz_type, "", False, "")
                End If

            Else
                ' The approval path logs the change and deletes the source document with no prompt
                ' and no print offer.
                Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "采购进货-单据审核为正式单-单号:" & ZB_data.djbh & ",供应商:" & Me.Uc_Gys1.Getmc() & ",删除原待审核单据:" & Sou_djbh)
                Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
            End If

            ' On success the caller receives the header number that was written.
            Return ZB_data.djbh

        Catch ex As Exception
            ' Any exception shows the failure message and returns "". Finally then rolls back if
            ' Commit was not reached.
            Me.Cursor = Cursors.Default
            MsgBox("单据保存失败！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Save_dj = ""
            Return ""
        Finally
            Me.Cursor = Cursors.Default
            ' Finally runs on every exit, including each early Return. It resets the cursor and
            ' rolls back only while Tran_State is still True.
            If Tran_State = True Then CNmain.Rollback()
            If IsNothing(Dr) = False Then Dr.Close()
        End Try
    End Function


End Class

' Saves the sale or return on the form's grid as a retail document and returns its number, or an
' empty string when a check, the dialog or a checked save step fails. Payment lines go into the
' settlement dialog's Qtjs array. They are filled directly for the preset settlement types, or
' entered by the user in that dialog. Everything after numbering runs in one CNmain transaction:
' change-to-card deposit, detail rows, stock, master record, payment records, card deductions,
' member points and pre-orders. A failed step returns "" and the open transaction is rolled back.
' Member messages, stock follow-up, cash drawer, printing and the change dialog run only after
' commit, and Option Compare Text makes string = comparisons here case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO.Ports
Imports WindowsApplication1.HY_wxxcx.mdl_wxxcx_hy_para
Imports WindowsApplication1.HY_fwh.mdl_fwh
Imports WindowsApplication1.inv_api_fp_kj


Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 把当前单据保存成零售对象，返回零售单据号
    ''' </summary>
    ''' <param name="JS_Type">2 积分赠送，3 按源单退货，4 微信小程序订单（微信/卡内余额）结算，5 充值赠送，6 会员卡结算，其他 打开结算窗体结算再保存</param>
    ''' <returns>零售单据号</returns>
    ''' <remarks></remarks>
    Private Function Save_Lsdj(ByVal JS_Type As Integer, Optional ByVal SouDjbh As String = "", Optional ByVal WX_ZFB_skm As String = "", Optional ByVal js_Hykh As String = "") As String
        ' Collects one "card number, balance" text line per member card or IC card payment. After
        ' commit it is shown in the change dialog's lbye label.
        Dim all_hykye As String = ""
        ' Product codes whose net quantity on this document is positive, collected only while
        ' online. -1 with a Nothing array means none; the array goes to SP_KCSL_cj_proc after
        ' commit.
        Dim O_Sku_size As Integer = -1
        Dim O_Sku_Array() As String = Nothing

        ' Set when the settlement dialog returns No. The sale is then posted as an unpaid member
        ' amount through Hy_LsWfQk_Add instead of payment records, and customer-paid and change
        ' are saved as 0.
        Dim YHK_READ_Flag As Boolean = False
        ' True from BeginTransaction until just after Commit. Catch and Finally read it to decide
        ' whether to call Rollback.
        Dim Has_Begin_Tran As Boolean = False
        ' These early returns happen before the offline flag is set and before the Try, so no
        ' cleanup is needed for them.
        If Not MyProg.Mdl_公共子程序.END_QCJZ(False) Then
            Return ""
        End If

        If MyProg.Mdl_公共子程序.Check_JZ_Date(Now) = False Then
            Return ""
        End If

        ' Text of how change was given. For example, 5.00 cash change plus 3.00 to a card gives
        ' "现金找零【5.00】找零存卡【3.00】"; it is saved as ZL_Mode on the master.
        Dim all_ZL_Mode As String = ""
        '记录支付总表中的总额
        Dim Zfb_Total As Decimal = Decimal.Zero
        ' Going by the assignments below: Zfb_Total takes Lbzlje_HJ (total change), Wxch_Total
        ' takes Lbzlje_Xj (cash change) and Xj_Total takes Lbzlje_HYK (change put on a card). Only
        ' the last two steer later steps.
        Dim Wxch_Total As Decimal = Decimal.Zero
        Dim Xj_Total As Decimal = Decimal.Zero
        ' Card that receives the change-to-card amount. It stays empty unless Xj_Total is
        ' non-zero.
        Dim ZL_Hykh As String = ""


        Dim Spjy As New Class_SP
        ' A failed grid check stops the save before any dialog opens or any data is written.
        If Not Spjy.check_dgv_bkid_exist(DGV, True) Then
            Return ""
        End If
        ' Settlement dialog. Its Qtjs array (name, je, hykh per payment line) drives every payment
        ' record, card deduction and drawer opening later. It is built for every type, but only
        ' shown for the Case Else path.
        Dim Ls_jswc As New frmqt_jywc(Me, txthjje.Text, lbhykh.Text, WX_ZFB_skm, False)
        Ls_jswc.TH_Flag = TH_Flag
        ' Change/progress form. It is shown modeless during saving so lbreadme can show progress,
        ' then reshown modally at the end.
        Dim Ls_Zl_Jmb As New frmqt_zl(Me)
        ' From here every return passes the Finally, which clears the flag and rolls back.
        OffLineSale.Mdl_断网销售.Cur_OfflineSale_UploadingOR_Downing_Flag = True
        Try
        Ls_Zl_Jmb.Allow_Close = False


        Select Case JS_Type
            Case 2, 5
                ReDim Ls_jswc.Qtjs(0)

                Ls_jswc.Qtjs(0).name = "现金"
                Ls_jswc.Qtjs(0).je = txthjje.Text
                Ls_jswc.Qtjs(0).hykh = ""
                Ls_jswc.Lbzlje_Xj.Text = "0"

            ' Mini-program order: lines come from ORDER_INFO. For example, 50 paid by WeChat, with
            ' points worth 1.00 and a voucher worth 5.00, yields three lines: 微信 50, 会员积分 1.00,
            ' 代金券 5.00.
            Case 4 '微信卡内余额
                Dim Qtjs_Array_Size As Integer = -1
                Qtjs_Array_Size += 1
                ReDim Preserve Ls_jswc.Qtjs(Qtjs_Array_Size)
                Ls_jswc.Lbzlje_Xj.Text = "0"
                ' 卡内余额 maps to a 会员卡 line carrying the order's card number, so it later reduces
                ' that card's balance.
                Select Case HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.paymode
                    Case "微信"
                        Ls_jswc.Qtjs(Qtjs_Array_Size).name = "微信"
                        Ls_jswc.Qtjs(Qtjs_Array_Size).je = ORDER_INFO.totalmoney
                        Ls_jswc.Qtjs(Qtjs_Array_Size).hykh = ""
                    Case "卡内余额"
                        Ls_jswc.Qtjs(Qtjs_Array_Size).name = "会员卡"
                        Ls_jswc.Qtjs(Qtjs_Array_Size).je = ORDER_INFO.totalmoney
                        Ls_jswc.Qtjs(Qtjs_Array_Size).hykh = ORDER_INFO.hykh

                End Select
                If ORDER_INFO.jf_use_num > Decimal.Zero Then
                    Qtjs_Array_Size += 1
                    ReDim Preserve Ls_jswc.Qtjs(Qtjs_Array_Size)
                    Ls_jswc.Qtjs(Qtjs_Array_Size).name = "会员积分"
                    Ls_jswc.Qtjs(Qtjs_Array_Size).je = ORDER_INFO.jf_dec_money
                    Ls_jswc.Qtjs(Qtjs_Array_Size).hykh = ORDER_INFO.hykh
                End If


                ' For vouchers the hykh field carries the voucher code, not a card number. The 代金券
                ' case passes it to Jhm_Check_Use.
                If ORDER_INFO.sjdjj_use_code <> "" Then
                    Qtjs_Array_Size += 1
                    ReDim Preserve Ls_jswc.Qtjs(Qtjs_Array_Size)
                    Ls_jswc.Qtjs(Qtjs_Array_Size).name = "代金券"
                    Ls_jswc.Qtjs(Qtjs_Array_Size).je = ORDER_INFO.sjdjj_dec_money
                    Ls_jswc.Qtjs(Qtjs_Array_Size).hykh = ORDER_INFO.sjdjj_use_code

                End If

            Case Else
                ' Self-service settlement with a card number skips the dialog: one member-card
                ' line for the full total. Exit Select leaves the outer Select, so the 满减 and
                ' change handling below is also skipped.
                If JS_Type = MyVal.Con_QTJS_Type.Zzsy And js_Hykh <> "" Then
                    ReDim Ls_jswc.Qtjs(0)
                    Ls_jswc.Qtjs(0).name = "会员卡"
                    Ls_jswc.Qtjs(0).je = txthjje.Text
                    Ls_jswc.Qtjs(0).hykh = js_Hykh
                    Ls_jswc.Lbzlje_Xj.Text = "0"
                    Exit Select
                End If

                ' For returns against a source document, the dialog is told the source number
                ' before it opens.
                If JS_Type = MyVal.Con_QTJS_Type.SouDjTh And SouDjbh <> "" Then
                    Ls_jswc.Set_TH_Soudjbh(SouDjbh)
                End If
                Ls_jswc.txtje1.Focus()

                ' OK continues normally and No switches to on-account posting. Any other result
                ' cancels and returns "" through the Finally.
                Dim Jswc_Ret As Long = Ls_jswc.ShowDialog()
                Select Case Jswc_Ret

                    Case DialogResult.OK
                        ' A save entry is written to the system log only when
                        ' LOA_Int_Qtls_Sysrec_ALL is 1.
                        If Mdl_全局变量.LOA_Int_Qtls_Sysrec_ALL = 1 Then
                            MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "交易保存")
                        End If

                        Ls_Zl_Jmb.Allow_Close = False
                        ' The voucher amounts are checked after the dialog closes; a failure
                        ' returns before any number is issued.
                        If Not Check_Djj_jsje(Ls_jswc) Then
                            Return ""
                        End If

                        Ls_Zl_Jmb.txtjelj.Text = Ls_jswc.lbhjje.Text
                        Ls_Zl_Jmb.txtzlje.Text = Ls_jswc.Lbzlje_Xj.Text

                        ' The amount received is shown as change plus total. For example, total
                        ' 88.00 and change 12.00 gives 100.00.
                        Ls_Zl_Jmb.txtssje.Text = (CDec(Ls_Zl_Jmb.txtzlje.Text) + CDec(Ls_Zl_Jmb.txtjelj.Text)).ToString("0.00")
                        ' Shown owned by this form and disabled, so it only displays progress
                        ' until the save ends.
                        Ls_Zl_Jmb.Show(Me)
                        Ls_Zl_Jmb.Set_Enable(False)
                        Ls_Zl_Jmb.Focus()
                        Ls_Zl_Jmb.Allow_Close = True
                    Case DialogResult.No
                        ' The change form is never shown on this path, so every progress-text line
                        ' guarded by Visible is skipped.
                        YHK_READ_Flag = True
                    Case Else

                        Select Case JS_Type
                            Case 3

                                ' Cancelling a return against a source document closes this form
                                ' with the close prompt suppressed. The prompt flag is restored
                                ' right after.
                                Close_Window_Prompt_Flag = False
                                Me.Close()
                                Close_Window_Prompt_Flag = True
                                Return ""

                            Case Else
                                Return ""
                        End Select

                End Select
                ' 满减: the reduction goes onto the lines' 交易折扣, so the lines and totals saved come to what is paid.
                If Ls_jswc.lbhd_mjmc.Text <> "" Then MyHD.Mdl_零售活动.Set_MjHD_Dgv_Zk(Me, Ls_jswc.lbhd_mjmc.Text, CDec(Ls_jswc.lbhd_mjje.Text))

                ' Sends the cash change amount to the customer display.
                MyDevice.Mdl_硬件接口.Pd_Disp("找零", "", 0, 0, Ls_jswc.Lbzlje_Xj.Text)
                Zfb_Total = Ls_jswc.Lbzlje_HJ.Text
                Wxch_Total = Ls_jswc.Lbzlje_Xj.Text
                Xj_Total = Ls_jswc.Lbzlje_HYK.Text
                ZL_Hykh = ""
                all_ZL_Mode = ""


                ' Cash change and change-to-card are both recorded when both are non-zero.
                If Wxch_Total <> 0 Then
                    all_ZL_Mode += "现金找零【" + Ls_jswc.Lbzlje_Xj.Text + "】"
                End If

                '***********************************
                '找零存卡的卡号
                If Xj_Total <> 0 Then
                    ' Remembers which card receives the change. The deposit for it is made after
                    ' the document number exists.
                    all_ZL_Mode += "找零存卡【" + Ls_jswc.Lbzlje_HYK.Text + "】"
                    ZL_Hykh = Ls_jswc.lbhykh_ZL.Text
                End If

        End Select

        Dim Total_Lsjzk_je As Decimal = Decimal.Zero

        ' The wait cursor is reset after commit, in Catch and in Finally.
        Me.Cursor = Cursors.WaitCursor

        Dim Sp_jy As New Class_SP
        ' The master record is filled in stages. The header is set now, hjcbje is summed in the
        ' detail loop, and the totals are set after the details are saved.
        Dim Lsdj As New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_ZB

        ' The Admin_Flag log entries carry the current millisecond so the duration of each save
        ' phase can be read from the log.
        If Admin_Flag Then
            MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--开始:" & Now.Millisecond.ToString)
        End If

        '**********************************
        '0、事务开始
        CNmain.BeginTransaction()
        ' Set right after the transaction opens, so every later return or exception rolls the
        ' whole document back.
        Has_Begin_Tran = True
        '**********************************

        '**********************************
        '1、获取新的单据编号
        txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Lsd, True, True)

        ' Suffixes are appended in this order. For example, an offline Wsc sale gets a number
        ' ending "-off-wsc".
        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = True Then
            txtdjbh.Text = txtdjbh.Text + "-off"
        End If

        If JS_Type = MyVal.Con_QTJS_Type.Wsc Then
            txtdjbh.Text = txtdjbh.Text + "-wsc"
        End If

        If Admin_Flag Then
            MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--已获取新单据号:" & Now.Millisecond.ToString)
        End If
        ' This check runs after the suffixes are added, so it returns here only when no number was
        ' issued and neither suffix applied.
        If txtdjbh.Text = "" Then
            Return ""
        End If

        Lsdj.djbh = txtdjbh.Text
        ' This single timestamp is reused for serial numbers, stock, payment records and points.
        ' The stock movement rows are the exception and take their own Now.
        Lsdj.rq = Now


        Lsdj.ck = cmbck.Text
        ' The direction text follows TH_Flag, the same flag that flips signs on details and
        ' totals.
        Lsdj.Th = IIf(TH_Flag, "退货", "销售")
        Lsdj.hykh = lbhykh.Text
        Lsdj.jsfs = Ls_jswc.Jsfs_Str
        Lsdj.ywy = cmbywy.Text

        Lsdj.gh = OC_Curr_Gh
        Lsdj.StoreName = txtStoreName.Text
        Lsdj.Jqbh = OC_Curr_jqbh
        Lsdj.hjcbje = 0

        '*************************************
        '4、保存找零数据

        If Xj_Total <> 0 Then
            '4.1 处理会员卡存款
            hy.HYCZD.djbh = ""
            ' Change put on a card is deposited as a member top-up through the shared hy.HYCZD
            ' structure.
            hy.HYCZD.rq = Now

            hy.HYCZD.hykh = ZL_Hykh
            ' For returns, optth.Checked makes the deposit negative, taking the change back off
            ' the card.
            hy.HYCZD.Czje = IIf(optth.Checked, Xj_Total * -1, Xj_Total)
            hy.HYCZD.Zsje = 0
            hy.HYCZD.ye = 0
            hy.HYCZD.jsr = OC_Curr_Gh
            hy.HYCZD.zdr = OC_Curr_Gh


            ' The remark cites the new retail number, which is why numbering comes first.
            hy.HYCZD.bz = "零售-找零，零售单号:" & txtdjbh.Text
            hy.HYCZD.StoreName = txtStoreName.Text
            hy.HYCZD.Jqbh = OC_Curr_jqbh

            ' Hy_CZ returns the new top-up document number. An empty result aborts, and the
            ' Finally rolls back the transaction.
            Dim Djbh_New As String = hy.Hy_CZ(hy.HYCZD, True, True)
            If Djbh_New = "" Then
                Return ""
            End If
        End If

        '**********************************
        '2、保存零售明细\保存库存动态
            If Ls_Zl_Jmb.Visible Then Ls_Zl_Jmb.lbreadme.Text = "正在保存零售明细，请稍侯。。。"
            ' One detail element per grid row, grown with ReDim Preserve. It is kept after saving
            ' so the stock aggregation and stock-movement loops below can reuse it.
            Dim Lsmx_Array() As MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_MX = Nothing
            Dim Lsmx_Array_Size As Integer = -1
            ' Both are passed to check_sp_is_wmsp and read right after it to choose how the cost
            ' price is derived.
            Dim wm_type As Integer
            Dim wm_cbdj As Decimal

            Dim i As Integer = 0

            For i = 0 To DGV.Rows.Count - 1

                Lsmx_Array_Size += 1

                ReDim Preserve Lsmx_Array(Lsmx_Array_Size)

                With Lsmx_Array(Lsmx_Array_Size)

                    .djbh = Lsdj.djbh
                    .spbh = DGV.Rows(i).Cells("商品编号").Value
                    .sl = DGV.Rows(i).Cells("数量").Value

                    .dj = DGV.Rows(i).Cells("单价").Value
                    .zk = DGV.Rows(i).Cells("折扣").Value
                    ' Discounted unit price. For example, price 20 at discount 0.9 gives 18.
                    .zkdj = CDec(Lsmx_Array(Lsmx_Array_Size).dj * Lsmx_Array(Lsmx_Array_Size).zk) '零售价*折扣
                    .je = DGV.Rows(i).Cells("金额").Value

                    .Hdname = DGV.Rows(i).Cells("活动名称").Value
                    .Hdtype = DGV.Rows(i).Cells("活动类型").Value '零售
                    Dim CBDJ_Wmsp As Boolean = Sp_jy.check_sp_is_wmsp(.spbh, wm_type, wm_cbdj)
                    ' When the product check passes with type 1, cost is a percentage off the
                    ' discounted price. For example, zkdj 18 with wm_cbdj 30 gives (1 - 0.3) × 18
                    ' = 12.6. Otherwise the product's stored cost price is used.
                    If wm_type = 1 And CBDJ_Wmsp Then
                        .cbdj = ((1 - wm_cbdj / 100) * Lsmx_Array(Lsmx_Array_Size).zkdj)
                    Else
                        .cbdj = Sp_jy.Get_Sp_Dj(Lsmx_Array(Lsmx_Array_Size).spbh, "成本单价")
                    End If


                    ' Cost amount is quantity × cost price, for example 2 × 12.6 = 25.2. It is
                    ' still positive when added to the master's cost total.
                    .cbje = (Lsmx_Array(Lsmx_Array_Size).sl * Lsmx_Array(Lsmx_Array_Size).cbdj)


                    Lsdj.hjcbje += Lsmx_Array(Lsmx_Array_Size).cbje
                    .Xlh = DGV.Rows(i).Cells("序列号").Value.ToString

                    '返点处理
                    If DGV.Rows(i).Cells("返点商品").Value = False Then
                        .fdl = 0
                        .fdje = 0
                    Else
                        .fdl = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(i).Cells("返点率").Value)
                        .fdje = (.je * .fdl).ToString(LOA_Str_dj_xsd)
                    End If

                    '处理代销点数及代销金额
                    '判断代销商品
                    If DGV.Rows(i).Cells("代销商品").Value = False Then
                        .Dxds = 0
                        .Dxje = 0
                    Else
                        ' The consignment amount follows the same pattern: line amount ×
                        ' consignment points, formatted with LOA_Str_dj_xsd.
                        .Dxds = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(i).Cells("代销点数").Value)
                        '代销金额
                        .Dxje = (.je * .Dxds).ToString(LOA_Str_dj_xsd)
                    End If

                    ' Margin is computed from positive values before the return flip. For example,
                    ' 36 - 25.2 = 10.8.
                    .mlje = Lsmx_Array(Lsmx_Array_Size).je - Lsmx_Array(Lsmx_Array_Size).cbje
                    .mll = MyProg.Mdl_公共子程序.Cmp_Mll(Lsmx_Array(Lsmx_Array_Size).je, Lsmx_Array(Lsmx_Array_Size).mlje)
                    .lsj = DGV.Rows(i).Cells("零售价").Value
                    .lsjje = DGV.Rows(i).Cells("零售价").Value * .sl
                    ' Discount is retail price × quantity minus the line amount. For example, 25 ×
                    ' 2 - 36 = 14.
                    .yhje = (DGV.Rows(i).Cells("零售价").Value * .sl) - .je

                    ' Returns negate quantities and amounts only after every derived value is
                    ' computed. The unit prices dj, zkdj, cbdj and lsj stay positive.
                    If TH_Flag Then
                        ''单价、金额、成本单价、成本金额、折扣
                        .sl = .sl * -1
                        .je = .je * -1

                        .cbje = .cbje * -1
                        .fdje = .fdje * -1

                        .Dxje = .Dxje * -1
                        .mlje = .mlje * -1
                        .mll = .mll * -1
                        .lsjje = .lsjje * -1
                        .yhje = .yhje * -1


                    End If

                    '退货已退数量
                    .Already_Thsl = 0
                End With

                ' Each row is inserted as soon as it is built. A failed insert returns, and the
                ' transaction drops rows already written.
                If Not MyDJ.Mdl_金额_收款单_付款单.LSD_ADD_MX(Lsmx_Array(Lsmx_Array_Size)) Then
                    Return ""
                End If

            Next
            ' Quantities are summed per product code so stock is updated once per product. For
            ' example, rows A 2, B 1, A 3 give A 5 and B 1.
            Dim YJCK_Array_Size As Integer = -1
            '记录商品
            Dim YJCK_SP_Array() As String = Nothing
            '记录预计出库的商品数量
            Dim YJCK_SL_Array() As Decimal = Nothing


            Dim j As Integer = 0
            Dim p_Flag As Boolean
            For j = 0 To Lsmx_Array_Size
                With Lsmx_Array(j)
                    p_Flag = True
                    If YJCK_Array_Size = -1 Then

                        p_Flag = True

                    Else
                        Dim k As Integer = 0

                        For k = 0 To YJCK_Array_Size
                            If YJCK_SP_Array(k) = .spbh Then
                                p_Flag = False
                                ' The signed quantity is added, so on a return the sums are
                                ' negative.
                                YJCK_SL_Array(k) += .sl '这里要算上是负销售的单子，所以累加.sl
                                Exit For
                            End If
                        Next
                    End If

                    If p_Flag = True Then
                        YJCK_Array_Size += 1
                        ReDim Preserve YJCK_SP_Array(YJCK_Array_Size)
                        ReDim Preserve YJCK_SL_Array(YJCK_Array_Size)
                        YJCK_SP_Array(YJCK_Array_Size) = .spbh
                        YJCK_SL_Array(YJCK_Array_Size) = .sl
                    End If
                End With

            Next

            '更新库存
            Dim k1 As Integer = 0
            ' The stock change passed is minus the net quantity: a sale of 5 gives -5, and a
            ' return of -2 gives +2. The fifth argument is True only for sales.
            For k1 = 0 To YJCK_Array_Size
                If Not Sp_jy.SPKC_Add(YJCK_SP_Array(k1),
                cmbck.Text,
                YJCK_SL_Array(k1) * -1,
                False,
                IIf(TH_Flag = False, True, False),
                Lsdj.rq.ToString(OC_format_DateTime), True, YJCK_SL_Array(k1)) Then
                    Return ""
                End If

                ' Adds the sold quantity to promotion counters per store and member. -1 signals
                ' failure.
                If MyCx.Mdl_促销.CX_add_sp_already_sale_num(YJCK_SP_Array(k1), txtStoreName.Text, lbhykh.Text, YJCK_SL_Array(k1)) = -1 Then
                    Return ""
                End If

                ' Minus the quantity below zero means stock went down. Only such products, and
                ' only while online, are queued for SP_KCSL_cj_proc after commit.
                If YJCK_SL_Array(k1) * -1 < 0 And OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = False Then

                    '记录负销售的数量，待完全提交后，更新可负销数量
                    O_Sku_size += 1
                    ReDim Preserve O_Sku_Array(O_Sku_size)
                    O_Sku_Array(O_Sku_size) = YJCK_SP_Array(k1)

                End If
            Next

            Dim m As Integer = 0

            ' Serial numbers and stock-movement rows are written per detail row, not per
            ' aggregated product.
            For m = 0 To Lsmx_Array_Size

                With Lsmx_Array(m)
                    ' Sales register each serial against this document with a yyyy-MM-dd date.
                    ' Returns go through Xlh_Sale_Zf_Or_Th with "退货".
                    If TH_Flag = False Then
                        '更新序列号并登记登帐单据
                        If Not Sp_jy.Xlh_Sale_Add(.spbh, .Xlh,
                                          Lsdj.rq.ToString("yyyy-MM-dd"),
                                          Lsdj.djbh, "", YwDj_Type.Lsd) Then
                            Return ""
                        End If
                    Else
                        '更新序列号并登记登帐单据
                        If Not Sp_jy.Xlh_Sale_Zf_Or_Th(.spbh, .Xlh, Lsdj.djbh, "退货") Then
                            Return ""
                        End If
                    End If


                    ' Sp_jy.Kcdtb is one shared structure, overwritten for every row before
                    ' kcdtb_add. Amounts are the negation of the detail row, so a sale moves stock
                    ' out and a return moves it back in.
                    With Sp_jy.Kcdtb
                        .djbh = txtdjbh.Text
                        .dwbh = ""
                        .dwmc = ""

                        .rq = Now.ToString(OC_format_DateTime)
                        .ywlx = YwDj_Type.Lsd
                        .ck = cmbck.Text

                        .spbh = Lsmx_Array(m).spbh
                        .sl = Lsmx_Array(m).sl * -1
                        .dj = Lsmx_Array(m).zkdj        '零售价*折扣
                        .je = Lsmx_Array(m).je * -1
                        .cbdj = Lsmx_Array(m).cbdj
                        .cbje = Lsmx_Array(m).cbje * -1


                        .gh = Lsdj.gh

                        .ywy = Lsdj.ywy
                        .fdl = Lsmx_Array(m).fdl
                        .fdje = Lsmx_Array(m).fdje * -1

                        .Dxds = Lsmx_Array(m).Dxds
                        .Dxje = Lsmx_Array(m).Dxje * -1
                        .StoreName = txtStoreName.Text
                        .Jqbh = OC_Curr_jqbh

                    End With

                    If Not Sp_jy.kcdtb_add(Sp_jy.Kcdtb) Then
                        Return ""
                    End If
                End With
            Next
            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--已保存明细及库存动态,库存变更:" & Now.Millisecond.ToString)
            End If

            '**********************************
            '3、保存零售总表
            If Ls_Zl_Jmb.Visible Then Ls_Zl_Jmb.lbreadme.Text = "正在保存零售总表，请稍侯。。。"

            ' Master totals come from the form's total boxes, not from the saved rows; any
            ' non-numeric box saves 0. hjcbje alone was summed from the details.
            Lsdj.hjlsjje = IIf(IsNumeric(txthjLsjje.Text), CDec(txthjLsjje.Text), 0)  '零售金额(手工折扣前)
            Lsdj.hjje = IIf(IsNumeric(txthjje.Text), CDec(txthjje.Text), 0) '折扣后
            Lsdj.hjyhje = IIf(IsNumeric(txthjyhje.Text), CDec(txthjyhje.Text), 0)
            Lsdj.hjsl = IIf(IsNumeric(txthjsl.Text), CDec(txthjsl.Text), 0)
            Lsdj.hjspzl = IIf(IsNumeric(txthjspzl.Text), CDec(txthjspzl.Text), 0)
            Lsdj.hjfdje = IIf(IsNumeric(txthjfdje.Text), CDec(txthjfdje.Text), 0)
            Lsdj.HjDxje = IIf(IsNumeric(txthjdxje.Text), CDec(txthjdxje.Text), 0)
            Lsdj.hjfdsphjje = IIf(IsNumeric(txthjfdsphjje.Text), CDec(txthjfdsphjje.Text), 0)

            '顾客果付
            Lsdj.khgf = Ls_jswc.Khgf
            ' Change saved on the master is the dialog's total change, cash plus card.
            Lsdj.zlje = Ls_jswc.Lbzlje_HJ.Text
            Lsdj.ZL_Mode = all_ZL_Mode
            Lsdj.ZL_Hykh = ZL_Hykh
            Lsdj.djbz = cmbdjbz.Text


            ' A 满减 activity is recorded on the master only when the dialog shows both a numeric
            ' amount and a name.
            If IsNumeric(Ls_jswc.lbhd_mjje.Text) And Ls_jswc.lbhd_mjmc.Text <> "" Then
                Lsdj.Hdtype = LSHD.MJJE
                Lsdj.Hdname = Ls_jswc.lbhd_mjmc.Text
            Else
                Lsdj.Hdtype = ""
                Lsdj.Hdname = ""
            End If

            ' The gift types replace the user's remark with a fixed one. The gift and mini-program
            ' types save no change.
            Select Case JS_Type
                Case 2
                    Lsdj.djbz = "积分赠送"
                    Lsdj.zlje = 0
                Case 5
                    Lsdj.djbz = "充值赠送"
                    Lsdj.zlje = 0
                Case 4
                    Lsdj.zlje = 0
            End Select

            ' Margin is derived from positive totals before the flip. For example, 100 - 60 = 40.
            Lsdj.hjmlje = Lsdj.hjje - Lsdj.hjcbje
            Lsdj.hjmll = MyProg.Mdl_公共子程序.Cmp_Mll(Lsdj.hjje, Lsdj.hjmlje)
            ' A return negates every total, including customer-paid and change. All of them go
            ' negative.
            If TH_Flag Then
                ''单价、金额、成本单价、成本金额、折扣
                Lsdj.hjsl = Lsdj.hjsl * -1
                Lsdj.hjje = Lsdj.hjje * -1
                Lsdj.hjspzl = Lsdj.hjspzl * -1
                Lsdj.hjlsjje = Lsdj.hjlsjje * -1
                Lsdj.hjyhje = Lsdj.hjyhje * -1
                Lsdj.hjcbje = Lsdj.hjcbje * -1
                Lsdj.hjfdje = Lsdj.hjfdje * -1
                Lsdj.HjDxje = Lsdj.HjDxje * -1
                Lsdj.hjfdsphjje = Lsdj.hjfdsphjje * -1
                Lsdj.khgf = Lsdj.khgf * -1
                Lsdj.zlje = Lsdj.zlje * -1
                Lsdj.hjmlje = Lsdj.hjmlje * -1
                Lsdj.hjmll = Lsdj.hjmll * -1
            End If
            ' An on-account sale records no tender and no change.
            If YHK_READ_Flag Then
                Lsdj.khgf = 0
                Lsdj.zlje = 0
            End If
            Lsdj.HY_QK_Flag = YHK_READ_Flag


            ' The document starts unprinted; Prn_Dj runs only after commit.
            Lsdj.Prn_Flag = False
            Lsdj.Prn_DateTime_Str = ""
            If Not MyDJ.Mdl_金额_收款单_付款单.LSD_ADD_ZB(Lsdj) Then
                Return ""
            End If

            '*****************************************************************************************************************
            '虚拟活动老板活动的赠品弹窗


            MyHD.Mdl_零售活动.oem_赠品活动弹窗及相关报表_zpqd_save(Lsdj)

            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--已保存零售总表:" & Now.Millisecond.ToString)
            End If

            '**********************************
            '4、保存出入金记录
            If Ls_Zl_Jmb.Visible Then Ls_Zl_Jmb.lbreadme.Text = "正在保存出入金记录，请稍侯。。。"
            ' Card numbers and amounts of member-card payments. They feed the consumption or
            ' refund messages sent after commit.
            Dim hysyje_Array_Size As Integer = -1
            Dim hysyje_Array() As String = Nothing
            Dim hysyje_je_Array() As String = Nothing

            ' Three parallel arrays (card, text, signed whole points) share sphyjfyj_Array_Size.
            ' They collect one entry per points change for messages after commit.
            Dim sphyjfyj_Array_Size As Integer = -1
            Dim sphyjfyj_Array() As String = Nothing
            Dim sphyjfsm_Array() As String = Nothing
            Dim sphyjfje_Array() As Long = Nothing
            ' Signed sum of member-card payment amounts. It is passed to Comput_spjf when points
            ' are computed.
            Dim Wfk_kh_Total As Decimal = 0


            ' A zero total writes no payment records and no on-account amount.
            If Lsdj.hjje <> 0 Then
                If YHK_READ_Flag = False Then
                    Dim Crjjr_Record As New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Crjjr
                    ' Writes one payment record per Qtjs line. The loop reuses the counter i from
                    ' the detail loop.
                    For i = 0 To Ls_jswc.Qtjs.GetUpperBound(0)
                        ' Clears fields left over from the previous payment line before the record
                        ' is refilled.
                        Crjjr_Record = Nothing
                        Crjjr_Record.DjType = IIf(TH_Flag, YwDj_Type.Lsthd, YwDj_Type.Lsd)
                        Crjjr_Record.DjType_djbh = Lsdj.djbh
                        Crjjr_Record.gh = Lsdj.gh
                        Crjjr_Record.Hykh = Ls_jswc.Qtjs(i).hykh
                        Crjjr_Record.je = Ls_jswc.Qtjs(i).je
                        Crjjr_Record.StoreName = Lsdj.StoreName
                        Crjjr_Record.Jsfs = Ls_jswc.Qtjs(i).name
                        Crjjr_Record.Rq = Lsdj.rq
                        Crjjr_Record.Ywy = Lsdj.ywy
                        Crjjr_Record.Bz = Lsdj.djbz
                        Crjjr_Record.Jsr = ""

                        ' Appends the WeChat or Alipay trade number held by those payment modules
                        ' to the remark.
                        If Crjjr_Record.Jsfs = "微信" And WxPayAPI.WxPayApi.Wxzf_transaction_id <> "" Then
                            Crjjr_Record.Bz += "微信交易单号:" & WxPayAPI.WxPayApi.Wxzf_transaction_id
                        End If
                        If Crjjr_Record.Jsfs = "支付宝" And ZFB_config.Config.Zfbzf_TradeNo <> "" Then
                            Crjjr_Record.Bz += "支付宝交易单号:" & ZFB_config.Config.Zfbzf_TradeNo
                        End If
                        Crjjr_Record.Jqbh = Lsdj.Jqbh

                        ' Only the record's copy of the amount is negated; Qtjs(i).je stays
                        ' positive for the card and voucher steps below.
                        If TH_Flag Then Crjjr_Record.je = Crjjr_Record.je * -1

                        If Ls_jswc.Qtjs(i).name = "会员积分" Then
                            Dim Use_Jf_Num As Decimal

                            ' Converts the money amount back to points. For example, 2.00 ×
                            ' LOA_Sng_JF_cz_jebl 100 = 200 points, deducted as -200. The Wsc type
                            ' skips the deduction and the message.
                            Use_Jf_Num = CSng(Ls_jswc.Qtjs(i).je) * LOA_Sng_JF_cz_jebl
                            If JS_Type <> MyVal.Con_QTJS_Type.Wsc Then
                                hy.Jf_Add_Dec(Ls_jswc.Qtjs(i).hykh, Decimal.MinusOne * Use_Jf_Num, Lsdj.rq, hy.Jf_Add_Dec_Ywlx.UseJf, "零售使用积分结算,使用积分:" & Use_Jf_Num.ToString("0") & ",零售单号:" & Lsdj.djbh & "," & Lsdj.djbz, False)


                                sphyjfyj_Array_Size += 1
                                ReDim Preserve sphyjfyj_Array(sphyjfyj_Array_Size)
                                sphyjfyj_Array(sphyjfyj_Array_Size) = Ls_jswc.Qtjs(i).hykh

                                ReDim Preserve sphyjfsm_Array(sphyjfyj_Array_Size)
                                sphyjfsm_Array(sphyjfyj_Array_Size) = "零售使用积分结算,使用积分:" & Int(Use_Jf_Num).ToString("0")

                                ReDim Preserve sphyjfje_Array(sphyjfyj_Array_Size)
                                sphyjfje_Array(sphyjfyj_Array_Size) = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_LongVal(Int(Use_Jf_Num).ToString("0")) * -1
                            End If
                            ' The remark is replaced with the document remark plus the points
                            ' used.
                            Crjjr_Record.Bz = Lsdj.djbz & IIf(Ls_jswc.Qtjs(i).name = "会员积分", ",零售使用积分结算,使用积分:" & Use_Jf_Num.ToString("0"), "")
                        End If

                        ' The Wsc type writes no payment record. Card totals and balance text are
                        ' still gathered below.
                        If JS_Type <> MyVal.Con_QTJS_Type.Wsc Then
                            If Not MyDJ.Mdl_金额_收款单_付款单.Crjjr_Add(Crjjr_Record) Then
                                Return ""
                            End If
                        End If


                        If Crjjr_Record.Jsfs = "会员卡" Then
                            Wfk_kh_Total += Crjjr_Record.je
                        End If
                        Dim MyIC As New class_ic

                        Select Case Ls_jswc.Qtjs(i).name
                            Case "会员卡"
                                If JS_Type <> MyVal.Con_QTJS_Type.Wsc Then
                                    ' A sale subtracts the positive amount from the card balance,
                                    ' and a return (optth checked) adds it back.
                                    If Not hy.Hy_knye_Add(Ls_jswc.Qtjs(i).hykh, IIf(optth.Checked, Ls_jswc.Qtjs(i).je, Ls_jswc.Qtjs(i).je * -1)) Then
                                        Return ""
                                    End If
                                End If

                                Dim kye As Decimal
                                ' The balance is read after the update, inside the transaction, so
                                ' the change dialog shows the new balance.
                                kye = hy.HY_Read_knye(Ls_jswc.Qtjs(i).hykh)
                                all_hykye = all_hykye & "会员卡号 : " & Ls_jswc.Qtjs(i).hykh & " , 余额 : " & kye.ToString("0.00") & vbCrLf

                                hysyje_Array_Size += 1
                                ReDim Preserve hysyje_Array(hysyje_Array_Size)
                                hysyje_Array(hysyje_Array_Size) = Ls_jswc.Qtjs(i).hykh
                                ReDim Preserve hysyje_je_Array(hysyje_Array_Size)
                                hysyje_je_Array(hysyje_Array_Size) = Ls_jswc.Qtjs(i).je.ToString("0.00")
                            Case "IC卡"
                                ' IC card balances are changed by direct SQL, which also sets the
                                ' last-use date. Single quotes in the card number are doubled.
                                CNmain.RunSql("update IC卡 set 金额 = 金额 " & IIf(optth.Checked, "+ ", "- ") & Ls_jswc.Qtjs(i).je &
                                ",最新消费日期='" & Lsdj.rq.ToString(OC_format_DateTime) &
                                "' where 卡号='" & Replace(Ls_jswc.Qtjs(i).hykh, "'", "''") & "'")

                                all_hykye = all_hykye & "I C 卡号 : " & Ls_jswc.Qtjs(i).hykh & " , 余额 : " & MyIC.Get_IC_kh_je_From_DB(Ls_jswc.Qtjs(i).hykh).ToString("0.00") & vbCrLf

                            Case "代金券"
                                If JS_Type <> MyVal.Con_QTJS_Type.Wsc Then
                                    ' The first argument is True only when there is no source
                                    ' document. For returns (optth checked) the voucher amount is
                                    ' negated.
                                    If Not CLdjj.Jhm_Check_Use(IIf(SouDjbh = "", True, False),
                                                              True,
                                                              Ls_jswc.Qtjs(i).hykh,
                                                              Lsdj.djbh, Lsdj.hjje,
                                                              IIf(optth.Checked = False,
                                                                   Ls_jswc.Qtjs(i).je,
                                                                   Ls_jswc.Qtjs(i).je * -1),
                                                               Lsdj.hykh) Then
                                        Return ""
                                    End If

                                End If

                        End Select
                    Next

                Else
                    ' On-account: the whole signed total is posted as the member's unpaid amount.
                    If Not hy.Hy_LsWfQk_Add(Lsdj.hykh, Lsdj.hjje) Then
                        Return ""

                    End If
                End If

            End If

            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--已保存出入记录和会员扣款:" & Now.Millisecond.ToString)
            End If
            '**********************************
            '5.2保存会员积分
            If lbhykh.Text <> "" Then

                If hy.Hy_Ls_Set_Val(Lsdj.hykh, Lsdj.rq, Lsdj.hjje, Lsdj.hjfdsphjje, Lsdj.hjfdje) = False Then
                    Return ""
                End If

                '如果产生积分
                If LOA_Int_hyjf_use = 1 Then
                    Dim jf_dec_num As Decimal

                    jf_dec_num = Comput_spjf(Wfk_kh_Total)

                    ' Returns take the points back.
                    If TH_Flag Then jf_dec_num = jf_dec_num * Decimal.MinusOne
                    If jf_dec_num <> 0 Then

                        If Not hy.Jf_Add_Dec(Lsdj.hykh, jf_dec_num,
                                        Lsdj.rq, hy.Jf_Add_Dec_Ywlx.LsAddJf,
                                        IIf(TH_Flag, "零售退货减少积分，", "零售增加积分，") & "零售单号:" & Lsdj.djbh, False) Then
                            Return ""
                        End If

                        ' The message entry is added only after the ledger entry succeeds.
                        sphyjfyj_Array_Size += 1
                        ReDim Preserve sphyjfyj_Array(sphyjfyj_Array_Size)
                        sphyjfyj_Array(sphyjfyj_Array_Size) = Lsdj.hykh

                        ReDim Preserve sphyjfsm_Array(sphyjfyj_Array_Size)
                        sphyjfsm_Array(sphyjfyj_Array_Size) = IIf(TH_Flag, "零售退货减少积分:", "零售增加积分:") & Int(jf_dec_num).ToString("0")

                        ReDim Preserve sphyjfje_Array(sphyjfyj_Array_Size)
                        sphyjfje_Array(sphyjfyj_Array_Size) = IIf(TH_Flag, MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_LongVal(Int(jf_dec_num).ToString("0")) * -1, MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_LongVal(Int(jf_dec_num).ToString("0")))

                        ' JF_TO_CZ runs for the member right after the points are posted.
                        If Not hy.JF_TO_CZ(Lsdj.hykh) Then
                            Return ""
                        End If

                        '更新零售单的的本单积分
                        CNmain.RunSql("update 零售总表 set 本单积分 = " & jf_dec_num & " where 单据编号='" & Replace(Lsdj.djbh, "'", "''") & "'")

                        ' CMP_TJR_JfFl fills these arrays with referrer cards and their rebate
                        ' points. Nothing means no referrers, and the loop below is skipped.
                        Dim TjrJf_Kh() As String = Nothing
                        Dim TjrJf_Dec() As Decimal = Nothing

                        hy.CMP_TJR_JfFl(Lsdj.hykh, jf_dec_num, TjrJf_Kh, TjrJf_Dec)
                        If Not IsNothing(TjrJf_Kh) Then
                            Dim jf_i As Integer = 0

                            ' Each referrer gets a ledger entry, a message entry and JF_TO_CZ. Any
                            ' failure aborts the whole document.
                            For jf_i = 0 To TjrJf_Kh.GetUpperBound(0)
                                If Not hy.Jf_Add_Dec(TjrJf_Kh(jf_i),
                                                TjrJf_Dec(jf_i),
                                                Lsdj.rq, hy.Jf_Add_Dec_Ywlx.LsAddJf,
                                               IIf(TH_Flag, "零售退货减少积分-积分返利，", "零售增加积分-积分返利，") & "零售单号:" & Lsdj.djbh, False) Then
                                    Return ""
                                End If

                                sphyjfyj_Array_Size += 1
                                ReDim Preserve sphyjfyj_Array(sphyjfyj_Array_Size)
                                sphyjfyj_Array(sphyjfyj_Array_Size) = TjrJf_Kh(jf_i)

                                ReDim Preserve sphyjfsm_Array(sphyjfyj_Array_Size)
                                sphyjfsm_Array(sphyjfyj_Array_Size) = IIf(TH_Flag, "零售退货减少积分-积分返利:", "零售增加积分-积分返利:") & Int(TjrJf_Dec(jf_i)).ToString("0")

                                ReDim Preserve sphyjfje_Array(sphyjfyj_Array_Size)
                                sphyjfje_Array(sphyjfyj_Array_Size) = IIf(TH_Flag, MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_LongVal(Int(TjrJf_Dec(jf_i)).ToString("0")) * -1, MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_LongVal(Int(TjrJf_Dec(jf_i)).ToString("0")))


                                If Not hy.JF_TO_CZ(TjrJf_Kh(jf_i)) Then
                                    Return ""
                                End If
                            Next


                        End If

                    End If

                End If

                ' The member's level is updated after points and statistics are posted.
                If Not hy.Hy_Lb_Up(Lsdj.hykh) Then
                    Return ""
                End If


            End If

            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--已保存会员积分:" & Now.Millisecond.ToString)
            End If

            '5.3处理赠送积分

            Dim ls_Jf_ZsSl As Long
            ' Zjhd_LSZJ_Get_Zssl runs with this form inside the open transaction.
            ls_Jf_ZsSl = CLdjj.Zjhd_LSZJ_Get_Zssl(Me)


            '5.4 更新商品的库存表的预购数字段。
            If Not GL_SP() Then
                ' Product pre-order quantities and pre-order handling are also inside the
                ' transaction, so a failure here rolls back the sale.
                Return ""
            End If

            '6、更新预单的处理。

            If Not YD_save() Then
                Return ""
            End If

            ' The abnormal-settlement record for this number is saved inside the transaction; its
            ' result is not checked.
            abort_dj.Mdl_异常结算单据.savedb(txtdjbh.Text)

            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--已保存异常结算单记录:" & Now.Millisecond.ToString)
            End If

            ' From here the sale is committed. Messages are sent only for a sale that was kept.
            CNmain.Commit()
            ' TH_Flag decides whether each card gets a consumption message or a refund message.
            For msg_i As Integer = 0 To hysyje_Array_Size
                If TH_Flag = False Then
                    modelmessage_hyxf(hysyje_Array(msg_i), OC_Curr_StoreName, hysyje_je_Array(msg_i), Lsdj.djbh)
                Else
                    modelmessage_hytk(hysyje_Array(msg_i), OC_Curr_StoreName, hysyje_je_Array(msg_i), Lsdj.djbh)

                End If
            Next

            For ji As Integer = 0 To sphyjfyj_Array_Size
                modelmessage_hyjfchg(sphyjfyj_Array(ji), OC_Curr_StoreName, sphyjfsm_Array(ji), sphyjfje_Array(ji))
            Next

            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--事务提交完成:" & Now.Millisecond.ToString)
            End If

            ' Cleared after the message loops, so Finally no longer rolls back.
            Has_Begin_Tran = False
            Sp_jy.SP_KCSL_cj_proc(O_Sku_Array, cmbck.Text)

            Me.Cursor = Cursors.Default
            If Ls_Zl_Jmb.Visible Then Ls_Zl_Jmb.lbreadme.Text = "提交更新数据，请稍侯。。。"

            '8、打印        控制按钮是否显示，默认显示
            Select Case JS_Type
                ' The gift and mini-program types neither open the drawer nor print.
                Case 2, 4, 5

                Case Else
                    ' Opens the cash drawer with the payment lines. Printing follows only when
                    ' chkprn is checked.
                    JS_opencash(Ls_jswc.Qtjs)
                    If chkprn.Checked Then
                        If Ls_Zl_Jmb.Visible Then Ls_Zl_Jmb.lbreadme.Text = "开始打印单据，请稍侯。。。"
                        Prn_Dj(Lsdj.djbh, LOC_Int_prn_lsd_copyies_Num, False, "", False, False)
                        ' A second print, with its last argument True, runs when LOC_Int_prn_2lsdj
                        ' is non-zero.
                        If LOC_Int_prn_2lsdj <> 0 Then Prn_Dj(Lsdj.djbh, LOC_Int_prn_lsd_copyies_Num, False, "", False, True)
                        If Ls_Zl_Jmb.Visible Then Ls_Zl_Jmb.lbreadme.Text = "打印已完成，请稍侯。。。"
                    End If
            End Select

            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--打印完成:" & Now.Millisecond.ToString)
            End If

            MyProg.Mdl_公共子程序.PlaySound_Fn(MyVal.Con_SoundType.Jywc, False, "")

            ' The change form is hidden before ShowDialog because Windows Forms refuses to show an
            ' already visible form modally. The modal step is skipped under self-service.
            If Ls_Zl_Jmb.Visible Then

                Ls_Zl_Jmb.Visible = False
                Ls_Zl_Jmb.Lsd_Djbh = Lsdj.djbh
                Ls_Zl_Jmb.lbye.Text = all_hykye
                If all_hykye <> "" Then
                    ' The form grows by two lbye heights plus 10 pixels to fit the balance lines,
                    ' and lbye is placed below lbreadme.
                    Ls_Zl_Jmb.Height = Ls_Zl_Jmb.Height + Ls_Zl_Jmb.lbye.Height * 2 + 10
                    Ls_Zl_Jmb.lbye.Left = Ls_Zl_Jmb.lbreadme.Left
                    Ls_Zl_Jmb.lbye.Top = Ls_Zl_Jmb.lbreadme.Top + Ls_Zl_Jmb.lbreadme.Height * 2
                End If
                Ls_Zl_Jmb.Allow_Close = True
                Ls_Zl_Jmb.Set_Enable(True)
                If ZZSY.mdlzzsy.Zzsy_use_flag = False Then
                    Ls_Zl_Jmb.ShowDialog()
                End If

            End If

            ' Builds the summary of the last sale (quantity, total, paid, change) and remembers
            ' its number.
            Str_Up_Dj_Info = "上单数量:" & txthjsl.Text & "，金额:" & txthjje.Text & _
              "，客户给付:" & Lsdj.khgf.ToString("0.00") & "，找零:" & Lsdj.zlje.ToString("0.00")
            _Up_Djbh = Lsdj.djbh

            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--显示上单信息:" & Now.Millisecond.ToString)
            End If

            ' YD_Close runs last, after the document is committed and shown; the new number is
            ' then returned.
            YD_Close()
            Return Lsdj.djbh
        Catch ex As Exception
            ' Any exception shows the error and returns "". Rollback runs only while the
            ' transaction is still open.
            Me.Cursor = Cursors.Default

            If Has_Begin_Tran Then CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally

            ' Dialogs left open by any exit path are closed here.
            If Ls_jswc.Visible Then Ls_jswc.Close()
            If Ls_Zl_Jmb.Visible Then Ls_Zl_Jmb.Close()
            Me.Cursor = Cursors.Default

            ' After a normal commit the flag is already False, so this rolls back only exits taken
            ' while the transaction is open.
            If Has_Begin_Tran = True Then CNmain.Rollback()

            '************************************************
            '零售单保存完成退出窗体操作事务提交无论成功还是失败都要执行这个代码，否则再次保存会因无法开启事务而造成保存失败
            OffLineSale.Mdl_断网销售.Cur_OfflineSale_UploadingOR_Downing_Flag = False
            If Admin_Flag Then
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "零售单--保存--结束save_lsdj:" & Now.Millisecond.ToString)
            End If
        End Try

    End Function

End Class

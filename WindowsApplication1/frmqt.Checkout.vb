' Finishes a front-counter retail sale on this form and provides the checks it relies on. JYWC is
' the main path: it may ask for an abnormal-settlement reason, runs Check_Save unless the
' settlement type exempts it, and asks for confirmation when the source document of a return had
' vouchers issued. It then saves through Save_Lsdj, logs the sale, calls the member-card and
' payment hooks and, for most types, resets the form. The stock checks total quantities per
' product and negate them for sales before calling SPKC_Check_FKC. zzsy_add_sp and zzsy_save_dj
' drive the same form from code: items enter through the barcode handler, and the form closes
' after a successful save.
Option Compare Text

Imports WindowsApplication1.PrintHelper
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyFrom.MDL_窗体基础类库
Imports WindowsApplication1.MyHyk.Mdl_相关函数_会员卡

Partial Public Class frmqt
    Inherits Form


    ''' <summary>
    ''' Returns the saved document number, or "" when any step aborts. JS_Type decides which checks
    ''' run and whether the form is reset; SouDjbh is the source document of a return.
    ''' </summary>
    Private Function JYWC(ByVal JS_Type As Integer, Optional ByVal SouDjbh As String = "", Optional ByVal WX_ZFB_skm As String = "") As String
        ' An empty grid has nothing to settle.
        If DGV.Rows.Count = 0 Then Return ""

        Call oem_赠品活动弹窗及相关报表_gspzsp_prompt()

        ' The reason is asked for only when abnormal-settlement info exists, the setting is 1 and
        ' no remark is entered yet. Cancelling or leaving the text empty aborts the sale.
        If Not IsNothing(abort_dj.Mdl_异常结算单据.djinfo) And LOA_Int_QTLS_abort_dj_save_input_remark = 1 And cmbdjbz.Text = "" Then
            Dim frmselect = New frmselect_cmb()
            frmselect.lbmc.Text = "异常结算原因："
            Fill_Ywdjbz(frmselect.cmbmc)
            frmselect.btndjbz_gl.Visible = True
            frmselect.cmbmc.DropDownStyle = ComboBoxStyle.DropDown
            If frmselect.ShowDialog() = DialogResult.OK Then cmbdjbz.Text = frmselect.cmbmc.Text
            If cmbdjbz.Text = "" Then
                MessageBox.Show("您还没有输入异常结算原因!")
                Return ""
            End If
        End If

        ' "before" here pairs with the "after" call made once the save succeeds.
        Call WxPayAPI.WxPayApi.WxHyk_Read_Hylb_AND_JF(lbhykh.Text, "before")
        Call MyDevice.Mdl_硬件接口.Pd_Disp("总计", "", 0, txthjje.Text, 0)

        Dim str_rets As String = ""
        ' Points redemption, Wsc and member top-up gift settlements skip Check_Save.
        Select Case JS_Type
            Case MyVal.Con_QTJS_Type.HyJfhg, MyVal.Con_QTJS_Type.Wsc, MyVal.Con_QTJS_Type.HyCzzssp
                '这些类型不需要判断
            Case Else
                If Check_Save() = False Then Return ""
        End Select

        ' A non-empty result lists vouchers issued on the source document. The return then goes
        ' ahead only if the user confirms.
        Dim SJ_dgjsql As String = CLdjj.Zjhd_Get_Lsd_Jinfo_To_Prn(SouDjbh)

        If SJ_dgjsql <> "" Then
            If MessageBox.Show("注意:单据【" & SouDjbh & "】有过赠送代金券，您确认要继续退货吗？" & vbCrLf & vbCrLf & SJ_dgjsql, "退货", MessageBoxButtons.YesNo) = DialogResult.No Then Return ""
        End If

        '计算完成
        str_rets = Save_Lsdj(JS_Type, SouDjbh, WX_ZFB_skm, "")
        ' Clearing the salesperson makes Check_Save ask for one again on the next attempt when the
        ' salesperson setting is on.
        If str_rets = "" Then
            cmbywy.Text = "" : Return ""
        End If

        If LOA_Int_Qtls_Sysrec_ALL = 1 Then Call MyProg.Mdl_公共子程序.Sysrec_Add(Now(), OC_Curr_Gh, "前台零售-交易完成，零售单号:" & str_rets & ",合计金额:" & txthjje.Text)

        Call WxPayAPI.WxPayApi.WxHyk_Read_Hylb_AND_JF(lbhykh.Text, "after")

        '销售完成
        Call WxPayAPI.WxPayApi.Wxhyk_Wxzf_JYWC_proc(lbhykh.Text, CDec(txthjje.Text) * IIf(TH_Flag = False, 1, -1))

        ' These types return without resetting the form; all others clear it and may re-enter the
        ' member card.
        Select Case JS_Type
            Case MyVal.Con_QTJS_Type.HyJfhg, MyVal.Con_QTJS_Type.SouDjTh, MyVal.Con_QTJS_Type.Wsc, MyVal.Con_QTJS_Type.HyCzzssp
                Return str_rets
            Case Else
                ' The card number is saved before Clear_Val so it can be put back after the reset.
                Dim hykh_keep As String = lbhykh.Text
                Call Clear_Val(False)

                If LOC_int_qtls_hykh_keep = 1 And hykh_keep <> "" Then  '保留会员卡号
                    Call proc_btn_input_hykh(hykh_keep)
                End If

                '施工单子的优惠券模拟扫描功能
                If QTLS_ZL_input_str <> "" Then
                    ' Pending input goes into the barcode box with the caret at the end, then is
                    ' cleared so it is used only once.
                    txtbhtm.Text = QTLS_ZL_input_str
                    txtbhtm.Select(txtbhtm.Text.Length, 0)
                    QTLS_ZL_input_str = ""
                End If

                Return str_rets
        End Select

    End Function
    ''' <summary>
    ''' Stops at the first failing check, each with its own message: warehouse, salesperson, member
    ''' purchase limits, serial numbers, below-cost prices, then retail activities.
    ''' </summary>
    Private Function Check_Save() As Boolean
        If Check_CMB_samp_strval(Me.cmbck, Me.cmbck.Text) = False Then
            MessageBox.Show("当前仓库名称不正确，请重新选择！") : Return False
        End If
        ' The salesperson is picked from the current store's staff. No list, or no choice, aborts.
        If LOA_Int_QTLS_useywy = 1 And cmbywy.Text = "" Then
            Dim Strary() As String

            Strary = MyYgxx.Mdl_相关函数_员工.Get_all_StoreName_Look_yg_arr(OC_Curr_StoreName, False)
            If Strary Is Nothing Then Return False

            cmbywy.Text = Selct_btn_info_RetMC(Strary, "选择业务员", "")
            If cmbywy.Text = "" Then Return False
        End If

        '限购产品判断

        If lbhykh.Text <> "" Then
            ' Every row's product must pass the member's purchase-limit check.
            If hy.Is_Xgsp_Flag(lbhykh.Text) Then
                For Each DGVR As DataGridViewRow In DGV.Rows
                    If hy.Check_Xgsp_spbh(lbhykh.Text, DGVR.Cells("商品编号").Value.ToString()) = False Then
                        MessageBox.Show("会员限购，商品:" & DGVR.Cells("商品编号").Value.ToString() & " 不可销售！") : Return False
                    End If
                Next
            End If
        End If

        Dim i, ii As Integer
        Dim SPBH, XLH As String
        Dim XLH_ary() As String

        ' A row's serial text may hold several serials. Each must exist; a sale needs it unsold,
        ' and a return (TH_Flag) needs it already sold.
        For i = 0 To Me.DGV.Rows.Count - 1
            SPBH = OC_DbFiledVal_Ret_StrVal(Me.DGV.Rows(i).Cells("商品编号").Value.ToString())
            XLH = OC_DbFiledVal_Ret_StrVal(DGV.Rows(i).Cells("序列号").Value.ToString())
            If XLH <> "" Then
                XLH_ary = SP.XLH_Split(XLH)
                If IsNothing(XLH_ary) = False Then
                    For ii = 0 To XLH_ary.GetUpperBound(0)
                        If SP.Xlh_Check_Exist(SPBH, XLH_ary(ii)) = False Then MessageBox.Show("序列号:" & XLH_ary(ii) & " 不存在，不可以使用！") : Return False

                        '这里判断序列号是否已经结算过，不允许重复销售
                        If TH_Flag = False Then
                            If SP.Xlh_Check_Already_Sale_Flag(SPBH, XLH_ary(ii)) = True Then MessageBox.Show("序列号:" & XLH_ary(ii) & " 已经销售，不可以再次销售！") : Return False
                        Else
                            If SP.Xlh_Check_Already_Sale_Flag(SPBH, XLH_ary(ii)) = False Then MessageBox.Show("序列号:" & XLH_ary(ii) & " 没有销售过，所以不可以退货！") : Return False
                        End If
                    Next
                End If
            End If
        Next

        ' -1 checks every row.
        If Check_DjLowCbj_prompt(-1) = -1 Then Return False

        '零售活动检查
        If MyHD.Mdl_零售活动.Check_Qt_Save_QTHD_Only_HY(Me) = False Then Return False

        Return True
    End Function
    ''' <summary>
    ''' Returns 0 when the setting is off or the user accepts every warning, and -1 when the user
    ''' declines one. RowNum -1 checks all rows; any other value checks only that row.
    ''' </summary>
    Private Function Check_DjLowCbj_prompt(ByVal RowNum As Integer)
        If LOA_Int_qtls_xsj_low_cbj_prompt = 0 Then Return 0

        Dim N_I, N2_I As Integer
        N_I = 0 : N2_I = DGV.Rows.Count - 1
        If RowNum <> -1 Then
            N_I = RowNum : N2_I = RowNum
        End If

        For i As Integer = N_I To N2_I
            With DGV.Rows(i)
                If .Cells("商品编号").Value = "" Then Continue For

                Dim LeiX As String = .Cells("活动类型").Value.ToString()
                Dim HParentNum As String = .Cells("活动名称").Value.ToString()
                ' Rows that belong to an activity are never checked.
                If LeiX <> "" Or HParentNum <> "" Then Continue For

                ' Effective price is unit price times discount, e.g. 100 × 0.8 = 80.
                Dim Djdj As Decimal = (.Cells("单价").Value * .Cells("折扣").Value)
                Dim Cbdj As Decimal = .Cells("成本单价").Value

                Dim fanx As Integer
                Dim bolx As Decimal
                Dim ty_flag As Boolean = SP.check_sp_is_wmsp(.Cells("商品编号").Value, fanx, bolx)
                ' For these products cost comes from a percentage of the price. With bolx 30 and
                ' price 80, cost is 0.7 × 80 = 56, which stays below the price, so there is no
                ' prompt.
                If fanx = 1 And ty_flag = True Then
                    Cbdj = (1 - bolx / 100) * Djdj '按照百分比处理
                End If

                ' A zero or negative cost produces no prompt.
                If Cbdj <= 0 Then Continue For
                If Cbdj > Djdj Then
                    If MessageBox.Show("第 " & (i + 1).ToString() & " 行的商品售价低于成本，您要继续吗？" & vbCrLf & vbCrLf & .Cells("商品编号").Value.ToString() & vbCrLf & .Cells("商品名称").Value.ToString(), "提醒", MessageBoxButtons.YesNo) = DialogResult.No Then
                        Return -1
                    End If
                End If
            End With
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Returns True without checking for returns, and when offline with the offline stock setting
    ''' on.
    ''' </summary>
    Private Function Check_Sp_KCSL_All() As Boolean
        If TH_Flag = True Then Return True

        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag And OffLineSale.Mdl_断网销售.LOC_Int_Offline_Down_info_kcsl = 1 Then Return True    '断网状态下不检测

        ' n is the last used slot; starting at -1 makes the first row always add a new entry. Rows
        ' A×2, B×1, A×3 give {A,B} and {5,1}, which become {-5,-1} for a sale.
        Dim n As Integer = -1
        Dim FoundFlag As Boolean = False
        For i As Integer = 0 To Me.DGV.Rows.Count - 1
            FoundFlag = False
            For ii As Integer = 0 To n
                If Check_Kcsl_SPBH(ii) = (DGV.Rows(i).Cells("商品编号").Value) Then
                    FoundFlag = True
                    Check_Kcsl_SL(ii) += DGV.Rows(i).Cells("数量").Value
                End If
            Next
            If FoundFlag = False Then
                n += 1
                ' ReDim Preserve grows both form-level arrays by one and keeps the earlier totals.
                ReDim Preserve Check_Kcsl_SPBH(n)
                ReDim Preserve Check_Kcsl_SL(n)

                Check_Kcsl_SPBH(n) = DGV.Rows(i).Cells("商品编号").Value
                Check_Kcsl_SL(n) = DGV.Rows(i).Cells("数量").Value

            End If
        Next

        '销售的商品数量取负数，再传递给商品库存检查函数
        If TH_Flag = False Then
            ' Sale quantities are negated because the stock check takes them as a stock change.
            For i As Integer = 0 To n
                Check_Kcsl_SL(i) *= -1
            Next
        End If

        ' This local SP hides the SP used by the other methods.
        Dim SP As New Class_SP

        If SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_SL, cmbck.Text, True) = False Then Return False

        Return True
    End Function
    ''' <summary>
    ''' Adds the quantity already in the grid for this product. With 3 in the grid and 2 more, SL
    ''' becomes 5 and is then negated to -5.
    ''' </summary>
    Private Function Check_Sp_KCSL_Simp(ByVal spbh As String, ByVal SL As Decimal) As Boolean
        If TH_Flag = True Then Return True

        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag And OffLineSale.Mdl_断网销售.LOC_Int_Offline_Down_info_kcsl = 1 Then Return True    '断网状态下不检测

        SL += Get_Sp_Dgv_hjSL(spbh)

        If TH_Flag = False Then SL *= -1

        If SP.SPKC_Check_FKC(New String() {spbh}, New Decimal() {SL}, cmbck.Text, True) = False Then Return False

        Return True
    End Function
    ''' <summary>
    ''' Each non-zero voucher line must not exceed the amount the voucher may pay for the current
    ''' goods; the hykh field holds the voucher number here.
    ''' </summary>
    Private Function Check_Djj_jsje(ByVal f As frmqt_jywc) As Boolean
        For i As Integer = 0 To f.Qtjs.GetUpperBound(0)
            If f.Qtjs(i).name = "代金券" And f.Qtjs(i).je <> 0 Then
                Dim hy As Decimal = CLdjj.Get_Qt_Dgv_Allow_Jsje(Me, f.Qtjs(i).hykh)
                If hy < f.Qtjs(i).je Then
                    MessageBox.Show("券:【" & f.Qtjs(i).hykh & "】 允许对当前交易商品结算的最大金额是:" & hy.ToString(LOA_Str_dj_xsd) & " ！")
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Sets quantity 1 and passes "=" to the barcode handler, as if the product had been entered by
    ''' hand.
    ''' </summary>
    Public Sub zzsy_add_sp(ByVal spbh As String)
        txtsl.Text = "1"
        txtbhtm.Text = spbh
        Call Bhtm_Keydown("=")
    End Sub
    ''' <summary>
    ''' With a card number given, the total must not exceed the card's remaining available amount,
    ''' or nothing is saved.
    ''' </summary>
    Public Function zzsy_save_dj(ByVal hykh As String, ByVal WX_ZFB_skm As String) As String
        If hykh <> "" Then
            Dim kye As Decimal = hy.HY_Read_Sykyed(hykh)
            Dim je As Decimal = OC_DbFiledVal_Ret_DecimalVal(txthjje.Text)
            If je > kye Then Call ZZSY.mdlzzsy.disp_prompt_window("卡内的剩余可用额度不够，不能完成交易！", 5000) : Return ""
        End If

        Dim Rets As String = Save_Lsdj(MyVal.Con_QTJS_Type.Zzsy, "", WX_ZFB_skm, hykh)

        If Rets <> "" Then
            ' The flag is turned off only around Close so closing skips its prompt, then turned
            ' back on.
            Close_Window_Prompt_Flag = False
            Me.Close()
            Close_Window_Prompt_Flag = True
        End If

        Return Rets
    End Function
End Class

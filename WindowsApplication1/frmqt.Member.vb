' Handles several jobs on the retail checkout form: writing a separate zero-priced document for
' linked items, opening the cash drawer, working out member points, applying or removing a member
' card, and deleting grid rows. A member card reaches the form through btnhyk_Click or
' zzsy_input_hykh, then goes to proc_btn_input_hykh, which calls Input_HY, which calls
' NewHy_ReComput_DjANDZk to reprice rows before activities and totals are refreshed. GL_SP reads
' the DGV grid and TH_Flag, and Comput_spjf reads the grid and the lbhykh card label. Option
' Compare Text makes every string comparison here, such as card numbers and payment names, ignore
' letter case.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyHD.Mdl_零售活动
Imports WindowsApplication1.MyDevice.Mdl_硬件接口
Imports WindowsApplication1.MyCx.Mdl_促销
Imports WindowsApplication1.frmqt_jywc
Imports WindowsApplication1.frmqt
Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, GL_SP writes its linked-item document as a return, with quantities and amounts
    ''' negated, and sets the stock flag for returns.
    ''' </summary>
    Public Property TH_Flag() As Boolean

    Private Function GL_SP() As Boolean
        Dim xxb As OleDb.OleDbDataReader = Nothing
        Dim ssql As String
        Dim mainsp() As String = Nothing
        Dim mainspnum() As Decimal = Nothing
        Dim mindex As Integer = -1
        Dim gspbh() As String = Nothing
        Dim gspsl() As Decimal = Nothing
        Dim gspindex As Integer = -1
        ssql = ""
        Try

            ' Copies every grid row's item code and quantity into parallel arrays, where mindex
            ' ends as the last filled index.
            For i As Integer = 0 To Me.DGV.Rows.Count - 1
                mindex += 1
                ReDim Preserve mainsp(mindex)
                ReDim Preserve mainspnum(mindex)
                mainsp(mindex) = Me.DGV.Rows(i).Cells("商品编号").Value
                mainspnum(mindex) = Me.DGV.Rows(i).Cells("数量").Value
            Next
            For i As Integer = 0 To mainsp.GetUpperBound(0)
                ' The reader variable is reused for each main item, so the previous reader is
                ' closed before the next query fills it.
                If IsNothing(xxb) = False Then xxb.Close()
                ' Single quotes in the item code are doubled so that the code stays inside the SQL
                ' string literal.
                ssql = "select 主商品,关联商品,数量 from 关联商品 where 主商品='" & Replace(mainsp(i), "'", "''") & "'"
                CNmain.RunSql(ssql, xxb)
                '得到一个主商品的关联 
                If xxb.HasRows = False Then Continue For
                Do While xxb.Read
                    gspindex += 1
                    ReDim Preserve gspbh(gspindex)
                    ReDim Preserve gspsl(gspindex)
                    gspbh(gspindex) = xxb!关联商品
                    ' Linked quantity is the per-unit link quantity times the main row quantity.
                    ' For example, a link of 2 on a row of 3 gives 6.
                    gspsl(gspindex) = xxb!数量 * mainspnum(i)
                    '计算出每个主商品相关联的子商品
                Loop
            Next
            ' If no main item has any linked item, nothing is written and the call counts as a
            ' success.
            If gspindex = -1 Then Return True
            '下面开始写入相应的单据
            'KCI设置商品库存及库存动态---------------------------------
            Dim KCI As New Class_SP
            '------------------------------------------------------
            '开始建立主表
            '-----------------------------------------------------
            Dim zb As _DJStruct_Lsd_ZB
            Dim mx As _DJStruct_Lsd_MX
            zb = Nothing
            mx = Nothing
            ' The linked document reuses the current document number with "_GL" added, so it stays
            ' separate from the main sale.
            zb.djbh = Me.txtdjbh.Text & "_GL"
            zb.rq = Now
            zb.ck = Me.cmbck.Text
            zb.Th = IIf(TH_Flag = True, "退货", "销售")
            zb.hykh = Me.lbhykh.Text
            zb.jsfs = "现金"
            zb.ywy = ""
            zb.gh = OC_Curr_Gh
            zb.StoreName = OC_Curr_StoreName
            zb.Jqbh = OC_Curr_jqbh
            zb.hjcbje = 0
            '-----------------------------
            For i As Integer = 0 To gspindex
                mx = Nothing
                mx.djbh = zb.djbh
                mx.spbh = gspbh(i)
                mx.sl = gspsl(i)
                ' Linked items go out at zero price, so each line's amount is 0 and its margin is
                ' just the negated cost. For example, 6 units at cost 5 give a cost amount of 30
                ' and a margin of -30.
                mx.dj = 0
                mx.zk = 1
                mx.zkdj = mx.dj * mx.zk
                mx.je = 0
                mx.Hdname = ""
                mx.Hdtype = ""
                mx.cbdj = KCI.Get_Sp_Dj(mx.spbh, "成本单价")
                mx.cbje = mx.sl * mx.cbdj
                ' Totals are added up before the return negation below, so the header's cost and
                ' quantity are summed as positive numbers and negated once at the end.
                zb.hjcbje = zb.hjcbje + mx.cbje
                zb.hjsl = zb.hjsl + mx.sl
                mx.Xlh = ""
                mx.fdl = 0
                mx.fdje = 0
                mx.Dxds = 0
                mx.Dxje = 0
                mx.mlje = mx.je - mx.cbje
                mx.mll = Cmp_Mll(mx.je, mx.mlje)
                mx.lsj = 0
                mx.lsjje = 0
                mx.yhje = 0
                ' For returns every signed line figure is flipped. For example, quantity 6 is
                ' stored as -6.
                If TH_Flag = True Then
                    mx.sl = mx.sl * -1
                    mx.je = mx.je * -1
                    mx.cbje = mx.cbje * -1
                    mx.fdje = mx.fdje * -1
                    mx.Dxje = mx.Dxje * -1
                    mx.mlje = mx.mlje * -1
                    mx.mll = mx.mll * -1
                    mx.lsjje = mx.lsjje * -1
                    mx.yhje = mx.yhje * -1
                End If
                mx.Already_Thsl = 0
                ' Each line is written before its stock change. If a write fails, the function
                ' returns before LSD_ADD_ZB, so no header is written for this document.
                If LSD_ADD_MX(mx) = False Then
                    Return False '数据库写入发生错误，退出
                End If

                '数据库写入正确，库存写入
                If KCI.SPKC_Add(mx.spbh, Me.cmbck.Text, mx.sl * -1, True, (IIf(TH_Flag = False, True, False)), zb.rq.ToString(OC_format_DateTime), True, mx.sl) = False Then Exit Function
                ' Fills the shared Kcdtb record on KCI with the movement for this line, with
                ' quantity and amounts given the opposite sign to the line, like the stock change
                ' above.
                KCI.Kcdtb.djbh = zb.djbh
                KCI.Kcdtb.dwbh = "" '往来单位编号
                KCI.Kcdtb.dwmc = "" '往来单位名称
                KCI.Kcdtb.rq = Now   '日期
                KCI.Kcdtb.ywlx = YwDj_Type.Lsd   '业务类型
                KCI.Kcdtb.ck = Me.cmbck.Text  '仓库
                KCI.Kcdtb.spbh = mx.spbh   '商品编号
                KCI.Kcdtb.sl = mx.sl * -1  '商品数量
                KCI.Kcdtb.dj = mx.zkdj   '单价
                KCI.Kcdtb.je = mx.je * -1  '金额
                KCI.Kcdtb.cbdj = mx.cbdj     '成本单价
                KCI.Kcdtb.cbje = mx.cbje * -1  '' 成本金额
                KCI.Kcdtb.gh = zb.gh  '工号
                KCI.Kcdtb.ywy = zb.ywy  '业务员代码
                KCI.Kcdtb.fdl = mx.fdl  '返点率
                KCI.Kcdtb.fdje = mx.fdje * -1 '返点金额
                KCI.Kcdtb.Dxds = mx.Dxds  '抵消点数
                KCI.Kcdtb.Dxje = mx.Dxje * -1 '抵消金额
                KCI.Kcdtb.StoreName = txtStoreName.Text '店铺名称
                KCI.Kcdtb.Jqbh = OC_Curr_jqbh
                If KCI.kcdtb_add(KCI.Kcdtb) = False Then Return False '库存动态写入失败，程序不写入
            Next


            ' Only cost and quantity totals carry values. All sales-amount totals are zero, so the
            ' header margin equals the negated total cost.
            zb.hjlsjje = 0
            zb.hjje = 0
            zb.hjyhje = 0
            zb.hjspzl = 0
            zb.hjfdje = 0
            zb.HjDxje = 0
            zb.hjfdsphjje = 0
            zb.khgf = 0
            zb.zlje = 0
            zb.ZL_Mode = "现金"
            zb.ZL_Hykh = ""
            zb.djbz = Me.cmbdjbz.Text
            zb.hjmlje = zb.hjje - zb.hjcbje
            zb.hjmll = Cmp_Mll(zb.hjje, zb.hjmlje)
            If TH_Flag = True Then
                zb.hjsl = zb.hjsl * -1
                zb.hjje = zb.hjje * -1
                zb.hjspzl = zb.hjspzl * -1
                zb.hjlsjje = zb.hjlsjje * -1
                zb.hjyhje = zb.hjyhje * -1
                zb.hjcbje = zb.hjcbje * -1
                zb.hjfdje = zb.hjfdje * -1
                zb.HjDxje = zb.HjDxje * -1
                zb.hjfdsphjje = zb.hjfdsphjje * -1
                zb.khgf = zb.khgf * -1
                zb.zlje = zb.zlje * -1
                zb.hjmlje = zb.hjmlje * -1
                zb.hjmll = zb.hjmll * -1
            End If
            zb.HY_QK_Flag = False
            zb.Prn_Flag = False
            zb.Prn_DateTime_Str = ""
            ' The header is written last, after every line, stock change and movement has
            ' succeeded.
            If LSD_ADD_ZB(zb) = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Any exception, including one raised by the database calls, is shown to the user and
            ' reported as failure.
            MessageBox.Show("关联商品销售出库失败!" & vbCrLf & ex.Message)
            Return False
        Finally
            ' Closes the last reader on every exit path, including early returns and exceptions.
            If IsNothing(xxb) = False Then xxb.Close()
        End Try
    End Function


    Private Function JS_opencash(ByVal jsfs() As QtJs_struc) As Boolean
        ' With LOC_Int_useqx at 0 the drawer is never opened here.
        If LOC_Int_useqx = 0 Then Return False
        ' When payment-method filtering is off (0), the drawer opens without looking at the
        ' payments.
        If LOC_Int_Qtls_Jsfs_OpenCash_Use = 0 Then
            Call OPEN_CASH("", "")
            Return True
        End If

        If IsNothing(jsfs) = True Then Return False
        Dim IsSure_OpenCash As Boolean = False
        ' Opens the drawer if any payment's name matches one of the three configured names. An
        ' empty configured name never matches.
        For i As Integer = 0 To jsfs.GetUpperBound(0)
            If jsfs(i).name = LOC_Str_Qtls_Jsfs_OpenCash_1 And LOC_Str_Qtls_Jsfs_OpenCash_1 <> "" Then
                IsSure_OpenCash = True
                Exit For
            End If
            If jsfs(i).name = LOC_Str_Qtls_Jsfs_OpenCash_2 And LOC_Str_Qtls_Jsfs_OpenCash_2 <> "" Then
                IsSure_OpenCash = True
                Exit For
            End If
            If jsfs(i).name = LOC_Str_Qtls_Jsfs_OpenCash_3 And LOC_Str_Qtls_Jsfs_OpenCash_3 <> "" Then
                IsSure_OpenCash = True
                Exit For
            End If
        Next
        If IsSure_OpenCash = True Then
            Call OPEN_CASH("", "")
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Adds up points over the eligible grid rows. Use_Hyjs_hjje is the amount paid by member
    ''' settlement, and it is subtracted only in mode 0.
    ''' </summary>
    Private Function Comput_spjf(ByVal Use_Hyjs_hjje As Decimal) As Decimal
        Dim Allow As Boolean
        Dim hjje As Decimal
        Dim jfbl As Decimal
        Dim Kyjf As Decimal
        Kyjf = 0
        hjje = 0
        Allow = False
        Dim spjfj As Decimal
        Dim sl As Decimal
        Dim je As Decimal
        Dim spbh As String
        Dim jfbl_hykh As Decimal
        spjfj = 0
        jfbl = 0
        sl = 0
        je = 0
        spbh = ""
        '计算使用会员卡支付所能得到的积分
        '输入：会员卡号
        '输出：Kyjf--该次交易所能得到的积分

        For Each dgvrow As DataGridViewRow In Me.DGV.Rows
            ' Rows not marked as points items are skipped before any other test.
            Allow = OC_DbFiledVal_Ret_BooleanVal(dgvrow.Cells("积分商品").Value)
            If Allow = False Then
                Continue For
            End If
            spjfj = OC_DbFiledVal_Ret_DecimalVal(dgvrow.Cells("积分价").Value)
            sl = dgvrow.Cells("数量").Value
            je = dgvrow.Cells("金额").Value
            spbh = dgvrow.Cells("商品编号").Value
            ' Settings can exclude special-price items, discounted items (discount other than 1,
            ' or discounted price below retail price), and items in an activity.
            If (LOA_Int_JF_Tjsp_Nojf = 1 And dgvrow.Cells("特价商品").Value = True) Then Continue For
            If (LOA_Int_JF_Zksp_Nojf = 1 And dgvrow.Cells("折扣").Value <> 1) Then Continue For
            If (LOA_Int_JF_Zksp_Nojf = 1 AndAlso dgvrow.Cells("单价").Value * dgvrow.Cells("折扣").Value < dgvrow.Cells("零售价").Value) Then Continue For
            If (LOA_Int_JF_lshdsp_Nojf = 1 And dgvrow.Cells("活动名称").Value <> "") Then Continue For
            ' In mode 0 the raw amounts are summed and divided after the loop. Mode -1 divides
            ' each row by that item's ratio. Mode 1 divides each row by the card's ratio. A ratio
            ' of zero or less adds nothing.
            Select Case LOA_Sng_hyjf_Hsmode
                Case 0
                    '计算方法为每金额0积分
                    If LOA_Str_hy_jfVal = "积分价" Then
                        If Allow = True Then
                            Kyjf = Kyjf + spjfj * sl
                        End If
                    Else
                        If Allow = True Then
                            Kyjf = Kyjf + je
                        End If
                    End If
                Case -1
                    '金额除以积分比例
                    If LOA_Str_hy_jfVal = "积分价" Then
                        If Allow = True Then
                            hjje = spjfj * sl
                        End If
                    Else
                        If Allow = True Then
                            hjje = je
                        End If
                    End If
                    ' In mode -1, hjje holds only the current row's amount, so each item is
                    ' divided by its own ratio. For example, 100 at ratio 10 gives 10 points.
                    jfbl = hy.Get_jfbl_spbh(spbh)
                    If jfbl > 0 Then
                        Kyjf = Kyjf + hjje / jfbl
                    End If
                Case 1
                    '金额乘以积分比例
                    If LOA_Str_hy_jfVal = "积分价" Then
                        If Allow = True Then
                            hjje = spjfj * sl
                        End If
                    Else
                        If Allow = True Then
                            hjje = je
                        End If
                    End If
                    jfbl_hykh = hy.Get_jfbl_hykh(Me.lbhykh.Text)
                    If jfbl_hykh > 0 Then
                        Kyjf = Kyjf + hjje / jfbl_hykh
                    End If

            End Select

        Next
        ' Mode 0 example: rows of 100 and 50 give 150. If member settlement paid 30 and the
        ' exclusion is on, 120 is left, and a divisor of 10 gives 12 points.
        If LOA_Sng_hyjf_Hsmode = 0 Then
            If LOA_Int_JF_hyjs_Nojf = 1 Then
                '会员结算金额不参与积分
                Kyjf = Kyjf - Use_Hyjs_hjje
            End If
            Kyjf = Kyjf / LOA_Sng_hyjf_Hsmode_0_je
        End If
        ' For single-purchase points the result is cut down to a whole number. For example, 12.7
        ' becomes 12.
        If LOA_Str_hy_jffs = "单次消费" Then
            Return Fix(Kyjf)
        End If
        Return Kyjf
    End Function
    ''' <summary>
    ''' Public entry that applies a card number the same way as the member button does.
    ''' </summary>
    Public Sub zzsy_input_hykh(ByVal hykh As String)
        proc_btn_input_hykh(hykh)
    End Sub
    Private Sub btnhyk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhyk.Click, MnuHyk.Click

        Try
            Dim oldhy As String
            Dim newhy As String
            Dim frm As frmhyxx_GetHykh
            oldhy = Me.lbhykh.Text
            Dim bconnex As Boolean = False
            '支持扩展信息查询时，能够获取所有会员信息，必须输入密码，才能使用
            If LOA_Int_hy_zk_qtls_input_pwd_check = 1 Then bconnex = True

            frm = New frmhyxx_GetHykh(True, "消费", bconnex, True)
            frm.txthykh.Text = Me.lbhykh.Text
            ' Only OK applies the dialog's card number. Cancel leaves the current member
            ' unchanged.
            If frm.ShowDialog() = DialogResult.OK Then
                proc_btn_input_hykh(frm.txthykh.Text)
            Else
                '如果点击取消
            End If
            frm.Dispose()
            newhy = Me.lbhykh.Text
            ' The label text before and after the dialog is compared, so a log entry is made only
            ' when the member actually changed, and only when full logging is on.
            If oldhy = newhy Then
                'do nothing
            Else
                '会员不一样
                If newhy = "" Then
                    If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                        Sysrec_Add(Now(), OC_Curr_Gh, "前台零售-取消会员")
                    End If
                Else
                    If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                        '录入会员-1
                        Sysrec_Add(Now(), OC_Curr_Gh, "前台零售-录入会员-卡号:" & newhy)
                    End If
                End If

            End If
            ' Returns focus to the barcode entry box for the next scan.
            Me.txtbhtm.Focus()

        Catch ex As Exception
            MessageBox.Show("录入会员卡号失败!" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub proc_btn_input_hykh(ByVal hykh As String)
        Try
            ' Input_HY updates the labels first and, if the card changed, reprices the rows with
            ' member prices.
            Call Input_HY(hykh)
            ' An empty card means the member is removed. Every row except those flagged by
            ' SP.check_sp_is_wmsp goes back to its retail price and retail discount, and its
            ' activity is cleared. For example, 2 × 20 × 0.9 gives 36 before je_to_zero.
            If hykh = "" Then
                '录入空就是删除会员，则需要重新计算价格
                Dim index_sp As Integer
                Dim Rebate_sp As Decimal
                For Each dgvrow As DataGridViewRow In Me.DGV.Rows
                    If SP.check_sp_is_wmsp(dgvrow.Cells("商品编号").Value, index_sp, Rebate_sp) = True Then
                        Continue For
                    End If
                    dgvrow.Cells("活动名称").Value = ""
                    dgvrow.Cells("活动类型").Value = ""
                    Dim SL_BF As Decimal
                    Dim JE_BF As Decimal
                    SL_BF = dgvrow.Cells("数量").Value
                    JE_BF = dgvrow.Cells("金额").Value
                    dgvrow.Cells("折扣").Value = dgvrow.Cells("零售折扣").Value
                    dgvrow.Cells("单价").Value = dgvrow.Cells("零售价").Value
                    dgvrow.Cells("金额").Value = je_to_zero(dgvrow.Cells("单价").Value * dgvrow.Cells("数量").Value * dgvrow.Cells("折扣").Value)
                    Dim cur_row_index As Integer = Me.DGV.CurrentRow.Index
                    ' The quantity and amount from before the change are passed in, so that
                    ' JE_Row_Chg can work out the row's change from its old values.
                    Call JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, dgvrow, SL_BF, JE_BF)
                Next
            End If
            ' Activities are checked again only after prices are reset, and then the summary row
            ' is refreshed.
            Call Check_HD(Me, "")
            Call JE_Row_Chg(_ChgRowreason.SummaryRow, Nothing, 0, 0)

        Catch ex As Exception
            MessageBox.Show("录入会员卡号失败!" & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub Input_HY(ByVal hykh As String)
        Dim oldhy As String
        Dim newhy As String

        oldhy = Me.lbhykh.Text
        '会员按钮
        If hykh <> "" Then
            Me.lbhykh.Text = hykh
            Me.lbhy_info.Text = hy.Get_Hy_Disp_Qtls_Info(Me.lbhykh.Text)
        Else
            Me.lbhykh.Text = ""
            Me.lbhy_info.Text = ""
        End If
        newhy = Me.lbhykh.Text
        ' Repricing runs only when the card text changed. Because comparison ignores case, a
        ' change of letter case alone does not reprice.
        If oldhy <> newhy Then
            Call NewHy_ReComput_DjANDZk()
        End If


    End Sub

    Private Function NewHy_ReComput_DjANDZk() As Boolean
        Dim Row_SpMinJg As Decimal
        Dim Row_Sp_History_Min_Price As Decimal
        Dim Jg As Decimal
        Dim Zk As Decimal
        Dim PromotionPrice As Decimal
        Dim PromotionDiscount As Decimal
        Dim New_Dj As Decimal
        Dim New_Zk As Decimal
        Dim SpBh As String
        Dim index_sp As Integer
        Dim Rebate_sp As Decimal
        Dim hj_sl As Decimal
        Dim hj_je As Decimal

        ' When LOC_Int_QTLS_hy_backinput is 1, rows keep their prices and the call reports
        ' success.
        If LOC_Int_QTLS_hy_backinput = 1 Then Return True
        Row_SpMinJg = -1
        Row_Sp_History_Min_Price = -1
        Jg = -1
        Zk = -1
        PromotionPrice = 0
        PromotionDiscount = 0
        New_Dj = 0
        New_Zk = 0
        SpBh = ""
        Try
            For Each dgvrow As DataGridViewRow In Me.DGV.Rows
                ' Rows already in an activity keep their activity price and are not repriced.
                If dgvrow.Cells("活动类型").Value.ToString <> "" Then
                    Continue For
                End If
                If SP.check_sp_is_wmsp(dgvrow.Cells("商品编号").Value, index_sp, Rebate_sp) = True Then
                    Continue For
                End If
                SpBh = dgvrow.Cells("商品编号").Value
                hj_sl = dgvrow.Cells("数量").Value
                hj_je = dgvrow.Cells("金额").Value
                '求出行的最小零售价
                Call Get_Ls_DjANDZk(SpBh, hj_sl, New_Dj, New_Zk, 0)
                Row_Sp_History_Min_Price = SP.SP_Read_Val(SpBh, "最低零售价")
                '得到商品的最小零售价
                If CX_get_sp_djAndZk(SpBh, OC_Curr_StoreName, Me.lbhykh.Text, hj_sl, PromotionPrice, PromotionDiscount) Then
                    ' A promotion replaces the current price when it is lower or equal, so a tie
                    ' goes to the promotion. A member price below must be strictly lower to
                    ' replace it.
                    If PromotionPrice * PromotionDiscount <= New_Dj * New_Zk Then
                        New_Dj = PromotionPrice
                        New_Zk = PromotionDiscount
                    End If
                End If
                If hy.Get_Sp_Hy_DjAndZk(SpBh, Me.cmbck.Text, Me.lbhykh.Text, Jg, Zk) Then
                    If Jg * Zk < New_Dj * New_Zk Then
                        New_Dj = Jg
                        New_Zk = Zk
                    End If
                End If
                ' The effective price may not fall below the item's minimum retail price. For
                ' example, price 50 × 0.7 = 35 under a minimum of 40 keeps price 50 and sets the
                ' discount to 0.8. A zero price becomes the minimum at discount 1.
                If New_Dj * New_Zk < Row_Sp_History_Min_Price Then
                    '说明折后单价是小于最小零售价的，则调整到最小零售价
                    If New_Dj = 0 Then
                        New_Dj = Row_Sp_History_Min_Price
                        New_Zk = 1
                    Else
                        New_Zk = Row_Sp_History_Min_Price / New_Dj
                    End If
                End If
                dgvrow.Cells("单价").Value = New_Dj
                dgvrow.Cells("折扣").Value = New_Zk
                dgvrow.Cells("金额").Value = je_to_zero(dgvrow.Cells("数量").Value * dgvrow.Cells("单价").Value * dgvrow.Cells("折扣").Value)
                Call JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, dgvrow, hj_sl, hj_je)
            Next
            ' After every row is repriced, the total from txthjje is passed to Pd_Disp with the
            ' label "总计".
            Call Pd_Disp("总计", "", 0, CDec(Me.txthjje.Text), 0)
            Return True
        Catch ex As Exception
            MessageBox.Show("重新计算销售单价、折扣失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click, mnudel.Click
        ' False is passed here. The remote path below passes True after its own confirmation
        ' dialog.
        Call Del_Row(False)
        Me.txtbhtm.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation through frmenter. On OK, row r becomes the current and selected row
    ''' before it is deleted. r must be a valid row index. The dialog is disposed whether or not the
    ''' user confirms.
    ''' </summary>
    Public Sub zzsy_del_row(ByVal r As Integer)
        Dim dlg As frmenter
        dlg = New frmenter("零售_删除商品")
        If dlg.ShowDialog() = DialogResult.OK Then
            Me.DGV.CurrentCell = Me.DGV.Rows(r).Cells(0)
            Me.DGV.Rows(r).Selected = True
            Call Del_Row(True)
        End If
        dlg.Dispose()
    End Sub
End Class

' Builds retail sale rows in the cashier form from a scanned or typed entry, and also builds and
' saves whole sales from data already loaded into MyInData.Mdl_导入数据. Bhtm_Keydown first treats an
' 18-digit entry as a payment code and settles it through JYWC. Otherwise it prices the code
' through Select_TMC, promotions or the product picker and adds the result through 批量增加行.
' Bhtm_Keydown fills the form-level array Ret_Input_Val and 批量增加行 reads it back, so the first must
' run before the second. The three public functions clear the form, add one row per imported
' record, then call JYWC, returning an empty string when any row fails. Option Compare Text makes
' every string comparison and Select Case here case-insensitive.
Option Compare Text
Imports WindowsApplication1.DaHua
Imports WindowsApplication1.MyDB
Imports WindowsApplication1.MyHD
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

#Region "输码相关"
    ''' <summary>
    ''' Compare_mode is only passed on to Select_Simp_sp. The paths that finish normally clear
    ''' txtbhtm and return focus to it.
    ''' </summary>
    Private Sub Bhtm_Keydown(ByVal Compare_mode As String)
        '按下Enter键时触发不可以--现修改为输入的有地方触发
        '修改为 触发【之后】
        If txtbhtm.Text <> "" And IsNumeric(txtbhtm.Text) And txtbhtm.Text.Length = 18 Then
            '1.还是要判断:扫码不会是上16位的
            If Pay_check_code(txtbhtm.Text) = False Then GoTo norm_Enter '不是收款码, 扫码继续执行
            '2.条形码是微信\支付宝收款码
            If optth.Checked = True Then
                MessageBox.Show("退货业务不可以使用微信\支付宝!")
                txtbhtm.Text = ""
                txtbhtm.Focus()
                Exit Sub
            End If
            Try
                ' CDec throws on a non-numeric total, and the Catch below shows that as a message.
                If CDec(txthjje.Text) <= 0 Then
                    MessageBox.Show("收款金额要求大于0 !")
                    txtbhtm.Text = ""
                    txtbhtm.Focus()
                    Exit Sub
                End If
                ' The cash checkout menu is disabled while the payment runs. Finally re-enables it
                ' whether JYWC returns or throws. Exceptions are shown to the cashier, and after a
                ' throw the scanned code stays in the box.
                MnuJs_Cash.Enabled = False
                ' The scanned code goes to JYWC as its third argument with the retail checkout
                ' type. This is the only place here that finishes a sale straight from the entry
                ' box.
                JYWC(MyVal.Con_QTJS_Type.LsJs, "", txtbhtm.Text)  '微信收款码
                txtbhtm.Text = ""
                txtbhtm.Focus()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                MnuJs_Cash.Enabled = True
            End Try
            Exit Sub
        End If
norm_Enter:
        ' Ret_Input_Val is reset to one element. Every later step of this method writes index 0
        ' before 批量增加行 reads the array.
        ReDim Ret_Input_Val(0)
        ' An empty entry runs the action set in Loc_Str_QTLS_Bhtm_Enter_Proc. "不变" keeps focus
        ' here, and "结算按钮" moves focus to the checkout button if it is usable. Any other value
        ' runs checkout at once.
        If txtbhtm.Text = "" Then  '2014-11-15 21:25
            '增加选择行为
            Select Case Loc_Str_QTLS_Bhtm_Enter_Proc
                Case "不变"
                    txtbhtm.Focus()
                Case "结算按钮"
                    If BtnJs_Cash.Visible = True And BtnJs_Cash.Enabled = True Then BtnJs_Cash.Focus()
                Case Else '完成结算
                    BtnJs_cash_Click(Me, Nothing)
            End Select
            Exit Sub
        End If
        If cmbck.Text = "" Then
            MessageBox.Show("您还没有设置默认的零售仓库，请先选择仓库 或是 在菜单:【基本数据维护】-【管理门店信息及所属的仓库和机器】设置默认仓库")
            If cmbck.Visible = True And cmbck.Enabled = True Then cmbck.Focus()
            Exit Sub
        End If
        ' 1.先选择出条码,与活动
        Dim BHtm_sp_arr() As String
        Dim Bhtm_Spbh As String
        Dim Bht_Dj, Bht_Zk, Bht_kcsl As Decimal
        Dim Bht_Sl As Decimal '条形码自带的数量
        'a. 先选择 条形码
        Bhtm_Spbh = ""
        Bht_Dj = 0
        Bht_kcsl = 0
        Bht_Zk = 0
        Bht_Sl = 1
        Bhtm_Spbh = ""
        Bht_Dj = 0
        Bht_kcsl = 0
        Bht_Zk = 0
        ' When Select_TMC matches, the row is priced with Get_Ls_DjANDZk, using quantity 1 if
        ' Select_TMC returned Con_NotVal. Returned values other than Con_NotVal then override. The
        ' row is inserted directly, with no quantity prompt and no picker.
        If MyProg.Mdl_公共子程序.Select_TMC(txtbhtm.Text, OC_Curr_StoreName, "零售价",
                                           Bhtm_Spbh, Bht_Dj, Bht_kcsl, Bht_Zk, Bht_Sl) = True Then  '如果选择到条码的商品
            Ret_Input_Val(0).Spbh = Bhtm_Spbh
            Call Get_Ls_DjANDZk(Ret_Input_Val(0).Spbh, IIf(Bht_kcsl = Con_NotVal, 1, Bht_kcsl), Ret_Input_Val(0).Dj, Ret_Input_Val(0).Zk, Loc_Int_QTLS_chgdj)
            Ret_Input_Val(0).Sl = Bht_kcsl
            If Bht_Dj <> Con_NotVal Then Ret_Input_Val(0).Dj = Bht_Dj
            If Bht_Sl <> Con_NotVal Then Ret_Input_Val(0).Zk = Bht_Sl
            GoTo GOTO_Insert_Row '2014/12/10 14:15
        End If
        ' When Check_HD returns True, the jump skips everything up to the final reset of the entry
        ' and quantity boxes.
        If Check_HD(Me, txtbhtm.Text) Then GoTo NotShow_Select_sp '即:不显示商品选择界面  表示选择商品 '说明已经执行完，可退出

        ' txtsl must hold a number even when the quantity will come from the prompt or a scale.
        If IsNumeric(txtsl.Text) = False Then
            MessageBox.Show("请先录入数量！")
            txtsl.Focus()
            Exit Sub
        End If
        ' 获取输入数量及价格
        Dim tmpSl As Decimal = 0
        ' With LOC_Int_QTLS_skip_num = 1 the quantity is asked for in a prompt that defaults to
        ' "1". The prompt repeats until the text is numeric.
        If LOC_Int_QTLS_skip_num = 1 Then
Get_SL:
            Dim tmpSl_Str As String = ""
            tmpSl_Str = InputBox("请录入数量:", "录入数量", "1")
            If IsNumeric(tmpSl_Str) = False Then
                MessageBox.Show("数量录入有误，请重新录入！")
                GoTo Get_SL
            End If
            tmpSl = CDec(tmpSl_Str)
        Else
            '2015-3-15 09:38 读取数量--如有秤，则读书
            If LOC_Int_TaiChen_DaHua_JJC_Use = 1 And LOC_Str_TaiChen_type.ToUpper = "大华acs系列".ToUpper Then
                '用计价秤，则取计价秤的数值
                Prompt_Flag = False
                If Serial_Open(Me.SerialPort_Dahua) = False Then GoTo GetTc_SL
                If send_data(Me.SerialPort_Dahua, "P") = False Then GoTo GetTc_SL '获取数量
                ' This loop waits until the port is closed, or closes it when the scale has not
                ' answered in 3 seconds; the quantity typed is used then. DoEvents keeps the form
                ' processing messages meanwhile.
                Dim Scale_Wait_End As Date = Now.AddSeconds(3)
                While True
                    System.Windows.Forms.Application.DoEvents()
                    If Me.SerialPort_Dahua.IsOpen = False Then Exit While
                    If Now > Scale_Wait_End Then
                        Serial_Close(Me.SerialPort_Dahua)
                        MessageBox.Show("称没有回应，使用录入的数量！")
                        Exit While
                    End If
                End While
            End If
            ' For this scale the weight is read directly. A reading of zero or less puts "1" in
            ' txtsl, and any other reading is written using OC_format_Num.
            If LOC_Int_TaiChen_DaHua_JJC_Use = 1 And LOC_Str_TaiChen_type.ToUpper = "顶尖OS2".ToUpper Then
                If LOC_Int_TaiChen_DaHua_JJC_Use = 1 And LOC_Str_TaiChen_type.ToUpper = "顶尖OS2".ToUpper Then
                    Dim WEIGHT_tmp As Decimal = TCDj.Mdl_TCDj.getweight(LOC_Str_TaiChen_DaHua_PortName, LOC_Int_TaiChen_DaHua_Baudrate)
                    If WEIGHT_tmp <= 0 Then
                        txtsl.Text = "1"
                    Else
                        txtsl.Text = WEIGHT_tmp.ToString(OC_format_Num)
                    End If
                End If
            End If
GetTc_SL:
            ' Every path except the prompt ends here and takes the quantity from txtsl, which a
            ' scale may have just updated.
            tmpSl = CDec(txtsl.Text)
        End If
        ' Quantities above OC_Max_Val are refused. A negative quantity records a return, so it
        ' needs the "零售退货" right.
        If tmpSl > OC_Max_Val Then
            MessageBox.Show("您录入的数量过大！")
            Exit Sub
        End If
        If tmpSl < 0 Then
            If OC_Check_Ygqx("零售退货", False, "") = False Then
                MessageBox.Show("您没有退货的权限，不能用负数量进行销售!")
                Exit Sub
            End If
        End If
        '.2014-12-10 12:20秘革改进：
        BHtm_sp_arr = Select_Simp_sp("多选", txtbhtm.Text, cmbck.Text, IIf(optth.Checked = True, "增加", "减少"), LOC_Int_QTLS_nodisp_zerokc <> 0, Compare_mode)
        If IsNothing(BHtm_sp_arr) = True Then
            MyProg.Mdl_公共子程序.PlaySound_Fn(MyVal.Con_SoundType.Input_Sp_Err, False, "")
            Dim frmprompt_nosp_tmp As New frmprompt_nosp
            ' The extra line about hidden zero-stock items is shown only in sale mode and only
            ' when the setting is exactly 1.
            If optth.Checked = True Or LOC_Int_QTLS_nodisp_zerokc = 0 Then
                frmprompt_nosp_tmp.lbtext.Text = "查不到该商品，请检查编码输入是否有误!"
            Else '零库存商品不显示,进行提醒
                frmprompt_nosp_tmp.lbtext.Text = "查不到该商品，请检查编码输入是否有误 " & IIf(LOC_Int_QTLS_nodisp_zerokc = 1, vbCrLf & vbCrLf & "当前设置:零库存商品不显示!", "")
            End If
            Call frmprompt_nosp_tmp.ShowDialog()
            txtbhtm.Focus()
            Exit Sub
        End If
        Select Case BHtm_sp_arr(0)
            Case "库存不足", "无选择"
                txtbhtm.Focus()
                Exit Sub
        End Select
        ' 2.批量增加
        Dim Sl_tmp As Decimal
        Dim i As Integer
        Sl_tmp = tmpSl
        ' Each picked code starts from the same base quantity Sl_tmp. With the scale enabled,
        ' items that Sp_Get_Czsp_Flag rejects get 1. For example, a 0.75 reading gives 0.75 to a
        ' weighed item and 1 to the others.
        For i = 0 To BHtm_sp_arr.GetUpperBound(0)
            tmpSl = Sl_tmp
            If LOC_Int_TaiChen_DaHua_JJC_Use = 1 AndAlso SP.Sp_Get_Czsp_Flag(BHtm_sp_arr(i)) = False Then
                tmpSl = 1
            End If
            If optxs.Checked = True Then
                ' The purchase-limit check adds the quantity already in the grid for the same
                ' code. Exiting here stops the remaining picked codes, but rows added earlier in
                ' this loop stay.
                If SP.SP_Check_xgsl(BHtm_sp_arr(i), tmpSl + Get_Sp_Dgv_hjSL(BHtm_sp_arr(i))) = False Then
                    MessageBox.Show("此商品是限购的，您销售的数量超出了限购数，不可以销售！")
                    txtbhtm.Focus()
                    Exit Sub
                End If
            End If
            Ret_Input_Val(0).Spbh = BHtm_sp_arr(i)
            Ret_Input_Val(0).Sl = tmpSl
            ' 再检查排斥
            Dim Do_ForgroundActiveChg_Rst As Integer = oem_捆绑销售_弹窗_选择_增加所有活动商品(Me, Ret_Input_Val(0).Spbh, Ret_Input_Val(0).Sl)
            If Do_ForgroundActiveChg_Rst = 0 Or Do_ForgroundActiveChg_Rst = -1 Then
                ' Every pass reuses element 0, so each call to 批量增加行 adds just this one code.
                Call Get_Ls_DjANDZk(Ret_Input_Val(0).Spbh, Ret_Input_Val(0).Sl, Ret_Input_Val(0).Dj, Ret_Input_Val(0).Zk, Loc_Int_QTLS_chgdj)
                批量增加行(False, "=")
            End If
        Next
        GoTo NotShow_Select_sp_批量增加行
GOTO_Insert_Row:
        批量增加行(False, "=")
NotShow_Select_sp: '表示已选择好 商品 [第三种方式： 导入  或  不选择  ] ,不需要 显示 选择商品时执行
NotShow_Select_sp_批量增加行: '显示完,  选择
        txtbhtm.Text = ""
        If chkdefault_sl.Checked = False Then txtsl.Text = "1"
        txtbhtm.Focus()
    End Sub
    ''' <summary>
    ''' Adds each element of Ret_Input_Val through Add_row, passing the opposite of Prompt_Flag as
    ''' the third argument. Rows that fail are recorded with their Sou_Text and a 1-based position.
    ''' The progress form appears only for more than one element, and its end flag can stop the loop
    ''' early.
    ''' </summary>
    Private Sub 批量增加行(ByVal Prompt_Flag As Boolean, ByVal Find_Mode As String, Optional ByVal Check_Input_conditon_flag As Boolean = True)
        ' Passing False as the third argument skips Check_Input_conditon.
        If Check_Input_conditon_flag And Check_Input_conditon() = False Then Exit Sub
        Dim frmproc_out As New frmproc_in(1, Ret_Input_Val.GetUpperBound(0) + 1)
        If Ret_Input_Val.GetUpperBound(0) > 0 Then frmproc_out.Show(Me)
        Call MyInData.Mdl_导入数据.InData_Err_Init()
        Dim i As Integer
        For i = 0 To Ret_Input_Val.GetUpperBound(0)
            If frmproc_out.Get_End_Flag = True Then Exit For
            frmproc_out.Add_1()
            System.Windows.Forms.Application.DoEvents()
            If Add_row(Ret_Input_Val(i), Find_Mode, IIf(Prompt_Flag = False, True, False), True, False) = False Then
                Call MyInData.Mdl_导入数据.InData_Err_AddRec(Ret_Input_Val(i).Sou_Text, i + 1)
            End If
        Next
        If frmproc_out.Visible = True Then Call frmproc_out.Close()
        frmproc_out = Nothing
        ' Scrolls so the last row is visible.
        If DGV.Rows.Count > 0 Then DGV.FirstDisplayedScrollingRowIndex = DGV.Rows.Count - 1
        ' After a full loop i is one past the last index. For example, three elements leave i = 3,
        ' which is clamped to 2 before the report.
        If i > Ret_Input_Val.GetUpperBound(0) Then
            i = Ret_Input_Val.GetUpperBound(0)
        End If
        If Prompt_Flag = True Then
            Call MyInData.Mdl_导入数据.InData_Err_Disp_Report(i, "")
        End If
    End Sub
#End Region
#Region "不同业务获取数据源"
    ''' <summary>
    ''' Rows come from the import arrays, indexes 0 through IN_Rec_num inclusive, each with Dj 0 and
    ''' Zk 1. Any failed row returns "" before JYWC runs, and otherwise JYWC's result with Js_type
    ''' is returned.
    ''' </summary>
    Public Function Hyxx_jf_Use(ByVal ck As String, ByVal hykh As String, ByVal Js_type As String) As String
        '(1-单据成功-----微信收款码
        '0--添加行失败,-1--无商品(后显示销售数与应发数不同),2-库存不够(后显示销售数与应发数不同),3-余额不够,4-写入成功)
        Dim il_Rec As Integer
        Dim Ret_Input_Val_alone As _Ret_Input_Val
        Clear_Val(True)
        cmbck.Text = ck
        lbhykh.Text = hykh
        ' The structure is reset once before the loop. Fields the loop never sets keep their
        ' default values.
        Ret_Input_Val_alone = Nothing
        For il_Rec = 0 To MyInData.Mdl_导入数据.IN_Rec_num
            Ret_Input_Val_alone.Spbh = MyInData.Mdl_导入数据.IN_spbh(il_Rec)
            Ret_Input_Val_alone.Sl = MyInData.Mdl_导入数据.IN_SL(il_Rec)
            Ret_Input_Val_alone.Dj = 0
            Ret_Input_Val_alone.Zk = 1
            If Add_row(Ret_Input_Val_alone, "=", False, False, False) = False Then Return ""
        Next
        Return JYWC(Js_type, "", "")
    End Function
    ''' <summary>
    ''' Fills an order from the import arrays with the stored price and discount. Warehouse and
    ''' member come from HY_wxxcx parameters, and the warehouse is later replaced by order_ckname.
    ''' </summary>
    Public Function wsc_proc(ByVal order_ckname As String, ByVal order_storename As String) As String
        Dim il_Rec As Integer
        Dim Ret_Input_Val_alone As _Ret_Input_Val
        Clear_Val(True)
        cmbck.Text = HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_ckname
        lbhykh.Text = HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.hykh
        Ret_Input_Val_alone = Nothing
        For il_Rec = 0 To MyInData.Mdl_导入数据.IN_Rec_num
            Ret_Input_Val_alone.Spbh = MyInData.Mdl_导入数据.IN_spbh(il_Rec)
            Ret_Input_Val_alone.Sl = MyInData.Mdl_导入数据.IN_SL(il_Rec)
            Ret_Input_Val_alone.Dj = MyInData.Mdl_导入数据.IN_DJ(il_Rec)
            Ret_Input_Val_alone.Zk = MyInData.Mdl_导入数据.IN_ZK(il_Rec)
            If Add_row(Ret_Input_Val_alone, False, False, False, True) = False Then Return ""
        Next
        '商家减免、配送费处理
        Dim pssfl_, pssfhj As Decimal '配送费分摊率、分摊合计
        Dim Per_sum_je_row, Per_row_dj As Decimal
        ' The delivery fee is spread in proportion to row amounts, each share rounded through
        ' Loa_Str_dj_xsd and capped at what remains. For example, with a fee of 5, goods of 100
        ' and rows of 60 and 40 ("0.00"), the rate is 0.05: the first row gets +3.00 (63) and the
        ' second +2.00 (42), leaving 0.
        If HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.psmoney > 0 Then
            pssfl_ = HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.psmoney / HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.hjspssmoney '分摊率
            pssfhj = HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.psmoney '分摊合计
            Dim il As Integer '调整行配送客户费用
            For il = 0 To DGV.Rows.Count - 1
                Per_sum_je_row = OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(il).Cells("金额").FormattedValue) '每行商品的金额
                Per_row_dj = (Per_sum_je_row * pssfl_).ToString(Loa_Str_dj_xsd)
                If Per_row_dj > pssfhj Then
                    Per_row_dj = pssfhj
                End If
                DGV.Rows(il).Cells("金额").Value = Per_sum_je_row + Per_row_dj '订单金额=商品金额+配送费分摊费
                pssfhj -= Per_row_dj '剩余配送费分摊用于下行
            Next
            '最后一行加上剩余的分摊费用金额
            If pssfhj > 0 Then DGV.Rows(DGV.Rows.Count - 1).Cells("金额").Value += pssfhj
            '修改行的单价
            For il = 0 To DGV.Rows.Count - 1
                Dim Per_row_Je As Decimal
                Per_row_dj = 0
                Per_sum_je_row = OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(il).Cells("金额").FormattedValue)
                Per_row_Je = OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(il).Cells("数量").FormattedValue)
                Per_row_dj = (Per_sum_je_row / Per_row_Je).ToString(Loa_Str_dj_xsd)
                DGV.Rows(il).Cells("单价").Value = Per_row_dj
            Next
        End If

        '增加商家减免
        If HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.sjdecmoney > 0 Then
            Dim sjdecl_, sjdechj As Decimal '商家减免分摊率、分摊合计
            Dim Per_sum_je_row_, Per_row_dj_ As Decimal
            Dim il As Integer
            sjdecl_ = HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.sjdecmoney / (HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.hjspssmoney + HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.psmoney) '分摊率
            sjdechj = HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.sjdecmoney '分摊合计
            For il = 0 To DGV.Rows.Count - 1
                Per_sum_je_row_ = OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(il).Cells("金额").FormattedValue) '每行商品的金额
                Per_row_dj_ = (Per_sum_je_row_ * sjdecl_).ToString(Loa_Str_dj_xsd)  '每行要调整的费用
                If Per_row_dj_ > sjdechj Then
                    Per_row_dj_ = sjdechj
                End If
                DGV.Rows(il).Cells("金额").Value = Per_sum_je_row_ - Per_row_dj_ '订单金额=商品金额-商家减免分摊
                sjdechj -= Per_row_dj_ '剩余商家减免分摊用于下行
            Next
            ' Any remainder is taken from the largest-amount row. On a tie the first such row
            ' wins, because the comparison is strict.
            If sjdechj > 0 Then
                '找到最大的金额行,把剩余的商家减免放进去
                Dim row_Max_je As Integer
                Dim Row_Max_je_val As Decimal
                row_Max_je = 0
                Row_Max_je_val = 0
                For il = 0 To DGV.Rows.Count - 1
                    If DGV.Rows(il).Cells("金额").Value > Row_Max_je_val Then
                        row_Max_je = il
                        Row_Max_je_val = DGV.Rows(il).Cells("金额").Value
                    End If
                Next
                DGV.Rows(row_Max_je).Cells("金额").Value = DGV.Rows(row_Max_je).Cells("金额").Value - sjdechj '订单金额=商品金额-剩余商家减免
            End If
            '修改行的单价
            For il = 0 To DGV.Rows.Count - 1
                Dim Per_row_Je As Decimal
                Per_row_dj = 0
                Per_sum_je_row = OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(il).Cells("金额").FormattedValue)
                Per_row_Je = OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(il).Cells("数量").FormattedValue)
                Per_row_dj = (Per_sum_je_row / Per_row_Je).ToString(Loa_Str_dj_xsd)
                DGV.Rows(il).Cells("单价").Value = Per_row_dj
            Next
        End If

        '重新合计一遍总数量金额
        Call JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
        ' The note records the order number and any delivery fee or discount, formatted to two
        ' decimals.
        cmbdjbz.Text = "微商城订单:" & HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.djbh
        If HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.psmoney > 0 Then
            cmbdjbz.Text &= ",收取配送费:" & HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.psmoney.ToString("0.00")
        End If
        If HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.sjdecmoney > 0 Then
            cmbdjbz.Text &= ",商家减免:" & HY_wxxcx.mdl_wxxcx_hy_para.ORDER_INFO.sjdecmoney.ToString("0.00")
        End If
        ' The order's warehouse is added to the list before being selected, so the text set here
        ' matches an item.
        cmbck.Items.Add(order_ckname)
        cmbck.Text = order_ckname
        txtStoreName.Text = order_storename
        Return JYWC(MyVal.Con_QTJS_Type.Wsc, "", "")  '写入单据
    End Function

    ''' <summary>
    ''' Builds a return from imported rows, including each row's promotion name and type. It saves
    ''' through JYWC with the source number, and only then updates the source sale.
    ''' </summary>
    Public Function TH_Sou_Djbh(ByVal Hykh As String, ByVal ywy As String, ByVal SouDjbh As String, ByVal djbz As String, ByVal ALL_Flag As Boolean) As String
        Dim il_Rec As Integer
        Dim Ret_Input_Val_alone As _Ret_Input_Val
        Clear_Val(True)
        Chg_Sale_Mode(True)
        Input_HY(Hykh)
        Ret_Input_Val_alone = Nothing
        For il_Rec = 0 To MyInData.Mdl_导入数据.IN_Rec_num
            Ret_Input_Val_alone.Spbh = MyInData.Mdl_导入数据.IN_spbh(il_Rec)
            Ret_Input_Val_alone.Sl = MyInData.Mdl_导入数据.IN_SL(il_Rec)
            Ret_Input_Val_alone.Dj = MyInData.Mdl_导入数据.IN_DJ(il_Rec)
            Ret_Input_Val_alone.Zk = MyInData.Mdl_导入数据.IN_ZK(il_Rec)
            Ret_Input_Val_alone.HDname = MyInData.Mdl_导入数据.IN_HDname(il_Rec)
            Ret_Input_Val_alone.HDtype = MyInData.Mdl_导入数据.IN_HDtype(il_Rec)
            If Add_row(Ret_Input_Val_alone, "=", False, True, False) = False Then Return ""
        Next
        cmbdjbz.Text = "原零售单号:" & SouDjbh '用于保存原零售单号
        If djbz <> "" Then
            cmbdjbz.Text &= " 退货原因:" & djbz
        End If
        Dim Next_Djbh As String
        ' An empty result means nothing was saved, so the source records are left unchanged and ""
        ' is returned.
        Next_Djbh = JYWC(MyVal.Con_QTJS_Type.SouDjTh, SouDjbh, "")
        If Next_Djbh <> "" Then
            For il_Rec = 0 To MyInData.Mdl_导入数据.IN_Rec_num
                ' Each returned record adds its quantity to 已退货数 on the source detail row matched
                ' by the sale number and IN_ID. Single quotes in the number are doubled.
                CNmain.RunSql("update 零售明细表 set 已退货数=已退货数 + " & MyInData.Mdl_导入数据.IN_SL(il_Rec) & " where 单据编号='" & Replace(SouDjbh, "'", "''") & "' and id=" & MyInData.Mdl_导入数据.IN_ID(il_Rec))
            Next
            ' ALL_Flag chooses whether the source sale's note says whole or partial return,
            ' followed by the new return number.
            If ALL_Flag = True Then
                CNmain.RunSql("update 零售总表 set 单据备注=单据备注 + '，整单退货，退货单号:" & Replace(Next_Djbh, "'", "''") & "' where 单据编号='" & Replace(SouDjbh, "'", "''") & "'")
            Else
                CNmain.RunSql("update 零售总表 set 单据备注=单据备注 + '，部分退货，退货单号:" & Replace(Next_Djbh, "'", "''") & "' where 单据编号='" & Replace(SouDjbh, "'", "''") & "'")
            End If
            Return Next_Djbh
        End If
        Return ""
    End Function
#End Region

End Class

' Saves the wholesale sale document shown on this form and returns its number, or an empty string
' if anything stops it. Save_dj first runs checks, settles whether the document becomes a formal
' or a pending one, and for formal ones checks stock and the customer's debt limit and may collect
' a WeChat or Alipay payment. It then writes the header, lines, stock changes, stock ledger,
' receipt, customer balance, history and pictures inside one CNmain transaction. Every failure
' inside that block jumps to Err or lands in Catch, both of which roll back while the transaction
' is open. After commit it does cleanup, logging, optional deletion of the source pending document
' and optional printing.
Option Compare Text

Imports System.IO.File
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.Util
Imports F2FPayDll
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.OffLineSale
Imports WindowsApplication1.Wxxcx

Partial Public Class frmpf
	Inherits Form

	''' <summary>
	''' Work_type "保存" saves and "审核" audits straight to a formal document. A Default_save_type of
	''' Pf_zsd or Pf_ydd skips the type dialog, and it also suppresses the success messages and
	''' print prompt further down.
	''' </summary>
	Private Function Save_dj(ByVal Work_type As String, ByVal Default_save_type As String) As String
		Save_dj = ""
		Dim Wmsp_Type As Int32
		Dim Wmsp_Zkl As Decimal
		Dim Sales_ck_Qty_Str() As String = Nothing
		Dim ckqty_index As Int32 = -1
		Dim trans_commit_cur_Flag As Boolean = False
		Dim Dj_Type As String
		' These three checks run before any prompt or write, and any failure returns "" with
		' nothing changed.
		If Check_Save() = False Then Exit Function
		If END_QCJZ(False) = False Then Exit Function
		If Check_JZ_Date(DTPrq.Value) = False Then Exit Function
		Dj_Type = ""
		Select Case Work_type
			Case "保存"
				Select Case Default_save_type
					Case YwDj_Type.Pf_zsd,
						YwDj_Type.Pf_ydd
						Dj_Type = Default_save_type
					Case Else
						Dim Dj_save_type As New Frmdjsavetype_select(YwDj_Type.Pf_zsd)
						If Dj_save_type Is Nothing OrElse Dj_save_type.IsDisposed = True Then Exit Function
						' Yes means formal (Pf_zsd) and No means pending (Pf_ydd). Any other
						' result, such as closing the dialog, aborts the save.
						Dim Type_id As Int32 = Dj_save_type.ShowDialog
						Dj_save_type.Dispose()
						Select Case Type_id
							Case System.Windows.Forms.DialogResult.Yes
								Dj_Type = YwDj_Type.Pf_zsd
							Case System.Windows.Forms.DialogResult.No
								Dj_Type = YwDj_Type.Pf_ydd
							Case Else
								Exit Function
						End Select
				End Select
			Case "审核"
				Dj_Type = YwDj_Type.Pf_zsd
		End Select

		Dim SP As New Class_SP					  '新建收款类
		If SP.check_dgv_bkid_exist(DGV, True) = False Then Exit Function

		' Sale quantities are negated so they read as stock leaving the warehouse. Selling 5
		' passes -5 to SPKC_Check_FKC, while a return keeps +5.
		If Dj_Type = YwDj_Type.Pf_zsd And
			Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then							 '审核且非差价调整单审核时检查库存数量
			ReDim Check_Kcsl_SPBH(DGV.Rows.Count - 1)
			ReDim Check_Kcsl_SL(DGV.Rows.Count - 1)
			For csx As Int32 = 0 To DGV.Rows.Count - 1
				Check_Kcsl_SPBH(csx) = DGV.Rows.Item(csx).Cells("商品编号").Value
				Check_Kcsl_SL(csx) = DGV.Rows.Item(csx).Cells("数量").Value
				If TH_Flag = False Then '退货时不检查
					Check_Kcsl_SL(csx) *= -1
				End If
			Next
			Dim Csp As New Class_SP
			If Csp.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_SL, cmbck.Text, True) = False Then Exit Function

			' The debt-limit check runs only for sales, and a limit of 0 or less disables it.
			' Example: limit 1000, existing debt 800 and this document's 300 make 1100 > 1000,
			' which triggers it. "提醒" lets the user continue; "不允许开单" blocks. Any other setting
			' value shows nothing and goes on.
			If TH_Flag = False And LOA_Str_PF_QKCSX_TX <> "不提醒" Then
				'当销售审核开单的时候检查一下，客户的欠款是否有超过上限，如果超过上限提示不允许开单
				'如果该客户没有设置欠款上限则不检查
				Dim KH_qksx As Decimal = KH.Get_kh_qksx(Uc_kh1.GetBh)
				If KH_qksx > 0 Then
					Dim KH_KH_yszk As Decimal = KH.Get_kh_yszk(Uc_kh1.GetBh)
					If OC_DbFiledVal_Ret_DecimalVal(txtyszk.Text) + KH_KH_yszk > KH_qksx Then
						Dim str As String = "客户欠款超出上限【" & KH_qksx.ToString("0.00") & "】!"
						str = str & vbCrLf & vbCrLf & "客户已欠款: " & KH_KH_yszk.ToString("0.00")
						str = str & vbCrLf & "当前单据欠款: " & OC_DbFiledVal_Ret_DecimalVal(txtyszk.Text).ToString("0.00")
						str = str & vbCrLf & "累计欠款将达到: " & (KH_KH_yszk + OC_DbFiledVal_Ret_DecimalVal(txtyszk.Text)).ToString("0.00")
						Select Case LOA_Str_PF_QKCSX_TX
							Case "提醒"
								str &= vbCrLf & vbCrLf & " 确认继续保存审核单据吗？"
								If MessageBox.Show(str, "欠款上限", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Function
							Case "不允许开单"
								str &= vbCrLf & vbCrLf & " 不可以再审核为正式单据!"
								MessageBox.Show(str)
								Exit Function
						End Select
					End If
				End If
			End If
		End If

		Cursor = Cursors.WaitCursor 'Wait Cursor
		Dim COM_SP As New Class_SP
		Dim rd_zb As OleDb.OleDbDataReader = Nothing

		' Payment is collected before the transaction starts, and only for formal documents with a
		' nonzero amount. Pay gets the amount rounded to two decimals by formatting. A non-empty
		' result replaces cmbjsfs.Text, so it is stored as jsfs on the header and the receipt.
		If Dj_Type = YwDj_Type.Pf_zsd Then
			Dim Current_Je As Decimal = 0
			If IsNumeric(txtysje.Text) Then Current_Je = txtysje.Text
			If Current_Je <> 0 Then
				Select Case cmbjsfs.Text
					Case "微信",
						"支付宝"
						' Zero was already excluded above, so this catches negative amounts such
						' as refunds.
						If Current_Je <= 0 Then
							MessageBox.Show("微信 \ 支付宝的结算不可以使用负金额!" & vbCrLf & vbCrLf & "本次收款金额小于等于0")
							Cursor = Cursors.Default
							Exit Function
						End If
						Dim auth_code As String = Pay(CDec(Current_Je.ToString("0.00")), "") '获取微信支付信息
						If auth_code = "" Then
							Cursor = Cursors.Default
							Exit Function
						Else
							cmbjsfs.Text = auth_code
						End If
				End Select
			End If
		End If

		CNmain.BeginTransaction()
		' This flag tells Catch and Err to roll back. It is cleared right after Commit, so
		' failures in the post-commit steps never attempt a rollback.
		trans_commit_cur_Flag = True

		Try
			Dim newrd_zb As New MyDJ._DJStruct_Pfd_ZB
			' When an existing document is being re-saved, a formal save takes a fresh number. A
			' pending save deletes the old document under its original type and reuses its number.
			If Sou_djbh <> "" Then
				Txtdjbh.Text = Sou_djbh
				If Dj_Type = YwDj_Type.Pf_zsd Then
					Txtdjbh.Text = GetORSet_New_Djbh(Dj_Type, True, True)
				Else
					If Del_YWDJ(Sou_Dj_Type, New String() {Txtdjbh.Text}, False, False) = False Then GoTo Err
				End If
			Else
				Txtdjbh.Text = GetORSet_New_Djbh(Dj_Type, True, True)
			End If
			' Customer and daily serial numbers are drawn only for formal documents. Pending ones
			' store zero in the serial format.
			If Dj_Type = YwDj_Type.Pf_zsd Then
				Txtkhlsh.Text = KH.SetAndRet_New_KhLsh(Uc_kh1.GetBh)
				txtdrlsh.Text = KH.Get_New_pfdrLsh(DTPrq.Value)
			Else
				Txtkhlsh.Text = 0.ToString(OC_format_Lsh)
				txtdrlsh.Text = 0.ToString(OC_format_Lsh)
			End If


			If Txtdjbh.Text = "" Then GoTo Err
			newrd_zb.djbh = Txtdjbh.Text				'保存表头信息
			newrd_zb.ck = cmbck.Text
			newrd_zb.djbz = cmbdjbz.Text
			newrd_zb.drlsh = txtdrlsh.Text
			newrd_zb.gh = OC_Curr_Gh
			' Cost, rebate and consignment totals start at zero and are summed row by row below.
			' Header amounts come from the text boxes, and non-numeric text leaves them at 0.
			newrd_zb.hjcbje = 0
			newrd_zb.hjfdje = 0
			newrd_zb.HjDxje = 0
			newrd_zb.hjmlje = 0
			newrd_zb.hjmll = 0
			newrd_zb.HjDxje = 0
			newrd_zb.hjje = 0
			If IsNumeric(txthjje.Text) Then newrd_zb.hjje = txthjje.Text
			newrd_zb.hjql = 0
			If IsNumeric(txtqlje.Text) Then newrd_zb.hjql = txtqlje.Text
			newrd_zb.hjsl = 0
			If IsNumeric(txthjsl.Text) Then newrd_zb.hjsl = txthjsl.Text
			newrd_zb.hjysje = 0
			If IsNumeric(txtysje.Text) Then newrd_zb.hjysje = txtysje.Text
			newrd_zb.hjyszk = 0
			If IsNumeric(txtyszk.Text) Then newrd_zb.hjyszk = txtyszk.Text
			newrd_zb.StoreName = OC_Curr_StoreName
			newrd_zb.jsfs = cmbjsfs.Text
			newrd_zb.khbh = Uc_kh1.GetBh
			newrd_zb.khlsh = Txtkhlsh.Text
			' The chosen date gets the current time and is written back to DTPrq. The ledger and
			' receipt below then carry the same timestamp. The payment deadline is set to the end
			' of its day.
			newrd_zb.rq = CDate(DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time))
			DTPrq.Value = newrd_zb.rq
			newrd_zb.skqx_date = CDate(dtpskqx.Value.ToString(OC_format_Date) & " 23:59:59")
			dtpskqx.Value = newrd_zb.skqx_date
			newrd_zb.th = IIf(TH_Flag, "退货", "销售")
			newrd_zb.ywy = cmbywy.Text
			newrd_zb.zf = IIf(ZF_Flag, "作废", "有效")
			newrd_zb.JgType = cmbJgType.Text
			newrd_zb.Jqbh = OC_Curr_jqbh
			newrd_zb.Dj_Type = Cur_Dj_Type
			newrd_zb.Prn_times = 0
			newrd_zb.Prn_DateTime_Str = ""
			newrd_zb.thjd = cmbthjd.Text

			For cpx As Int32 = 0 To DGV.Rows.Count - 1
				Dim newrd_mx As New MyDJ._DJStruct_Pfd_MX
				newrd_mx.djbh = newrd_zb.djbh
				newrd_mx.spbh = DGV.Rows(cpx).Cells.Item("商品编号").Value
				newrd_mx.sl = DGV.Rows(cpx).Cells.Item("数量").Value
				newrd_mx.dj = DGV.Rows(cpx).Cells.Item("单价").Value
				newrd_mx.zk = DGV.Rows(cpx).Cells.Item("折扣").Value
				' The discounted price is price times discount factor, for example 10 × 0.9 = 9.
				newrd_mx.zkdj = newrd_mx.dj * newrd_mx.zk
				newrd_mx.je = DGV.Rows(cpx).Cells.Item("金额").Value
				newrd_mx.bz = DGV.Rows(cpx).Cells.Item("备注").Value.ToString
				newrd_mx.Xlh = DGV.Rows(cpx).Cells.Item("序列号").Value.ToString
				newrd_mx.thsl = OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(cpx).Cells.Item("提货数量").Value.ToString)
				newrd_mx.thrq = OC_DbFiledVal_Ret_StrVal(DGV.Rows(cpx).Cells.Item("提货日期").Value.ToString)

				' When check_sp_is_wmsp reports the product and Wmsp_Type is 1, cost comes from
				' the discounted price. Example: Wmsp_Zkl 20 and zkdj 9 give (1 − 0.2) × 9 = 7.2.
				' Otherwise the stored cost price is used.
				Dim Dqsp_is_wmsp As Boolean = COM_SP.check_sp_is_wmsp(newrd_mx.spbh, Wmsp_Type, Wmsp_Zkl)
				If Wmsp_Type = 1 And Dqsp_is_wmsp = True Then
					newrd_mx.cbdj = (1 - Wmsp_Zkl / 100) * newrd_mx.zkdj
				Else
					newrd_mx.cbdj = COM_SP.Get_Sp_Dj(newrd_mx.spbh, "成本单价")					   '获取成本单价
				End If

				newrd_mx.cbje = CDec(newrd_mx.sl * newrd_mx.cbdj)
				If DGV.Rows(cpx).Cells.Item("返点商品").Value = False Then		  '计算返点
					newrd_mx.fdl = 0
					newrd_mx.fdje = 0
				Else
					newrd_mx.fdl = DGV.Rows(cpx).Cells.Item("返点率").Value
					' Rebate is amount times rate, rounded by formatting with LOA_Str_dj_xsd and
					' parsing back. Example: 100 × 0.05 = 5.
					newrd_mx.fdje = CDec((newrd_mx.je * newrd_mx.fdl).ToString(LOA_Str_dj_xsd))
				End If

				If DGV.Rows(cpx).Cells.Item("代销商品").Value = False Then		  '计算代销
					newrd_mx.Dxds = 0
					newrd_mx.Dxje = 0
				Else
					newrd_mx.Dxds = DGV.Rows(cpx).Cells.Item("代销点数").Value
					newrd_mx.Dxje = CDec((newrd_mx.je * newrd_mx.Dxds).ToString(LOA_Str_dj_xsd))
				End If

				' Margins are computed on the grid's positive values. For returns they are negated
				' afterwards together with the other amounts.
				newrd_mx.mlje = newrd_mx.je - newrd_mx.cbje						 'mlje表示不含返点的利润额
				newrd_mx.mll = Cmp_Mll(newrd_mx.je, newrd_mx.mlje)				 'mll表示不含返点的利润率

				' Header totals accumulate unsigned values. The header is negated once after the
				' loop for returns, so each row must not add signed values here.
				newrd_zb.hjfdje += newrd_mx.fdje
				newrd_zb.hjcbje += newrd_mx.cbje
				newrd_zb.HjDxje += newrd_mx.Dxje				'统计单据合计代销金额
				If TH_Flag = True Then
					newrd_mx.sl = newrd_mx.sl * (-1)
					newrd_mx.je = newrd_mx.je * (-1)
					newrd_mx.cbje = newrd_mx.cbje * (-1)
					newrd_mx.fdje = newrd_mx.fdje * (-1)
					newrd_mx.Dxje = newrd_mx.Dxje * (-1)
					newrd_mx.mlje = newrd_mx.mlje * (-1)
					newrd_mx.mll = newrd_mx.mll * (-1)
				End If

				' The line row is written before its stock effects, all inside the same
				' transaction.
				If PFD_ADD_MXB(newrd_mx, Dj_Type, newrd_zb.Dj_Type) = False Then GoTo Err
				If Dj_Type = YwDj_Type.Pf_zsd Then
					If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
						' The stock change is the negated stored quantity. A sale of 5 gives -5,
						' and a return, already stored as -5, gives +5. Price-difference
						' adjustments skip stock and serial numbers entirely.
						If COM_SP.SPKC_Add(newrd_mx.spbh, newrd_zb.ck, newrd_mx.sl * (-1), False, IIf(TH_Flag = False, True, False), DTPrq.Value.ToString(OC_format_DateTime), True, newrd_mx.sl) = False Then GoTo Err
						' Rows that reduce stock while online are queued by product code, growing
						' the array one slot at a time. SP_KCSL_cj_proc handles the queue only
						' after commit.
						If newrd_mx.sl * (-1) < 0 And Cur_OffLine_State_Flag = False Then        '如果当前是负库存记录并且为非断网销售方式，则将其写入待更新列表
							ckqty_index += 1
							ReDim Preserve Sales_ck_Qty_Str(ckqty_index)
							Sales_ck_Qty_Str(ckqty_index) = newrd_mx.spbh
						End If
						If TH_Flag = False Then    '销售时串号出库
							If COM_SP.Xlh_Sale_Add(newrd_mx.spbh, newrd_mx.Xlh, newrd_zb.rq.ToString("yyyy-MM-dd"), newrd_zb.djbh, newrd_zb.khbh, YwDj_Type.Pf_zsd) = False Then GoTo Err
						Else					 '退货时串号入库
							If COM_SP.Xlh_Sale_Zf_Or_Th(newrd_mx.spbh, newrd_mx.Xlh, newrd_zb.djbh, "退货") = False Then GoTo Err
						End If
					End If

					' A ledger row is written for every formal row, including price-difference
					' adjustments. For those, quantity and cost are zero but the amount is still
					' recorded. Signs are flipped, so a sale shows negative quantity and amount.
					COM_SP.Kcdtb.djbh = newrd_zb.djbh
					COM_SP.Kcdtb.dwbh = newrd_zb.khbh
					COM_SP.Kcdtb.dwmc = Uc_kh1.Getmc
					COM_SP.Kcdtb.rq = DTPrq.Value.ToString(OC_format_DateTime)
					COM_SP.Kcdtb.ywlx = Cur_Dj_Type
					COM_SP.Kcdtb.ck = newrd_zb.ck
					COM_SP.Kcdtb.spbh = newrd_mx.spbh
					COM_SP.Kcdtb.sl = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, newrd_mx.sl * (-1), 0)
					COM_SP.Kcdtb.dj = newrd_mx.zkdj
					COM_SP.Kcdtb.je = newrd_mx.je * (-1)
					COM_SP.Kcdtb.cbdj = newrd_mx.cbdj
					COM_SP.Kcdtb.cbje = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, newrd_mx.cbje * (-1), 0)
					COM_SP.Kcdtb.gh = newrd_zb.gh
					COM_SP.Kcdtb.ywy = newrd_zb.ywy
					COM_SP.Kcdtb.fdl = newrd_mx.fdl
					COM_SP.Kcdtb.fdje = newrd_mx.fdje * (-1)
					COM_SP.Kcdtb.Dxds = newrd_mx.Dxds
					COM_SP.Kcdtb.Dxje = newrd_mx.Dxje * (-1)
					COM_SP.Kcdtb.StoreName = txtStoreName.Text
					COM_SP.Kcdtb.Jqbh = OC_Curr_jqbh

					If COM_SP.kcdtb_add(COM_SP.Kcdtb) = False Then GoTo Err			   '写入库存流水表
				End If
			Next	'Next 行遍历

			' Header margin uses the total from the text box minus the summed row costs.
			newrd_zb.hjmlje = newrd_zb.hjje - newrd_zb.hjcbje				 'hjmlje 表示不含返点的利润额
			newrd_zb.hjmll = Cmp_Mll(newrd_zb.hjje, newrd_zb.hjmlje)			 'hml  表示不含返点的利润率
			If TH_Flag = True Then
				newrd_zb.hjsl = newrd_zb.hjsl * (-1)
				newrd_zb.hjje = newrd_zb.hjje * (-1)
				newrd_zb.hjysje = newrd_zb.hjysje * (-1)
				newrd_zb.hjql = newrd_zb.hjql * (-1)
				newrd_zb.hjyszk = newrd_zb.hjyszk * (-1)
				newrd_zb.hjcbje = newrd_zb.hjcbje * (-1)
				newrd_zb.hjfdje = newrd_zb.hjfdje * (-1)
				newrd_zb.HjDxje = newrd_zb.HjDxje * (-1)
				newrd_zb.hjmlje = newrd_zb.hjmlje * (-1)
				newrd_zb.hjmll = newrd_zb.hjmll * (-1)
			End If

			If PFD_ADD_ZB(newrd_zb, Dj_Type) = False Then GoTo Err			 '保存销售单
			If Dj_Type = YwDj_Type.Pf_zsd Then
				If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
					If Pfdj_Add() = False Then GoTo Err
				End If

				' The receipt has one detail line whose remaining debt is total minus paid minus
				' discount. Example: 1000 − 600 − 50 = 350. The note gets a prefix only when
				' something was paid or discounted.
				Dim str As String = ""				   '写入客户收款表
				Dim Newrd_Skd_Zb As New MyDJ._DJStruct_Skd_ZB
				Newrd_Skd_Zb.djbh = ""
				Newrd_Skd_Zb.Bz = IIf(CDec(newrd_zb.hjysje) <> 0 Or CDec(newrd_zb.hjql) <> 0, "单据保存时收款_", "") & newrd_zb.djbz
				Newrd_Skd_Zb.DjType = Cur_Dj_Type
				Newrd_Skd_Zb.DjType_djbh = Txtdjbh.Text
				Newrd_Skd_Zb.DwType = YwDj_DwType.Kh
				Newrd_Skd_Zb.DwType_Dwbh = Uc_kh1.GetBh
				Newrd_Skd_Zb.Skje = newrd_zb.hjysje
				Newrd_Skd_Zb.Qlje = newrd_zb.hjql
				Newrd_Skd_Zb.Dec_YSkje = 0
				Newrd_Skd_Zb.StoreName = newrd_zb.StoreName
				Newrd_Skd_Zb.Jsr = newrd_zb.gh
				Newrd_Skd_Zb.Jsfs = newrd_zb.jsfs
				Newrd_Skd_Zb.DjJe = newrd_zb.hjje
				Newrd_Skd_Zb.Rq = DTPrq.Value
				Newrd_Skd_Zb.Jqbh = OC_Curr_jqbh
				Newrd_Skd_Zb.ZF_state = YwDj_Zt.YXDJ
				Newrd_Skd_Zb.cz_bz = ""

				Dim Newrd_Skd_Mx As New MyDJ._DJStruct_Skd_mx
				Newrd_Skd_Mx.djbh = ""
				Newrd_Skd_Mx.Xh = 1
				Newrd_Skd_Mx.Rq = Newrd_Skd_Zb.Rq
				Newrd_Skd_Mx.Skqx = ""
				Newrd_Skd_Mx.Zje = Newrd_Skd_Zb.DjJe
				Newrd_Skd_Mx.Sou_Qkje = Newrd_Skd_Zb.DjJe
				Newrd_Skd_Mx.Bcskje = Newrd_Skd_Zb.Skje
				Newrd_Skd_Mx.BcQlje = Newrd_Skd_Zb.Qlje
				Newrd_Skd_Mx.New_Qkje = Newrd_Skd_Mx.Zje - Newrd_Skd_Mx.Bcskje - Newrd_Skd_Mx.BcQlje
				Newrd_Skd_Mx.Ywlx = Cur_Dj_Type
				Newrd_Skd_Mx.Ywlx_djbh = Newrd_Skd_Zb.DjType_djbh

				str = Skd_Add(Newrd_Skd_Zb, New MyDJ._DJStruct_Skd_mx() {Newrd_Skd_Mx})
				' Skd_Add signals failure with an empty string. Customer balances are updated only
				' after the receipt is written.
				If str = "" Then GoTo Err
				If KH.Kh_Je_Chg(Uc_kh1.GetBh(), newrd_zb.hjje, newrd_zb.hjysje, 0, newrd_zb.hjql) = False Then GoTo Err
			End If

			' A plain save adds a new history entry. An audit moves the source pending document's
			' history onto the new formal number.
			If Work_type = "保存" Then
				If Dj_Operation_History_Add(Dj_Type, Txtdjbh.Text, "保存单据", "") = False Then GoTo Err
			Else
				If Dj_Operation_History_Chg(YwDj_Type.Pf_ydd, Sou_djbh, YwDj_Type.Pf_zsd, Txtdjbh.Text) = False Then GoTo Err
			End If

			' Pictures are saved under the Pf_zsd type for both formal and pending documents.
			If ywdj_pic.ywdj_pic.ywdj_save(YwDj_Type.Pf_zsd, Txtdjbh.Text, UC_ywdj_pic_list1) = False Then GoTo Err

			CNmain.Commit()					   '提交事物
			trans_commit_cur_Flag = False
			' These calls run after commit, so their outcome cannot undo the saved document.
			If wxxcx_in_djbh <> "" Then deldj(wxxcx_in_djbh)
			COM_SP.SP_KCSL_cj_proc(Sales_ck_Qty_Str, cmbck.Text)
			Cursor = Cursors.Default			'由Wait Cursor恢复为Default鼠标指针
			' Messages, logging and the print prompt appear only for an interactive save without a
			' preset type. When a pending source becomes formal, a setting of 0 asks before
			' deleting the source; any other value deletes it automatically.
			If (Work_type = "保存" And Default_save_type = "") Then
				If Sou_djbh <> "" And Sou_Dj_Type = YwDj_Type.Pf_ydd And Dj_Type = YwDj_Type.Pf_zsd Then
					If LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
						If MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & newrd_zb.djbh & vbCrLf & vbCrLf & "是否要删除这张待审核单？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
							Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
							Sysrec_Add(Now, OC_Curr_Gh, "批发销售-单据保存-正式单据-单号:" & Txtdjbh.Text & ",客户:" & Uc_kh1.Getmc() & ",删除原待审核单据:" & Sou_djbh)
						End If
					Else
						Sysrec_Add(Now, OC_Curr_Gh, "批发销售-单据保存-" & IIf(Dj_Type = YwDj_Type.Pf_zsd, "正式单", "待审核") & "-单号:" & Txtdjbh.Text & ",客户:" & Uc_kh1.Getmc() & ",删除原待审核单据:" & Sou_djbh)
						Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
						MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & newrd_zb.djbh & vbCrLf & vbCrLf & "原待审核单据【" & Sou_djbh & "】已自动删除")
					End If
				Else
					Sysrec_Add(Now, OC_Curr_Gh, "批发销售-单据保存-" & IIf(Dj_Type = YwDj_Type.Pf_zsd, "正式单", "待审核") & "-单号:" & newrd_zb.djbh & ",客户:" & Uc_kh1.Getmc())
					MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & newrd_zb.djbh)
				End If

				If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
					' Sou_djbh is pointed at the new number before printing.
					Sou_djbh = Txtdjbh.Text
					Prn_Dj(Dj_Type, "", False, "")
				End If
			ElseIf Sou_djbh <> "" Then
				If Txtdjbh.Text <> Sou_djbh Then
					Sysrec_Add(Now, OC_Curr_Gh, "批发销售-单据审核为正式单-单号:" & newrd_zb.djbh & ",客户:" & Uc_kh1.Getmc() & ",删除原待审核单据:" & Sou_djbh)
					Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
				End If
			End If
			Save_dj = Txtdjbh.Text					   '返回单据编号
			Exit Function
		Catch ex As Exception
			Cursor = Cursors.Default
			If trans_commit_cur_Flag = True Then CNmain.Rollback()
			MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
			Save_dj = ""
		Finally
			If IsNothing(rd_zb) = False Then rd_zb.Close()
		End Try

' Shared target of every GoTo Err. The success path leaves at Exit Function, so this runs only on
' failure. It rolls back any open transaction and returns "".
Err:
		If trans_commit_cur_Flag = True Then CNmain.Rollback()						   '突发错误，回滚
		If IsNothing(rd_zb) = False Then rd_zb.Close()
		Cursor = Cursors.Default
		Save_dj = ""
	End Function
End Class

' Handles discounts, holds and reprints on the retail checkout form. The actions are a discount or
' price change on one line, a discount on the whole sale, suspending the current sale, recalling a
' suspended sale, and reprinting receipts. Each action first checks the operator's right with
' OC_Check_Ygqx; when that fails, frmenter asks for an authorising login before the action's own
' dialog opens. Discount changes pass the original and new price and discount to
' abort_dj.Mdl_异常结算单据.insert, then rewrite the row amount and hand JE_Row_Chg the row's old
' quantity and amount. Suspend and recall share the _JYGQ_REC record and both refresh the
' Str_Jygq_Num hold count.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports WindowsApplication1.MyDZFP
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDevice
Imports WindowsApplication1.MySpinfo
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.Prn_Page
Imports WindowsApplication1.MyQTLS
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.abort_dj

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 单品打折
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Chg_DPZK() As Boolean
        ' Returns True whenever the price dialog was shown, even if it was cancelled. False comes
        ' only from a failed check, a refused authorisation or an exception.
        Try
            '参数合法性检查
            If DGV.CurrentRow Is Nothing Then MessageBox.Show("您还没有选中商品，请点击表格选择商品！") : Return False

            ' A non-empty 活动类型 marks a row that belongs to a promotion, and such rows are blocked
            ' here.
            If DGV.CurrentRow.Cells("活动类型").Value.ToString <> "" Then
                MessageBox.Show("当前商品已参加了活动，不可以更改！")
                Return False
            End If

            '权限检查
            Dim Gh As String = OC_Curr_Gh
            ' A prompt appears only when the operator has neither right. Gh then holds the
            ' authorising employee, whose rights decide which fields the dialog enables.
            If OC_Check_Ygqx("零售_商品打折", False, "") = False And OC_Check_Ygqx("零售_商品更改单价", False, "") = False Then
                Dim f2 As New frmenter("零售_商品打折|零售_商品更改单价")
                If f2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
                Gh = f2.Cmbgh.Text
            End If

            Dim dr As DataGridViewRow = DGV.CurrentRow

            ' The dialog receives the row's quantity, price, discount, amount and minimum retail
            ' price.
            Dim FRM2 As New frmqt_DPZK(CDec(dr.Cells("数量").Value), _
CDec(dr.Cells("单价").Value), _
CDec(dr.Cells("折扣").Value), _
CDec(dr.Cells("金额").Value), _
CDec(dr.Cells("最低零售价").Value))

            ' The discount and amount fields share the discount right for Gh. The price field
            ' follows the price-change right.
            FRM2.nudzk.Enabled = OC_Check_Ygqx("零售_商品打折", False, Gh)
            FRM2.nudje.Enabled = FRM2.nudzk.Enabled
            FRM2.nuddj.Enabled = OC_Check_Ygqx("零售_商品更改单价", False, Gh)

            If FRM2.ShowDialog = Windows.Forms.DialogResult.OK Then

                '更改单品收入
                Dim sl_old As Decimal = CDec(dr.Cells("数量").Value)
                ' The old quantity and amount are captured before the cells are overwritten, so
                ' JE_Row_Chg can be given the row's previous values.
                Dim je_old As Decimal = CDec(dr.Cells("金额").Value)
                ' This runs before the grid changes, so the cells still hold the original price
                ' and discount, logged next to the dialog's new values.
                abort_dj.Mdl_异常结算单据.insert(YwDj_Type.Lsd, _
                                                 txtdjbh.Text, _
                                                 dr.Cells("商品编号").Value.ToString, _
                                                 CDec(dr.Cells("单价").Value), _
                                                 CDec(dr.Cells("折扣").Value), _
                                                 FRM2.nuddj.Value, _
                                                 FRM2.nudzk.Value, _
                                                 "单品打折: ￥" & FRM2.nuddj.Value.ToString & " x " & FRM2.nudzk.Value.ToString)
                ' An audit entry is written only when LOA_Int_Qtls_Sysrec_ALL is 1.
                If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                    Sysrec_Add(Now, OC_Curr_Gh, _
                                      "前台零售-单品打折-商品编号:" & dr.Cells("商品编号").Value.ToString & _
                                      ",原单价:" & CDec(dr.Cells("单价").Value).ToString(LOA_Str_dj_xsd) & _
                                      ",新单价:" & FRM2.nuddj.Value.ToString & _
                                      ",原折扣:" & CDec(dr.Cells("折扣").Value).ToString("0.0000") & _
                                      ",新折扣:" & FRM2.nudzk.Value.ToString)
                End If

                dr.Cells("单价").Value = FRM2.nuddj.Value
                dr.Cells("折扣").Value = FRM2.nudzk.Value
                ' The amount is price × quantity × discount, passed through je_to_zero. For
                ' example, 20 × 3 × 0.9 gives 54 before je_to_zero.
                dr.Cells("金额").Value = je_to_zero(CDec(dr.Cells("单价").Value * dr.Cells("数量").Value * dr.Cells("折扣").Value))
                ' The index is kept so the customer display reads the name and new price from the
                ' same row after the totals update.
                Dim rowIdx = dr.Index
                '更新合计信息
                JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, dr, sl_old, je_old)
                Pd_Disp("商品", DGV.Rows(rowIdx).Cells("商品名称").Value.ToString, CDec(DGV.Rows(rowIdx).Cells("单价").Value), CDec(txthjje.Text), 0)
            End If
            ' Focus is also set in Finally, so it returns to txtbhtm on early returns and errors
            ' too.
            txtbhtm.Focus()
            Return True
        Catch ex As Exception
            MessageBox.Show("单品打折失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            txtbhtm.Focus()
        End Try

    End Function

    Private Sub btnjyzk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjyzk.Click, mnujyzk.Click
        Chg_JYZK()
    End Sub

    ''' <summary>
    ''' Applies the order discount to every row outside a promotion, replacing any per-item
    ''' discount. The price stays unchanged except on zero-priced rows.
    ''' </summary>
    Private Function Chg_JYZK() As Boolean
        '交易折扣
        Try
            If OC_Check_Ygqx("交易折扣", False, "") = False Then
                Dim frm2 As New frmenter("交易折扣")
                If frm2.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Return False
            End If

            ' The dialog is seeded with the current order discount. Its txtzk text is later
            ' converted with CDec, so non-numeric input ends in the catch block.
            Dim frm1 As New frmqt_chg_zdzk(CDec(txtjyzk.Text))
            If frm1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Return False

            Dim zk_new As Decimal = CDec(frm1.txtzk.Text)

            If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                Sysrec_Add(Now, OC_Curr_Gh, _
                                  "前台零售-整单打折" & _
                                  ",原折扣:" & txtjyzk.Text & _
                                  ",新折扣:" & zk_new.ToString(OC_format_ZK_Xsd))
            End If

            ' txtjyzk is written before the loop, so each row reads back the value as formatted by
            ' OC_format_ZK_Xsd.
            txtjyzk.Text = zk_new.ToString(OC_format_ZK_Xsd)

            For Each dr As DataGridViewRow In DGV.Rows
                If dr.Cells("活动类型").Value.ToString <> "" Then Continue For

                Dim sl_old As Decimal = CDec(dr.Cells("数量").Value)
                Dim je_old As Decimal = CDec(dr.Cells("金额").Value)
                Dim zk As Decimal = CDec(txtjyzk.Text)
                ' This is a minimum-price floor. Take price 50, minimum 40 and discount 0.7: 35 is
                ' below 40, so zk becomes 0.8 and the effective price is 40. A zero-priced row
                ' with a positive minimum instead gets the minimum as its price and a discount of
                ' 1.
                If zk * dr.Cells("单价").Value < dr.Cells("最低零售价").Value Then
                    '单价为0价(定价商品)
                    If dr.Cells("单价").Value = 0 Then
                        '不能打折
                        dr.Cells("单价").Value = dr.Cells("最低零售价").Value
                        zk = 1
                    Else
                        zk = CDec(dr.Cells("最低零售价").Value / dr.Cells("单价").Value)
                    End If
                End If

                ' On zero-priced rows the price cell was already replaced above, so the minimum
                ' price is logged as the original price.
                abort_dj.Mdl_异常结算单据.insert(YwDj_Type.Lsd, _
                                                 txtdjbh.Text, _
                                                 dr.Cells("商品编号").Value.ToString, _
                                                 CDec(dr.Cells("单价").Value), _
                                                 CDec(dr.Cells("折扣").Value), _
                                                 CDec(dr.Cells("单价").Value), _
                                                 zk, _
                                                 "整单折扣:" & txtjyzk.Text)


                dr.Cells("折扣").Value = zk
                dr.Cells("金额").Value = je_to_zero(CDec(dr.Cells("单价").Value * dr.Cells("数量").Value * dr.Cells("折扣").Value))
                '更新合计信息
                JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, dr, sl_old, je_old)
            Next

            ' After all rows are updated, the customer display shows only the order total.
            Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)

            txtbhtm.Focus()
            Return True

        Catch ex As Exception
            MessageBox.Show("整单打折失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            txtbhtm.Focus()
        End Try


    End Function

    ''' <summary>
    ''' Suspends the sale. It needs grid rows, the right or an authorisation, a Yes confirmation,
    ''' and an OK from frmqt_jygq, which supplies the customer name, reference number, note and
    ''' date.
    ''' </summary>
    Private Sub btnjygq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjygq.Click, MnuJygq.Click
        Try
            If DGV.Rows.Count = 0 Then
                MessageBox.Show("没有交易信息需要挂起！")
                Return
            End If

            If OC_Check_Ygqx("零售_交易挂起", False, "") = False Then
                Dim frm1 As New frmenter("零售_交易挂起")
                If frm1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
            End If

            Dim dr As DialogResult = MessageBox.Show("您确认要将当前窗口的记录挂起吗?" & vbCrLf & vbCrLf & _
                                                     "可以使用【挂起取出】的功能导入回来" & vbCrLf & vbCrLf & _
                                                     "挂起的记录会一直保存,直至使用了【挂起取出】才会清除!", "交易挂起", MessageBoxButtons.YesNo)
            If dr = Windows.Forms.DialogResult.No Then Return

            '获得值
            Dim frm2 As New frmqt_jygq
            frm2.lbhjje.Text = txthjje.Text
            frm2.lbhjsl.Text = txthjsl.Text
            If frm2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
            Dim R As New _JYGQ_REC
            ' The array is sized to the row count. Each row stores only its code, quantity, price,
            ' discount, and promotion name and type.
            ReDim R.Add_Row_Field(DGV.Rows.Count - 1)
            For i As Integer = 0 To DGV.Rows.Count - 1
                R.Add_Row_Field(i).spbh = DGV.Rows(i).Cells("商品编号").Value
                R.Add_Row_Field(i).sl = DGV.Rows(i).Cells("数量").Value
                R.Add_Row_Field(i).Dj = DGV.Rows(i).Cells("单价").Value
                R.Add_Row_Field(i).Zk = DGV.Rows(i).Cells("折扣").Value
                R.Add_Row_Field(i).HDname = DGV.Rows(i).Cells("活动名称").Value
                R.Add_Row_Field(i).HDtype = DGV.Rows(i).Cells("活动类型").Value
            Next
            ' The header takes the store, terminal, totals as displayed, member details,
            ' warehouse, note, return flag, salesperson, order discount and txtgh.
            R.Gdstorename = OC_Curr_StoreName
            R.Gdjqbh = OC_Curr_jqbh
            R.Khmc = frm2.txtkhmc.Text
            R.Soudjbh = frm2.txtsoudjbh.Text
            R.Gdbz = frm2.cmbbz.Text
            R.Qdrq = frm2.DTPrq1.Value
            R.rq = Now
            R.hjsl = txthjsl.Text
            R.hjje = txthjje.Text
            R.hykh = lbhykh.Text
            R.hy_info = lbhy_info.Text
            R.ck = cmbck.Text
            R.djbz = cmbdjbz.Text
            R.th_flag = TH_Flag
            R.ywy = cmbywy.Text
            R.jyzk = txtjyzk.Text
            R.gh = txtgh.Text

            '保存
            If JYGQ_save(R) = False Then Return

            If LOA_Int_Qtls_Sysrec_ALL = 1 Then _
            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-挂单")

            ' The hold count is reread for this store and terminal after the save.
            Dim nm As Long = Read_Jygq_RecNum(OC_Curr_StoreName, OC_Curr_jqbh)
            Str_Jygq_Num = "有" & nm.ToString & "笔挂单"

            Clear_Val(False)

        Catch ex As Exception
            MessageBox.Show("交易挂起失败！" & vbCrLf & ex.Message)
        Finally
            ' Focus is restored only when the form and txtbhtm are visible and enabled.
            If Me.Visible = True And txtbhtm.Enabled = True And txtbhtm.Visible = True Then txtbhtm.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Recalls a suspended sale. It asks first when rows exist, because loading clears the grid.
    ''' </summary>
    Private Sub btnjytc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjytc.Click, Mnujytc.Click
        Try
            '判断当前grid中是否有数据
            If DGV.Rows.Count > 0 Then
                Dim dr As DialogResult = MessageBox.Show("当前已有商品录入，弹出交易操作会将这些录入内容清除，您确认要弹出吗？", "提示", MessageBoxButtons.YesNo)
                If dr = Windows.Forms.DialogResult.No Then Return
            End If

            Dim FRM2 As New frmqt_jytc()
            ' On cancel, the hold count is still refreshed before returning.
            If FRM2.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Dim aa As Long = Read_Jygq_RecNum(OC_Curr_StoreName, OC_Curr_jqbh)
                Str_Jygq_Num = "有" & aa.ToString & "笔挂单"
                Return
            End If

            ' An empty document number means nothing was chosen, and the method returns before the
            ' current sale is cleared.
            If FRM2.TC_REC_djbh = "" Then Return

            '先清空数据
            Clear_Val(False)

            '读取记录
            Dim R As New _JYGQ_REC
            If JYGQ_read_simp(FRM2.TC_REC_djbh, True, R) = False Then Return

            FRM2.Dispose()

            '装载数据
            TH_Flag = R.th_flag
            lbhykh.Text = R.hykh
            lbhy_info.Text = R.hy_info
            cmbck.Text = R.ck
            cmbdjbz.Text = R.djbz
            cmbywy.Text = R.ywy
            txtjyzk.Text = R.jyzk.ToString(OC_format_ZK_Xsd)

            ' Each saved row is rebuilt through Add_row, one call per array element.
            For i As Integer = 0 To R.Add_Row_Field.GetUpperBound(0)
                Add_row(R.Add_Row_Field(i), "=", False, True, False)
            Next

            If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-取单")
            End If

            Dim nm As Long = Read_Jygq_RecNum(OC_Curr_StoreName, OC_Curr_jqbh)
            Str_Jygq_Num = "有" & nm.ToString & "笔挂单"

        Catch ex As Exception
            MessageBox.Show("挂起取出失败！" & vbCrLf & ex.Message)
        Finally
            If Me.Visible = True And txtbhtm.Enabled = True And txtbhtm.Visible = True Then txtbhtm.Focus()
        End Try


    End Sub

    ''' <summary>
    ''' Reprints receipts. frmqt_RePrn is seeded with the current document number and returns the
    ''' chosen numbers in RePRN_DJBH.
    ''' </summary>
    Private Sub BtnRe_Prn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRe_Prn.Click, MnuRe_Prn.Click
        Try
            If OC_Check_Ygqx("零售_重复打印小票", False, "") = False Then
                Dim frm1 As New frmenter("零售_重复打印小票")
                If frm1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Return
            End If

            Dim FRM2 As New frmqt_RePrn(txtdjbh.Text)
            If FRM2.ShowDialog <> Windows.Forms.DialogResult.OK Then Return

            For i As Integer = 0 To FRM2.RePRN_DJBH.GetUpperBound(0)
                Prn_Dj(FRM2.RePRN_DJBH(i), 1, False, "", False, False)
                ' Each document prints once. When LOC_Int_prn_2lsdj is nonzero, it prints a second
                ' time with the last argument set to True.
                If LOC_Int_prn_2lsdj <> 0 Then
                    Prn_Dj(FRM2.RePRN_DJBH(i), 1, False, "", False, True)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("重复打印小票失败！" & vbCrLf & ex.Message)
        Finally
            If Me.Visible = True And txtbhtm.Enabled = True And txtbhtm.Visible = True Then txtbhtm.Focus()
        End Try

    End Sub

End Class

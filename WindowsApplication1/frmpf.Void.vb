' Voids a wholesale sales document inside one transaction on CNmain. After a confirmation and, for
' every type but pf_cjtzd, a stock check by Check_kc, Dj_ZF marks the header voided and posts a
' negated receipt. It then reverses the customer balance and, line by line, the stock,
' serial-number and customer-price records, and logs the action. Both functions share the form
' fields TH_Flag and Cur_Dj_Type, and Check_kc fills the shared arrays Check_Kcsl_SPBH and
' Check_Kcsl_SL. Any failed step jumps to Out, which rolls back, and SP_KCSL_cj_proc runs only
' after commit. Option Compare Text makes every string = and <> here a text comparison.
Option Compare Text

Imports System.Text
Imports System.Data.OleDb
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.HPSF
Imports NPOI.POIFS.FileSystem

Imports System.Windows.Forms.DataVisualization.Charting
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.EDYJ

Imports WindowsApplication1.MySeller
Imports WindowsApplication1.CKCB15
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.PublicMethod



Partial Public Class frmpf
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when every step succeeds and the commit is reached; cancelling, a missing
    ''' or already voided document, or any failed step gives False.
    ''' </summary>
    Public Function Dj_ZF(ByVal djbh As String) As Boolean
        Dim SKD_mx As Mdl_金额_收款单_付款单._DJStruct_Skd_mx
        Dim DjStruct_Skd_ZB As Mdl_金额_收款单_付款单._DJStruct_Skd_ZB
        Dim ckbh, KhBh As String
        Dim DjJe As Decimal
        Dim sl As Decimal
        Dim rq As DateTime

        Dim SKdj As String

        Dim YSkje As Decimal

        Dim qlje As Decimal

        Dim SPKC As Class_SP
        Dim Dr As OleDbDataReader
        Dim i As Integer
        Dim Dt As DataTable
        Dim Msg As String

        Msg = "您确认要对单据:" & djbh & " 进行作废吗？"

        ' Style 4 is a Yes/No box; answering No returns before any database work.
        If MsgBox(Msg, 4) = vbNo Then Return False

        ' Collects product codes for processing after commit; it stays Nothing when no line
        ' qualifies, and that is what SP_KCSL_cj_proc then receives.
        Dim SPKc_Add_spbhs() As String = Nothing
        Dim SpKC_Add_flag As Integer = -1
        Dim Trans_Flag As Boolean = False

        ' The check runs before the transaction opens, so a refusal needs no rollback; it uses the
        ' form's current type, which is replaced below by the type stored on the document.
        If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
            If Check_kc(djbh, "作废") = False Then
                Return False
            End If
        End If

        Dr = Nothing
        SPKC = New Class_SP

        ckbh = ""
        sl = 0
        rq = Now()
        Dt = New DataTable

        Me.Cursor = Cursors.WaitCursor
        ' Trans_Flag records that a rollback is still owed; every path that ends the transaction
        ' clears it so Catch and Out do not roll back a second time.
        CNmain.BeginTransaction()
        Trans_Flag = True

        Try
            SqlStr = New StringBuilder()
            SqlStr.Append("select 单据编号,日期,业务类型,[客户编号],[作废],[退货],[仓库],合计金额,已收款,去零,门店名称,结算方式 from [批发总表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString(), Dr)
            ' Returning from inside Try still runs Finally, which restores the cursor and closes
            ' the reader.
            If Dr.HasRows = False Then
                Me.Cursor = Cursors.Default
                CNmain.Rollback()
                Trans_Flag = False
                MsgBox("单据不存在，不能作废！")
                Return False
            End If

            Dt = New DataTable
            Dt.Load(Dr)
            If IsNothing(Dr) = False Then Dr.Close()

            If Dt.Rows(0).Item("作废") = "作废" Then
                Me.Cursor = Cursors.Default
                CNmain.Rollback()
                Trans_Flag = False
                MsgBox("单据已经是作废状态，不能再次作废！")
                Return False
            End If

            ' Caches header values: TH_Flag picks the serial-number path below, the warehouse
            ' drives the stock changes, and the date is written with re-added serial numbers.
            TH_Flag = IIf(Dt.Rows(0).Item("退货") = "退货", True, False)
            ckbh = Dt.Rows(0).Item("仓库")
            rq = Dt.Rows(0).Item("日期")
            KhBh = Dt.Rows(0).Item("客户编号")
            Cur_Dj_Type = Dt.Rows(0).Item("业务类型")

            ' A False result jumps to Out; leaving Try by GoTo runs Finally first, then Out rolls
            ' back.
            If SPKC.kcdtb_del(djbh, YwDj_Type.Pf_zsd) = False Then
                GoTo Out
            End If

            SqlStr = New StringBuilder()
            SqlStr.Append("update [批发总表] set [作废]='" & YwDj_Zt.ZFDJ & "'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString())

            ' Each amount is negated to reverse the sale, e.g. 合计金额 100, 已收款 60 and 去零 2 become
            ' -100, -60 and -2.
            DjJe = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(0).Item("合计金额"))
            YSkje = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(0).Item("已收款"))
            qlje = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(0).Item("去零"))
            DjJe = DjJe * (-1)
            YSkje = YSkje * (-1)
            qlje = qlje * (-1)

            ' The reversing receipt has no number of its own yet, takes its date from DTPrq rather
            ' than the document, and is marked YXDJ so it counts as a live offsetting entry.
            DjStruct_Skd_ZB = New Mdl_金额_收款单_付款单._DJStruct_Skd_ZB()
            DjStruct_Skd_ZB.djbh = ""
            DjStruct_Skd_ZB.Bz = "作废单据"
            DjStruct_Skd_ZB.DjType = Cur_Dj_Type
            DjStruct_Skd_ZB.DjType_djbh = Dt.Rows(0).Item("单据编号").ToString()
            DjStruct_Skd_ZB.DwType = YwDj_DwType.Kh
            DjStruct_Skd_ZB.DwType_Dwbh = Dt.Rows(0).Item("客户编号").ToString()
            DjStruct_Skd_ZB.DjJe = DjJe
            DjStruct_Skd_ZB.Skje = YSkje
            DjStruct_Skd_ZB.Qlje = qlje
            DjStruct_Skd_ZB.Dec_YSkje = 0
            DjStruct_Skd_ZB.StoreName = Dt.Rows(0).Item("门店名称").ToString()
            DjStruct_Skd_ZB.Jsfs = Dt.Rows(0).Item("结算方式").ToString()
            DjStruct_Skd_ZB.Rq = DTPrq.Value
            DjStruct_Skd_ZB.Jqbh = OC_Curr_jqbh
            DjStruct_Skd_ZB.ZF_state = YwDj_Zt.YXDJ
            DjStruct_Skd_ZB.cz_bz = ""

            SKD_mx.djbh = ""
            SKD_mx.Xh = 1
            SKD_mx.Rq = DjStruct_Skd_ZB.Rq
            SKD_mx.Skqx = ""
            SKD_mx.Zje = DjStruct_Skd_ZB.DjJe
            SKD_mx.Sou_Qkje = DjStruct_Skd_ZB.DjJe
            SKD_mx.Bcskje = DjStruct_Skd_ZB.Skje
            SKD_mx.BcQlje = DjStruct_Skd_ZB.Qlje
            ' With the example amounts: -100 - (-60) - (-2) = -38, cancelling the 38 that was
            ' still owed.
            SKD_mx.New_Qkje = SKD_mx.Zje - SKD_mx.Bcskje - SKD_mx.BcQlje
            SKD_mx.Ywlx = Cur_Dj_Type
            SKD_mx.Ywlx_djbh = DjStruct_Skd_ZB.DjType_djbh

            ' Skd_Add returns the new receipt number; an empty string is treated as failure.
            SKdj = Skd_Add(DjStruct_Skd_ZB, _
                        New Mdl_金额_收款单_付款单._DJStruct_Skd_mx() {SKD_mx})

            If SKdj = "" Then
                GoTo Out
            End If

            ' The negated amounts reverse the customer's totals; the fourth amount is passed as 0.
            If KH.Kh_Je_Chg(Dt.Rows(0).Item("客户编号").ToString(), DjJe, YSkje, 0, qlje) = False Then
                GoTo Out
            End If

            ' Price-adjustment documents change only money, so stock, serial numbers and customer
            ' prices are left alone.
            If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
                SqlStr = New StringBuilder()
                SqlStr.Append("select [商品编号],[数量],[折后单价],[序列号] from [批发明细表] ")
                SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString(), Dr)
                Dt = New DataTable
                Dt.Load(Dr)
                If IsNothing(Dr) = False Then Dr.Close()

                ' A stored quantity of 5 gives sl = -5; SPKC_Add receives 5 (sl * -1) as the stock
                ' change and -5 as its last argument.
                For i = 0 To Dt.Rows.Count - 1
                    sl = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("数量"))
                    sl = sl * (-1)

                    If SPKC.SPKC_Add(Dt.Rows(i).Item("商品编号"), ckbh, _
                                     sl * (-1), False, False, "", True, sl) = False Then
                        GoTo Out
                    End If

                    If sl * (-1) < 0 And OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = False Then
                        SpKC_Add_flag += 1
                        ReDim Preserve SPKc_Add_spbhs(SpKC_Add_flag)
                        SPKc_Add_spbhs(SpKC_Add_flag) = Dt.Rows(i).Item("商品编号")
                    End If

                    ' For a return the serial number is registered as sold again under this
                    ' document, customer and date; for a sale it is marked voided.
                    If TH_Flag Then
                        If SPKC.Xlh_Sale_Add(Dt.Rows(i).Item("商品编号").ToString(), Dt.Rows(i).Item("序列号").ToString(), _
                                             rq.ToString("yyyy-MM-dd"), djbh, KhBh, YwDj_Type.Pf_zsd) = False Then
                            GoTo Out
                        End If
                    Else
                        If SPKC.Xlh_Sale_Zf_Or_Th(Dt.Rows(i).Item("商品编号").ToString(), _
                                                  Dt.Rows(i).Item("序列号").ToString(), djbh, "作废") = False Then
                            GoTo Out
                        End If
                    End If

                    ' Pfdj is reset to a single entry per line so Khdj_Chg_SL handles just this
                    ' product with the negated quantity.
                    ReDim SPKC.Pfdj(0)
                    SPKC.Pfdj(0).Spbh = Dt.Rows(i).Item("商品编号")
                    SPKC.Pfdj(0).Khbh = KhBh
                    SPKC.Pfdj(0).Sl = sl
                    If SPKC.Khdj_Chg_SL(SPKC.Pfdj) = False Then
                        GoTo Out
                    End If
                Next
            End If

            ' Sysrec_Add's result is not checked; only the history entry below can abort the void.
            Sysrec_Add(Now, OC_Curr_Gh, "批发销售-单据作废-单号:" & djbh)

            If Dj_Operation_History_Add(YwDj_Type.Pf_zsd, djbh, "单据作废", "") = False Then
                GoTo Out
            End If

            ' SP_KCSL_cj_proc runs after commit, so its work lies outside the transaction and is
            ' never rolled back.
            CNmain.Commit()
            Trans_Flag = False
            SPKC.SP_KCSL_cj_proc(SPKc_Add_spbhs, ckbh)
            MsgBox("作废操作成功！")
            Return True

        Catch ex As Exception
            ' After commit Trans_Flag is False, so an exception raised later reports failure
            ' without rolling back the committed void.
            If Trans_Flag Then CNmain.Rollback()
            MsgBox("单据作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(Dr) Then Dr.Close()
        End Try

' Reached only by GoTo after a step returned False; Finally has already restored the cursor by
' then.
Out:
        If Trans_Flag Then CNmain.Rollback()
        If Not IsNothing(Dr) Then Dr.Close()
        Me.Cursor = Cursors.Default
        Return False

    End Function


    ''' <summary>
    ''' Returns True when SPKC_Check_FKC accepts the document's quantities for its warehouse; a
    ''' missing document or any exception gives False.
    ''' </summary>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        Dim str_ck As String
        Dim i As Integer
        Dim dr As OleDbDataReader = Nothing

        str_ck = ""
        i = 0

        ' Price-adjustment documents hold no stock lines, so there is nothing to check.
        If Cur_Dj_Type = YwDj_Type.pf_cjtzd Then
            Return True
        End If

        Try
            SqlStr = New StringBuilder()
            SqlStr.Append("select [仓库],[退货] from [批发总表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString(), dr)
            If dr.HasRows = False Then
                MsgBox("单据不存在！")
                Return False
            End If

            dr.Read()

            ' Sets the shared TH_Flag as a side effect; Dj_ZF reads the same header and sets it
            ' again.
            TH_Flag = IIf(dr("退货") = "退货", True, False)
            str_ck = dr("仓库")
            dr.Close()

            SqlStr = New StringBuilder()
            SqlStr.Append("select [商品编号],[数量]  from [批发明细表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString(), dr)

            ' With no detail rows the arrays keep one default element, and the negation loop below
            ' does nothing because i stays 0.
            ReDim Check_Kcsl_SPBH(0)
            ReDim Check_Kcsl_SL(0)
            i = 0
            While dr.Read()
                ReDim Preserve Check_Kcsl_SPBH(i)
                ReDim Preserve Check_Kcsl_SL(i)

                Check_Kcsl_SPBH(i) = dr("商品编号")
                Check_Kcsl_SL(i) = dr("数量")
                i = i + 1
            End While

            ' For a void the stored quantities are passed unchanged, e.g. 5 stays 5; for any other
            ' work type 5 becomes -5.
            If Work_Type <> "作废" Then
                Dim j As Integer
                For j = 0 To i - 1
                    Check_Kcsl_SL(j) = Check_Kcsl_SL(j) * (-1)
                Next
            End If

            Dim SPKC As New Class_SP
            If SPKC.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_SL, str_ck, True) = False Then
                Return False
            End If

            Return True

        Catch ex As Exception
            MsgBox("单据检测负库存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dr) Then dr.Close()
        End Try
    End Function

End Class

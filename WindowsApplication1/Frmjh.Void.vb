' Voids a purchase document in a single database transaction, once the user has confirmed and the
' stock check has passed. Dj_ZF reads the header row, marks the document void and posts an
' offsetting payment record with negated amounts. It then adjusts the supplier balance and, except
' for Jh_cjtzd documents, reverses each detail line's cost, stock, serial numbers, supplier
' quantity and total purchase quantity. Check_kc runs first: it reads the same header and detail
' lines and passes the quantities, negated, to a negative-stock check. Both methods set the form's
' TH_Flag, which picks the serial-number branch, and any failing step jumps to a label that rolls
' everything back.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    Public Function Dj_ZF(ByVal djbh As String) As Boolean

        ' Declining returns False before any database work is done.
        If MsgBox("您确认要对单据:" & djbh & " 进行作废吗？", MsgBoxStyle.YesNo) = vbNo Then
            Dj_ZF = False
            Exit Function
        End If
        ' Cur_Dj_Type here is still the form's current value; it is only overwritten from the
        ' document row later, so this choice can differ from the one made before the detail loop.
        If Not Cur_Dj_Type = YwDj_Type.Jh_cjtzd Then
            If Check_kc(djbh, "作废") = False Then
                Return False
            End If
        End If
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim cls_sp As New Class_SP
        Dim CK As String = ""
        Dim sl As Decimal = 0
        Dim Dj As Decimal = 0
        Dim Rq As DateTime = Now
        Dim gysbh As String
        Dim dt As New DataTable
        Cursor = Cursors.WaitCursor
        ' All writes below share this transaction. Every failure either rolls back in Catch or
        ' jumps to Jh_Zf_Exit, which rolls back.
        CNmain.BeginTransaction()
        Try
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 单据编号,日期,业务类型,[供应商编号],[作废],[退货],[仓库],合计金额,已付款,去零,门店名称,结算方式 from [进货总表] ")
            ' Doubling single quotes keeps the document number a literal inside the SQL text.
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, rs)
            If Not rs.HasRows Then
                Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据不存在，不能作废！")
                Return False
            End If

            dt = New DataTable
            dt.Load(rs)
            If Not IsNothing(rs) Then
                rs.Close()
            End If

            ' Only the first returned header row is examined; a document already flagged void is
            ' refused.
            If dt.Rows(0)("作废") = "作废" Then
                Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据已经是作废状态，不能再次作废！")
                Return False
            End If
            TH_Flag = IIf(dt.Rows(0)("退货") = "退货", True, False)

            Rq = dt.Rows(0)("日期")
            CK = dt.Rows(0)("仓库")

            gysbh = dt.Rows(0)("供应商编号")
            ' From here on Cur_Dj_Type holds the document's own type, which drives the payment
            ' record and the stock-reversal decision below.
            Cur_Dj_Type = dt.Rows(0)("业务类型")
            
            Dim ys_je As Decimal = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0)("合计金额"))
            Dim yfje As Decimal = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0)("已付款"))

            Dim qlje As Decimal = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0)("去零"))

            ' Amounts are negated so the payment record and supplier update reverse the original;
            ' e.g. total 500, paid 200 and rounding 0.5 become -500, -200 and -0.5.
            ys_je = ys_je * -1
            yfje = yfje * -1
            qlje = qlje * -1

            ''更新对方账户  退出商品库存
            If cls_sp.kcdtb_del(djbh, YwDj_Type.Jh_zsd) = False Then
                GoTo Jh_Zf_Exit
            End If

            SqlStr = New System.Text.StringBuilder
            ' The header is flagged void before the compensating records are written; a later
            ' failure undoes this through the rollback.
            SqlStr.Append("update [进货总表] set [作废]='" & YwDj_Zt.ZFDJ & "'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)

            ''生成付款单
            Dim Fkd_zb As New _DJStruct_Fkd_ZB
            Dim Fkd_mx As New _DJStruct_Fkd_mx

            Fkd_zb.djbh = ""
            Fkd_zb.Bz = "作废单据"
            Fkd_zb.DjType = Cur_Dj_Type
            Fkd_zb.DjType_djbh = dt.Rows(0)("单据编号").ToString
            Fkd_zb.DwType = YwDj_DwType.Gys
            Fkd_zb.DwType_Dwbh = dt.Rows(0)("供应商编号").ToString
            Fkd_zb.DjJe = ys_je
            Fkd_zb.Fkje = yfje
            Fkd_zb.Qlje = qlje
            Fkd_zb.Dec_YFkje = 0
            Fkd_zb.StoreName = dt.Rows(0)("门店名称").ToString
            Fkd_zb.Jsfs = dt.Rows(0)("结算方式").ToString
            ' The payment record is dated from the form's date picker, not from the original
            ' document date held in Rq.
            Fkd_zb.Rq = DTPrq.Value
            Fkd_zb.Jqbh = OC_Curr_jqbh
            Fkd_zb.ZF_state = YwDj_Zt.YXDJ
            Fkd_zb.cz_bz = ""

            Fkd_mx.djbh = ""
            Fkd_mx.Xh = 1
            Fkd_mx.Rq = Fkd_zb.Rq
            Fkd_mx.Fkqx = ""
            Fkd_mx.Zje = Fkd_zb.DjJe
            Fkd_mx.Sou_Qkje = Fkd_zb.DjJe
            Fkd_mx.BcFkje = Fkd_zb.Fkje
            Fkd_mx.BcQlje = Fkd_zb.Qlje
            ' With the example amounts, -500 - (-200) - (-0.5) gives -299.5, the negated
            ' outstanding balance.
            Fkd_mx.New_Qkje = Fkd_mx.Zje - Fkd_mx.BcFkje - Fkd_mx.BcQlje
            Fkd_mx.Ywlx = Fkd_zb.DjType
            Fkd_mx.Ywlx_djbh = Fkd_zb.DjType_djbh

            ' Fkd_Add signals failure by returning an empty string.
            If Fkd_Add(Fkd_zb, New _DJStruct_Fkd_mx() {Fkd_mx}) = "" Then
                GoTo Jh_Zf_Exit
            End If


            ' The supplier balance takes the same negated total, paid and rounding amounts, with 0
            ' for the fourth argument.
            If GYS.Gys_Je_Chg(dt.Rows(0)("供应商编号").ToString, ys_je, yfje, 0, qlje) = False Then
                GoTo Jh_Zf_Exit
            End If

            ' This test uses the type loaded from the document, so Jh_cjtzd documents skip all
            ' stock and serial-number reversal.
            If Not Cur_Dj_Type = YwDj_Type.Jh_cjtzd Then
                SqlStr = New System.Text.StringBuilder
                SqlStr.Append("select [商品编号],[数量],[折后单价],[序列号] from [进货明细表] ")
                SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, rs)

                dt = New DataTable
                dt.Load(rs)

                If Not IsNothing(rs) Then
                    rs.Close()
                End If

                Dim i As Integer = 0

                For i = 0 To dt.Rows.Count - 1

                    sl = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("数量"))

                    Dj = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("折后单价"))
                    ' Each line's quantity is negated, e.g. 10 received becomes -10, and that
                    ' value is used for cost, stock, supplier quantity and total purchase quantity
                    ' alike.
                    sl = sl * -1
                    If cls_sp.SP_Chg_CBJ(dt.Rows(i)("商品编号").ToString, sl, Dj, False) = False Then
                        GoTo Jh_Zf_Exit
                    End If

                    ''进货作废将数量扣掉后，再把成本价加回来
                    If cls_sp.SPKC_Add(dt.Rows(i)("商品编号"), CK, sl, True, False, "", False, 0) = False Then
                        GoTo Jh_Zf_Exit
                    End If
                    ''退货提出串号入库
                    If TH_Flag Then

                        ' For a return document the serial numbers are re-added as purchase
                        ' entries with the original date as yyyy-MM-dd; otherwise they are marked
                        ' void against this document.
                        If cls_sp.Xlh_Jh_Add(dt.Rows(i)("商品编号").ToString, dt.Rows(i)("序列号").ToString, Rq.ToString("yyyy-MM-dd"), djbh, gysbh) = False Then
                            GoTo Jh_Zf_Exit
                        End If

                    Else
                        If cls_sp.Xlh_Jh_Zf_Or_Th(dt.Rows(i)("商品编号").ToString, dt.Rows(i)("序列号").ToString, djbh, "作废") = False Then
                            GoTo Jh_Zf_Exit
                        End If
                    End If
                    ''同时退出该数量对应的每笔进货信息
                    ReDim cls_sp.Jhdj(0)
                    ' Jhdj has just been resized to a single element, so Gysdj_Chg_SL receives
                    ' only the current product, supplier and negated quantity.
                    cls_sp.Jhdj(0).Spbh = dt.Rows(i)("商品编号")
                    cls_sp.Jhdj(0).Gysbh = gysbh
                    cls_sp.Jhdj(0).Sl = sl
                    If cls_sp.Gysdj_Chg_SL(cls_sp.Jhdj) = False Then
                        GoTo Jh_Zf_Exit
                    End If
                    ''更新商品进货总数
                    If cls_sp.SP_Chg_TotalJhSL(dt.Rows(i)("商品编号"), sl) = False Then
                        GoTo Jh_Zf_Exit
                    End If

                Next

            End If


            ' The system log entry's result is not checked, unlike the operation-history record
            ' after it.
            Call Sysrec_Add(Now, OC_Curr_Gh, "采购进货-单据作废-单号:" & djbh)
            If Dj_Operation_History_Add(YwDj_Type.Jh_zsd, djbh, "单据作废", "") = False Then
                GoTo Jh_Zf_Exit
            End If

            ' Commit is reached only when every step above has succeeded.
            CNmain.Commit()
            MsgBox("作废操作成功！")
            Return True

        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Cursor = Cursors.Default
            If Not IsNothing(rs) Then rs.Close()
        End Try
' Each GoTo out of the Try runs Finally first, which resets the cursor and closes the reader, and
' then lands here to roll back and return False.
Jh_Zf_Exit:

        CNmain.Rollback()

        If Not IsNothing(rs) Then rs.Close()
        Cursor = Cursors.Default
        Return False
    End Function

    ''' <summary>
    ''' Returns True at once for Jh_cjtzd documents. Otherwise it reads the warehouse and return
    ''' flag, collects each detail line into the form's Check_Kcsl_SPBH and Check_Kcsl_SL arrays,
    ''' and lets SPKC_Check_FKC decide.
    ''' </summary>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        '检查负库存
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim ck As String = ""
        Dim i As Integer = 0

        If Cur_Dj_Type = YwDj_Type.Jh_cjtzd Then
            Return True
        End If

        Try
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select [仓库],[退货] from [进货总表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, rs)
            If Not rs.HasRows Then
                MsgBox("单据不存在！")
                Return False
            End If
            rs.Read()
            TH_Flag = IIf(rs("退货") = "退货", True, False)
            ck = rs("仓库")
            rs.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select [商品编号],[数量]  from [进货明细表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, rs)
            ' When there are no detail rows, both arrays keep one default element and that element
            ' is still passed to the stock check.
            ReDim Check_Kcsl_SPBH(0)
            ReDim Check_Kcsl_SL(0)
            i = 0
            While rs.Read
                ReDim Preserve Check_Kcsl_SPBH(i)
                ReDim Preserve Check_Kcsl_SL(i)
                Check_Kcsl_SPBH(i) = rs("商品编号")
                Check_Kcsl_SL(i) = rs("数量")
                i = i + 1
            End While

            '如果是作废，则要将要扣减的数量全部改为负的
            If Work_Type = "作废" Then
                Dim j As Integer
                For j = 0 To i - 1
                    Check_Kcsl_SL(j) = Check_Kcsl_SL(j) * -1
                Next
            End If

            Dim cls_sp As New Class_SP
            If cls_sp.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_SL, ck, True) = False Then
                Return False
            End If

            Return True

        Catch ex As Exception
            MsgBox("单据检测负库存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(rs) Then rs.Close()
        End Try
    End Function

End Class

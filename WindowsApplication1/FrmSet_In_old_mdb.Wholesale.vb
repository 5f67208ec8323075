' Imports wholesale data from an older database into the current one: pending purchase orders,
' wholesale detail lines and wholesale headers, each handled by its own function. Each function
' takes the old database and returns False only when its outer Try fails. It first counts the old
' rows dated on or after the date chosen in DTPrq and adds a progress row to the shared table dt.
' It then walks the old rows, writes a running count into that row's 进度 cell, maps each record
' into a document structure and passes it to the shared insert routines. The wholesale header
' import reads rebate totals from the current database's 批发明细表, so those totals depend on which
' detail rows that database already holds.
Option Compare Text

Imports System.Data.OleDb
Imports System.Globalization
Imports System.Text
Imports WindowsApplication1.MyDJ.Mdl_单据
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.Mdl_数据库相关

Imports WindowsApplication1.Mdl_数据库动作
Imports WindowsApplication1.Mdl_填充

Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Formats a field as an invariant-culture decimal, so a document number such as 1001 goes into
    ''' the SQL text as 1001, with a dot for any fraction, whatever the user's locale. A null or
    ''' non-numeric value throws, and the callers' catch blocks handle that.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal value As Object) As String
        Return Convert.ToDecimal(value, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Imports valid pending purchase orders dated on or after the chosen date as headers. A
    ''' failure on one order is logged through Sysrec_Add and the loop moves on. A failure outside
    ''' the loop shows a message box and returns False.
    ''' </summary>
    Private Function IN_JHyddZB(ByVal olddb As MyDB) As Boolean
        Dim rowindex As Integer = 0
        Dim Jhd As _DJStruct_Jhd_ZB

        Dim rs As OleDbDataReader = Nothing
        Dim rs_zmb As OleDbDataReader = Nothing
        Dim rs_mxb As OleDbDataReader = Nothing


        Dim sb As New StringBuilder

        Try

            If Not IsNothing(rs_zmb) Then rs_zmb.Close()

            ' The count only fills the 总数 column, so the user can compare it with the progress
            ' count. The query below repeats the same filter to fetch the rows themselves.
            olddb.RunSql("select count(*) as spnum from 进货预订单总表  where 状态 = '有效' and   日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", rs_zmb)

            rs_zmb.Read()

            dr = dt.NewRow
            dr("项目") = "进货待审核单总表"
            dr("总数") = rs_zmb("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)

            ' Selecting the new last row keeps it in view. The loop writes progress into whatever
            ' row is last, so no other row may be added to dgv while the import runs.
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(rs_zmb) Then rs_zmb.Close()

            olddb.RunSql("select * from 进货预订单总表 where  状态 = '有效' and  日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", rs_zmb)

            While rs_zmb.Read

                rowindex += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rowindex
                ' This test is true on every 50th row (50, 100, ...), so DoEvents lets the grid
                ' repaint without yielding on every record.
                If rowindex / 50 = Int(rowindex / 50) Then
                    Application.DoEvents()
                End If


                Try

                    Jhd.djbh = rs_zmb("进货单编号").ToString
                    Jhd.ck = ""
                    If Not IsNothing(rs_mxb) Then rs_mxb.Close()
                    ' The warehouse comes from the first detail line only. If the order has no
                    ' lines, ck stays empty.
                    olddb.RunSql("select top 1 分发仓库 from 进货预订单明细表 where 进货单编号=" & ToSqlNumber(rs_zmb("进货单编号")), rs_mxb)
                    If rs_mxb.HasRows Then
                        rs_mxb.Read()
                        Jhd.ck = rs_mxb("分发仓库")
                    End If
                    Jhd.djbz = rs_zmb("备注").ToString
                    Jhd.drlsh = OC_DbFiledVal_Ret_IntegetVal(rs_zmb("当日流水号"))
                    Jhd.fkqx_date = CDate(rs_zmb("付款期限"))
                    Jhd.gh = rs_zmb("工号").ToString
                    Jhd.gysbh = rs_zmb("供应商编号").ToString
                    Jhd.gyslsh = OC_DbFiledVal_Ret_IntegetVal(rs_zmb("供应商流水号"))
                    Jhd.hjje = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("合计金额"))
                    Jhd.hjql = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("去零"))
                    Jhd.hjsl = 0
                    If Not IsNothing(rs_mxb) Then rs_mxb.Close()
                    ' Total quantity is summed from the old detail lines rather than read from the
                    ' header.
                    olddb.RunSql("select sum(数量小计) as hj from 进货预订单明细表 where 进货单编号=" & ToSqlNumber(Jhd.djbh), rs_mxb)
                    If rs_mxb.HasRows Then
                        rs_mxb.Read()
                        Jhd.hjsl = OC_DbFiledVal_Ret_DecimalVal(rs_mxb("hj"))
                    End If

                    Jhd.hjyfje = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("已付款"))
                    Jhd.hjyfzk = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("应付款"))
                    Jhd.StoreName = rs_zmb("机器编号")
                    Jhd.Jqbh = rs_zmb("机器编号")
                    Jhd.jsfs = rs_zmb("银行帐户")
                    ' The old schema keeps day and time in separate columns. The date part of 日期
                    ' is joined with the time part of 日期time and parsed back into one DateTime.
                    Jhd.rq = CDate(CDate(rs_zmb("日期")).ToString("yyyy-MM-dd") & " " & CDate(rs_zmb("日期time")).ToString("HH:mm:ss"))
                    ' A 退货 value of 1 marks a return; any other value counts as a purchase.
                    Jhd.th = IIf(rs_zmb("退货") = 1, "退货", "进货")
                    Jhd.zf = IIf(rs_zmb("状态").ToString = "作废", "作废", "有效")


                    Jhd.JgType = "记忆价格"

                    ' The structure is tagged Jh_zsd here, while the insert call below passes
                    ' Jh_ydd as its type argument.
                    Jhd.Dj_Type = YwDj_Type.Jh_zsd

                    ' Returns carry a negative quantity, so a return of 3 units stores hjsl as -3.
                    ' The money totals keep the sign they had in the old table.
                    If Jhd.th = "退货" Then
                        Jhd.hjsl *= -1
                    End If

                    Jhd.Prn_times = 0
                    Jhd.Prn_DateTime_Str = ""

                    JHD_ADD_ZB(Jhd, YwDj_Type.Jh_ydd)

                Catch ex As Exception
                    Sysrec_Add(Now(), OC_Curr_Gh, "导入旧版数据--进货待审核单总表--单号:" & rs_zmb("进货单编号").ToString & " 失败!")
                End Try

            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入进货待审核单总表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then rs.Close()
            If Not IsNothing(rs_zmb) Then rs_zmb.Close()
            If Not IsNothing(rs_mxb) Then rs_mxb.Close()
        End Try

    End Function

    ''' <summary>
    ''' Imports wholesale detail lines whose header is valid and dated from the chosen date. For
    ''' each line it also writes a stock movement through SP.kcdtb_add. There is no per-row Try, so
    ''' one bad line ends the whole import with a message box and a return of False.
    ''' </summary>
    Private Function IN_PFMXB(ByVal olddb As MyDB) As Boolean
        Dim rowindex As Integer = 0
        Dim Xsmx As _DJStruct_Pfd_MX

        Dim SP As New Class_SP
        Dim dal_kh As New Class_Kh


        Dim rs As OleDbDataReader = Nothing
        Dim rs_zmb As OleDbDataReader = Nothing
        Dim rs_khb As OleDbDataReader = Nothing

        Dim sb As New StringBuilder

        Dim Khzhbh() As String = {}
        Dim Khzh() As String = {}

        Try


            ' Customer numbers and names are loaded once, before the loop, for the name lookup
            ' further down.
            SysVal_Khinfo = dal_kh.Get_Khxx_To_structBhMc

            If Not IsNothing(rs_zmb) Then rs_zmb.Close()

            olddb.RunSql("select count(*) as spnum from 批发明细表 as mx left join  批发总表 as zb on mx.批发单编号=zb.批发单编号 where  zb.状态 = '有效' and   zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", rs_zmb)

            rs_zmb.Read()

            dr = dt.NewRow
            dr("项目") = "批发明细表"
            dr("总数") = rs_zmb("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)

            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(rs_zmb) Then rs_zmb.Close()

            olddb.RunSql("select mx.* from 批发明细表 as mx left join  批发总表 as zb on mx.批发单编号=zb.批发单编号 where  zb.状态 = '有效' and   zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", rs_zmb)

            While rs_zmb.Read

                rowindex += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rowindex
                If rowindex / 50 = Int(rowindex / 50) Then
                    Application.DoEvents()
                End If


                Xsmx.djbh = rs_zmb("批发单编号").ToString
                Xsmx.spbh = rs_zmb("商品编号").ToString
                Xsmx.sl = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("数量小计"))
                Xsmx.dj = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("单价"))
                Xsmx.zk = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("折扣"))
                Xsmx.zkdj = Xsmx.dj * Xsmx.zk
                Xsmx.je = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("金额"))
                Xsmx.bz = rs_zmb("商品备注").ToString
                Xsmx.Xlh = ""
                ' The old 成本价 column holds the line's total cost. Divided by quantity it becomes
                ' the unit cost, and it is kept whole as cbje. For example, 成本价 120 with quantity
                ' 10 gives cbdj 12 and cbje 120, and with an amount of 200 the margin mlje is 80.
                ' A zero quantity leaves cbdj equal to the total.
                Xsmx.cbdj = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("成本价"))
                If Xsmx.sl <> 0 Then
                    Xsmx.cbdj /= Xsmx.sl
                End If
                Xsmx.cbje = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("成本价"))
                Xsmx.fdl = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("商品返点率"))
                Xsmx.fdje = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("商品返点金额"))
                Xsmx.mlje = Xsmx.je - Xsmx.cbje
                Xsmx.mll = Cmp_Mll(Xsmx.je, Xsmx.mlje)

                If Not IsNothing(rs_khb) Then rs_khb.Close()
                ' The header is fetched for each line to learn whether the document is a return
                ' and to fill the stock entry.
                olddb.RunSql("select * from 批发总表 where 批发单编号=" & ToSqlNumber(rs_zmb("批发单编号")), rs_khb)

                If rs_khb.HasRows Then

                    rs_khb.Read()

                    ' For returns, the quantity, amount, cost, rebate and margin fields are
                    ' negated; unit prices keep their sign.
                    If rs_khb("退货") = 1 Then

                        Xsmx.sl = Xsmx.sl * -1
                        Xsmx.je = Xsmx.je * -1
                        Xsmx.cbje = Xsmx.cbje * -1
                        Xsmx.fdje = Xsmx.fdje * -1
                        Xsmx.mlje = Xsmx.mlje * -1
                        Xsmx.mll = Xsmx.mll * -1
                    End If
                End If

                PFD_ADD_MXB(Xsmx, YwDj_Type.Pf_zsd, YwDj_Type.Pf_zsd)

                ' Without a header row the line is still inserted, but no stock movement is
                ' written.
                If rs_khb.HasRows Then

                    SP.Kcdtb.djbh = Xsmx.djbh

                    SP.Kcdtb.dwbh = rs_khb("客户编号").ToString
                    SP.Kcdtb.dwmc = ""
                    ' A linear, case-insensitive match on customer number. dwmc stays empty when
                    ' the number is not found.
                    For i As Integer = 0 To SysVal_Khinfo.GetUpperBound(0)
                        If SP.Kcdtb.dwbh.ToUpper = SysVal_Khinfo(i).Bh.ToUpper Then
                            SP.Kcdtb.dwmc = SysVal_Khinfo(i).Mc
                            Exit For
                        End If
                    Next

                    SP.Kcdtb.rq = CDate(CDate(rs_khb("日期")).ToString("yyyy-MM-dd") & " " & CDate(rs_khb("日期time")).ToString("HH:mm:ss"))
                    SP.Kcdtb.ywlx = YwDj_Type.Pf_zsd
                    SP.Kcdtb.ck = rs_zmb("仓库").ToString

                    SP.Kcdtb.spbh = Xsmx.spbh
                    ' Stock movements take the opposite sign to the sale line. Selling 5 units
                    ' records -5 in stock, while a return line already at -5 records +5.
                    SP.Kcdtb.sl = Xsmx.sl * -1
                    SP.Kcdtb.dj = Xsmx.zkdj
                    SP.Kcdtb.je = Xsmx.je * -1

                    SP.Kcdtb.cbdj = Xsmx.cbdj
                    SP.Kcdtb.cbje = Xsmx.cbje * -1
                    SP.Kcdtb.gh = rs_khb("工号").ToString
                    SP.Kcdtb.ywy = rs_khb("业务员").ToString
                    SP.Kcdtb.fdl = Xsmx.fdl
                    SP.Kcdtb.fdje = Xsmx.fdje * -1
                    SP.Kcdtb.StoreName = rs_khb("机器编号").ToString
                    SP.Kcdtb.Jqbh = rs_khb("机器编号").ToString

                    SP.kcdtb_add(SP.Kcdtb)

                End If

            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入批发明细表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then rs.Close()
            If Not IsNothing(rs_zmb) Then rs_zmb.Close()
            If Not IsNothing(rs_khb) Then rs_khb.Close()
        End Try

    End Function

    ''' <summary>
    ''' Imports valid wholesale headers dated from the chosen date. As in the purchase import, a
    ''' document that fails is logged and skipped.
    ''' </summary>
    Private Function IN_PFZB(ByVal olddb As MyDB) As Boolean
        Dim rowindex As Integer = 0
        Dim Xszb As _DJStruct_Pfd_ZB

        Dim rs_hykb As OleDbDataReader = Nothing
        Dim rs As OleDbDataReader = Nothing
        Dim rs_zmb As OleDbDataReader = Nothing
        Dim rs_mxb As OleDbDataReader = Nothing

        Dim sb As New StringBuilder

        Try

            If Not IsNothing(rs_zmb) Then rs_zmb.Close()

            olddb.RunSql("select count(*) as spnum from 批发总表  where  状态 = '有效' and  日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", rs_zmb)

            rs_zmb.Read()

            dr = dt.NewRow
            dr("项目") = "批发总表"
            dr("总数") = rs_zmb("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)

            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(rs_zmb) Then rs_zmb.Close()

            olddb.RunSql("select * from 批发总表 where  状态 = '有效' and  日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", rs_zmb)

            While rs_zmb.Read

                rowindex += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rowindex
                If rowindex / 50 = Int(rowindex / 50) Then
                    Application.DoEvents()
                End If


                Try

                    Xszb.djbh = rs_zmb("批发单编号").ToString
                    Xszb.ck = ""

                    If Not IsNothing(rs_mxb) Then rs_mxb.Close()

                    ' The warehouse comes from the first old detail line, and stays empty when the
                    ' document has none.
                    olddb.RunSql("select top 1 仓库 from 批发明细表 where 批发单编号=" & ToSqlNumber(rs_zmb("批发单编号")), rs_mxb)

                    If rs_mxb.HasRows Then
                        rs_mxb.Read()
                        Xszb.ck = rs_mxb("仓库")
                    End If

                    Xszb.djbz = rs_zmb("备注").ToString
                    Xszb.drlsh = OC_DbFiledVal_Ret_IntegetVal(rs_zmb("当日流水号"))
                    Xszb.skqx_date = CDate(rs_zmb("收款期限"))
                    Xszb.gh = rs_zmb("工号").ToString
                    Xszb.khbh = rs_zmb("客户编号").ToString
                    Xszb.khlsh = OC_DbFiledVal_Ret_IntegetVal(rs_zmb("客户流水号"))


                    Xszb.hjje = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("合计金额"))
                    Xszb.hjql = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("去零"))
                    Xszb.hjsl = 0

                    If Not IsNothing(rs_mxb) Then rs_mxb.Close()

                    olddb.RunSql("select sum(数量小计) as hj from 批发明细表 where 批发单编号=" & ToSqlNumber(Xszb.djbh), rs_mxb)
                    If rs_mxb.HasRows Then
                        rs_mxb.Read()
                        Xszb.hjsl = OC_DbFiledVal_Ret_DecimalVal(rs_mxb("hj"))

                    End If

                    Xszb.hjysje = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("已收款"))
                    Xszb.hjyszk = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("应收款"))

                    Xszb.StoreName = rs_zmb("机器编号").ToString
                    Xszb.Jqbh = rs_zmb("机器编号").ToString

                    Xszb.jsfs = rs_zmb("银行帐户").ToString
                    Xszb.rq = CDate(CDate(rs_zmb("日期")).ToString("yyyy-MM-dd") & " " & CDate(rs_zmb("日期time")).ToString("HH:mm:ss"))

                    ' A 退货 value of 1 marks a return; any other value is treated as 销售.
                    Xszb.th = IIf(rs_zmb("退货").ToString = 1, "退货", "销售")
                    Xszb.zf = IIf(rs_zmb("状态").ToString = "作废", "作废", "有效")

                    Xszb.ywy = rs_zmb("业务员").ToString
                    Xszb.hjcbje = OC_DbFiledVal_Ret_DecimalVal(rs_zmb("合计成本价"))

                    If Not IsNothing(rs) Then rs.Close()
                    ' The rebate total is summed from 批发明细表 on CNmain, the current database, keyed
                    ' on 单据编号 as text with any quotes doubled. It therefore counts only detail
                    ' lines already stored there under this number.
                    CNmain.RunSql("select sum(返点金额) as hjfdje,sum(毛利金额) as hjmlje from 批发明细表 where 单据编号='" & Replace(Xszb.djbh, "'", "''") & "'", rs)
                    rs.Read()
                    Xszb.hjfdje = OC_DbFiledVal_Ret_DecimalVal(rs("hjfdje"))
                    Xszb.hjmlje = OC_DbFiledVal_Ret_DecimalVal(rs("hjmlje"))

                    ' The margin comes from the header totals. For example, 合计金额 500 and 合计成本价 350
                    ' give hjmlje 150, and Cmp_Mll turns that pair into the margin rate.
                    Xszb.hjmlje = Xszb.hjje - Xszb.hjcbje
                    Xszb.hjmll = Cmp_Mll(Xszb.hjje, Xszb.hjmlje)

                    Xszb.Prn_times = 0
                    Xszb.Prn_DateTime_Str = ""

                    ' For returns, the quantity, rebate, margin and margin rate are negated. hjje,
                    ' hjcbje and the received and receivable amounts keep their stored sign.
                    If Xszb.th = "退货" Then
                        Xszb.hjsl *= -1
                        Xszb.hjfdje *= -1
                        Xszb.hjmlje *= -1
                        Xszb.hjmll *= -1
                    End If

                    Xszb.Dj_Type = YwDj_Type.Pf_zsd

                    Xszb.JgType = "记忆价格"

                    PFD_ADD_ZB(Xszb, YwDj_Type.Pf_zsd)

                    ' Only documents marked 有效 post an entry through Crjjr_Add. It carries the
                    ' amount received, hjysje, along with the header's account, date, salesperson
                    ' and note.
                    If Xszb.zf = "有效" Then
                        Crjjr_Add(New _DJStruct_Crjjr With {.DjType = YwDj_Type.Pf_zsd, _
                                                  .DjType_djbh = Xszb.djbh, _
                                                  .gh = Xszb.gh, _
                                                  .Hykh = "", _
                                                  .je = Xszb.hjysje, _
                                                  .StoreName = Xszb.StoreName, _
                                                  .Jsfs = Xszb.jsfs, _
                                                  .Rq = Xszb.rq, _
                                                  .Ywy = Xszb.ywy, _
                                                  .Bz = Xszb.djbz, _
                                                  .Jqbh = Xszb.Jqbh, _
                                                  .Jsr = ""})


                    End If

                Catch ex As Exception
                    ' The log text includes the document number, so a skipped header can be traced
                    ' afterwards.
                    Sysrec_Add(Now(), OC_Curr_Gh, "导入旧版数据--批发总表--单号:" & rs_zmb("批发单编号").ToString & " 失败!")
                End Try

            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入批发总表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' Every reader that may have been opened is closed here, whether the import ended
            ' normally or through the outer catch.
            If Not IsNothing(rs_hykb) Then rs_hykb.Close()
            If Not IsNothing(rs) Then rs.Close()
            If Not IsNothing(rs_zmb) Then rs_zmb.Close()
            If Not IsNothing(rs_mxb) Then rs_mxb.Close()
        End Try

    End Function


End Class

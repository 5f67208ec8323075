' Copies records from an older database (olddb) into the current data store: wholesale pre-order
' detail lines and headers, category points settings, and stock movement records. Each function
' follows the same path. It adds a progress row to dt, which is shown in dgv, and fills its total
' from a count query. It then streams the matching source rows, updating the progress cell and
' calling DoEvents every 50 rows, and writes each row through PFD_ADD_MXB, PFD_ADD_ZB, CNmain or
' sp.kcdtb_add. Each function returns True on success, or shows a message and returns False, and
' its Finally block closes every reader it opened.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ

Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports detail lines of wholesale pre-orders that are marked 有效 and dated on or after DTPrq,
    ''' negating money and quantity fields when the header is a return.
    ''' </summary>
    Private Function IN_PFyddMXB(ByVal olddb As MyDB) As Boolean
        Dim t As New Class_SP
        Dim cksp As Class_Kh = New Class_Kh
        Dim pfd As MyDJ.Mdl_金额_收款单_付款单._DJStruct_Pfd_MX 'lb_pfd单据类型
        Dim csr1 As OleDb.OleDbDataReader = Nothing
        Dim csr2 As OleDb.OleDbDataReader = Nothing
        Dim csr3 As OleDb.OleDbDataReader = Nothing
        Dim jd As Integer = 0
        Dim sb3 As New System.Text.StringBuilder
        Dim djbh() As String = {}, djlsh() As String = {}
        Try
            ' Refreshes the shared SysVal_Khinfo customer list before any lines are added.
            SysVal_Khinfo = cksp.Get_Khxx_To_structBhMc()

            If Not IsNothing(csr2) Then csr2.Close()
            ' The count query uses the same join and filter as the row query that follows, so 总数
            ' matches the number of rows the loop walks.
            olddb.RunSql("select count(*) as spnum from 批发预订单明细表 as mx left join  批发预订单总表 as zb on mx.批发单编号=zb.批发单编号 where  zb.状态 = '有效' and   zb.日期 >= ###" & Me.DTPrq.Value.ToString(OC_format_DateTime) & "###", csr2)
            csr2.Read()
            ' The new row becomes the last row of dgv, so later progress updates that address
            ' dgv.Rows.Count - 1 land on it.
            dr = dt.NewRow
            dr.Item("项目") = "批发待审核单明细表"
            dr.Item("总数") = csr2.Item("spnum")
            dr.Item("进度") = 0
            dt.Rows.Add(dr)
            Me.dgv.CurrentCell = Me.dgv.Rows(Me.dgv.Rows.Count - 1).Cells(0)
            If Not IsNothing(csr2) Then csr2.Close()
            olddb.RunSql("select mx.* from 批发预订单明细表 as mx left join  批发预订单总表 as zb on mx.批发单编号=zb.批发单编号 where  zb.状态 = '有效' and   zb.日期 >= ###" & Me.DTPrq.Value.ToString(OC_format_DateTime) & "###", csr2)

            While csr2.Read
                jd += 1
                dgv.Item("进度", dgv.Rows.Count - 1).Value = jd
                ' True only when jd is a multiple of 50, for example 100/50 = 2 = Int(2), so the
                ' form repaints every 50 rows rather than on every row.
                If jd / 50 = Int(jd / 50) Then System.Windows.Forms.Application.DoEvents()

                pfd.djbh = csr2.Item("批发单编号").ToString
                pfd.spbh = csr2.Item("商品编号").ToString
                pfd.sl = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("数量小计"))
                pfd.dj = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("单价"))
                pfd.zk = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("折扣"))
                ' Discounted price is price times discount rate, for example dj 10 and zk 0.9 give
                ' zkdj 9.
                pfd.zkdj = pfd.dj * pfd.zk
                pfd.je = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("金额"))
                pfd.bz = csr2.Item("商品备注").ToString
                pfd.Xlh = ""
                pfd.cbdj = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("成本价"))
                ' 成本价 is used as a line total here: cbdj divides it by the quantity while cbje
                ' keeps it whole. For example, 60 over sl 3 gives cbdj 20 and cbje 60. When sl is
                ' 0, cbdj stays at the total.
                If pfd.sl <> 0 Then pfd.cbdj = pfd.cbdj / pfd.sl
                pfd.cbje = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("成本价"))

                pfd.fdl = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("商品返点率"))
                pfd.fdje = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("商品返点金额"))
                ' Margin is computed from the source signs, before any return negation below.
                pfd.mlje = pfd.je - pfd.cbje
                pfd.mll = Cmp_Mll(pfd.je, pfd.mlje)


                If Not IsNothing(csr3) Then csr3.Close()
                ' Looks up the header for each line only to read its 退货 flag; if no header row
                ' comes back, the line keeps positive values.
                olddb.RunSql("select * from 批发预订单总表 where 批发单编号=" & ToSqlNumber(csr2.Item("批发单编号")), csr3)
                If csr3.HasRows Then
                    csr3.Read()
                    ' For returns, quantity, amount, cost amount, rebate amount, margin and margin
                    ' rate are negated, while dj, zk, zkdj and cbdj stay positive.
                    If csr3.Item("退货") = 1 Then
                        pfd.sl = pfd.sl * -1
                        pfd.je = pfd.je * -1
                        pfd.cbje = pfd.cbje * -1
                        pfd.fdje = pfd.fdje * -1
                        pfd.mlje = pfd.mlje * -1
                        pfd.mll = pfd.mll * -1

                    End If
                End If

                PFD_ADD_MXB(pfd, Mdl_全局变量.YwDj_Type.Pf_ydd, Mdl_全局变量.YwDj_Type.Pf_zsd)
            End While
            ' Any exception inside the loop ends the whole import, and lines already added stay in
            ' the target.
            Return True
        Catch ex As Exception
            MessageBox.Show("导入批发待审核单明细表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(csr1) Then csr1.Close()
            If Not IsNothing(csr2) Then csr2.Close()
            If Not IsNothing(csr3) Then csr3.Close()
        End Try
    End Function

    '-------------------------批发待审核单总表
    Private Function IN_PFyddZB(ByVal olddb As MyDB) As Boolean
        ' Builds one header per valid pre-order header dated on or after DTPrq and passes it to
        ' PFD_ADD_ZB. A failure on one header is logged and skipped.
        Dim pfd As MyDJ.Mdl_金额_收款单_付款单._DJStruct_Pfd_ZB  'lb_pfd单据类型
        Dim csr1 As OleDb.OleDbDataReader = Nothing
        Dim csr2 As OleDb.OleDbDataReader = Nothing
        Dim csr3 As OleDb.OleDbDataReader = Nothing
        Dim csr4 As OleDb.OleDbDataReader = Nothing
        Dim jd As Integer = 0
        Dim sb3 As New System.Text.StringBuilder
        Try
            If Not IsNothing(csr3) Then csr3.Close()
            olddb.RunSql("select count(*) as spnum from 批发预订单总表  where  状态 = '有效' and  日期 >= ###" & Me.DTPrq.Value.ToString(OC_format_DateTime) & "###", csr3)
            csr3.Read()
            dr = dt.NewRow
            dr.Item("项目") = "批发待审核单总表"
            dr.Item("总数") = csr3.Item("spnum")
            dr.Item("进度") = 0
            dt.Rows.Add(dr)
            Me.dgv.CurrentCell = Me.dgv.Rows(Me.dgv.Rows.Count - 1).Cells(0)
            If Not IsNothing(csr3) Then csr3.Close()
            olddb.RunSql("select * from 批发预订单总表 where  状态 = '有效' and  日期 >= ###" & Me.DTPrq.Value.ToString(OC_format_DateTime) & "###", csr3)

            While csr3.Read
                jd += 1
                dgv.Item("进度", dgv.Rows.Count - 1).Value = jd
                If jd / 50 = Int(jd / 50) Then System.Windows.Forms.Application.DoEvents()
                Try
                    pfd.djbh = csr3.Item("批发单编号").ToString
                    pfd.ck = ""
                    If Not IsNothing(csr2) Then csr2.Close()
                    ' Warehouse comes from the first detail row of the document, and stays empty
                    ' when the document has no detail rows.
                    olddb.RunSql("select top 1 仓库 from 批发预订单明细表 where 批发单编号=" & ToSqlNumber(csr3.Item("批发单编号")), csr2)

                    If csr2.HasRows Then
                        csr2.Read()
                        pfd.ck = csr2.Item("仓库")
                    End If

                    pfd.djbz = csr3.Item("备注").ToString
                    pfd.drlsh = OC_DbFiledVal_Ret_IntegetVal(csr3.Item("当日流水号"))
                    pfd.skqx_date = csr3.Item("收款期限")
                    pfd.gh = csr3.Item("工号").ToString
                    pfd.khbh = csr3.Item("客户编号").ToString
                    pfd.khlsh = OC_DbFiledVal_Ret_IntegetVal(csr3.Item("客户流水号"))
                    pfd.hjje = OC_DbFiledVal_Ret_DecimalVal(csr3.Item("合计金额"))
                    pfd.hjql = OC_DbFiledVal_Ret_DecimalVal(csr3.Item("去零"))

                    pfd.hjsl = 0
                    If Not IsNothing(csr2) Then csr2.Close()
                    ' Total quantity is summed from the source detail lines; hjsl keeps 0 only
                    ' when the reader reports no rows.
                    olddb.RunSql("select sum(数量小计) as hj from 批发预订单明细表 where 批发单编号=" + ToSqlNumber(pfd.djbh), csr2)
                    If csr2.HasRows Then
                        csr2.Read()
                        pfd.hjsl = OC_DbFiledVal_Ret_DecimalVal(csr2.Item("hj"))
                    End If

                    pfd.hjysje = OC_DbFiledVal_Ret_DecimalVal(csr3.Item("已收款"))
                    pfd.hjyszk = OC_DbFiledVal_Ret_DecimalVal(csr3.Item("应收款"))

                    pfd.StoreName = csr3.Item("机器编号").ToString
                    pfd.Jqbh = csr3.Item("机器编号").ToString
                    pfd.jsfs = csr3.Item("银行帐户").ToString
                    ' Joins the date part of 日期 with the time part of 日期time into one timestamp.
                    pfd.rq = CDate(CDate(csr3.Item("日期")).ToString("yyyy-MM-dd") & " " & CDate(csr3.Item("日期time")).ToString("HH:mm:ss"))
                    ' A 退货 value of 1 marks a return document, and anything else is treated as a
                    ' sale.
                    pfd.th = IIf(csr3.Item("退货").ToString = 1, "退货", "销售")
                    pfd.zf = IIf(csr3.Item("状态").ToString = "作废", "作废", "有效")
                    pfd.ywy = csr3.Item("业务员").ToString
                    pfd.hjcbje = OC_DbFiledVal_Ret_DecimalVal(csr3.Item("合计成本价"))

                    If Not IsNothing(csr1) Then csr1.Close()

                    ' Rebate and margin totals are read from the already imported 批发待审核单明细表 in
                    ' CNmain, keyed by 单据编号. IN_PFyddMXB must therefore run before this function
                    ' for these sums to include the document's lines.
                    CNmain.RunSql("select sum(返点金额) as hjfdje,sum(毛利金额) as hjmlje from 批发待审核单明细表 where 单据编号='" & pfd.djbh.Replace("'", "''") & "'", csr1)

                    csr1.Read()
                    pfd.hjfdje = OC_DbFiledVal_Ret_DecimalVal(csr1.Item("hjfdje"))
                    pfd.hjmlje = OC_DbFiledVal_Ret_DecimalVal(csr1.Item("hjmlje"))
                    ' Margin total is then taken from the header amount minus header cost,
                    ' replacing the summed value.
                    pfd.hjmlje = pfd.hjje - pfd.hjcbje

                    pfd.hjmll = Cmp_Mll(pfd.hjje, pfd.hjmlje)
                    ' For returns, the quantity, rebate, margin and margin rate totals are
                    ' negated, while hjje and hjcbje keep their source sign.
                    If pfd.th = "退货" Then
                        pfd.hjsl = pfd.hjsl * -1
                        pfd.hjfdje = pfd.hjfdje * -1
                        pfd.hjmlje = pfd.hjmlje * -1
                        pfd.hjmll = pfd.hjmll * -1
                    End If

                    ' The header is stored with type Pf_zsd, while PFD_ADD_ZB is given Pf_ydd as
                    ' its second argument, matching the pair used for the detail lines.
                    pfd.Dj_Type = Mdl_全局变量.YwDj_Type.Pf_zsd
                    pfd.JgType = "记忆价格"
                    pfd.Prn_times = 0
                    pfd.Prn_DateTime_Str = ""
                    PFD_ADD_ZB(pfd, Mdl_全局变量.YwDj_Type.Pf_ydd)

                Catch ex As Exception
                    ' Logs the failing document number through Sysrec_Add and lets the loop
                    ' continue with the next header.
                    Sysrec_Add(Now(), OC_Curr_Gh, "导入旧版数据--批发待审核单总表--单号:" & csr3.Item("批发单编号").ToString & " 失败!")

                End Try
            End While

            Return True
        Catch ex As Exception
            MessageBox.Show("导入批发待审核单总表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(csr1) Then csr1.Close()
            If Not IsNothing(csr2) Then csr2.Close()
            If Not IsNothing(csr3) Then csr3.Close()
            If Not IsNothing(csr4) Then csr4.Close()
        End Try
    End Function

    '----------------------------------------会员等级比例产生积分设置
    Private Function IN_HYLBJFSET(ByVal olddb As MyDB) As Boolean
        ' Replaces the target 类别积分设置表 with the source rows, except the 固定比率 row, which becomes a
        ' system parameter.
        Dim csr1 As OleDb.OleDbDataReader = Nothing
        Dim csr3 As OleDb.OleDbDataReader = Nothing

        Dim jd As Integer = 0
        Dim xm As String = ""
        Try
            Dim CS_jfsz As New Class_hy
            If Not IsNothing(csr3) Then csr3.Close()
            olddb.RunSql("select count(*) as spnum from 类别积分设置表 ", csr3)

            csr3.Read()
            dr = dt.NewRow
            dr.Item("项目") = "类别积分设置表"
            dr.Item("总数") = csr3.Item("spnum")
            dr.Item("进度") = 0
            dt.Rows.Add(dr)
            Me.dgv.CurrentCell = Me.dgv.Rows(Me.dgv.Rows.Count - 1).Cells(0)

            ' The target table is emptied before copying, so a failure partway through leaves only
            ' the rows inserted so far.
            CNmain.RunSql("delete * from 类别积分设置表 ")
            If Not IsNothing(csr3) Then csr3.Close()
            olddb.RunSql("select * from 类别积分设置表", csr3)
            While csr3.Read
                jd += 1
                dgv.Item("进度", dgv.Rows.Count - 1).Value = jd
                If jd / 50 = Int(jd / 50) Then System.Windows.Forms.Application.DoEvents()
                xm = csr3.Item("项目").ToString
                ' The fixed-rate row sets LOA_Sng_hyjf_Hsmode_0_je and saves it under the
                ' 会员积分_固定比率_金额 parameter instead of inserting it into the table.
                If xm = "固定比率" Then
                    LOA_Sng_hyjf_Hsmode_0_je = CDec(OC_DbFiledVal_Ret_DecimalVal(csr3.Item("积分比率")))
                    write_sysinfo_simp_para("会员积分_固定比率_金额", LOA_Sng_hyjf_Hsmode_0_je.ToString)
                Else
                    ' Single quotes in text fields are doubled so that the values stay inside
                    ' their SQL string literals.
                    CNmain.RunSql("insert into 类别积分设置表 (项目,类别编号,积分比率) values ('" & csr3.Item("项目").ToString.Replace("'", "''") & "','" & csr3.Item("类别编号").ToString.Replace("'", "''") & "'," & ToSqlNumber(csr3.Item("积分比率")) & ")")
                End If


            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入类别积分设置表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(csr1) Then csr1.Close()
            If Not IsNothing(csr3) Then csr3.Close()
        End Try
    End Function

    '----------库存动态表
    Private Function IN_KCDTB(ByVal olddb As MyDB) As Boolean
        ' Copies stock movement rows dated on or after DTPrq into the current stock table through
        ' sp.kcdtb_add, reusing the single sp.Kcdtb structure for every row.
        Dim sp As New Class_SP
        Dim csr1 As OleDb.OleDbDataReader = Nothing
        Dim csr3 As OleDb.OleDbDataReader = Nothing

        Dim jd As Integer = 0
        Dim xm As String = ""
        Try
            Dim CS_jfsz As New Class_hy

            If Not IsNothing(csr3) Then csr3.Close()
            olddb.RunSql("select count(*) as spnum from 库存动态表   where 日期 >= ###" & Me.DTPrq.Value.ToString(OC_format_DateTime) & "###", csr3)

            csr3.Read()
            dr = dt.NewRow
            dr.Item("项目") = "库存动态表"
            dr.Item("总数") = csr3.Item("spnum")
            dr.Item("进度") = 0
            dt.Rows.Add(dr)
            Me.dgv.CurrentCell = Me.dgv.Rows(Me.dgv.Rows.Count - 1).Cells(0)
            If Not IsNothing(csr3) Then csr3.Close()
            olddb.RunSql("select * from 库存动态表  where 日期 >= ###" & Me.DTPrq.Value.ToString(OC_format_DateTime) & "###", csr3)
            While csr3.Read
                jd += 1
                dgv.Item("进度", dgv.Rows.Count - 1).Value = jd
                If jd / 50 = Int(jd / 50) Then System.Windows.Forms.Application.DoEvents()

                ' The document number and unit fields are cleared on each pass because the same
                ' structure is reused from the previous row.
                sp.Kcdtb.djbh = ""
                sp.Kcdtb.dwbh = ""
                sp.Kcdtb.dwmc = ""
                sp.Kcdtb.rq = CDate(CDate(csr3.Item("日期")).ToString("yyyy-MM-dd") & " " & CDate(csr3.Item("日期time")).ToString("HH:mm:ss"))
                ' Every imported movement gets type Qcjz, and the operator, store and machine
                ' number of the current session rather than values from the source.
                sp.Kcdtb.ywlx = Mdl_全局变量.YwDj_Type.Qcjz
                sp.Kcdtb.ck = csr3.Item("仓库").ToString
                sp.Kcdtb.spbh = csr3.Item("商品编号").ToString
                ' CDec throws on a DBNull 数量 or 金额, and the outer Catch then ends the whole
                ' import.
                sp.Kcdtb.sl = CDec(csr3.Item("数量"))
                sp.Kcdtb.je = CDec(csr3.Item("金额"))
                ' Unit price is the amount divided by quantity, for example 100 over 4 gives 25;
                ' with zero quantity the amount itself is used as the price.
                If sp.Kcdtb.sl <> 0 Then
                    sp.Kcdtb.dj = sp.Kcdtb.je / sp.Kcdtb.sl
                Else
                    sp.Kcdtb.dj = sp.Kcdtb.je
                End If
                ' Cost price and cost amount copy the derived price and the source amount, so
                ' imported cost equals the recorded value.
                sp.Kcdtb.cbdj = sp.Kcdtb.dj
                sp.Kcdtb.cbje = CDec(csr3.Item("金额"))
                sp.Kcdtb.gh = OC_Curr_Gh
                sp.Kcdtb.ywy = ""
                sp.Kcdtb.fdl = 0
                sp.Kcdtb.fdje = 0
                sp.Kcdtb.StoreName = OC_Curr_StoreName
                sp.Kcdtb.Jqbh = OC_Curr_jqbh
                sp.kcdtb_add(sp.Kcdtb)
            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入库存动态表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(csr1) Then csr1.Close()
            If Not IsNothing(csr3) Then csr3.Close()
        End Try
    End Function
End Class

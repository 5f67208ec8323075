Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序

Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单

Imports WindowsApplication1.MyDJ.Mdl_数据库

Imports System.Management

Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

#Region "导入进货明细表"
    ''' <summary>
    ''' 导入进货明细表
    ''' </summary>
    Private Function IN_JHMXB(olddb As MyDB) As Boolean

        '导入进货明细表
        Dim Kcd As New Class_SP

        ' Holds one detail line at a time. Each field set below is overwritten on every source row
        ' before JHD_ADD_MXB reads it.
        Dim djmx As _DJStruct_Jhd_MX
        Dim gys As New Class_GYS
        Dim Count As Integer = 0

        Dim sql As New Text.StringBuilder
        Dim SqlArry() As String = New String() {}
        Dim FldArry() As String = New String() {}
        Dim olddr_tm As OleDb.OleDbDataReader = Nothing
        Dim olddr_total As OleDb.OleDbDataReader = Nothing
        Dim olddr As OleDb.OleDbDataReader = Nothing

#Region "进货明细表"
        Try
            ' Loads supplier numbers and names into the shared SysVal_Gysinfo once, before the
            ' loop, so each stock record can look up its supplier name in memory instead of with
            ' one query per row.
            SysVal_Gysinfo = gys.Get_gysxx_To_structBhMc()
            If Not IsNothing(olddr_total) Then olddr_total.Close()
            ' Counts only lines whose header is valid (状态 = '有效') and dated on or after the start
            ' date, the same filter as the detail query below, so 总数 matches the final 进度. Lines
            ' without a matching header have a null 状态 and 日期 and drop out.
            olddb.RunSql("select count(*) as spnum from 进货明细表 as mx left join  进货总表 as zb on mx.进货单编号=zb.进货单编号  where" _
                         & "   zb.状态 = '有效' and  zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", olddr_total)
            olddr_total.Read()
            dr = dt.NewRow
            dr("项目") = "进货明细表"
            dr("总数") = olddr_total!spnum
            dr("进度") = 0
            dt.Rows.Add(dr)
            ' Progress in the loop goes to the grid's last row, so the summary row just added must
            ' stay last until the loop ends.
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(olddr_total) Then olddr_total.Close()
            olddb.RunSql("select mx.* from 进货明细表 as mx left join  进货总表 as zb on mx.进货单编号=zb.进货单编号  where" _
                         & "  zb.状态 = '有效' and   zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", olddr_total)

            ' This loop has no per-row handler. The first exception ends the whole table at the
            ' Catch, and lines and stock records already written stay in place.
            While olddr_total.Read

                Count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = Count
                If Count / 50 = Int(Count / 50) Then Application.DoEvents()

                With djmx
                    .djbh = olddr_total!进货单编号.ToString
                    .spbh = olddr_total!商品编号.ToString
                    .sl = OC_DbFiledVal_Ret_DecimalVal(olddr_total!数量小计)
                    .dj = OC_DbFiledVal_Ret_DecimalVal(olddr_total!单价)
                    .zk = OC_DbFiledVal_Ret_DecimalVal(olddr_total!折扣)
                    ' The discounted unit price is price times discount rate, e.g. 单价 10 with 折扣
                    ' 0.9 gives 9. 金额 is taken as stored, not recomputed from these.
                    .zkdj = .dj * .zk
                    .je = OC_DbFiledVal_Ret_DecimalVal(olddr_total!金额)
                    .hjh = ""
                    .bz = olddr_total!商品备注.ToString
                    .Xlh = ""

                    If Not IsNothing(olddr) Then olddr.Close()
                    ' Reads the line's header for two things: the return flag, and later the
                    ' supplier, date, operator and machine for the stock record. The reader stays
                    ' on that header row until the next line reopens it.
                    olddb.RunSql("select * from 进货总表 where 进货单编号=" & olddr_total!进货单编号, olddr)
                    If olddr.HasRows = True Then
                        olddr.Read()
                        ' A return flips quantity and amount, so 5 pieces for 50 become -5 and
                        ' -50. The stock record below takes these negated values from djmx.
                        If olddr!退货 = 1 Then
                            .sl = .sl * -1
                            .je = .je * -1
                        End If
                    End If

                    .scrq = ""
                    .Dqrq = ""
                    .Bzq = 0
                    .Bzqdw = ""
                    .BzqANDdw = ""
                    ' The detail is written before the stock record, and both use the same djmx
                    ' values.
                    JHD_ADD_MXB(djmx, YwDj_Type.Jh_zsd, YwDj_Type.Jh_zsd)

                    '更新库存
                    If olddr.HasRows = True Then

                        ' The stock record is built only when the header lookup found a row. A
                        ' line without a header is still imported but changes no stock.
                        Kcd.Kcdtb.djbh = djmx.djbh
                        Kcd.Kcdtb.dwbh = olddr!供应商编号.ToString
                        Kcd.Kcdtb.dwmc = ""
                        ' Matches the supplier number against the cached list without regard to
                        ' case. The first match supplies the name, and dwmc stays empty when
                        ' nothing matches or the list is empty.
                        For i As Integer = 0 To SysVal_Gysinfo.GetUpperBound(0)
                            If Kcd.Kcdtb.dwbh.ToUpper = SysVal_Gysinfo(i).Bh.ToUpper Then
                                Kcd.Kcdtb.dwmc = SysVal_Gysinfo(i).Mc
                                Exit For
                            End If
                        Next

                        ' Date and time come from separate header columns. A null or non-date in
                        ' either makes CDate throw, which ends this table's import at the Catch.
                        Kcd.Kcdtb.rq = CDate(olddr!日期).ToString("yyyy-MM-dd") & " " & CDate(olddr!日期time).ToString("HH:mm:ss")
                        Kcd.Kcdtb.ywlx = YwDj_Type.Jh_zsd
                        ' The warehouse comes from the detail line, not from the header.
                        Kcd.Kcdtb.ck = olddr_total!分发仓库.ToString

                        Kcd.Kcdtb.spbh = djmx.spbh
                        Kcd.Kcdtb.sl = djmx.sl
                        Kcd.Kcdtb.dj = djmx.zkdj
                        Kcd.Kcdtb.je = djmx.je
                        ' Cost price and cost amount are set equal to the discounted price and the
                        ' line amount.
                        Kcd.Kcdtb.cbdj = djmx.zkdj
                        Kcd.Kcdtb.cbje = djmx.je
                        Kcd.Kcdtb.gh = olddr!工号.ToString
                        Kcd.Kcdtb.ywy = ""
                        Kcd.Kcdtb.fdl = 0
                        Kcd.Kcdtb.fdje = 0
                        Kcd.Kcdtb.StoreName = olddr!机器编号.ToString
                        Kcd.Kcdtb.Jqbh = olddr!机器编号.ToString

                        Kcd.kcdtb_add(Kcd.Kcdtb)
                    End If

                End With
            End While
            Return True

        Catch ex As Exception
            MessageBox.Show("导入进货明细表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' All three readers are closed whether the loop finished or failed. olddr may still be
            ' open on the last header read.
            If Not IsNothing(olddr_tm) Then olddr_tm.Close()
            If Not IsNothing(olddr_total) Then olddr_total.Close()
            If Not IsNothing(olddr) Then olddr.Close()
        End Try

#End Region


    End Function
#End Region

#Region "导入进货总表"

    ''' <summary>
    ''' 导入旧版进货总表数据到新版数据库
    ''' </summary>
    ''' <param name="olddb">旧数据库对象</param>
    Private Function IN_JHZB(olddb As MyDB) As Boolean

        ' Reused for every header. Each header is written by JHD_ADD_ZB before the next row
        ' overwrites the fields.
        Dim jhzb As _DJStruct_Jhd_ZB

        Dim Count As Integer = 0

        Dim olddr_tm As OleDb.OleDbDataReader = Nothing
        Dim olddr_total As OleDb.OleDbDataReader = Nothing
        Dim olddr As OleDb.OleDbDataReader = Nothing

        Dim sql As New Text.StringBuilder

        Try

            If Not IsNothing(olddr_total) Then olddr_total.Close()
            ' Only valid headers dated on or after the start date are counted, the same filter as
            ' the select below.
            olddb.RunSql("select count(*) as spnum from 进货总表  where 状态 = '有效' and   日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", olddr_total)
            olddr_total.Read()
            dr = dt.NewRow
            dr("项目") = "进货总表"
            dr("总数") = olddr_total!spnum
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(olddr_total) Then olddr_total.Close()
            olddb.RunSql("select * from 进货总表 where  状态 = '有效' and  日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", olddr_total)
            While olddr_total.Read
                Count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = Count
                If Count / 50 = Int(Count / 50) Then Application.DoEvents()
                ' Each header has its own Try. A failing header is logged through Sysrec_Add and
                ' the loop moves on, so one bad row does not stop the table as it does in the
                ' detail imports.
                Try

                    With jhzb
                        .djbh = olddr_total!进货单编号.ToString
                        ' The header has no warehouse column, so ck takes 分发仓库 from the first
                        ' detail line returned. With no detail lines it stays empty.
                        .ck = ""
                        If Not IsNothing(olddr) Then olddr.Close()
                        olddb.RunSql("select top 1 分发仓库 from 进货明细表 where 进货单编号=" & olddr_total!进货单编号, olddr)
                        If olddr.HasRows = True Then
                            olddr.Read()
                            .ck = olddr!分发仓库
                        End If

                        .djbz = olddr_total!备注.ToString
                        .drlsh = OC_DbFiledVal_Ret_IntegetVal(olddr_total!当日流水号)
                        .fkqx_date = olddr_total!付款期限
                        .gh = olddr_total!工号.ToString
                        .gysbh = olddr_total!供应商编号.ToString
                        .gyslsh = OC_DbFiledVal_Ret_IntegetVal(olddr_total!供应商流水号)
                        .hjje = OC_DbFiledVal_Ret_DecimalVal(olddr_total!合计金额)
                        .hjql = OC_DbFiledVal_Ret_DecimalVal(olddr_total!去零)
                        .hjsl = 0
                        If Not IsNothing(olddr) Then olddr.Close()
                        ' An aggregate without GROUP BY always returns one row, even when no
                        ' detail lines match. HasRows is therefore true, and hjsl comes from
                        ' converting that row's sum.
                        olddb.RunSql("select sum(数量小计) as hj from 进货明细表 where 进货单编号=" & .djbh, olddr)
                        If olddr.HasRows = True Then
                            olddr.Read()
                            .hjsl = OC_DbFiledVal_Ret_DecimalVal(olddr!hj)
                        End If
                        .hjyfje = OC_DbFiledVal_Ret_DecimalVal(olddr_total!已付款)
                        .hjyfzk = OC_DbFiledVal_Ret_DecimalVal(olddr_total!应付款)
                        .StoreName = olddr_total!机器编号
                        .Jqbh = olddr_total!机器编号

                        .jsfs = olddr_total!银行帐户
                        ' A null or non-date in 日期 or 日期time makes CDate throw here. Only this
                        ' header is then skipped and logged.
                        .rq = CDate(olddr_total!日期).ToString("yyyy-MM-dd") & " " & CDate(olddr_total!日期time).ToString("HH:mm:ss")
                        ' 退货 = 1 marks a return. Its summed quantity is negated below, e.g. 12
                        ' becomes -12.
                        .th = IIf(olddr_total!退货 = 1, "退货", "进货")
                        ' The query keeps only rows whose 状态 equals '有效', so zf is set to 有效 for
                        ' them and the Crjjr_Add below runs.
                        .zf = IIf(olddr_total!状态.ToString = "作废", "作废", "有效")
                        .JgType = "记忆价格"
                        .Dj_Type = YwDj_Type.Jh_zsd
                        If .th = "退货" Then
                            .hjsl = .hjsl * -1
                        End If

                        .Prn_times = 0
                        .Prn_DateTime_Str = ""
                        ' The header is written before Crjjr_Add. If JHD_ADD_ZB throws, no Crjjr
                        ' entry is made for that header.
                        JHD_ADD_ZB(jhzb, YwDj_Type.Jh_zsd)
                        If .zf = "有效" Then
                            ' The amount already paid is recorded with its sign flipped, e.g. 已付款
                            ' 300 becomes -300. Date, store, account, note and machine are copied
                            ' from the header.
                            Crjjr_Add(New _DJStruct_Crjjr With {.DjType = YwDj_Type.Jh_zsd, _
                                                                .DjType_djbh = jhzb.djbh, _
                                                                .gh = jhzb.gh, _
                                                                .Hykh = "", _
                                                                .je = jhzb.hjyfje * -1, _
                                                                .StoreName = jhzb.StoreName, _
                                                                .Jsfs = jhzb.jsfs, _
                                                                .Rq = jhzb.rq, _
                                                                .Ywy = "", _
                                                                .Bz = jhzb.djbz, _
                                                                .Jqbh = jhzb.Jqbh, _
                                                                .Jsr = ""})
                        End If

                    End With
                Catch ex As Exception
                    ' olddr_total is still on the failing row, so the log names its 进货单编号.
                    ' Anything already written for that header is not undone.
                    Sysrec_Add(Now, OC_Curr_Gh, "导入旧版数据--进货总表--单号:" & olddr_total!进货单编号.ToString & " 失败!")
                End Try

            End While

            ' Returns True even if some headers were skipped. Only an error outside the per-row
            ' handler returns False.
            Return True

        Catch ex As Exception
            MessageBox.Show("导入进货总表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(olddr_tm) Then olddr_tm.Close()
            If Not IsNothing(olddr_total) Then olddr_total.Close()
            If Not IsNothing(olddr) Then olddr.Close()
        End Try

    End Function

#End Region

#Region "导入明细表"
    ''' <summary>
    ''' 导入旧版进货预定单明细表
    ''' </summary>
    ''' <param name="olddb">旧数据库对象</param>
    Private Function IN_JHyddMXB(olddb As MyDB) As Boolean
        '导入进货预订单明细表
        Dim Kcd As New Class_SP

        Dim djmx As _DJStruct_Jhd_MX
        Dim gys As New Class_GYS
        Dim Count As Integer = 0

        Dim sql As New Text.StringBuilder
        Dim SqlArry() As String = New String() {}
        Dim FldArry() As String = New String() {}
        Dim olddr_tm As OleDb.OleDbDataReader = Nothing
        Dim olddr_total As OleDb.OleDbDataReader = Nothing
        Dim olddr As OleDb.OleDbDataReader = Nothing

        Try
            SysVal_Gysinfo = gys.Get_gysxx_To_structBhMc()
            If Not IsNothing(olddr_total) Then olddr_total.Close()
            ' Uses the same join and filters as the purchase detail import, but on the pre-order
            ' tables, and labels the grid row 进货待审核单明细表.
            olddb.RunSql("select count(*) as spnum from 进货预订单明细表 as mx left join  进货预订单总表 as zb on mx.进货单编号=zb.进货单编号  where" _
                         & "   zb.状态 = '有效' and  zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", olddr_total)
            olddr_total.Read()
            dr = dt.NewRow
            dr("项目") = "进货待审核单明细表"
            dr("总数") = olddr_total!spnum
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(olddr_total) Then olddr_total.Close()
            olddb.RunSql("select mx.* from 进货预订单明细表 as mx left join  进货预订单总表 as zb on mx.进货单编号=zb.进货单编号  where" _
                         & "  zb.状态 = '有效' and   zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", olddr_total)

            ' As in IN_JHMXB, any exception ends this table at the Catch. Earlier lines stay
            ' written.
            While olddr_total.Read

                Count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = Count
                If Count / 50 = Int(Count / 50) Then Application.DoEvents()

                With djmx
                    .djbh = olddr_total!进货单编号.ToString
                    .spbh = olddr_total!商品编号.ToString
                    .sl = OC_DbFiledVal_Ret_DecimalVal(olddr_total!数量小计)
                    .dj = OC_DbFiledVal_Ret_DecimalVal(olddr_total!单价)
                    .zk = OC_DbFiledVal_Ret_DecimalVal(olddr_total!折扣)
                    ' The discounted price is computed the same way, e.g. 单价 20 with 折扣 0.5 gives
                    ' 10.
                    .zkdj = .dj * .zk
                    .je = OC_DbFiledVal_Ret_DecimalVal(olddr_total!金额)
                    .hjh = ""
                    .bz = olddr_total!商品备注.ToString
                    .Xlh = ""

                    If Not IsNothing(olddr) Then olddr.Close()
                    ' Here the header lookup only decides the return sign. Unlike IN_JHMXB, no
                    ' stock record is written for these lines.
                    olddb.RunSql("select * from 进货预订单总表 where 进货单编号=" & olddr_total!进货单编号, olddr)
                    If olddr.HasRows = True Then
                        olddr.Read()
                        If olddr!退货 = 1 Then
                            .sl = .sl * -1
                            .je = .je * -1
                        End If
                    End If

                    .scrq = ""
                    .Dqrq = ""
                    .Bzq = 0
                    .Bzqdw = ""
                    .BzqANDdw = ""
                    ' Jh_ydd is passed as the first type and Jh_zsd as the second, whereas
                    ' IN_JHMXB passes Jh_zsd for both.
                    JHD_ADD_MXB(djmx, YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd)


                End With
            End While
            Return True

        Catch ex As Exception
            MessageBox.Show("导入进货待审核单明细表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' The readers are closed whether the loop ended normally or at the Catch.
            If Not IsNothing(olddr_tm) Then olddr_tm.Close()
            If Not IsNothing(olddr_total) Then olddr_total.Close()
            If Not IsNothing(olddr) Then olddr.Close()
        End Try
    End Function


#End Region


End Class

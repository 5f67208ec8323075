' Copies payment, receipt and member top-up and points records dated on or after the DTPrq date
' from the old database (olddb) into the current one. Each method first counts its source rows,
' adds a progress row to dt for that table and moves dgv onto it, then streams the matching rows
' with a second query and updates that row's 进度 cell as it goes. Payment and receipt rows are
' mapped into structures and handed to FKD_ADD_MX, SKD_ADD_ZB or SKD_ADD_MX. Member rows are
' turned into INSERT statements run on CNmain. The methods share the form's dt, dr, dgv and DTPrq;
' each shows its own error message and returns False on any exception.
#Region "Imports"

Imports System.Data.OleDb
Imports System.Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyPub
Imports WindowsApplication1.MyDJ

#End Region

Partial Public Class FrmSet_In_old_mdb
    Inherits Form

#Region "变量定义"

#Region "系统数据"

#End Region

#End Region

    ''' <summary>
    ''' Imports payment detail rows. The date filter is on the joined header's 日期, so a detail row
    ''' whose header is missing gets a null date, fails the &gt;= test and is skipped, even though
    ''' the join is a LEFT JOIN.
    ''' </summary>
    Private Function IN_FKD_MX(olddb As MyDB) As Boolean

        Dim dr_mdb As OleDb.OleDbDataReader = Nothing
        Dim dr_sum As OleDb.OleDbDataReader = Nothing
        Dim i As Integer = 0

        Dim sb As New StringBuilder

        Try
            If Not IsNothing(dr_sum) Then dr_sum.Close()
            ' The count uses the same join and filter as the data query below, so 总数 matches the
            ' number of rows the loop will process.
            olddb.RunSql("select count(*) as spnum from 付款单明细 as mx " & _
                                                        "left join 付款单 as zb on mx.付款单编号=zb.付款单编号 where  " & _
                                         " zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)
            ' COUNT(*) always returns exactly one row, so Read is not checked before spnum is
            ' read.
            dr_sum.Read()
            dr = dt.NewRow
            dr("项目") = "付款单明细"
            dr("总数") = dr_sum("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)

            ' Assumes dgv shows dt, so the row just added is the last grid row. Making it current
            ' scrolls it into view, and the loop writes progress into that same last row.
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)


            ' The count reader must be closed before the variable is reused; OleDb will not run
            ' another command on a connection while a reader is still open on it.
            If Not IsNothing(dr_sum) Then dr_sum.Close()

            olddb.RunSql("select mx.* from 付款单明细 as mx " & _
                                                                "left join 付款单 as zb on mx.付款单编号=zb.付款单编号 where  " & _
                                                 " zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)
            ' i counts rows read so far; it is not reset between the count and data queries
            ' because it only starts here.
            While (dr_sum.Read)
                i += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = i
                ' True only when i is a multiple of 50: for i = 100, 100/50 = 2 = Int(2); for i =
                ' 101, 2.02 <> 2. DoEvents then lets the window repaint the progress cell without
                ' yielding on every row.
                If i / 50 = Int(i / 50) Then
                    Application.DoEvents()
                Else

                End If

                Dim b As _DJStruct_Fkd_mx
                With b
                    .djbh = dr_sum.Item("付款单编号").ToString
                    .Xh = dr_sum.Item("序号")
                    ' A 日期 value that is null or does not parse as a date becomes OC_Min_Date
                    ' instead of raising an error.
                    .Rq = If(IsDate(dr_sum.Item("日期").ToString), CDate(dr_sum.Item("日期").ToString), OC_Min_Date)

                    .Fkqx = If(IsDate(dr_sum.Item("付款期限").ToString), CDate(dr_sum.Item("付款期限").ToString), OC_Min_Date)

                    ' All amounts go through OC_DbFiledVal_Ret_DecimalVal rather than CDec, unlike
                    ' the receipt header import.
                    .Zje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("总金额"))
                    .Sou_Qkje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("原欠款金额"))
                    .BcFkje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("本次付款"))
                    .BcQlje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("本次去零"))
                    .New_Qkje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("余下欠款"))

                    ' Every payment detail row is tagged Fyzc and linked by the old 进货单编号 column,
                    ' whatever the source row holds.
                    .Ywlx = YwDj_Type.Fyzc
                    .Ywlx_djbh = dr_sum.Item("进货单编号").ToString

                End With

                FKD_ADD_MX(b)
            End While
            Return True
        Catch ex As Exception
            ' Any failure stops the remaining rows of this table; the caller only sees False.
            MessageBox.Show("导入付款单明细失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(dr_mdb) Then dr_mdb.Close()
            If Not IsNothing(dr_sum) Then dr_sum.Close()
        End Try
    End Function

    ''' <summary>
    ''' Imports receipt headers. The filter is directly on 收款单.日期, with no join.
    ''' </summary>
    Private Function IN_SKD_ZB(olddb As MyDB) As Boolean

        Dim dr_mdb As OleDb.OleDbDataReader = Nothing
        Dim dr_sum As OleDb.OleDbDataReader = Nothing
        Dim i As Integer = 0


        Dim sb As New StringBuilder

        Try
            If Not IsNothing(dr_sum) Then dr_sum.Close()
            olddb.RunSql("select count(*) as spnum from 收款单 " & _
                             " where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)

            dr_sum.Read()


            dr = dt.NewRow
            dr("项目") = "收款单"
            dr("总数") = dr_sum("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)

            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(dr_sum) Then dr_sum.Close()

            olddb.RunSql("select * from 收款单" & _
                             " where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)


            While (dr_sum.Read)
                i += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = i
                If i / 50 = Int(i / 50) Then
                    Application.DoEvents()
                Else

                End If
                ' A new structure is created for each row, so no field carries over from the
                ' previous receipt.
                Dim b As New Mdl_金额_收款单_付款单._DJStruct_Skd_ZB
                With b
                    .djbh = dr_sum.Item("收款单编号").ToString
                    ' Rq is a string, not a date. The yyyy-MM-dd part comes from 日期 and the
                    ' HH:mm:ss part from the separate 日期time column, joined by a space.
                    .Rq = CDate(dr_sum.Item("日期")).ToString("yyyy-MM-dd") & " " & CDate(dr_sum.Item("日期time")).ToString("HH:mm:ss")

                    .DwType = dr_sum.Item("单位类型").ToString
                    .DwType_Dwbh = dr_sum.Item("单位编号").ToString

                    ' CDec raises an error on a DBNull amount, which ends the whole table import
                    ' through the Catch below.
                    .Skje = CDec(dr_sum.Item("收款金额"))
                    ' The already-received amount and the document amount are not read from the
                    ' source; they always start at 0.
                    .Dec_YSkje = 0
                    .Qlje = CDec(dr_sum.Item("去零金额"))
                    .DjJe = 0

                    .Bz = dr_sum.Item("备注").ToString
                    .Jsfs = dr_sum.Item("银行帐户").ToString

                    .DjType = dr_sum.Item("单据类型").ToString
                    .DjType_djbh = dr_sum.Item("单据号").ToString
                    .Jsr = dr_sum.Item("经手人").ToString
                    ' Both StoreName and Jqbh are filled from the same 机器编号 column.
                    .StoreName = dr_sum.Item("机器编号").ToString
                    .Jqbh = dr_sum.Item("机器编号").ToString
                    .cz_bz = ""
                    ' Every imported receipt gets an empty cz_bz and the YXDJ state, regardless of
                    ' its state in the old data.
                    .ZF_state = YwDj_Zt.YXDJ

                End With

                SKD_ADD_ZB(b)
            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入收款单失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(dr_mdb) Then dr_mdb.Close()
            If Not IsNothing(dr_sum) Then dr_sum.Close()
        End Try
    End Function

    ''' <summary>
    ''' Imports receipt detail rows, filtered by the joined header's date as in the payment detail
    ''' import, so details without a header are skipped.
    ''' </summary>
    Private Function IN_SKD_MX(olddb As MyDB) As Boolean

        Dim dr_mdb As OleDb.OleDbDataReader = Nothing
        Dim dr_sum As OleDb.OleDbDataReader = Nothing
        Dim i As Integer = 0

        Dim sb As New StringBuilder

        Try
            If Not IsNothing(dr_sum) Then dr_sum.Close()
            olddb.RunSql("select count(*) as spnum from 收款单明细 as mx " & _
                              "left join 收款单 as zb on mx.收款单编号=zb.收款单编号 where  " & _
                              " zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)

            dr_sum.Read()


            dr = dt.NewRow
            dr("项目") = "收款单明细"
            dr("总数") = dr_sum("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)

            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(dr_sum) Then dr_sum.Close()


            olddb.RunSql("select mx.* from 收款单明细 as mx " & _
                              "left join 收款单 as zb on mx.收款单编号=zb.收款单编号 where  " & _
                              " zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)
            While (dr_sum.Read)
                i += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = i
                If i / 50 = Int(i / 50) Then
                    Application.DoEvents()
                Else

                End If


                Dim b As Mdl_金额_收款单_付款单._DJStruct_Skd_mx

                With b
                    .djbh = dr_sum.Item("收款单编号").ToString
                    .Xh = dr_sum.Item("序号")
                    ' 日期 and 收款期限 fall back to OC_Min_Date when missing or unparseable.
                    .Rq = If(IsDate(dr_sum.Item("日期").ToString), CDate(dr_sum.Item("日期").ToString), OC_Min_Date)
                    .Skqx = If(IsDate(dr_sum.Item("收款期限").ToString), CDate(dr_sum.Item("收款期限").ToString), OC_Min_Date)
                    .Zje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("总金额"))
                    .Sou_Qkje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("原欠款金额"))
                    .Bcskje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("本次收款"))
                    .BcQlje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("本次去零"))
                    .New_Qkje = OC_DbFiledVal_Ret_DecimalVal(dr_sum.Item("余下欠款"))

                    ' Every receipt detail is tagged Pf_zsd and linked through the old 批发单编号
                    ' column.
                    .Ywlx = YwDj_Type.Pf_zsd
                    .Ywlx_djbh = dr_sum.Item("批发单编号").ToString

                End With

                SKD_ADD_MX(b)
            End While

            Return True
        Catch ex As Exception
            MessageBox.Show("导入收款单明细失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(dr_mdb) Then dr_mdb.Close()
            If Not IsNothing(dr_sum) Then dr_sum.Close()
        End Try
    End Function

    ''' <summary>
    ''' Imports member top-up records by writing them straight into the new 会员充值记录表 with hand-built
    ''' SQL, rather than through an ADD helper.
    ''' </summary>
    Private Function IN_HYCZJRB(olddb As MyDB) As Boolean

        Dim dr_mdb As OleDb.OleDbDataReader = Nothing
        Dim dr_sum As OleDb.OleDbDataReader = Nothing
        Dim i As Integer = 0

        Try

            Dim sql As String
            ' One HYCZD record is reused for every row; each field below is overwritten before the
            ' INSERT is built.
            Dim HYDJ As New Class_hy
            If Not IsNothing(dr_sum) Then dr_sum.Close()
            olddb.RunSql("select count(*) as spnum from 会员充值记录表 " & _
                            " where 充值日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)
            dr_sum.Read()


            dr = dt.NewRow
            dr("项目") = "会员充值记录表"
            dr("总数") = dr_sum("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)

            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(dr_sum) Then dr_sum.Close()


            olddb.RunSql("select * from 会员充值记录表" & _
                            " where 充值日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)

            While (dr_sum.Read)
                i += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = i
                If i / 50 = Int(i / 50) Then
                    Application.DoEvents()
                Else

                End If

                ' Zsje is always 0 here, so only the source 充值金额 reaches the stored amount.
                With HYDJ.HYCZD
                    .djbh = dr_sum.Item("单据编号").ToString
                    .rq = dr_sum.Item("充值日期")

                    .hykh = dr_sum.Item("会员卡号").ToString

                    .Czje = CDec(dr_sum.Item("充值金额"))
                    .Zsje = 0

                    .ye = CDec(dr_sum.Item("结余"))
                    .jsr = dr_sum.Item("经手人").ToString
                    .zdr = dr_sum.Item("制单人").ToString
                    .bz = dr_sum.Item("备注").ToString
                    .StoreName = dr_sum.Item("机器号").ToString
                    .Jqbh = dr_sum.Item("机器号").ToString

                End With
                ' Column names differ between the two tables: source 充值日期 goes to 日期 and 充值金额 to
                ' 金额, and both 门店名称 and 机器编号 take the old 机器号.
                sql = "insert into [会员充值记录表] ("
                sql += "[单据编号]"
                sql += ",[会员卡号]"
                sql += ",[备注]"
                sql += ",[日期]"
                sql += ",[金额]"
                sql += ",[结余]"
                sql += ",[经手人]"
                sql += ",[制单人]"
                sql += ",[门店名称]"
                sql += ",[机器编号]"
                sql += ")"
                sql += " values ("
                ' Single quotes inside text values are doubled so a value such as O'Neil stays one
                ' SQL string literal.
                sql += "'" & HYDJ.HYCZD.djbh.Replace("'", "''") & "'"
                sql += ",'" & HYDJ.HYCZD.hykh.Replace("'", "''") & "'"
                sql += ",'" & HYDJ.HYCZD.bz.Replace("'", "''") & "'"

                sql += ",###" & HYDJ.HYCZD.rq.ToString(OC_format_DateTime) & "###"
                ' 金额 is the sum of the top-up and the bonus, for example 100 + 0 = 100.
                sql += "," & (HYDJ.HYCZD.Czje + HYDJ.HYCZD.Zsje)
                sql += "," & HYDJ.HYCZD.ye
                sql += ",'" & HYDJ.HYCZD.jsr.Replace("'", "''") & "'"
                sql += ",'" & HYDJ.HYCZD.zdr.Replace("'", "''") & "'"
                sql += ",'" & HYDJ.HYCZD.StoreName.Replace("'", "''") & "'"
                sql += ",'" & HYDJ.HYCZD.Jqbh.Replace("'", "''") & "'"
                sql += ")"
                ' One INSERT is run on CNmain per source row, so rows inserted before a failure
                ' remain when the Catch returns False.
                CNmain.RunSql(sql)


            End While

            Return True
        Catch ex As Exception
            MessageBox.Show("导入会员充值记录表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(dr_mdb) Then dr_mdb.Close()
            If Not IsNothing(dr_sum) Then dr_sum.Close()
        End Try
    End Function

    ''' <summary>
    ''' Imports member points history, turning each old record into one points-change row in the new
    ''' 会员积分表.
    ''' </summary>
    Private Function IN_HYJFB(olddb As MyDB) As Boolean

        Dim dr_mdb As OleDb.OleDbDataReader = Nothing
        Dim dr_sum As OleDb.OleDbDataReader = Nothing
        Dim i As Integer = 0

        Try

            Dim sql As String
            Dim HYDJ As New Class_hy
            Dim jf_add As Decimal
            If Not IsNothing(dr_sum) Then dr_sum.Close()
            olddb.RunSql("select count(*) as spnum from 会员积分表 " & _
                             " where 获得积分日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)
            dr_sum.Read()


            dr = dt.NewRow
            dr("项目") = "会员积分表"
            dr("总数") = dr_sum("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)

            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(dr_sum) Then dr_sum.Close()

            olddb.RunSql("select * from 会员积分表" & _
                             " where 获得积分日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_sum)

            While (dr_sum.Read)
                i += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = i
                If i / 50 = Int(i / 50) Then
                    Application.DoEvents()
                Else

                End If

                ' Each record adds 1 point unless 备注 carries an amount after a colon.
                jf_add = 1
                Try
                    Dim str As String = dr_sum.Item("备注").ToString
                    ' For a 备注 like "积分:25", Split gives two parts, the upper bound is 1 and "25"
                    ' is numeric, so jf_add becomes 25. With no colon the upper bound is 0 and the
                    ' default 1 stays.
                    Dim dd() As String = str.Split(":"c)
                    If Not IsNothing(dd) Then
                        If Not dd.GetUpperBound(0) < 1 Then
                            If IsNumeric(dd(1)) Then
                                jf_add = CDec(dd(1))
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try


                ' 门店名称 and 机器编号 are written as empty strings, and 业务 is always the AddJf type.
                sql = "insert into [会员积分表] (会员卡号,积分变化,日期,业务,门店名称,机器编号,备注) " & _
                " values ("

                sql += "'" & dr_sum.Item("会员卡号").ToString.Replace("'", "''") & "',"
                sql += jf_add & ",'"
                ' Unlike the top-up insert, this date is written as a quoted string literal. An
                ' unparseable 获得积分日期 becomes OC_Min_Date.
                sql += If(IsDate(dr_sum.Item("获得积分日期").ToString), CDate(dr_sum.Item("获得积分日期").ToString), OC_Min_Date).ToString(OC_format_DateTime) & "','" & HYDJ.Jf_Add_Dec_Ywlx.AddJf & "','','','"
                ' The original 备注 is kept, so the text the point change was parsed from stays with
                ' the new row.
                sql += dr_sum.Item("备注").ToString.Replace("'", "''") & "')"

                CNmain.RunSql(sql.ToString)

            End While

            Return True
        Catch ex As Exception
            MessageBox.Show("导入会员积分表失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(dr_mdb) Then dr_mdb.Close()
            If Not IsNothing(dr_sum) Then dr_sum.Close()
        End Try
    End Function

End Class

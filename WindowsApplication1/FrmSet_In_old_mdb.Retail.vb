' Copies retail sales, promotion orders and the counted-goods list from an older database, read
' through the MyDB passed in, into the current data through the MyDJ.Mdl_金额_收款单_付款单 add routines.
' Each import first counts its source rows and appends a progress row to the shared table dt (项目,
' 总数, 进度), then reads the source rows one at a time, raising 进度 in the last grid row and passing
' each built structure on. Date-filtered imports only take rows whose 时间 is on or after the value
' in DTPrq. The two header imports also sum values from 零售明细表 and 商品促销单明细表 in the main database
' through CNmain, so they depend on the matching detail rows already being there. Every import
' returns True on success; on any exception it shows a message and returns False, and its Finally
' block closes the readers it opened.
Option Compare Text

#Region "imports "

Imports System.Data
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

#End Region

Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

#Region "导入零售记录"

#End Region

    ''' <summary>
    ''' Imports each 零售记录 row as one retail detail line and also as one stock movement row. Returns
    ''' (内容 = "退货") are stored with negated amounts. The stock row always takes the opposite sign of
    ''' the detail line: a sale of 3 gives sl 3 in the detail and -3 in stock, while a return of 2
    ''' gives -2 in the detail and +2 in stock.
    ''' </summary>
    Private Function IN_LSMX(ByVal olddb As MyDB) As Boolean
        Dim pdj As MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_MX
        Dim CNT As Int32
        Dim MyClass_SP As New Class_SP

        Dim drReader As OleDb.OleDbDataReader = Nothing
        Dim dr_OldDb As OleDb.OleDbDataReader = Nothing
        CNT = 0
        Dim ITEM_note As String = ""

        Try
            Dim MyClass_HY As New Class_hy

            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            ' The count uses the same date filter as the main query, so 总数 equals the final 进度
            ' when every row imports.
            olddb.RunSql("select count(*) as spnum from 零售记录  where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_OldDb)
            dr_OldDb.Read()


            ' dr, dt and dgv are form-level members shared by all imports. Each import adds its
            ' own progress row and selects it, and later updates write to the last grid row.
            dr = dt.NewRow
            dr("项目") = "零售明细"  '包括零售和零售退货
            dr("总数") = dr_OldDb("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If

            olddb.RunSql("select * from 零售记录 where 时间 >= ###" & Me.DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_OldDb)

            While dr_OldDb.Read = True

                CNT = CNT + 1
                Me.dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = CNT

                ' This test is true only when CNT is a multiple of 50: for 100, 100/50 = 2 =
                ' Int(2). So the UI is pumped once every 50 rows instead of on every row. DoEvents
                ' lets the user interact with the form while the import is still running.
                If CNT / 50 = Int(CNT / 50) Then
                    Application.DoEvents() ' 使得能自由拖动
                End If

                pdj.djbh = dr_OldDb("单据编号").ToString  'id 属于myDH函数第一位
                pdj.spbh = dr_OldDb("商品编号").ToString
                pdj.sl = dr_OldDb("数量小计")
                pdj.dj = dr_OldDb("单价")  '会员价
                ' The discount is fixed at 1, so zkdj always equals dj. The price difference is
                ' carried in yhje instead.
                pdj.zk = 1
                pdj.zkdj = pdj.dj * pdj.zk    '折后单价
                pdj.je = dr_OldDb("金额")     '总金额
                pdj.Hdname = ""
                pdj.Hdtype = ""
                pdj.cbje = dr_OldDb("成本价")  '总成本

                ' The unit cost is the total cost divided by the quantity, for example cbje 30 and
                ' sl 3 give cbdj 10. A zero quantity would divide by zero, so the total cost is
                ' used as the unit cost instead.
                If pdj.sl <> 0 Then
                    pdj.cbdj = pdj.cbje / pdj.sl   '成本单价
                Else
                    pdj.cbdj = pdj.cbje
                End If
                ' The rebate fields are read through OC_DbFiledVal_Ret_DecimalVal, while the
                ' numeric fields above are assigned straight from the reader.
                pdj.fdl = OC_DbFiledVal_Ret_DecimalVal(dr_OldDb("商品返点率"))
                pdj.fdje = OC_DbFiledVal_Ret_DecimalVal(dr_OldDb("商品返点金额"))
                pdj.Xlh = ""

                ' The margin is computed from the source values before the return sign flip, for
                ' example je 50 and cbje 30 give mlje 20. For a return, mlje and mll are then
                ' negated together with the amounts.
                pdj.mlje = pdj.je - pdj.cbje '毛利额
                pdj.mll = Cmp_Mll(pdj.je, pdj.mlje)

                pdj.lsj = pdj.dj       '零售价，MIS界面零售价
                pdj.lsjje = pdj.lsj * pdj.sl  '零售金额，MIS界面零售价
                ' The discount is the list value minus the charged amount: dj 20, sl 3 and je 50
                ' give yhje 60 - 50 = 10.
                pdj.yhje = pdj.dj * pdj.sl - pdj.je  '优惠金额
                ' Option Compare Text applies to this string comparison. Only quantities and
                ' amounts are negated here; dj, zkdj, cbdj, lsj and fdl stay unsigned.
                If dr_OldDb("内容") = "退货" Then
                    pdj.sl = pdj.sl * (-1)
                    pdj.je = pdj.je * (-1)
                    pdj.cbje = pdj.cbje * (-1)
                    pdj.fdje = pdj.fdje * (-1)
                    pdj.mlje = pdj.mlje * (-1)
                    pdj.mll = pdj.mll * (-1)

                    pdj.lsjje = pdj.lsjje * (-1)
                    pdj.yhje = pdj.yhje * (-1)
                End If
                pdj.Already_Thsl = 0 ' 该单据所在明细单中被退货的数量（已退货数量）ERP_商品零售明细表 或者 MIS_商品零售明细表（仓库名称还要吗？ ） -这个应该放在总表？还是放在明细表

                ' The detail line is written before the stock row. If either call throws, the
                ' whole import stops, and nothing here removes rows that were already added.
                Call MyDJ.Mdl_金额_收款单_付款单.LSD_ADD_MX(pdj)


                '写库存表
                MyClass_SP.Kcdtb.djbh = pdj.djbh
                MyClass_SP.Kcdtb.dwbh = ""
                MyClass_SP.Kcdtb.dwmc = ""
                ' Joins the date part of 时间 with the time part of 时间time into one "yyyy-MM-dd
                ' HH:mm:ss" string.
                MyClass_SP.Kcdtb.rq = CDate(dr_OldDb("时间")).ToString("yyyy-MM-dd") & " " & CDate(dr_OldDb("时间time")).ToString("HH:mm:ss")
                ' The movement type follows the same 内容 test as the detail sign flip, so returns
                ' get Lsthd and sales get Lsd.
                MyClass_SP.Kcdtb.ywlx = IIf(dr_OldDb("内容") = "退货", YwDj_Type.Lsthd, YwDj_Type.Lsd)
                MyClass_SP.Kcdtb.ck = dr_OldDb("仓库").ToString
                MyClass_SP.Kcdtb.spbh = pdj.spbh
                ' Kcdtb is reused for every row. Each field is reassigned in this loop before
                ' kcdtb_add, so no value carries over from the previous record.
                MyClass_SP.Kcdtb.sl = pdj.sl * (-1)
                MyClass_SP.Kcdtb.je = pdj.je * (-1)
                MyClass_SP.Kcdtb.dj = pdj.dj
                MyClass_SP.Kcdtb.cbdj = pdj.cbdj
                MyClass_SP.Kcdtb.cbje = pdj.cbje * (-1)
                MyClass_SP.Kcdtb.gh = dr_OldDb("工号").ToString
                MyClass_SP.Kcdtb.ywy = dr_OldDb("业务员").ToString
                MyClass_SP.Kcdtb.fdl = pdj.fdl
                MyClass_SP.Kcdtb.fdje = pdj.fdje * (-1)
                ' The machine number fills both StoreName and Jqbh.
                MyClass_SP.Kcdtb.StoreName = dr_OldDb("机器编号").ToString
                MyClass_SP.Kcdtb.Jqbh = dr_OldDb("机器编号").ToString
                MyClass_SP.kcdtb_add(MyClass_SP.Kcdtb)

            End While
            IN_LSMX = True
        Catch ex As Exception
            MessageBox.Show("导入零售明细失败！" & vbCrLf & ex.Message)
            IN_LSMX = False
        Finally
            If IsNothing(drReader) = False Then
                drReader.Close()
            End If
            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds one retail header per distinct 单据编号. It walks the distinct numbers, re-queries the
    ''' source table for each one and takes the header fields from the first matching row. Quantity
    ''' and rebate totals come from 零售明细表 in the main database.
    ''' </summary>
    Private Function IN_LSZB(ByVal olddb As MyDB) As Boolean
        Dim pdj As MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_ZB
        Dim CNT As Int32
        Dim MyClass_SP As New Class_SP

        Dim drReader As OleDb.OleDbDataReader = Nothing
        Dim dr_OldDb As OleDb.OleDbDataReader = Nothing
        Dim dr_OldDb_sl As OleDb.OleDbDataReader = Nothing
        Dim dr_OldDb_RK As OleDb.OleDbDataReader = Nothing

        CNT = 0
        Dim ITEM_note As String = ""

        Try
            Dim MyClass_HY As New Class_hy

            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            ' Counts distinct document numbers through a subquery, so 总数 matches the number of
            ' headers written, not the number of source rows.
            olddb.RunSql("select count(*) as spnum from   (select distinct 单据编号   from 零售记录  where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "### )  as LSD ", dr_OldDb)
            dr_OldDb.Read()
            '进度条从0开始
            dr = dt.NewRow
            dr("项目") = "零售总表"  '包括零售和零售退货
            dr("总数") = dr_OldDb("spnum")

            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If IsNothing(dr_OldDb_RK) = False Then
                dr_OldDb_RK.Close()
            End If
            ' dr_OldDb_RK keeps the distinct list open while dr_OldDb is closed and reopened for
            ' each document. The loop relies on these being two separate readers.
            olddb.RunSql("select distinct 单据编号  from 零售记录  where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_OldDb_RK)
            While dr_OldDb_RK.Read = True

                CNT = CNT + 1
                Me.dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = CNT

                If CNT / 50 = Int(CNT / 50) Then
                    Application.DoEvents() ' 使得能自由拖动
                End If
                If IsNothing(dr_OldDb) = False Then
                    dr_OldDb.Close()
                End If

                ' Only the first row returned for the document is read. All rows of one document
                ' are taken to share 时间, 仓库, 内容, 会员卡号 and the other header fields.
                olddb.RunSql("select *  from 零售记录 where 单据编号=" & dr_OldDb_RK("单据编号"), dr_OldDb)
                dr_OldDb.Read()
                pdj.djbh = dr_OldDb("单据编号").ToString  'id 属于myDH函数第一位
                '零售日期 与零售日期time 合并11:32:15 11年8月12 日，具体要看所在的表！！为一个字段
                pdj.rq = CDate(dr_OldDb("时间")).ToString("yyyy-MM-dd") & " " & CDate(dr_OldDb("时间time")).ToString("HH:mm:ss")
                pdj.ck = dr_OldDb("仓库").ToString
                ' Any 内容 other than "退货" is stored as "销售".
                pdj.Th = IIf(dr_OldDb("内容").ToString = "退货", "退货", "销售")  '退货 存储为销售

                pdj.hykh = dr_OldDb("会员卡号").ToString

                pdj.jsfs = dr_OldDb("结算方式").ToString
                pdj.ywy = dr_OldDb("业务员").ToString
                pdj.gh = dr_OldDb("工号").ToString
                pdj.StoreName = dr_OldDb("机器编号").ToString  '机器编号 放到店铺编号了OK了！！(其他的影响?)   
                pdj.Jqbh = dr_OldDb("机器编号").ToString

                '从明细中获得数据？
                pdj.hjcbje = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(dr_OldDb("合计成本价"))  '违法方法
                ' hjlsjje and hjje both come from 合计金额 and hjyhje is set to 0, so imported headers
                ' carry no header-level discount.
                pdj.hjlsjje = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(dr_OldDb("合计金额"))
                pdj.hjje = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(dr_OldDb("合计金额")) '获取明细账的零售金额
                pdj.hjyhje = 0
                pdj.ZL_Mode = "现金"       '现金付款方式 仅在mis界面显示                                      
                pdj.ZL_Hykh = ""   '一卡通卡号  仅在mis界面显示
                '从零售明细表中获取
                If IsNothing(dr_OldDb_sl) = False Then
                    dr_OldDb_sl.Close()
                End If
                ' The document number is placed inside a quoted literal with single quotes
                ' doubled. The sums come from the main database, not from olddb.
                Mdl_数据库相关.CNmain.RunSql("select sum(数量) as hjsl,sum(商品返点金额) as hjfdje  from 零售明细表 where 单据编号='" & Replace(pdj.djbh, "'", "''") & "'", dr_OldDb_sl)
                dr_OldDb_sl.Read()

                pdj.hjsl = OC_DbFiledVal_Ret_DecimalVal(dr_OldDb_sl("hjsl"))
                ' The goods count is set equal to the total quantity, so the two totals always
                ' match on imported headers.
                pdj.hjspzl = pdj.hjsl
                pdj.hjfdje = OC_DbFiledVal_Ret_DecimalVal(dr_OldDb_sl("hjfdje"))

                pdj.hjfdsphjje = 0
                pdj.khgf = OC_DbFiledVal_Ret_DecimalVal(dr_OldDb("客户给付"))
                pdj.zlje = OC_DbFiledVal_Ret_DecimalVal(dr_OldDb("找零金额"))
                pdj.djbz = dr_OldDb("备注").ToString
                ' The margin is the amount minus the cost, for example hjje 100 and hjcbje 70 give
                ' hjmlje 30, and Cmp_Mll is given hjje and hjmlje.
                pdj.hjmlje = pdj.hjje - pdj.hjcbje '毛利额
                pdj.hjmll = Cmp_Mll(pdj.hjje, pdj.hjmlje)  '毛利率

                '以下备用
                pdj.Hdname = ""
                pdj.Hdtype = ""
                ' For returns, every total, the amount paid (khgf), the change (zlje) and the
                ' margin are negated, matching the sign used on the detail lines.
                If pdj.Th = "退货" Then
                    pdj.hjsl = pdj.hjsl * (-1)
                    pdj.hjje = pdj.hjje * (-1)
                    pdj.hjspzl = pdj.hjspzl * (-1)
                    pdj.hjlsjje = pdj.hjlsjje * (-1)
                    pdj.hjyhje = pdj.hjyhje * (-1)
                    pdj.hjcbje = pdj.hjcbje * (-1)
                    pdj.hjfdje = pdj.hjfdje * (-1)
                    pdj.hjfdsphjje = pdj.hjfdsphjje * (-1)
                    pdj.khgf = pdj.khgf * (-1)
                    pdj.zlje = pdj.zlje * (-1)
                    pdj.hjmlje = pdj.hjmlje * (-1)
                    pdj.hjmll = pdj.hjmll * (-1)
                End If

                ' Imported headers are marked as not printed, with an empty print time.
                pdj.Prn_Flag = False
                pdj.Prn_DateTime_Str = ""

                Call MyDJ.Mdl_金额_收款单_付款单.LSD_ADD_ZB(pdj)

            End While
            IN_LSZB = True
        Catch ex As Exception
            MessageBox.Show("导入零售总表失败！" & vbCrLf & ex.Message)
            IN_LSZB = False
        Finally
            If IsNothing(drReader) = False Then
                drReader.Close()
            End If
            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            If IsNothing(dr_OldDb_sl) = False Then
                dr_OldDb_sl.Close()
            End If
            If IsNothing(dr_OldDb_RK) = False Then
                dr_OldDb_RK.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Copies each 商品促销单 row on or after the chosen date as a promotion detail line. Nothing is
    ''' negated here and no stock row is written.
    ''' </summary>
    Private Function IN_CXDMX(ByVal olddb As MyDB) As Boolean
        Dim pdj As MyDJ.Mdl_金额_收款单_付款单._DJStruct_CXD_MX
        Dim CNT As Int32
        Dim MyClass_SP As New Class_SP

        Dim drReader As OleDb.OleDbDataReader = Nothing
        Dim dr_OldDb As OleDb.OleDbDataReader = Nothing
        CNT = 0
        Dim ITEM_note As String = ""

        Try
            Dim MyClass_HY As New Class_hy

            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            olddb.RunSql("select count(*) as spnum from 商品促销单  where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###  ", dr_OldDb)
            dr_OldDb.Read()


            dr = dt.NewRow
            dr("项目") = "促销单明细"
            dr("总数") = dr_OldDb("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            olddb.RunSql("select * from 商品促销单 where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "### ", dr_OldDb)
            While dr_OldDb.Read = True
                CNT = CNT + 1
                Me.dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = CNT

                ' Unlike the retail imports, this loop pumps the UI on every row.
                Application.DoEvents() ' 使得能自由拖动

                pdj.djbh = dr_OldDb("单据编号").ToString
                pdj.spbh = dr_OldDb("商品编号").ToString
                ' The quantity comes from 数量 rather than 数量小计. The sold quantity 已销售数量 is carried
                ' over as it stands.
                pdj.sl = dr_OldDb("数量")
                pdj.dj = dr_OldDb("单价")
                pdj.zk = 1
                pdj.zkdj = pdj.dj * pdj.zk
                pdj.je = dr_OldDb("金额")     '总金额
                pdj.bz = dr_OldDb("备注").ToString
                pdj.Already_Sale_Num = dr_OldDb("已销售数量")
                Call MyDJ.Mdl_金额_收款单_付款单.CXD_ADD_MX(pdj)

            End While
            IN_CXDMX = True
        Catch ex As Exception
            MessageBox.Show("导入促销单明细失败！" & vbCrLf & ex.Message)
            IN_CXDMX = False
        Finally
            If IsNothing(drReader) = False Then
                drReader.Close()
            End If
            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds one promotion header per distinct 单据编号 from the first source row of each document,
    ''' using the same count, distinct-list and per-document re-query pattern as IN_LSZB.
    ''' </summary>
    Private Function IN_CXDZB(ByVal olddb As MyDB) As Boolean
        Dim pdj As MyDJ.Mdl_金额_收款单_付款单._DJStruct_CXD_ZB
        Dim CNT As Int32
        Dim MyClass_SP As New Class_SP

        Dim drReader As OleDb.OleDbDataReader = Nothing
        Dim dr_OldDb As OleDb.OleDbDataReader = Nothing
        Dim dr_oldDB_REC As OleDb.OleDbDataReader = Nothing

        Dim drTmp As OleDb.OleDbDataReader = Nothing

        CNT = 0
        Dim ITEM_note As String = ""

        Try
            Dim MyClass_HY As New Class_hy
            '获取 该日期的所有单据 进度条？
            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            olddb.RunSql("select count(*) as spnum from   (select distinct 单据编号   from 商品促销单  where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "### )  as LSD ", dr_OldDb)
            dr_OldDb.Read()
            '进度条从0开始
            dr = dt.NewRow
            dr("项目") = "促销单总表"
            dr("总数") = dr_OldDb("spnum")

            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If IsNothing(dr_oldDB_REC) = False Then
                dr_oldDB_REC.Close()
            End If
            ' dr_oldDB_REC holds the distinct list while dr_OldDb and drTmp are reopened for each
            ' document.
            olddb.RunSql("select distinct 单据编号  from 商品促销单  where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "### ", dr_oldDB_REC)

            While dr_oldDB_REC.Read = True

                CNT = CNT + 1
                Me.dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = CNT

                Application.DoEvents() ' 使得能自由拖动

                If IsNothing(dr_OldDb) = False Then
                    dr_OldDb.Close()
                End If

                olddb.RunSql("select *  from 商品促销单 where 单据编号=" & dr_oldDB_REC("单据编号"), dr_OldDb)
                dr_OldDb.Read()
                pdj.djbh = dr_OldDb("单据编号").ToString  'id 属于myDH函数第一位
                '零售日期 与零售日期time 合并11:32:15 11年8月12 日，具体要看所在的表！！为一个字段
                pdj.rq = CDate(dr_OldDb("时间")).ToString("yyyy-MM-dd") & " " & CDate(dr_OldDb("时间time")).ToString("HH:mm:ss")
                ' The promotion start and end times are kept as full date-time strings. This
                ' differs from rq, which is joined from two separate columns.
                pdj.Rq_Start = CDate(dr_OldDb("起始时间")).ToString("yyyy-MM-dd HH:mm:ss")
                pdj.Rq_End = CDate(dr_OldDb("终止时间")).ToString("yyyy-MM-dd HH:mm:ss")
                pdj.spzl = dr_OldDb("商品种类")
                pdj.hjsl = dr_OldDb("合计数量")
                pdj.hjje = dr_OldDb("合计金额")
                pdj.djbz = dr_OldDb("单据备注").ToString

                pdj.gh = dr_OldDb("制单人").ToString
                pdj.Cx_StoreName = dr_OldDb("促销机器编号").ToString
                ' Every imported header is saved with djzt_Flag True and Only_Hy_Flag False.
                pdj.djzt_Flag = True  '保存时为True
                ' This zero is overwritten by the sum read from 商品促销单明细表 in the main database.
                pdj.Hj_Already_Sale_SL = 0


                pdj.StoreName = dr_OldDb("机器编号").ToString  '机器编号 放到店铺编号了OK了！！(其他的影响?)   
                pdj.Jqbh = dr_OldDb("机器编号").ToString

                pdj.Only_Hy_Flag = False


                If IsNothing(drTmp) = False Then
                    drTmp.Close()
                End If
                ' The document number is placed inside a quoted literal with single quotes
                ' doubled, and the sum is read from CNmain.
                Mdl_数据库相关.CNmain.RunSql("select sum(已销售数量) as Hj_Already_Sale_SL   from 商品促销单明细表 where 单据编号='" & Replace(pdj.djbh, "'", "''") & "'", drTmp)
                drTmp.Read()
                pdj.Hj_Already_Sale_SL = OC_DbFiledVal_Ret_DecimalVal(drTmp("Hj_Already_Sale_SL"))  '违法方法

                Call MyDJ.Mdl_金额_收款单_付款单.CXD_ADD_ZB(pdj)
            End While
            IN_CXDZB = True
        Catch ex As Exception
            MessageBox.Show("导入商品促销单总表失败！" & vbCrLf & ex.Message)
            IN_CXDZB = False
        Finally
            If IsNothing(drReader) = False Then
                drReader.Close()
            End If
            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            If IsNothing(drTmp) = False Then
                drTmp.Close()
            End If
            If IsNothing(dr_oldDB_REC) = False Then
                dr_oldDB_REC.Close()
            End If
        End Try
    End Function
    '---------------------------------------------------------------------------------------
    Private Function IN_PDSPFlag(ByVal olddb As MyDB) As Boolean
        ' Replaces the counted-goods list with the one in the old database. There is no date
        ' filter, and each entry is passed on by its goods number and warehouse.
        Dim CNT As Int32
        Dim drReader As OleDb.OleDbDataReader = Nothing
        Dim dr_OldDb As OleDb.OleDbDataReader = Nothing
        CNT = 0
        Dim ITEM_note As String = ""

        Try
            Dim MyClass_HY As New Class_hy

            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            olddb.RunSql("select count(*) as spnum from 盘点过商品清单 ", dr_OldDb)
            dr_OldDb.Read()


            dr = dt.NewRow
            dr("项目") = "盘点过商品清单"
            dr("总数") = dr_OldDb("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            ' Deletes every row of 盘点过商品清单 in the main database after counting the source rows and
            ' before copying them. If the copy then fails partway, the table holds only the rows
            ' added so far.
            CNmain.RunSql("delete * from 盘点过商品清单 ")

            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
            olddb.RunSql("select * from 盘点过商品清单", dr_OldDb)
            While dr_OldDb.Read = True
                CNT = CNT + 1
                Me.dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = CNT

                If CNT / 50 = Int(CNT / 50) Then
                    Application.DoEvents() ' 使得能自由拖动
                End If

                ' Only 商品编号 and 仓库 are taken from each source row.
                MyDJ.Mdl_金额_收款单_付款单.SP_Pdflag_ADD(dr_OldDb("商品编号").ToString, dr_OldDb("仓库").ToString)
            End While


            IN_PDSPFlag = True
        Catch ex As Exception
            MessageBox.Show("导入盘点过商品清单失败！" & vbCrLf & ex.Message)
            IN_PDSPFlag = False
        Finally
            If IsNothing(drReader) = False Then
                drReader.Close()
            End If
            If IsNothing(dr_OldDb) = False Then
                dr_OldDb.Close()
            End If
        End Try
    End Function

End Class

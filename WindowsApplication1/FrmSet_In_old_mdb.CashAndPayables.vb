' Copies data from an older database (olddb) into the main database reached through CNmain:
' warehouses, document-number counters, cash in/out records, other income, expense and payment
' documents. Each method adds a row to the shared table dt and treats the last row of grid dgv as
' that row, writing its total and then a running count in 进度 while it reads. The date-filtered
' methods take their lower bound from DTPrq.Value. Each method returns True on success, or shows a
' message box and returns False on an exception, and closes its readers in Finally. Option Compare
' Text makes the plain string comparisons here, such as the Select Case on 内容, compare in text
' mode.
Option Compare Text
Imports System.Data.OleDb
Imports System.Management
Imports System.Text
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MylocalDJ
Imports Newtonsoft.Json
Imports WindowsApplication1.Class_XSC_ERP_DJ_ZJM
Imports System.Windows.Forms.DataVisualization.Charting
Imports WindowsApplication1.Myds
Imports WindowsApplication1.Class_Z4_Client.Z4_H_DEFINE
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports NPOI
Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

#Region "仓库及单据编号"
    ''' <summary>
    ''' Empties the target 仓库信息 table and copies each source warehouse, using its id as 顺序 and the
    ''' current OC_Curr_StoreName as 门店名称. It then rewrites 默认机器信息 with the current machine number
    ''' and the default warehouses. If the source table is empty, the three OC_Curr_CK_Default_*
    ''' values keep whatever they held before this call.
    ''' </summary>
    Private Function IN_ck(ByVal olddb As MyDB) As Boolean
        Dim rw As Integer = 0
        Dim My_zxsj_old As OleDbDataReader = Nothing
        Try
            Dim dtdr As New Class_hy

            Dim SQLStr$ = ""

            ' Deleting first means a repeated import replaces the warehouse list rather than
            ' adding to it.
            CNmain.RunSql("delete * from 仓库信息")

            ' A count(*) query returns a single row, so one Read is enough before taking spnum as
            ' the progress total.
            olddb.RunSql("select count(*) as spnum from 仓库信息 ", My_zxsj_old)
            My_zxsj_old.Read()
            dr = dt.NewRow
            dr("项目") = "导入仓库"
            dr("总数") = My_zxsj_old.Item("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)


            SQLStr = "select * from 仓库信息   "
            ' The count reader is closed before the same variable is handed to the row query.
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            olddb.RunSql(SQLStr, My_zxsj_old)

            While My_zxsj_old.Read
                rw = rw + 1

                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rw

                Application.DoEvents()


                ' The first warehouse read becomes the default warehouse for retail, wholesale and
                ' purchasing alike.
                If rw = 1 Then
                    OC_Curr_CK_Default_LS = My_zxsj_old.Item("仓库")
                    OC_Curr_CK_Default_PF = My_zxsj_old.Item("仓库")
                    OC_Curr_CK_Default_JH = My_zxsj_old.Item("仓库")
                End If

                ' Single quotes are doubled so names containing ' stay valid inside the SQL
                ' literal. The id is concatenated unquoted, as a number.
                CNmain.RunSql("insert into 仓库信息 (顺序,名称,门店名称) values (" & My_zxsj_old.Item("id") & ",'" & Replace(My_zxsj_old.Item("仓库").ToString, "'", "''") & "','" & Replace(OC_Curr_StoreName, "'", "''") & "')")

            End While
            ' 默认机器信息 is cleared and given exactly one row built from the values gathered above.
            CNmain.RunSql("delete * from 默认机器信息")
            CNmain.RunSql("insert into 默认机器信息 (机器编号,门店名称,零售仓库,批发仓库,进货仓库) values ('" & Replace(OC_Curr_jqbh, "'", "''") & "','" & Replace(OC_Curr_StoreName, "'", "''") & "' ,'" & Replace(OC_Curr_CK_Default_LS, "'", "''") & "','" & Replace(OC_Curr_CK_Default_PF, "'", "''") & "','" & Replace(OC_Curr_CK_Default_JH, "'", "''") & "')")
            IN_ck = True
        Catch ex As Exception
            MessageBox.Show("导入仓库信息失败！" & vbCrLf & ex.Message)
            IN_ck = False
        Finally
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

        End Try
    End Function
    ''' <summary>
    ''' Sets the counters in 单据编号定义 and 当日流水号 from the first row of the source 编号表. The progress row
    ''' is added as already complete (总数 1, 进度 1). If 编号表 has no rows, the method returns True and
    ''' leaves every counter untouched.
    ''' </summary>
    Private Function IN_djbh(ByVal olddb As MyDB) As Boolean

        Dim rw As Integer = 0
        Dim My_zxsj_old As OleDbDataReader = Nothing
        Dim My_zxsj_old_bh As OleDbDataReader = Nothing

        Try
            dr = dt.NewRow
            dr("项目") = "单据编号定义"
            dr("总数") = 1
            dr("进度") = 1
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            Application.DoEvents()


            olddb.RunSql("select * from 编号表", My_zxsj_old_bh)


            If Not My_zxsj_old_bh.HasRows Then
                IN_djbh = True
                Exit Function
            End If

            My_zxsj_old_bh.Read()


            ' Only 盘点单, 转仓单 and 零售单 store the source 新…编号 value minus one. For example, 新零售单编号 120
            ' gives 当前流水号 119. The remaining document types below copy their source value
            ' unchanged.
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("新盘点编号") - 1) & " where 单据类型='盘点单'")

            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("新转仓单编号") - 1) & " where 单据类型='转仓单'")


            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("新零售单编号") - 1) & " where 单据类型='零售单'")

            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("新批发单总编号")) & " where 单据类型='批发单'")

            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("新批发预订单总编号")) & " where 单据类型='批发待审核单'")

            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("新进货单总编号")) & " where 单据类型='进货单'")

            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("新进货预订单总编号")) & " where 单据类型='进货待审核单'")


            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("新充值单编号")) & " where 单据类型='会员充值单'")

            ' 收款单 and 付款单 take their counters from the 收款单单据编号 and 付款单单据编号 fields.
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("收款单单据编号")) & " where 单据类型='收款单'")
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("付款单单据编号")) & " where 单据类型='付款单'")

            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("费用支出单编号")) & " where 单据类型='费用支出'")

            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & (My_zxsj_old_bh.Item("其它收入单编号")) & " where 单据类型='其它收入'")

            ' These updates have no WHERE clause, so they set every row of 当日流水号.
            CNmain.RunSql("update 当日流水号 set 进货当日流水号=" & (My_zxsj_old_bh.Item("新进货单当日流水号")))
            ' The date is written as a quoted string built from the value's default ToString, not
            ' through OC_format_DateTime.
            CNmain.RunSql("update 当日流水号 set 进货日期='" & (My_zxsj_old_bh.Item("新进货单当日流水号日期")) & "'")

            CNmain.RunSql("update 当日流水号 set 批发当日流水号=" & (My_zxsj_old_bh.Item("新批发单当日流水号")))
            CNmain.RunSql("update 当日流水号 set 批发日期='" & (My_zxsj_old_bh.Item("新批发单当日流水号日期")) & "'")

            IN_djbh = True
        Catch ex As Exception
            MessageBox.Show("导入单据编号定义失败！" & vbCrLf & ex.Message)
            IN_djbh = False
        Finally
            ' My_zxsj_old is never opened in this method, so the IsNothing guard skips it.
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()
            If Not IsNothing(My_zxsj_old_bh) Then My_zxsj_old_bh.Close()

        End Try
    End Function
#End Region
#Region "出入金"
    '出入金
    Private Function IN_crjjr(ByVal olddb As MyDB) As Boolean
        ' Imports 出入金记录 rows dated on or after the DTPrq date. It maps each 内容 value to a document
        ' type and a signed amount, and passes each record to Mdl_金额_收款单_付款单.Crjjr_Add.
        Dim rw As Integer = 0
        Dim My_zxsj_old_bh As OleDbDataReader = Nothing
        Dim My_zxsj_old As OleDbDataReader = Nothing

        Dim pr As _DJStruct_Crjjr
        Dim sql$ = ""

        Try
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            ' The count query and the row query below use the same filter, so 总数 matches the
            ' number of rows read.
            olddb.RunSql("select count(*) as spnum from 出入金记录 where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", My_zxsj_old)
            My_zxsj_old.Read()

            dr = dt.NewRow
            dr("项目") = "出入金记录"
            dr("总数") = My_zxsj_old.Item("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            olddb.RunSql("select * from 出入金记录 where 时间 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", My_zxsj_old)


            While My_zxsj_old.Read
                rw = rw + 1

                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rw
                ' The grid cell is updated on every row, but DoEvents runs only on multiples of
                ' 50. rw/50 equals Int(rw/50) only then: 100/50 = 2 = Int(2), while 101/50 = 2.02
                ' ≠ 2.
                If (rw / 50 = Int(rw / 50)) Then
                    Application.DoEvents()
                End If
                pr = New _DJStruct_Crjjr

                ' The date portion of 时间 and the clock portion of 时间time are joined into one
                ' string and parsed back with CDate.
                pr.Rq = CDate(CDate(My_zxsj_old.Item("时间")).ToString("yyyy-MM-dd") & " " & CDate(My_zxsj_old.Item("时间time")).ToString("HH:mm:ss"))

                pr.DjType_djbh = My_zxsj_old.Item("零售单号").ToString
                pr.gh = My_zxsj_old.Item("工号").ToString
                ' StoreName and Jqbh are both filled from 机器编号.
                pr.StoreName = My_zxsj_old.Item("机器编号").ToString
                pr.Jqbh = My_zxsj_old.Item("机器编号").ToString
                pr.Hykh = My_zxsj_old.Item("会员卡号").ToString
                pr.Jsfs = My_zxsj_old.Item("结算方式").ToString
                pr.Ywy = My_zxsj_old.Item("业务员").ToString
                pr.Bz = My_zxsj_old.Item("备注").ToString
                pr.Jsr = ""

                ' Sales and returns both become 零售单. Any 内容 value not listed leaves DjType and je
                ' as New set them, and the record is still passed to Crjjr_Add.
                Select Case My_zxsj_old.Item("内容")
                    Case "销售"
                        pr.DjType = "零售单"
                        ' The net of the two columns gives the sign. A sale with 入金 50 and 出金 0
                        ' gives 50, and a return with 入金 0 and 出金 30 gives -30.
                        pr.je = My_zxsj_old.Item("入金") - My_zxsj_old.Item("出金")
                    Case "退货"
                        pr.DjType = "零售单"
                        pr.je = My_zxsj_old.Item("入金") - My_zxsj_old.Item("出金")
                    Case "出金"
                        pr.DjType = "出金"
                        ' Cash out is stored as a negative amount, so 出金 30 becomes -30.
                        pr.je = My_zxsj_old.Item("出金") * (-1)
                    Case "入金"
                        pr.DjType = "入金"
                        pr.je = My_zxsj_old.Item("入金")
                    Case "会员充值"
                        pr.DjType = "会员充值单"
                        pr.je = My_zxsj_old.Item("入金")
                End Select

                Mdl_金额_收款单_付款单.Crjjr_Add(pr)
            End While
            IN_crjjr = True
        Catch ex As Exception
            MessageBox.Show("导入出入金记录失败！" & vbCrLf & ex.Message)
            IN_crjjr = False
        Finally
            If Not IsNothing(My_zxsj_old_bh) Then My_zxsj_old_bh.Close()
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

        End Try
    End Function

#End Region

#Region "其它收入"
    ''' <summary>
    ''' Imports 其它收入 rows dated on or after the DTPrq date. It fills one document record per row and
    ''' passes it to QTSLD_Add.
    ''' </summary>
    Private Function IN_Qtsl(ByVal olddb As MyDB) As Boolean

        Dim rw As Integer = 0
        Dim My_zxsj_old As OleDbDataReader = Nothing
        Dim My_zxsj_old_bh As OleDbDataReader = Nothing

        Try
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            olddb.RunSql("select count(*) as spnum from 其它收入  where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", My_zxsj_old)
            My_zxsj_old.Read()

            dr = dt.NewRow
            dr("项目") = "其它收入"
            dr("总数") = My_zxsj_old.Item("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            olddb.RunSql("select * from 其它收入 where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", My_zxsj_old)

            ' A one-element array is reused for every row. Each field is overwritten before
            ' QTSLD_Add is called, so no value carries over from the previous row.
            Dim pr_A(0) As _DJStruct_QTSLd
            While My_zxsj_old.Read
                rw = rw + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rw
                If (rw / 50 = Int(rw / 50)) Then
                    Application.DoEvents()
                End If

                ' The timestamp is rebuilt from 日期 (date part) and 日期time (clock part), as in
                ' IN_crjjr.
                pr_A(0).rq = CDate(CDate(My_zxsj_old.Item("日期")).ToString("yyyy-MM-dd") & " " & CDate(My_zxsj_old.Item("日期time")).ToString("HH:mm:ss"))
                pr_A(0).djbh = My_zxsj_old.Item("系统单据号").ToString
                pr_A(0).zdr = My_zxsj_old.Item("制单人").ToString
                pr_A(0).jsr = My_zxsj_old.Item("经办人").ToString
                pr_A(0).StoreName = My_zxsj_old.Item("机器编号").ToString
                pr_A(0).Jqbh = My_zxsj_old.Item("机器编号").ToString
                pr_A(0).hjje = My_zxsj_old.Item("合计金额")
                pr_A(0).je = My_zxsj_old.Item("金额")
                ' The source 银行帐户 goes into jsfs, and the source 单据号 goes into fpdh, while djbh
                ' takes 系统单据号.
                pr_A(0).jsfs = My_zxsj_old.Item("银行帐户").ToString
                pr_A(0).fpdh = My_zxsj_old.Item("单据号").ToString
                pr_A(0).djbz = My_zxsj_old.Item("备注").ToString
                pr_A(0).sllb = My_zxsj_old.Item("收入类别").ToString
                pr_A(0).bz = My_zxsj_old.Item("摘要").ToString

                QTSLD_Add(pr_A, False)
            End While
            IN_Qtsl = True
        Catch ex As Exception
            MessageBox.Show("导入其它收入失败！" & vbCrLf & ex.Message)
            IN_Qtsl = False
        Finally
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()
            If Not IsNothing(My_zxsj_old_bh) Then My_zxsj_old_bh.Close()

        End Try
    End Function
#End Region

#Region "费用支出单"

    ''' <summary>
    ''' Imports 费用支出 rows dated on or after the DTPrq date into expense documents through FYZCD_Add.
    ''' It follows the same count, progress and one-element-array pattern as IN_Qtsl.
    ''' </summary>
    Private Function IN_FYZC(ByVal olddb As MyDB) As Boolean

        Dim rw As Integer = 0
        Dim My_zxsj_old As OleDbDataReader = Nothing
        Dim My_zxsj_old_bh As OleDbDataReader = Nothing

        Try
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            olddb.RunSql("select count(*) as spnum from 费用支出  where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", My_zxsj_old)
            My_zxsj_old.Read()

            dr = dt.NewRow
            dr("项目") = "费用支出"
            dr("总数") = My_zxsj_old.Item("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            olddb.RunSql("select * from 费用支出 where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", My_zxsj_old)
            Dim pr_A(0) As _DJStruct_FYZCD
            While My_zxsj_old.Read
                rw = rw + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rw
                If (rw / 50 = Int(rw / 50)) Then
                    Application.DoEvents()
                End If

                ' The clock part here is read from column 日期TIME.
                pr_A(0).rq = CDate(CDate(My_zxsj_old.Item("日期")).ToString("yyyy-MM-dd") & " " & CDate(My_zxsj_old.Item("日期TIME")).ToString("HH:mm:ss"))
                pr_A(0).djbh = My_zxsj_old.Item("系统单据号").ToString
                pr_A(0).zdr = My_zxsj_old.Item("制单人").ToString
                pr_A(0).jsr = My_zxsj_old.Item("经办人").ToString
                pr_A(0).StoreName = My_zxsj_old.Item("机器编号").ToString
                pr_A(0).Jqbh = My_zxsj_old.Item("机器编号").ToString
                pr_A(0).hjje = My_zxsj_old.Item("合计金额")
                pr_A(0).je = My_zxsj_old.Item("金额")
                pr_A(0).jsfs = My_zxsj_old.Item("银行帐户").ToString
                pr_A(0).fpdh = My_zxsj_old.Item("单据号").ToString
                pr_A(0).djbz = My_zxsj_old.Item("备注").ToString
                ' The source 费用类别 fills zclb. IN_Qtsl fills sllb from 收入类别 in the matching
                ' position.
                pr_A(0).zclb = My_zxsj_old.Item("费用类别").ToString
                pr_A(0).bz = My_zxsj_old.Item("摘要").ToString
                FYZCD_Add(pr_A, False)
            End While

            IN_FYZC = True
        Catch ex As Exception
            MessageBox.Show("导入费用支出失败！" & vbCrLf & ex.Message)
            IN_FYZC = False
        Finally
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()
            If Not IsNothing(My_zxsj_old_bh) Then My_zxsj_old_bh.Close()

        End Try
    End Function

#End Region

#Region "付款单"
    ''' <summary>
    ''' Imports 付款单 rows dated on or after the DTPrq date. It builds one header record per row and
    ''' saves it with FKD_ADD_ZB.
    ''' </summary>
    Private Function IN_FKD_ZB(ByVal olddb As MyDB) As Boolean
        Dim rw As Integer = 0
        Dim My_zxsj_old As OleDbDataReader = Nothing
        Dim My_zxsj_old_bh As OleDbDataReader = Nothing

        Dim sbstr As New StringBuilder

        Try
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            olddb.RunSql("select count(*) as spnum from 付款单  where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", My_zxsj_old)
            My_zxsj_old.Read()

            dr = dt.NewRow
            dr("项目") = "付款单"
            dr("总数") = My_zxsj_old.Item("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()

            olddb.RunSql("select * from 付款单 where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", My_zxsj_old)

            While My_zxsj_old.Read
                rw = rw + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rw
                If (rw / 50 = Int(rw / 50)) Then
                    Application.DoEvents()
                End If
                Dim pr As _DJStruct_Fkd_ZB
                ' A fresh record is created for each row, so no field carries over from the
                ' previous payment.
                pr = New _DJStruct_Fkd_ZB
                pr.djbh = My_zxsj_old.Item("付款单编号").ToString
                pr.Rq = CDate(CDate(My_zxsj_old.Item("日期")).ToString("yyyy-MM-dd") & " " & CDate(My_zxsj_old.Item("日期time")).ToString("HH:mm:ss"))
                pr.DwType = My_zxsj_old.Item("单位类型").ToString
                pr.DwType_Dwbh = My_zxsj_old.Item("单位编号").ToString
                pr.Fkje = My_zxsj_old.Item("付款金额")
                ' Dec_YFkje and DjJe start at 0 instead of being read from the source. Only 付款金额
                ' and 去零金额 are copied as amounts.
                pr.Dec_YFkje = 0
                pr.Qlje = My_zxsj_old.Item("去零金额")
                pr.DjJe = 0
                pr.Bz = My_zxsj_old.Item("备注").ToString
                pr.Jsfs = My_zxsj_old.Item("银行帐户").ToString
                ' 单据类型 and 单据号 link the payment to the document it settles.
                pr.DjType = My_zxsj_old.Item("单据类型").ToString
                pr.DjType_djbh = My_zxsj_old.Item("单据号").ToString
                pr.Jsr = My_zxsj_old.Item("经手人").ToString
                pr.StoreName = My_zxsj_old.Item("机器编号").ToString
                pr.Jqbh = My_zxsj_old.Item("机器编号").ToString
                ' Every imported payment gets state YwDj_Zt.YXDJ and an empty cz_bz, whatever its
                ' state was in the source.
                pr.ZF_state = YwDj_Zt.YXDJ
                pr.cz_bz = ""

                ' Each payment is saved on its own as soon as it is read.
                FKD_ADD_ZB(pr)

            End While
            IN_FKD_ZB = True
        Catch ex As Exception
            MessageBox.Show("导入付款单失败！" & vbCrLf & ex.Message)
            IN_FKD_ZB = False
        Finally
            If Not IsNothing(My_zxsj_old) Then My_zxsj_old.Close()
            If Not IsNothing(My_zxsj_old_bh) Then My_zxsj_old_bh.Close()

        End Try
    End Function
#End Region

End Class

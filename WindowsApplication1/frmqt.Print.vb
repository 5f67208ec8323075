' Builds the data for one retail sale slip and prints it through a FastReport template, or opens
' that template in the designer. Prn_Dj reads the sale's detail rows into a string table and can
' merge duplicate lines. It then reads the sale header, member and IC card data and per-method
' payment totals into a summary table. These go into one DataSet with a company-info table, and
' the report loads its template and prints on the main or second printer. The sale is flagged as
' printed only after a real print succeeds. One reader variable, rs, is reused for every query, so
' each query first closes the previous reader.
Option Compare Text

Imports System.Drawing.Printing
Imports FastReport
Imports WindowsApplication1.cjhb
Imports WindowsApplication1.Fastreport_Prn.Mdl_prn
Imports WindowsApplication1.MyHDCX
Imports WindowsApplication1.MyHDSZ
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJ

Partial Public Class frmqt
    Inherits Form

    ''' <summary>
    ''' Prints sale djbh. With _Edit_Flag set, the template is _FrxFilename and a missing sale is
    ''' filled with placeholder data instead of aborting. Prn_Test_Page_Flag then chooses printing
    ''' over designing. prn2_flag sends output to the second printer, with its own template and
    ''' item-category filter. PrnCopies is the number of copies. Every error is caught and shown to
    ''' the user, so callers get no exception.
    ''' </summary>
    Public Sub Prn_Dj(ByVal djbh As String, ByVal PrnCopies As Integer,
                      ByVal _Edit_Flag As Boolean, ByVal _FrxFilename As String, ByVal Prn_Test_Page_Flag As Boolean, ByVal prn2_flag As Boolean)
        Dim rs As OleDb.OleDbDataReader = Nothing
        ' xs is the sign factor for quantities and money. It is 1 for a sale, and the header
        ' branch sets it to -1 for a return.
        Dim xs As Decimal = 1, Mytabl2 As DataTable, MyDJ_Str As String

        ' MyJSFS holds one payment total per entry of SysVal_Jsfs_name, at the same index.
        ' sk_glf_js and mykkf receive the gift quantity and gift amount totals.
        Dim MyFr As Report = Nothing, MyJSFS() As Decimal, kjjbf As Integer, SrcRow As DataRow, sk_glf_js As Decimal
        Dim MyDS As DataSet, zdt As DataTable, hzdt As DataTable, OC_Str_Dj_Xsd_tmp As String, SPbool As Boolean, ii As Integer, jj As Integer
        Dim Str_hyzh As String, MyHY As Class_hy
        Dim My_class_ic As class_ic, MyIC As String
        Dim mykkf As Decimal, i As Integer, j As Integer

        Try
            OC_Str_Dj_Xsd_tmp = LOA_Str_dj_xsd
            ' A price format longer than four characters is cut back to two decimals. For example,
            ' "0.000" (five characters) becomes "0.00", while "0.0" is kept.
            If LOA_Str_dj_xsd.Length > 4 Then OC_Str_Dj_Xsd_tmp = "0.00" '经验证，如果比两位小数大的情况，只显示两位小数

            ' Every column is a string, so numbers are formatted here. The merge step below parses
            ' them back with CDec before adding.
            Mytabl2 = New DataTable
            Mytabl2.Columns.Add("商品编号", GetType(String))
            Mytabl2.Columns.Add("条形码", GetType(String))
            Mytabl2.Columns.Add("商品名称", GetType(String))
            Mytabl2.Columns.Add("规格型号", GetType(String))
            Mytabl2.Columns.Add("类别", GetType(String))
            Mytabl2.Columns.Add("单位", GetType(String))

            Mytabl2.Columns.Add("单据_数量", GetType(String))
            Mytabl2.Columns.Add("单据_单价", GetType(String))
            Mytabl2.Columns.Add("单据_折扣", GetType(String))
            Mytabl2.Columns.Add("单据_折扣百分比", GetType(String))
            Mytabl2.Columns.Add("单据_折后单价", GetType(String))
            Mytabl2.Columns.Add("单据_金额", GetType(String))
            Mytabl2.Columns.Add("单据_优惠金额", GetType(String))
            Mytabl2.Columns.Add("单据_活动名称", GetType(String))
            Mytabl2.Columns.Add("单据_活动类型", GetType(String))

            Mytabl2.Columns.Add("产地", GetType(String))
            Mytabl2.Columns.Add("货架号", GetType(String))
            Mytabl2.Columns.Add("品牌", GetType(String))
            Mytabl2.Columns.Add("商品简介", GetType(String))
            Mytabl2.Columns.Add("零售价", GetType(String))
            Mytabl2.Columns.Add("零售折扣", GetType(String))
            Mytabl2.Columns.Add("最低零售价", GetType(String))
            Mytabl2.Columns.Add("批发价1", GetType(String))
            Mytabl2.Columns.Add("批发价2", GetType(String))
            Mytabl2.Columns.Add("批发价3", GetType(String))
            Mytabl2.Columns.Add("进货价", GetType(String))
            Mytabl2.Columns.Add("最后进货价", GetType(String))
            Mytabl2.Columns.Add("会员价", GetType(String))
            Mytabl2.Columns.Add("成本单价", GetType(String))
            Mytabl2.Columns.Add("保质期", GetType(String))
            Mytabl2.Columns.Add("生产日期", GetType(String))
            Mytabl2.Columns.Add("到期日期", GetType(String))
            Mytabl2.Columns.Add("返点率", GetType(String))
            Mytabl2.Columns.Add("代销点数", GetType(String))
            Mytabl2.Columns.Add("积分价", GetType(String))

            '--------------------添加列 结束为止----------------------------------------------------------

            '--------------------添加行 开始为止----------------------------------------------------------
            If Not IsNothing(rs) Then rs.Close()
            ' Quotes in djbh are doubled so the value stays inside the SQL string literal. RunSql
            ' hands the detail reader back through rs.
            CNmain.RunSql("select * from 零售明细表 where 单据编号='" & Replace(djbh, "'", "''") & "'", rs)

            ' In normal printing, a sale with no detail rows is reported and abandoned before
            ' anything is printed or flagged.
            If Not _Edit_Flag Then
                If Not rs.HasRows Then
                    MessageBox.Show("不能找到零售单:" & djbh.ToString & " 打印失败！")
                    Return
                End If
            End If


            ' In edit mode a sale with no details still needs one row, so the designer and test
            ' page have fields to show. Each value uses the same format as a real row.
            If Not rs.HasRows Then '明细记录没有

                SrcRow = Mytabl2.NewRow()
                SrcRow("商品编号") = "无"
                SrcRow("条形码") = "无"
                SrcRow("商品名称") = "无"
                SrcRow("规格型号") = "无"
                SrcRow("类别") = "无"
                SrcRow("单位") = "无"
                SrcRow("单据_数量") = 0.ToString(OC_format_Num)
                SrcRow("单据_单价") = 0.ToString(OC_Str_Dj_Xsd_tmp)
                SrcRow("单据_折扣") = 0.ToString(OC_format_ZK_Xsd_PrnPos)
                SrcRow("单据_折扣百分比") = "0%"
                SrcRow("单据_折后单价") = 0.ToString(OC_Str_Dj_Xsd_tmp)
                SrcRow("单据_金额") = 0.ToString(OC_Str_Dj_Xsd_tmp)
                SrcRow("单据_优惠金额") = 0.ToString(OC_Str_Dj_Xsd_tmp)
                SrcRow("单据_活动名称") = ""
                SrcRow("单据_活动类型") = ""
                SrcRow("产地") = ""
                SrcRow("货架号") = ""
                SrcRow("品牌") = ""
                SrcRow("商品简介") = ""
                SrcRow("零售价") = 0.ToString(OC_Str_Dj_Xsd_tmp)
                SrcRow("零售折扣") = 0.ToString(OC_format_ZK_Xsd_PrnPos)
                SrcRow("最低零售价") = 0.ToString(OC_format_ZK_Xsd_PrnPos)
                SrcRow("批发价1") = 0.ToString(OC_Str_Dj_Xsd_tmp)
                SrcRow("批发价2") = 0.ToString(OC_Str_Dj_Xsd_tmp)
                SrcRow("批发价3") = 0.ToString(OC_Str_Dj_Xsd_tmp)
                SrcRow("进货价") = 0.ToString(OC_format_ZK_Xsd)
                SrcRow("最后进货价") = 0.ToString(OC_format_ZK_Xsd)
                SrcRow("会员价") = 0.ToString(OC_format_ZK_Xsd)
                SrcRow("成本单价") = 0.ToString(OC_format_ZK_Xsd)
                SrcRow("保质期") = "0天"
                SrcRow("生产日期") = Now.ToString(OC_format_Date)
                SrcRow("到期日期") = Now.ToString(OC_format_Date)
                SrcRow("返点率") = 0.ToString(OC_format_ZK_Xsd)
                SrcRow("代销点数") = 0.ToString(OC_format_ZK_Xsd)
                SrcRow("积分价") = 0.ToString(OC_format_Num)
                Mytabl2.Rows.Add(SrcRow)
            Else
                SPbool = False
                ' For each detail line, SP_Read loads the item record into SP.Spxx, and the item
                ' fields below come from there.
                Do While rs.Read = True
                    SP.SP_Read(rs("商品编号"), False)

                    If (prn2_flag = True) Then
                        ' The second printer prints only items whose category appears in its
                        ' category list, or every item when the list contains 所有商品. The match is a
                        ' substring search, and an empty category matches any list.
                        If (LOC_Str_prn_lsd_2print_splb.IndexOf("所有商品") >= 0 Or LOC_Str_prn_lsd_2print_splb.IndexOf(SP.Spxx.Lb) >= 0) Then
                            '打印
                        Else
                            ' A skipped line jumps to the loop end without adding a row or setting
                            ' SPbool.
                            GoTo thetag_iterator
                        End If
                    End If

                    ' SPbool records that at least one line got past the filter.
                    SPbool = True
                    SrcRow = Mytabl2.NewRow()
                    SrcRow("商品编号") = SP.Spxx.Spbh
                    SrcRow("条形码") = SP.Spxx.Txm
                    SrcRow("商品名称") = SP.Spxx.Spmc
                    SrcRow("规格型号") = SP.Spxx.Ggxh
                    SrcRow("类别") = SP.Spxx.Lb
                    SrcRow("单位") = SP.Spxx.Dw
                    ' Quantity and money columns are multiplied by xs. Unit prices and discounts
                    ' keep their stored sign.
                    SrcRow("单据_数量") = (OC_DbFiledVal_Ret_DecimalVal(rs("数量")) * xs).ToString(OC_format_Num)
                    SrcRow("单据_单价") = OC_DbFiledVal_Ret_DecimalVal(rs("单价")).ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("单据_折扣") = OC_DbFiledVal_Ret_DecimalVal(rs("折扣")).ToString(OC_format_ZK_Xsd_PrnPos)
                    ' The stored discount fraction is scaled to a percentage before formatting.
                    ' For example, 0.85 gives 85, followed by a "%" sign.
                    SrcRow("单据_折扣百分比") = OC_DbFiledVal_Ret_DecimalVal((rs("折扣") * 100)).ToString(OC_format_ZK_Xsd_PrnPos) & "%"
                    SrcRow("单据_折后单价") = OC_DbFiledVal_Ret_DecimalVal(rs("折后单价")).ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("单据_金额") = (OC_DbFiledVal_Ret_DecimalVal(rs("金额")) * xs).ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("单据_优惠金额") = (OC_DbFiledVal_Ret_DecimalVal(rs("优惠金额")) * xs).ToString(OC_Str_Dj_Xsd_tmp)
                    ' Kilogram lines are shown doubled in quantity and halved in price. For
                    ' example, 1.5 at 20.00 becomes 3 at 10.00. The results are written back
                    ' with the same number formats.
                    If LOA_Int_Qtls_Kg_TO_2 = 1 Then
                        ' The unit is trimmed and upper-cased, so "kg " and "KG" both take the
                        ' kilogram branch.
                        Select Case (SP.Spxx.Dw).ToUpper.Trim
                            Case "KG", "公斤", "千克"
                                SrcRow("单据_数量") = (OC_DbFiledVal_Ret_DecimalVal(rs("数量")) * xs * 2).ToString(OC_format_Num)
                                SrcRow("单据_单价") = (OC_DbFiledVal_Ret_DecimalVal(rs("单价")) / 2).ToString(OC_Str_Dj_Xsd_tmp)
                                SrcRow("单据_折后单价") = (OC_DbFiledVal_Ret_DecimalVal(rs("折后单价")) / 2).ToString(OC_Str_Dj_Xsd_tmp)
                        End Select
                    End If

                    ' ToString turns a null activity field into an empty string, which the merge
                    ' step compares as a value.
                    SrcRow("单据_活动名称") = rs("活动名称").ToString()
                    SrcRow("单据_活动类型") = rs("活动类型").ToString()

                    SrcRow("产地") = SP.Spxx.Cd
                    SrcRow("货架号") = SP.Spxx.Hjh
                    SrcRow("品牌") = SP.Spxx.Pp
                    SrcRow("商品简介") = SP.Spxx.SPjj
                    SrcRow("零售价") = SP.Spxx.Lsj.ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("零售折扣") = SP.Spxx.Lszk.ToString(OC_format_ZK_Xsd_PrnPos)
                    SrcRow("最低零售价") = SP.Spxx.Zdlsj.ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("批发价1") = SP.Spxx.Pfj1.ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("批发价2") = SP.Spxx.Pfj2.ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("批发价3") = SP.Spxx.Pfj3.ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("进货价") = SP.Spxx.Jhj.ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("最后进货价") = SP.Spxx.Zhjhj.ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("会员价") = SP.Spxx.Hyj.ToString(OC_Str_Dj_Xsd_tmp)
                    SrcRow("成本单价") = SP.Spxx.Cbj.ToString(OC_Str_Dj_Xsd_tmp)
                    ' The shelf-life number and its unit are joined as text. For example, 30 and 天
                    ' give "30天".
                    SrcRow("保质期") = SP.Spxx.Bzq_day.ToString + SP.Spxx.Bzq_Dw
                    SrcRow("生产日期") = SP.Spxx.Scrq.ToString(OC_format_Date)
                    SrcRow("到期日期") = SP.Spxx.Dqrq.ToString(OC_format_Date)
                    SrcRow("返点率") = SP.Spxx.Fdl.ToString(OC_format_Num)
                    SrcRow("代销点数") = SP.Spxx.Dxds.ToString(OC_format_Num)
                    SrcRow("积分价") = SP.Spxx.Jfj.ToString(OC_Str_Dj_Xsd_tmp)
                    Mytabl2.Rows.Add(SrcRow)
thetag_iterator:
                Loop

                ' When the category filter drops every line, the method returns without printing
                ' and without flagging the sale.
                If SPbool = False Then
                    Return
                End If
            End If

            '-----------------判断“LOC_Int_QTLS_Prn_SampSp_HB”，来临时合并相同条目的记录-----------------------------

            If LOC_Int_QTLS_Prn_SampSp_HB = 1 Then
                '根据“商品编号”，“单价”，“折扣”,"活动名称"四个字段，同时相同，才进行相关计算-----------------------------
                For ii = 0 To Mytabl2.Rows.Count - 2
                    ' Each pair of rows is compared once, and the later row is folded into the
                    ' earlier one. Two lines of the same item at the same price, discount and
                    ' activity, with quantities 2 and 3, become one line of 5, and their amounts
                    ' and discounts are added too.
                    For jj = ii + 1 To Mytabl2.Rows.Count - 1
                        ' Under Option Compare Text these string comparisons ignore case, and
                        ' prices compare in their formatted form.
                        If Mytabl2.Rows(ii)("商品编号") = Mytabl2.Rows(jj)("商品编号") Then
                            If (Mytabl2.Rows(ii)("单据_单价") = Mytabl2.Rows(jj)("单据_单价")) And
                               (Mytabl2.Rows(ii)("单据_折扣") = Mytabl2.Rows(jj)("单据_折扣")) And
                               (Mytabl2.Rows(ii)("单据_活动名称") = Mytabl2.Rows(jj)("单据_活动名称")) Then
                                Mytabl2.Rows(ii)("单据_数量") = (CDec(Mytabl2.Rows(ii)("单据_数量")) + CDec(Mytabl2.Rows(jj)("单据_数量"))).ToString(OC_format_Num)
                                Mytabl2.Rows(ii)("单据_金额") = (CDec(Mytabl2.Rows(ii)("单据_金额")) + CDec(Mytabl2.Rows(jj)("单据_金额"))).ToString(OC_Str_Dj_Xsd_tmp)
                                Mytabl2.Rows(ii)("单据_优惠金额") = (CDec(Mytabl2.Rows(ii)("单据_优惠金额")) + CDec(Mytabl2.Rows(jj)("单据_优惠金额"))).ToString(OC_Str_Dj_Xsd_tmp)
                                ' An empty item number marks the row for deletion below. That row
                                ' can no longer match a non-empty item number later in the loop.
                                Mytabl2.Rows(jj)("商品编号") = ""  '做标记，用了加上出条件用的
                            End If
                        End If
                    Next
                Next
            End If
            ' The loop runs backwards because Delete on a newly added row removes it from the
            ' collection at once, which shifts the rows after it. Any row with an empty item
            ' number is dropped, even when merging is off.
            For ii = Mytabl2.Rows.Count - 1 To 0 Step -1
                If Mytabl2.Rows(ii)("商品编号") = "" Then
                    Mytabl2.Rows(ii).Delete()
                End If
            Next


            ' The table names 公司信息, 单据汇总 and 明细记录 are the names the report template uses for its
            ' data sources.
            MyDS = New DataSet
            hzdt = New DataTable
            hzdt.TableName = "公司信息"
            MyDS.Tables.Add(hzdt)
            zdt = New DataTable
            zdt.TableName = "单据汇总"
            MyDS.Tables.Add(zdt)
            ' Prn_Fill_Gsxx fills the company-info table.
            Prn_Fill_Gsxx(hzdt)
            Mytabl2.TableName = "明细记录"
            MyDS.Tables.Add(Mytabl2)

            '再把总表填入到ＤＳ中 ------------------------------
            If Not IsNothing(rs) Then rs.Close()

            ' The header query reuses rs, so the detail reader is closed just before it.
            CNmain.RunSql("select * from 零售总表 where 单据编号='" & Replace(djbh, "'", "''") & "'", rs)

            ' As with the details, a missing header aborts normal printing but falls through to
            ' placeholders in edit mode.
            If Not _Edit_Flag Then
                If Not rs.HasRows Then   '总表没有
                    MessageBox.Show("不能找到零售单:" & djbh.ToString & " 打印失败！")
                    Return
                End If
            End If
            ' The gift totals are read before the branch because both branches write them into the
            ' summary.
            Call MyHD.Mdl_零售活动.oem_赠品活动弹窗及相关报表_zpqd_get_hjsl_hjje(djbh, sk_glf_js, mykkf)

            ' Each placeholder header column has a fixed sample value, so a template can be
            ' designed or test-printed with no saved sale.
            If Not rs.HasRows Then
                Dt_Add_ColAndVal_Str(zdt, "单据编号", "单号")
                Dt_Add_ColAndVal_Str(zdt, "业务类型", "销售")
                Dt_Add_ColAndVal_Str(zdt, "制单工号", "测试工号")
                Dt_Add_ColAndVal_Str(zdt, "时间", Now().ToString(OC_format_DateTime))
                Dt_Add_ColAndVal_Str(zdt, "时间_月日时分", Now().ToString(OC_format_DT_MMddHHmm))
                Dt_Add_ColAndVal_Str(zdt, "仓库", "仓库")
                Dt_Add_ColAndVal_Str(zdt, "结算方式", "现金")
                Dt_Add_ColAndVal_Str(zdt, "单据备注", "单据备注")
                Dt_Add_ColAndVal_Str(zdt, "业务员", "业务员")
                Dt_Add_ColAndVal_Str(zdt, "门店名称", "门店名称")
                Dt_Add_ColAndVal_Str(zdt, "机器编号", "机器编号")
                Dt_Add_ColAndVal_Str(zdt, "找零方式", "找零方式")
                Dt_Add_ColAndVal_Str(zdt, "找零卡号", "找零卡号")
                Dt_Add_ColAndVal_Str(zdt, "合计零售价金额", 0.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "合计零售价金额_大写", "")
                Dt_Add_ColAndVal_Str(zdt, "合计金额", 0.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "合计金额_大写", "")
                Dt_Add_ColAndVal_Str(zdt, "合计优惠金额", 0.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "合计优惠金额_大写", "")
                Dt_Add_ColAndVal_Str(zdt, "合计数量", 0.ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(zdt, "合计商品种类", 0.ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(zdt, "合计返点金额", 0.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "合计返点金额_大写", "")
                Dt_Add_ColAndVal_Str(zdt, "客户给付", 0.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "找零金额", 0.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "会员卡号", "800001")
                Dt_Add_ColAndVal_Str(zdt, "本单积分", "0")
                Dt_Add_ColAndVal_Str(zdt, "会员姓名", "")
                Dt_Add_ColAndVal_Str(zdt, "会员类别", "")
                Dt_Add_ColAndVal_Str(zdt, "积分点数", "0")
                Dt_Add_ColAndVal_Str(zdt, "累计积分", "0")
                Dt_Add_ColAndVal_Str(zdt, "卡内余额", 0.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "卡内余额_大写", "")

                Dt_Add_ColAndVal_Str(zdt, "IC卡号", "12345678")
                Dt_Add_ColAndVal_Str(zdt, "IC卡余额", 0.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "打印次数", "0")
                Dt_Add_ColAndVal_Str(zdt, "赠品合计数量", sk_glf_js.ToString("0.00"))
                Dt_Add_ColAndVal_Str(zdt, "赠品合计金额", mykkf.ToString("0.00"))
            Else
                ' Only the first header row is used.
                rs.Read()

                If rs("退货") = "退货" Then
                    ' For a return, every money and quantity total below is negated. For example,
                    ' a stored 合计金额 of 25.00 prints as -25.00.
                    xs = -1
                Else
                    '乘以零售单的该系数 
                    xs = 1
                End If

                ' Dt_Add_ColAndVal_Str adds each named column to the one-row summary table along
                ' with its value.
                Dt_Add_ColAndVal_Str(zdt, "单据编号", rs("单据编号").ToString)
                Dt_Add_ColAndVal_Str(zdt, "业务类型", rs("退货"))
                Dt_Add_ColAndVal_Str(zdt, "制单工号", rs("工号"))
                Dt_Add_ColAndVal_Str(zdt, "时间", CDate(rs("日期")).ToString(OC_format_DateTime))
                Dt_Add_ColAndVal_Str(zdt, "时间_月日时分", CDate(rs("日期")).ToString(OC_format_DT_MMddHHmm))
                Dt_Add_ColAndVal_Str(zdt, "仓库", rs("仓库"))
                Dt_Add_ColAndVal_Str(zdt, "结算方式", rs("结算方式"))
                Dt_Add_ColAndVal_Str(zdt, "单据备注", rs("单据备注"))
                Dt_Add_ColAndVal_Str(zdt, "业务员", rs("业务员"))
                Dt_Add_ColAndVal_Str(zdt, "门店名称", rs("门店名称"))
                Dt_Add_ColAndVal_Str(zdt, "机器编号", rs("机器编号"))
                Dt_Add_ColAndVal_Str(zdt, "找零方式", rs("找零方式"))
                Dt_Add_ColAndVal_Str(zdt, "找零卡号", rs("找零卡号"))

                Dt_Add_ColAndVal_Str(zdt, "赠品合计数量", sk_glf_js.ToString("0.00"))
                Dt_Add_ColAndVal_Str(zdt, "赠品合计金额", mykkf.ToString("0.00"))

                Dt_Add_ColAndVal_Str(zdt, "合计零售价金额", (OC_DbFiledVal_Ret_DecimalVal(rs("合计零售价金额")) * xs).ToString(OC_Str_Dj_Xsd_tmp))
                ' Each uppercase amount is built from the same signed value as its numeric column,
                ' so the two always agree.
                Dt_Add_ColAndVal_Str(zdt, "合计零售价金额_大写", RMB_DX(
           (OC_DbFiledVal_Ret_DecimalVal(rs("合计零售价金额")) * xs)))
                Dt_Add_ColAndVal_Str(zdt, "合计金额", (OC_DbFiledVal_Ret_DecimalVal(rs("合计金额")) * xs).ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "合计金额_大写", RMB_DX((OC_DbFiledVal_Ret_DecimalVal(rs("合计金额"))) * xs))
                Dt_Add_ColAndVal_Str(zdt, "合计优惠金额", (OC_DbFiledVal_Ret_DecimalVal(rs("合计优惠金额")) * xs).ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "合计优惠金额_大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(rs("合计优惠金额")) * xs))
                Dt_Add_ColAndVal_Str(zdt, "合计数量", ((OC_DbFiledVal_Ret_DecimalVal(rs("合计数量"))) * xs).ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(zdt, "合计商品种类", (OC_DbFiledVal_Ret_DecimalVal(rs("合计商品种类")) * xs).ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(zdt, "合计返点金额", (OC_DbFiledVal_Ret_DecimalVal(rs("合计返点金额")) * xs).ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "合计返点金额_大写", RMB_DX(
            OC_DbFiledVal_Ret_DecimalVal(rs("合计返点金额")) * xs))
                Dt_Add_ColAndVal_Str(zdt, "客户给付", (OC_DbFiledVal_Ret_DecimalVal(rs("客户给付")) * xs).ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "找零金额", (OC_DbFiledVal_Ret_DecimalVal(rs("找零金额")) * xs).ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "本单积分", (OC_DbFiledVal_Ret_DecimalVal(rs("本单积分")) * xs).ToString(OC_format_Num))
                ' The printed count is the stored count plus one, counting the print that is about
                ' to happen.
                Dt_Add_ColAndVal_Str(zdt, "打印次数", OC_DbFiledVal_Ret_IntegetVal(rs("打印")) + 1)
                Str_hyzh = OC_DbFiledVal_Ret_StrVal(rs("会员卡号"))

                '判断单头内，会员卡号字段是否为空，如为空，在金额.收款单中查找
                If Str_hyzh <> "" Then

                Else
                    ' With no member card in the header, the first payment record for this sale
                    ' paid by member card supplies the card number.
                    If Not IsNothing(rs) Then rs.Close()
                    CNmain.RunSql("select 会员卡号,金额  from 出入金记录 where 单据类型_单据编号='" & Replace(djbh, "'", "''") & "' and 结算方式='" & "会员卡" & "'", rs)
                    If rs.HasRows Then
                        rs.Read()
                        Str_hyzh = OC_DbFiledVal_Ret_StrVal(rs("会员卡号"))
                    Else
                        Str_hyzh = ""
                    End If

                End If

                Dt_Add_ColAndVal_Str(zdt, "会员卡号", Str_hyzh)
                MyHY = New Class_hy
                ' The second argument tells HY_Read whether there is a card number to look up. The
                ' member fields below are written either way.
                MyHY.HY_Read(Str_hyzh, Str_hyzh <> "")

                Dt_Add_ColAndVal_Str(zdt, "会员姓名", MyHY.Hyxx.Xm)
                Dt_Add_ColAndVal_Str(zdt, "会员类别", MyHY.Hyxx.Lb)
                Dt_Add_ColAndVal_Str(zdt, "积分点数", MyHY.Hyxx.Jfds.ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(zdt, "累计积分", MyHY.Hyxx.Ljjf.ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(zdt, "卡内余额", MyHY.Hyxx.Knye.ToString(OC_Str_Dj_Xsd_tmp))
                Dt_Add_ColAndVal_Str(zdt, "卡内余额_大写", RMB_DX(MyHY.Hyxx.Knye))

                MyIC = ""

                If Not IsNothing(rs) Then rs.Close()
                ' The newest IC card payment, by descending id, gives the IC card number. Its
                ' balance is then read from the card store rather than from the sale.
                CNmain.RunSql("select 会员卡号,金额  from 出入金记录 where 单据类型_单据编号='" & Replace(djbh, "'", "''") & "' and 结算方式='" & "IC卡" & "' order by id desc", rs)
                If rs.HasRows Then

                    rs.Read()
                    MyIC = OC_DbFiledVal_Ret_StrVal(rs("会员卡号"))
                Else
                    MyIC = ""

                End If

                My_class_ic = New class_ic
                Dt_Add_ColAndVal_Str(zdt, "IC卡号", MyIC)
                Dt_Add_ColAndVal_Str(zdt, "IC卡余额", My_class_ic.Get_IC_kh_je_From_DB(MyIC).ToString(OC_Str_Dj_Xsd_tmp))
            End If

            '--------------更新结算方式-------
            If Not IsNothing(rs) Then rs.Close()


            ' The total array is resized and zeroed to match the current list of payment methods,
            ' so each index lines up with SysVal_Jsfs_name.
            ReDim MyJSFS(SysVal_Jsfs_name.GetUpperBound(0))
            For i = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                MyJSFS(i) = 0
            Next

            If Not IsNothing(rs) Then rs.Close()
            ' Payments are summed per method. Methods not in SysVal_Jsfs_name are ignored, and
            ' names compare case-insensitively under Option Compare Text. Only the sale's own type
            ' counts: 入金 and 出金 records are numbered by counters of their own and may share the number.
            CNmain.RunSql("select 结算方式, sum(金额) as je from 出入金记录 where 单据类型_单据编号='" & Replace(djbh, "'", "''") & "' and 单据类型='" & IIf(xs = 1, YwDj_Type.Lsd, YwDj_Type.Lsthd) & "' group by 结算方式", rs)
            ' One row comes back per payment method. Its sum is added to the slot whose name
            ' matches.
            While rs.Read()

                For j = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                    If rs("结算方式") = SysVal_Jsfs_name(j) Then
                        MyJSFS(j) += OC_DbFiledVal_Ret_DecimalVal(rs("je"))
                    End If
                Next
            End While

            MyDJ_Str = ""

            ' Every configured method gets a 实收<name> column, even at zero, so templates can
            ' always reference it. The summary string lists only non-zero methods, for example
            ' "现金:10.00,会员卡:5.00," before the trailing comma is trimmed.
            For kjjbf = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                Dt_Add_ColAndVal_Str(zdt, "实收" & SysVal_Jsfs_name(kjjbf), (MyJSFS(kjjbf) * xs).ToString(OC_Str_Dj_Xsd_tmp))
                If MyJSFS(kjjbf) <> 0 Then
                    MyDJ_Str = MyDJ_Str & SysVal_Jsfs_name(kjjbf) & ":" & (MyJSFS(kjjbf) * xs).ToString(OC_Str_Dj_Xsd_tmp) & ","
                End If
            Next

            MyDJ_Str = MyDJ_Str.Trim(","c)
            Dt_Add_ColAndVal_Str(zdt, "有结算金额的支付方式", MyDJ_Str)
            ' The coupon list for this sale is added as one more summary column.
            Dt_Add_ColAndVal_Str(zdt, "赠券清单", CLdjj.Zjhd_Get_Lsd_Jinfo_To_Prn(djbh))


            MyFr = New Report
            ' The whole DataSet must be registered before Load, so the template binds to these
            ' tables by name.
            MyFr.RegisterData(MyDS)
            MyFr.PrintSettings.ShowDialog = False
            ' The main-printer and second-printer branches have the same shape. They differ in
            ' template file, printer name and the settings behind them.
            If prn2_flag = False Then
                If _Edit_Flag Then
                    '自定义
                    MyFr.Load(_FrxFilename)
                    If Prn_Test_Page_Flag = False Then
                        ' With no test page requested, the template opens in the designer, and
                        ' nothing is printed.
                        MyFr.Design()
                    Else
                        ' A test page prints all copies in a single Print call, using
                        ' PrintSettings.Copies.
                        MyFr.PrintSettings.Copies = PrnCopies
                        MyFr.PrintSettings.ShowDialog = False
                        If LOC_Str_prn_lsd_printername <> "" Then

                            ' The printer name is checked again after
                            ' Check_And_Update_Lsd_PrinterName, because that call can leave it
                            ' empty. In that case the report keeps its default printer.
                            Check_And_Update_Lsd_PrinterName()
                            If LOC_Str_prn_lsd_printername <> "" Then
                                MyFr.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                            End If

                        End If
                        MyFr.Print()
                    End If
                Else
                    ' Normal printing loads the sale or return template from the application
                    ' folder, chosen by xs.
                    MyFr.Load(Application.StartupPath & "\" & IIf(xs = 1, LOC_Str_PrnFile_ls, LOC_Str_PrnFile_lsth))
                    MyFr.PrintSettings.Copies = 1

                    If LOC_Str_prn_lsd_printername <> "" Then

                        Check_And_Update_Lsd_PrinterName()
                        If LOC_Str_prn_lsd_printername <> "" Then
                            MyFr.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                        End If
                    End If

                    MyFr.PrintSettings.ShowDialog = False

                    Dim frx1 As EnvironmentSettings = New EnvironmentSettings
                    frx1.ReportSettings.ShowProgress = False
                    ' In normal printing Copies stays at 1 and Print is called PrnCopies times. A
                    ' PrnCopies of 0 or less prints nothing.
                    For i = 1 To PrnCopies
                        MyFr.Print()
                    Next


                End If
                ' The report is set to Nothing after disposal, so the Finally block does not
                ' dispose it a second time.
                MyFr.Dispose()
                MyFr = Nothing
            Else
                If _Edit_Flag Then
                    '自定义
                    MyFr.Load(_FrxFilename)
                    If Prn_Test_Page_Flag = False Then
                        MyFr.Design()
                    Else
                        MyFr.PrintSettings.Copies = PrnCopies
                        MyFr.PrintSettings.ShowDialog = False
                        If LOC_Str_prn_lsd_2printername <> "" Then

                            Check_And_Update_Lsd_2PrinterName()
                            If LOC_Str_prn_lsd_2printername <> "" Then
                                MyFr.PrintSettings.Printer = LOC_Str_prn_lsd_2printername
                            End If

                        End If
                        MyFr.Print()
                    End If
                Else
                    ' The second printer always uses its own template, whether the slip is a sale
                    ' or a return.
                    MyFr.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_2ls)
                    MyFr.PrintSettings.Copies = 1
                    If LOC_Str_prn_lsd_2printername <> "" Then

                        ' As on the main printer, the second printer name is read again after the
                        ' check, because the check may clear it.
                        Check_And_Update_Lsd_2PrinterName()
                        If LOC_Str_prn_lsd_2printername <> "" Then
                            MyFr.PrintSettings.Printer = LOC_Str_prn_lsd_2printername
                        End If
                    End If

                    MyFr.PrintSettings.ShowDialog = False

                    Dim frx1 As EnvironmentSettings = New EnvironmentSettings
                    frx1.ReportSettings.ShowProgress = False
                    For i = 1 To PrnCopies
                        MyFr.Print()
                    Next


                End If
                MyFr.Dispose()
                MyFr = Nothing
            End If

            ' Runs only after printing has finished, so the sale is not flagged when loading or
            ' printing throws, or when only the designer is opened.
            If Not _Edit_Flag OrElse Prn_Test_Page_Flag Then Ywdj_Prn_Flag_Set(YwDj_Type.Lsd, djbh)

        Catch ex As Exception
            ' Any failure, including one while loading or printing the template, ends here. The
            ' print flag is not set.
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        Finally
            ' Finally runs on every exit path, including the early Returns above. It closes
            ' whichever reader rs holds last and disposes the report if it is still held.
            If Not IsNothing(rs) Then rs.Close()
            If Not IsNothing(MyFr) Then MyFr.Dispose()
        End Try

    End Sub

End Class

' Loads one product, found by its code, from the [新商品信息] table into Me.Spxx, converting each
' column through the OC_DbFiledVal_Ret_* helpers. When ExTab_flag is True it also fills the arrays
' Pfdj, Jhdj, KcTable, Storenamejg, Hyzk and XLH from six related tables filtered by the same
' code. One reader variable, Dbdr, is passed to CNmain.RunSql for every query and is closed in
' Finally. The result is False for an empty code, for a code with no matching row, or after an
' exception, and True otherwise. Option Compare Text makes the string comparisons below, such as
' the shelf-life unit check, case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序

Partial Public Class Class_SP
#Region "库存自动盘点数据模块"

    Function SP_Read(ByVal Spbh As String, ByVal ExTab_flag As Boolean) As Boolean

        Dim Dbdr As OleDbDataReader  '数据表的读取类。
        ' Each single quote is doubled so that the code stays inside the quoted SQL literal that
        ' every query below builds from SpbhSql.
        Dim SpbhSql As String = Replace(Spbh, "'", "''")

        ' Spxx goes to SP_Init before the empty-code test, so this call happens on every call,
        ' including the ones that return False straight away.
        SP_Init(Me.Spxx)
        If Spbh = "" Then Return (False)

        Dbdr = Nothing
        Try

            '#########################
            '商品基本信息读取处理模块。
            '#########################

            '读取商品基础信息。
            CNmain.RunSql("select * from [新商品信息] where [商品编号]='" & SpbhSql & "'", Dbdr)  '连接到数据库。
            ' An unknown code returns here. The Finally block still closes the reader, and the
            ' extra arrays are left as they were.
            If Dbdr.HasRows = False Then Return (False)
            ' Only one Read is made, so if the code matches several rows, only the first row is
            ' used.
            Dbdr.Read()
            Me.Spxx.Spbh = OC_DbFiledVal_Ret_StrVal(Dbdr("商品编号"))
            Me.Spxx.Txm = OC_DbFiledVal_Ret_StrVal(Dbdr("条形码"))
            Me.Spxx.Spmc = OC_DbFiledVal_Ret_StrVal(Dbdr("商品名称"))
            Me.Spxx.Spmc_Py = OC_DbFiledVal_Ret_StrVal(Dbdr("拼音编号"))
            Me.Spxx.Ggxh = OC_DbFiledVal_Ret_StrVal(Dbdr("规格型号"))
            Me.Spxx.Hjh = OC_DbFiledVal_Ret_StrVal(Dbdr("货架号"))
            Me.Spxx.Lb = OC_DbFiledVal_Ret_StrVal(Dbdr("类别"))
            Me.Spxx.Cd = OC_DbFiledVal_Ret_StrVal(Dbdr("产地"))
            Me.Spxx.Pp = OC_DbFiledVal_Ret_StrVal(Dbdr("品牌"))
            Me.Spxx.SPjj = OC_DbFiledVal_Ret_StrVal(Dbdr("商品简介"))
            ' The description is passed through OC_Str_Rules_BZ_to_char after it has been read as
            ' a string.
            Me.Spxx.SPjj = OC_Str_Rules_BZ_to_char(Me.Spxx.SPjj)
            Me.Spxx.Pic_Path_Filename = OC_DbFiledVal_Ret_StrVal(Dbdr("图片路径"))
            Me.Spxx.Dw = OC_DbFiledVal_Ret_StrVal(Dbdr("单位"))

            Me.Spxx.Lsj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("零售价"))
            Me.Spxx.Lszk = OC_DbFiledVal_Ret_DecimalVal(Dbdr("零售折扣"))
            Me.Spxx.Hyzk = OC_DbFiledVal_Ret_DecimalVal(Dbdr("会员折扣"))
            Me.Spxx.Zdlsj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("最低零售价"))
            Me.Spxx.Pfj1 = OC_DbFiledVal_Ret_DecimalVal(Dbdr("批发价1"))
            Me.Spxx.Pfj2 = OC_DbFiledVal_Ret_DecimalVal(Dbdr("批发价2"))
            Me.Spxx.Pfj3 = OC_DbFiledVal_Ret_DecimalVal(Dbdr("批发价3"))

            Me.Spxx.Jhj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("进货价"))
            Me.Spxx.Zhjhj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("最后进货价"))
            Me.Spxx.Hyj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("会员价"))
            Me.Spxx.Cbj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("成本单价"))
            Me.Spxx.Kcsl = OC_DbFiledVal_Ret_DecimalVal(Dbdr("数量"))
            Me.Spxx.Xzsl = OC_DbFiledVal_Ret_DecimalVal(Dbdr("商品箱装数量"))
            Me.Spxx.Kczxspbh = OC_DbFiledVal_Ret_StrVal(Dbdr("库存指向商品编号"))
            Me.Spxx.KcXx = OC_DbFiledVal_Ret_DecimalVal(Dbdr("库存下限"))
            Me.Spxx.KcSx = OC_DbFiledVal_Ret_DecimalVal(Dbdr("库存上限"))
            Me.Spxx.Cxsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("促销商品"))
            Me.Spxx.Cxj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("促销价"))
            Me.Spxx.Fdsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("返点商品"))
            Me.Spxx.Fdl = OC_DbFiledVal_Ret_DecimalVal(Dbdr("返点率"))
            Me.Spxx.Bzq_day = OC_DbFiledVal_Ret_IntegetVal(Dbdr("保质期"))
            Me.Spxx.Bzq_Dw = OC_DbFiledVal_Ret_StrVal(Dbdr("保质期单位"))
            ' Any unit other than 天 or 月 is replaced by 天, including an empty or NULL value. For
            ' example, "年" becomes "天".
            If Me.Spxx.Bzq_Dw <> "天" And Me.Spxx.Bzq_Dw <> "月" Then Me.Spxx.Bzq_Dw = "天"
            Me.Spxx.Scrq = OC_DbFiledVal_Ret_DateVal(Dbdr("生产日期"))
            Me.Spxx.Dqrq = OC_DbFiledVal_Ret_DateVal(Dbdr("到期日期"))
            Me.Spxx.Jfsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("积分商品"))
            Me.Spxx.Jfj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("积分价"))
            Me.Spxx.Jfhgds = OC_DbFiledVal_Ret_DecimalVal(Dbdr("积分换购点数"))
            Me.Spxx.Xgsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("限购商品"))
            Me.Spxx.Xgsl = OC_DbFiledVal_Ret_DecimalVal(Dbdr("限购数量"))
            Me.Spxx.Czsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("称重商品"))
            Me.Spxx.online_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("线上商品"))
            Me.Spxx.online_no = OC_DbFiledVal_Ret_IntegetVal(Dbdr("线上顺序"))
            Me.Spxx.TotalSaleSL = OC_DbFiledVal_Ret_DecimalVal(Dbdr("总销售数量"))
            Me.Spxx.TotalJhSL = OC_DbFiledVal_Ret_DecimalVal(Dbdr("总进货数量"))
            Me.Spxx.Zhjhsj = OC_DbFiledVal_Ret_StrVal(Dbdr("最后进货时间"))
            Me.Spxx.Zhsalesj = OC_DbFiledVal_Ret_StrVal(Dbdr("最后销售时间"))
            Me.Spxx.Zhchgsj = OC_DbFiledVal_Ret_StrVal(Dbdr("最后变更时间"))
            Me.Spxx.Creatsj = OC_DbFiledVal_Ret_StrVal(Dbdr("建档时间"))
            Me.Spxx.Use_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("使用"))
            Me.Spxx.Del_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("删除"))
            Me.Spxx.Stop_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("停用"))
            Me.Spxx.Tjsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("特价商品"))
            Me.Spxx.Qtsx1 = OC_DbFiledVal_Ret_StrVal(Dbdr("其它属性1"))
            Me.Spxx.Qtsx2 = OC_DbFiledVal_Ret_StrVal(Dbdr("其它属性2"))
            Me.Spxx.Dxsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Dbdr("代销商品"))
            Me.Spxx.Dxds = OC_DbFiledVal_Ret_DecimalVal(Dbdr("代销点数"))


            ' The related tables are read only on request. When ExTab_flag is False, the arrays
            ' keep whatever an earlier call left in them.
            If ExTab_flag = True Then
                '调出批发单价信息。
                SqlStr = "select * from [wj批发单价] where [商品编号]='" & SpbhSql & "' order by [id] "
                If Dbdr.HasRows = False Then Return (False)
                CNmain.RunSql(SqlStr.ToString, Dbdr)  '连接到数据库。
                If Dbdr.HasRows = False Then
                    ' With no rows, the array still gets one element whose Spbh is "". This marks
                    ' an empty list, and the same pattern is used for every table below.
                    ReDim Pfdj(0)
                    Pfdj(0).Spbh = ""
                Else
                    ' N and SqlStr are not declared in this method, so they belong to the class or
                    ' an imported module and are shared with other code that uses them.
                    N = 0
                    While Dbdr.Read()
                        ' The array grows by one element per row. With 3 rows it is redimensioned
                        ' to 0, 1 and then 2, and N ends at 3.
                        ReDim Preserve Pfdj(N)
                        ' The caller's Spbh is stored, not SpbhSql, so the element holds the
                        ' unescaped code.
                        Pfdj(N).Spbh = Spbh
                        ' The customer code is converted with CStr rather than a helper, so a NULL
                        ' value throws. The Catch then turns the whole read into False.
                        Pfdj(N).Khbh = CStr(Dbdr("客户编号"))
                        Pfdj(N).Dj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("单价"))
                        Pfdj(N).Sl = OC_DbFiledVal_Ret_DecimalVal(Dbdr("数量"))
                        Pfdj(N).Khspbh = OC_DbFiledVal_Ret_StrVal(Dbdr("客户商品编号"))
                        Pfdj(N).Rq_Str = OC_DbFiledVal_Ret_StrVal(Dbdr("日期"))
                        N = N + 1
                    End While
                End If

                '调出进货单价信息。
                SqlStr = "select * from [wj进货单价] where [商品编号]='" & SpbhSql & "' order by [id]"
                ' The same reader variable is refilled by RunSql for each query, which is why
                ' Finally closes only the last reader assigned.
                CNmain.RunSql(SqlStr.ToString, Dbdr)  '连接到数据库。
                If Dbdr.HasRows = False Then
                    ReDim Jhdj(0)
                    Jhdj(0).Spbh = ""
                Else
                    N = 0
                    While Dbdr.Read()
                        ReDim Preserve Jhdj(N)
                        Jhdj(N).Spbh = Spbh
                        Jhdj(N).Gysbh = CStr(Dbdr("供应商编号"))
                        Jhdj(N).Dj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("单价"))
                        Jhdj(N).Sl = OC_DbFiledVal_Ret_DecimalVal(Dbdr("数量"))
                        Jhdj(N).Rq_Str = OC_DbFiledVal_Ret_StrVal(Dbdr("日期"))
                        N = N + 1
                    End While
                End If


                '读取库存信息。
                SqlStr = "select * from [wj仓库] where [商品编号]='" & SpbhSql & "'"
                ' This query has no ORDER BY, so the rows come back in whatever order the database
                ' returns them.
                CNmain.RunSql(SqlStr.ToString, Dbdr)  '连接到数据库。
                If Dbdr.HasRows = False Then
                    ReDim KcTable(0)
                    KcTable(0).Spbh = ""
                Else
                    N = 0
                    While Dbdr.Read()
                        ReDim Preserve KcTable(N)
                        KcTable(N).Spbh = Spbh
                        KcTable(N).Ckname = CStr(Dbdr("仓库"))
                        ' A NULL quantity is stored as 0. Any other value is converted with CDec.
                        KcTable(N).Sl = CDec(If(IsDBNull(Dbdr("数量")), 0D, CDec(Dbdr("数量"))))
                        N = N + 1
                    End While
                End If

                ' Store-specific prices for this product.
                SqlStr = "select * from [分店价格表] where [商品编号]='" & SpbhSql & "'"
                CNmain.RunSql(SqlStr.ToString, Dbdr)  '连接到数据库。
                If Dbdr.HasRows = False Then
                    ReDim Storenamejg(0)
                    Storenamejg(0).Spbh = ""
                Else
                    N = 0
                    While Dbdr.Read()
                        ReDim Preserve Storenamejg(N)
                        Storenamejg(N).Spbh = Spbh
                        Storenamejg(N).StoreName = CStr(Dbdr("门店名称"))
                        Storenamejg(N).Lsj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("零售价"))
                        Storenamejg(N).Lszk = OC_DbFiledVal_Ret_DecimalVal(Dbdr("零售折扣"))
                        ' The store retail discount is clamped into the range 0 to 1. For example,
                        ' 1.2 becomes 1 and -0.1 becomes 0. Spxx.Lszk above is not clamped.
                        If Storenamejg(N).Lszk < 0 Then Storenamejg(N).Lszk = 0
                        If Storenamejg(N).Lszk > 1 Then Storenamejg(N).Lszk = 1

                        ' The validity column is read as a Boolean through its own helper.
                        Storenamejg(N).UseFlag_YesNo = OC_DbFiledVal_Ret_BooleanVal(Dbdr("有效"))
                        Storenamejg(N).Hjh = OC_DbFiledVal_Ret_StrVal(Dbdr("货架号"))
                        Storenamejg(N).Hyj = OC_DbFiledVal_Ret_DecimalVal(Dbdr("会员价"))

                        N = N + 1
                    End While
                End If

                ' Member discounts by member category. A NULL discount is stored as 0.
                SqlStr = "select * from [sp会员折扣] where [商品编号]='" & SpbhSql & "'"
                CNmain.RunSql(SqlStr.ToString, Dbdr)  '连接到数据库。
                If Dbdr.HasRows = False Then
                    ReDim Hyzk(0)
                    Hyzk(0).Spbh = ""
                Else
                    N = 0
                    While Dbdr.Read()
                        ReDim Preserve Hyzk(N)
                        Hyzk(N).Spbh = Spbh
                        Hyzk(N).Hylb = CStr(Dbdr("会员类别"))
                        Hyzk(N).Zk = CDec(If(IsDBNull(Dbdr("折扣")), 0D, CDec(Dbdr("折扣"))))
                        N = N + 1
                    End While
                End If

                ' Serial numbers, ordered by id. Each row carries both its purchase details and
                ' its sale details.
                SqlStr = "select * from [序列号] where [商品编号]='" & SpbhSql & "' order by id"
                CNmain.RunSql(SqlStr.ToString, Dbdr)  '连接到数据库。
                If Dbdr.HasRows = False Then
                    ReDim XLH(0)
                    XLH(0).Spbh = ""
                Else
                    N = 0
                    While Dbdr.Read()
                        ReDim Preserve XLH(N)
                        XLH(N).Spbh = Spbh
                        XLH(N).Xlh = CStr(Dbdr("序列号"))
                        XLH(N).Jhrq = OC_DbFiledVal_Ret_StrVal(Dbdr("进货日期"))
                        XLH(N).Jhdh = OC_DbFiledVal_Ret_StrVal(Dbdr("进货单号"))
                        XLH(N).Jhgysbh = OC_DbFiledVal_Ret_StrVal(Dbdr("供应商编号"))
                        XLH(N).Jhgysmc = OC_DbFiledVal_Ret_StrVal(Dbdr("供应商"))

                        XLH(N).Xsrq = OC_DbFiledVal_Ret_StrVal(Dbdr("销售日期"))
                        XLH(N).Xsdh = OC_DbFiledVal_Ret_StrVal(Dbdr("销售单号"))
                        XLH(N).Xskhbh = OC_DbFiledVal_Ret_StrVal(Dbdr("客户编号"))
                        XLH(N).Xskhmc = OC_DbFiledVal_Ret_StrVal(Dbdr("客户"))
                        XLH(N).Xslx = OC_DbFiledVal_Ret_StrVal(Dbdr("销售类型"))
                        N = N + 1
                    End While
                End If

            End If

            ' True only means the main record was found. Any of the extra arrays may still hold
            ' just its single empty marker element.
            Return (True)

        Catch ex As Exception
            ' Every error is shown to the user in a message box and reported to the caller as
            ' False, with no rethrow.
            MsgBox("读取商品信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return (False)
        Finally
            ' This runs on every exit path, including the early Returns, and skips Close when no
            ' query ever assigned a reader.
            If IsNothing(Dbdr) = False Then Dbdr.Close()
        End Try
    End Function

#End Region
End Class

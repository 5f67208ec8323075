' Imports product records from an old mdb database into the current program, one product at a
' time, with progress shown in a grid row. IN_sp counts the non-deleted products and adds a
' progress row to dt. It then walks a join of 商品信息 with category names, and for each product reads
' its 商品数量 row and fills SP.Spxx. It also loads that product's warehouse stock, wholesale prices,
' purchase prices and member discounts into SP's arrays before calling SP_Add. One SP object and
' three readers are reused for every product, and Option Compare Text makes string = comparisons
' here, such as the warehouse name match, ignore case.
Option Compare Text
Imports WindowsApplication1.MyProg
Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

#Region "   msg_mdb 字段"
#End Region

    Private Function IN_sp(ByVal olddb As MyDB) As Boolean
#Region "子程序说明"
        '函数功能：导入旧版软件使用mdb时的商品数据
        '编写时间：2014.07.14
        '调用情况：被导入数据函数调用
        '入口参数：olddb 旧版数据库
        '出口参数：成功返回True，失败返回False
#End Region
        ' The readers start as Nothing so the IsNothing checks before each query and in Finally
        ' work even when an exception comes before the first query.
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr2 As OleDb.OleDbDataReader = Nothing
        Dim dr3 As OleDb.OleDbDataReader = Nothing
        Dim i As Integer = 0 '进度条 专用
        Dim str_lb As String = ""
        Dim SP As Class_SP
        Try
            SP = New Class_SP
            ' The count uses the same 删除<>1 filter as the main query, so 总数 matches the number of
            ' rows the loop will visit.
            olddb.RunSql("select count(*) as spnum from 商品信息  where  删除<>1 ", dr1)
            dr1.Read()

            dr = dt.NewRow
            dr.Item("项目") = "导入商品"
            dr.Item("总数") = dr1("spnum")

            dr.Item("进度") = 0
            dt.Rows.Add(dr)
            ' Moves the grid's current cell to the newly added last row, which scrolls the
            ' progress row into view.
            dgv.CurrentCell = dgv.Rows.Item(dgv.Rows.Count - 1).Cells(0)

            ' The count reader is closed here because dr1 is reused for the main query.
            If IsNothing(dr1) = False Then dr1.Close()
            str_lb = "select 类别编号,类别 from 类别 where 项目='商品'"
            ' The left join keeps products whose 类别 has no match in 类别 (项目='商品'); for those, 类别名称
            ' comes back empty from the join and goes through OC_DbFiledVal_Ret_StrVal.
            olddb.RunSql("select  sp.*,lb.类别 as 类别名称 from 商品信息 sp left join (" & _
                         str_lb & _
                          ") lb on sp.类别=lb.类别编号 where sp.删除<>1", dr1)

            Do While dr1.Read() = True
                i = i + 1
                dgv.Rows.Item(dgv.Rows.Count - 1).Cells("进度").Value = i
                ' True only when i is a multiple of 50, e.g. i=100 gives 2=2 but i=75 gives 1.5 vs
                ' 1, so the UI is pumped every 50 products.
                If i / 50 = Int(i / 50) Then
                    Application.DoEvents()
                End If

                ' Closes the previous product's 商品数量 reader before dr2 is reassigned.
                If IsNothing(dr2) = False Then dr2.Close()
                ' Single quotes in the key are doubled before being placed in the SQL literal,
                ' e.g. A'1 becomes A''1.
                olddb.RunSql("select * from 商品数量 where 商品编号='" & Replace(dr1("商品编号").ToString(), "'", "''") & "'", dr2)

                ' A product with no 商品数量 row is skipped entirely, yet it still advances i, so the
                ' progress count can reach 总数 even when fewer products are added.
                If dr2.HasRows = False Then Continue Do

                dr2.Read()

                SP.SP_Init(SP.Spxx)

                SP.Spxx.Spbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("商品编号")))
                SP.Spxx.Spmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("商品名称")))
                SP.Spxx.Txm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("条形码")))
                SP.Spxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("类别名称")))
                SP.Spxx.Ggxh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("规格型号"))) '规格型号
                SP.Spxx.Dw = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr2("单位1"))) '单位  数量为1   
                SP.Spxx.Cd = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("产地"))) '产地
                SP.Spxx.Pp = "" '旧数据无法导入 品牌
                SP.Spxx.Hjh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("货架号"))) '货架号
                SP.Spxx.Lsj = OC_DbFiledVal_Ret_DecimalVal(dr2("零售价1")) '零售价
                SP.Spxx.Hyj = OC_DbFiledVal_Ret_DecimalVal(dr2("批发价3"))
                SP.Spxx.Pfj1 = OC_DbFiledVal_Ret_DecimalVal(dr2("商品批发价"))
                SP.Spxx.Pfj2 = OC_DbFiledVal_Ret_DecimalVal(dr2("商品批发价2"))
                SP.Spxx.Pfj3 = OC_DbFiledVal_Ret_DecimalVal(dr2("商品批发价3"))
                SP.Spxx.Jhj = OC_DbFiledVal_Ret_DecimalVal(dr2("进货价1")) '进货价 (默认) 旧数据没有第二 第三 价格级别 只有进货价
                SP.Spxx.Cxj = OC_DbFiledVal_Ret_DecimalVal(dr2("促销价")) '促销价 旧数据没有第二 第三价格级别 只有促销价
                SP.Spxx.Jfj = OC_DbFiledVal_Ret_DecimalVal(dr2("积分价")) '积分价 旧数据没有第二 第三价格级别 只有积分价

                SP.Spxx.Lszk = OC_DbFiledVal_Ret_DecimalVal(dr2("零售折扣")) '零售折扣
                ' The lowest retail price is derived rather than read: 零售价1 times 批发价2, e.g. 10 ×
                ' 0.9 gives 9.
                SP.Spxx.Zdlsj = SP.Spxx.Lsj * OC_DbFiledVal_Ret_DecimalVal(dr2("批发价2")) '最低零售价
                SP.Spxx.Fdl = OC_DbFiledVal_Ret_DecimalVal(dr2("返点率")) '返点率 (影响利润和应付)

                SP.Spxx.Dxds = 0 '1元售单(手机看到售单个数) 旧数据无此功能无法导入
                ' Each flag is True only when the stored value equals exactly 1; any other value
                ' gives False.
                SP.Spxx.Cxsp_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(dr2("促销商品")) = 1, True, False) '促销商品Flag
                SP.Spxx.Jfsp_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(dr2("积分")) = 1, True, False) '积分商品Flag
                SP.Spxx.Stop_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(dr1("停用")) = 1, True, False) '停用Flag 
                SP.Spxx.Fdsp_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(dr1("返点商品")) = 1, True, False) '返点商品Flag(影响利润和应收)
                SP.Spxx.Tjsp_Flag = False '毛利核算提成Flag    旧版无此功能 无法导入
                SP.Spxx.Dxsp_Flag = False '兑现商品Flag        旧版无此功能 无法导入
                SP.Spxx.Bzq_day = OC_DbFiledVal_Ret_DecimalVal(dr2("保质期")) '保质期间隔数(数字)
                ' The unit is fixed to 天 because 保质期 is copied as a day count.
                SP.Spxx.Bzq_Dw = "天"                '保质期间隔单位(有个默认的设置)单位:年月天（数据表只存一个单位 所以不能有其他单位）
                ' The dates are set only for a positive shelf life; Scrq is counted back from the
                ' expiry date, e.g. 到期日期 March 31 with 30 days gives March 1.
                If SP.Spxx.Bzq_day > 0 Then
                    SP.Spxx.Dqrq = OC_DbFiledVal_Ret_DateVal(dr2("到期日期")) '到期日期
                    SP.Spxx.Scrq = SP.Spxx.Dqrq.AddDays(SP.Spxx.Bzq_day * -1)
                End If

                SP.Spxx.Xzsl = OC_DbFiledVal_Ret_DecimalVal(dr2("单位1换算")) '转换比例
                SP.Spxx.Kczxspbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("库存指向商品编号"))) '库存商品编号(用于设置象一物多码的单位如盒和瓶对应的兑换商品)
                SP.Spxx.KcXx = OC_DbFiledVal_Ret_DecimalVal(dr2("最低库存1")) '库存下限 到达下限有报警
                SP.Spxx.KcSx = OC_DbFiledVal_Ret_DecimalVal(dr2("最高库存1")) '库存上限(暂无用)


                SP.Spxx.Cbj = OC_DbFiledVal_Ret_DecimalVal(dr1("加权平均价"))                               '成本价
                SP.Spxx.Zhjhj = OC_DbFiledVal_Ret_DecimalVal(dr1("最后进货价")) '最后进货价

                ' Last-purchase and last-sale times and the running totals are started empty or at
                ' zero, not read from the old tables.
                SP.Spxx.Zhjhsj = "" '最后进货时间
                SP.Spxx.Zhsalesj = "" '最后售出时间
                SP.Spxx.TotalSaleSL = 0 '总售出数量
                SP.Spxx.TotalJhSL = 0 '总进货数量
                SP.Spxx.Pic_Path_Filename = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("图片路径"))) '图片全名
                SP.Spxx.SPjj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("商品简介")))

                SP.Spxx.Xgsp_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(dr2("限购数量_flag")) = 1, True, False) '限购商品Flag
                SP.Spxx.Xgsl = OC_DbFiledVal_Ret_DecimalVal(dr2("限购数量")) '限购数量
                SP.Spxx.Czsp_Flag = False '超重商品Flag   旧版可能没有此功能
                SP.Spxx.online_Flag = False '是否上网
                SP.Spxx.online_no = 0 '上网序号 

                ' The product-level stock comes from 数量1 in 商品数量, while the per-warehouse
                ' quantities below come from wj仓库.
                SP.Spxx.Kcsl = OC_DbFiledVal_Ret_DecimalVal(dr2("数量1")) '数量1

                SP.Spxx.Qtsx1 = "" '其他属性1
                SP.Spxx.Qtsx2 = "" '其他属性2


                If IsNothing(dr3) = False Then dr3.Close()
                olddb.RunSql("select * from wj仓库 where 商品编号='" & Replace(dr1("商品编号").ToString(), "'", "''") & "'", dr3)
                ' With no wj仓库 rows, KcTable is left with one element whose Spbh is empty, and no
                ' per-warehouse rows are added.
                If dr3.HasRows = False Then
                    ReDim SP.KcTable(0)
                    SP.KcTable(0).Spbh = ""
                Else
                    Dim lastrows As Integer = -1
                    Do While dr3.Read()
                        lastrows = lastrows + 1
                        ReDim Preserve SP.KcTable(lastrows)
                        ' Every row is keyed with the cleaned SP.Spxx.Spbh, not the raw key from
                        ' dr3.
                        SP.KcTable(lastrows).Spbh = SP.Spxx.Spbh
                        SP.KcTable(lastrows).Ckname = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr3("仓库"))) '仓库
                        SP.KcTable(lastrows).Sl = OC_DbFiledVal_Ret_DecimalVal(dr3("数量1")) '数量
                    Loop
                    '如果没有一个仓库无库存，库存表添加一个空值
                    For j As Integer = 0 To SysVal_Ck_Info.GetUpperBound(0)
                        ' Each warehouse in SysVal_Ck_Info that has no row from wj仓库 gets an
                        ' appended zero-quantity row. For example, stock only in A with A and B
                        ' configured gives A (its 数量1) plus B (0), and the name match ignores
                        ' case.
                        Dim pd As Boolean = False
                        For c As Integer = 0 To lastrows
                            If SysVal_Ck_Info(j).CkName = SP.KcTable(c).Ckname Then
                                pd = True
                                Exit For
                            End If
                        Next
                        If pd = False Then
                            lastrows = lastrows + 1
                            ReDim Preserve SP.KcTable(lastrows)
                            SP.KcTable(lastrows).Spbh = SP.Spxx.Spbh
                            SP.KcTable(lastrows).Ckname = SysVal_Ck_Info(j).CkName
                            SP.KcTable(lastrows).Sl = 0
                        End If
                    Next

                End If

                If IsNothing(dr3) = False Then dr3.Close()
                olddb.RunSql("select * from wj批发单价 where 商品编号='" & Replace(dr1("商品编号").ToString(), "'", "''") & "'", dr3)
                ' When a product has no 批发单价, 进货单价 or 会员折扣 rows, the array is still redimensioned
                ' to one element with an empty Spbh, so no earlier product's entries remain.
                If dr3.HasRows = False Then
                    ReDim SP.Pfdj(0)
                    SP.Pfdj(0).Spbh = ""
                Else
                    Dim lastrows As Integer = -1
                    Do While dr3.Read()
                        lastrows = lastrows + 1
                        ReDim Preserve SP.Pfdj(lastrows)
                        SP.Pfdj(lastrows).Spbh = SP.Spxx.Spbh
                        SP.Pfdj(lastrows).Khbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr3("客户编号")))
                        SP.Pfdj(lastrows).Khspbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr3("客户商品编号")))
                        SP.Pfdj(lastrows).Dj = OC_DbFiledVal_Ret_DecimalVal(dr3("单价"))
                        SP.Pfdj(lastrows).Sl = OC_DbFiledVal_Ret_DecimalVal(dr3("数量"))
                    Loop
                End If

                If IsNothing(dr3) = False Then dr3.Close()
                olddb.RunSql("select * from wj进货单价 where 商品编号='" & Replace(dr1("商品编号").ToString(), "'", "''") & "'", dr3)
                If dr3.HasRows = False Then
                    ReDim SP.Jhdj(0)
                    SP.Jhdj(0).Spbh = ""
                Else
                    Dim lastrows As Integer = -1
                    Do While dr3.Read()
                        lastrows = lastrows + 1
                        ReDim Preserve SP.Jhdj(lastrows)
                        SP.Jhdj(lastrows).Spbh = SP.Spxx.Spbh
                        SP.Jhdj(lastrows).Gysbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr3("供应商编号")))
                        SP.Jhdj(lastrows).Dj = OC_DbFiledVal_Ret_DecimalVal(dr3("单价"))
                        SP.Jhdj(lastrows).Sl = OC_DbFiledVal_Ret_DecimalVal(dr3("数量"))
                    Loop
                End If

                If IsNothing(dr3) = False Then dr3.Close()
                olddb.RunSql("select * from sp会员折扣 where 商品编号='" & Replace(dr1("商品编号").ToString(), "'", "''") & "'", dr3)
                If dr3.HasRows = False Then
                    ReDim SP.Hyzk(0)
                    SP.Hyzk(0).Spbh = ""
                Else
                    Dim lastrows As Integer = -1
                    Do While dr3.Read()
                        lastrows = lastrows + 1
                        ReDim Preserve SP.Hyzk(lastrows)
                        SP.Hyzk(lastrows).Spbh = SP.Spxx.Spbh
                        SP.Hyzk(lastrows).Hylb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr3("会员类别")))
                        SP.Hyzk(lastrows).Zk = OC_DbFiledVal_Ret_DecimalVal(dr3("折扣"))
                    Loop
                End If

                ' Per-store price data is not read from the old database, so Storenamejg always
                ' gets a single element with an empty Spbh.
                ReDim SP.Storenamejg(0)
                SP.Storenamejg(0).Spbh = ""

                ' SP is passed to SP_Add, tagged 旧版导入, once per imported product after all its
                ' arrays are filled.
                SP.SP_Add("旧版导入", False)
            Loop

            Return True
        Catch ex As Exception
            ' Any exception stops the whole import at the current product; products already passed
            ' to SP_Add are not revisited.
            MessageBox.Show("导入商品信息失败！" & vbNewLine & ex.Message)
            Return False
        Finally
            ' Runs on success and on failure, closing whichever readers are still assigned.
            If IsNothing(dr1) = False Then dr1.Close()
            If IsNothing(dr2) = False Then dr2.Close()
            If IsNothing(dr3) = False Then dr3.Close()
        End Try
    End Function

End Class

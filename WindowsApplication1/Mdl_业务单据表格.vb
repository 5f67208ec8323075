Option Compare Text

Imports System.Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.OffLineSale

''' <summary>
''' Turns a user's search text into SQL over [新商品信息], copies a result row into a document grid
''' DataRow, and reduces the text to one goods code, opening a picker dialog when several goods
''' match.
''' </summary>
Module Mdl_业务单据表格

    ''' <summary>
    ''' Shared builder for the two SQL-building functions; each resets it on entry, so its content
    ''' belongs to whichever call reset it last.
    ''' </summary>
    Dim SqlStr As New StringBuilder

    ''' <summary>
    ''' Returns only the SELECT column list, with no FROM; the aliases 微商城分类, 供应商 and 总库存数 are the
    ''' names filed_SP_DR_ADD reads back.
    ''' </summary>
    Public Function Get_Select_fields() As String
        SqlStr = New StringBuilder
        SqlStr.Append("select [新商品信息].商品编号,条形码,商品名称,规格型号,类别,单位,[货架号],[产地],品牌,其它属性1 as 微商城分类,其它属性2 as 供应商,[新商品信息].[数量] as [总库存数],  [库存下限],[零售价],[零售折扣]")
        SqlStr.Append(",[最低零售价] ,[会员价],[批发价1],[批发价2],[批发价3],[促销价],[进货价],[最后进货价], [成本单价]")
        SqlStr.Append(",[生产日期],[保质期],[保质期单位],[到期日期]")
        SqlStr.Append(",[返点商品],[返点率],[代销商品],[代销点数],[积分商品],[积分价],[特价商品],[停用]")
        Return SqlStr.ToString
    End Function

    ''' <summary>
    ''' Builds a full goods query: the column list, a 当前仓库库存 column from the chosen source, FROM, a
    ''' code condition, then an optional ORDER BY; with an empty Spbh only the column list and ORDER
    ''' BY are returned.
    ''' </summary>
    Public Function filed_SP_Get_SQLSTR(ByVal Ywlx As String, ByVal Spbh As String,
                                        ByVal Compare_Mode As String,
                                        Optional Ck_Kcsl_CkName As String = "",
                                        Optional OrderName As String = "") As String
        '单据管理查找商品信息
        'Compare_Mode  '精确查找 = "=",模糊查找 = "like"
        'Ck_Kcsl_CkName是传入参数，指定要查找的仓库名，然后获取该仓库号，最后还要显示[当前仓库库存]

        SqlStr = New StringBuilder

        ' Get_Select_fields swaps in its own builder, which already holds the column list, so the
        ' appends below land after that list.
        SqlStr.Append(Get_Select_fields())

        If Spbh <> "" Then
            ' A retail document set to show all warehouses, or no warehouse given, or "所有仓库",
            ' falls through to the total-quantity column; only a named warehouse takes the joined
            ' branch.
            If Ywlx = YwDj_Type.Lsd And
                LOC_Int_QTLS_Disp_Kcsl_ALLCK = 1 Then
                '零售单的"当前库存"默认显示的是全部仓库。
                '零售单的"当前库存"可以设置成指定仓库。
            ElseIf Ck_Kcsl_CkName = "" Or
                Ck_Kcsl_CkName = "所有仓库" Then
                '不指定仓库时，则显示总数。
            Else
                '指定仓库时，则显示该仓库的库存信息。
                Dim LocStr As String = "select 商品编号,数量,仓库 from wj仓库 " _
                                     & " where 商品编号='" & Replace(Spbh, "'", "''") & "'" _
                                     & " and 仓库='" & Replace(Ck_Kcsl_CkName, "'", "''") & "'"

                ' The LEFT JOIN keeps goods that have no row in wj仓库 for that warehouse; for them
                ' 当前仓库库存 comes back null instead of the goods being dropped.
                SqlStr.Append(",ck.数量 as [当前仓库库存]")
                SqlStr.Append(" from [新商品信息] left join (" & LocStr & ") as ck" _
                          & " on 新商品信息.商品编号=ck.商品编号 ")
                SqlStr.Append(" where ")
                ' "=" matches the code exactly with quotes doubled; any other mode uses the
                ' configured multi-field condition.
                If Compare_Mode = "=" Then
                    SqlStr.Append("  [新商品信息].商品编号='").Append(Replace(Spbh, "'", "''")).Append("'")
                Else
                    SqlStr.Append(OC_Get_find_sqlstr(Spbh))
                End If
                ' Jumps past the total-quantity column so the query carries only one 当前仓库库存
                ' column.
                GoTo Add_Other_Condition
            End If
            '单据管理查找to当前仓库 vs 单据管理查找to全部仓库
            SqlStr.Append(",[新商品信息].[数量] as [当前仓库库存] ")
            SqlStr.Append(" from [新商品信息]  where  ")
            If Compare_Mode = "=" Then
                SqlStr.Append("  [新商品信息].商品编号='").Append(Replace(Spbh, "'", "''")).Append("'")
            Else
                SqlStr.Append(OC_Get_find_sqlstr(Spbh))
            End If
        End If

Add_Other_Condition:
        ' OrderName is qualified with [新商品信息] and appended as given.
        If OrderName <> "" Then
            SqlStr.Append(" order by ").Append("[新商品信息]." + OrderName)
        End If
        Return (SqlStr.ToString)
    End Function

    ''' <summary>
    ''' Builds an OR of the search fields enabled by the LOC_Int_find_* settings, each as LIKE or
    ''' equality per its *_mode flag, then limits it to goods not disabled and not deleted; returns
    ''' "" for empty input or when no field is enabled.
    ''' </summary>
    Public Function OC_Get_find_sqlstr(ByVal Find_sqlstr As String) As String
        If Find_sqlstr = "" Then
            Return ""
        End If

        ' The rewritten text from OC_Str_Rules is what every clause below embeds.
        Find_sqlstr = OC_Str_Rules(Find_sqlstr)

        Dim FindStr As New StringBuilder
        FindStr.Append("")

        '商品编号
        If LOC_Int_find_spbh <> 0 Then
            ' " or " is added only when a clause already exists, so the first clause has no
            ' leading operator.
            If FindStr.ToString <> "" Then FindStr.Append(" or ")
            If LOC_Int_find_spbh_mode <> 0 Then
                FindStr.Append("[新商品信息].[商品编号] like '%").Append(Find_sqlstr).Append("%'")
            Else
                FindStr.Append("[新商品信息].[商品编号]  =   '").Append(Find_sqlstr).Append("'")
            End If
        End If

        '条形码
        If LOC_Int_find_txm <> 0 Then
            If FindStr.ToString <> "" Then FindStr.Append(" or ")
            If LOC_Int_find_txm_mode <> 0 Then
                FindStr.Append("[新商品信息].[条形码] like '%").Append(Find_sqlstr).Append("%'")
            Else
                ' Exact barcode mode also matches the input as a whole space-separated token: for
                ' 123, stored "123 456", "456 123" and "9 123 4" match the second, third and
                ' fourth patterns.
                FindStr.Append("(")
                FindStr.Append("[新商品信息].[条形码]  =   '").Append(Find_sqlstr).Append("'")
                FindStr.Append(" or [新商品信息].[条形码]  like   '").Append(Find_sqlstr).Append(" %'")
                FindStr.Append(" or [新商品信息].[条形码]  like   '% ").Append(Find_sqlstr).Append("'")
                FindStr.Append(" or [新商品信息].[条形码]  like   '% ").Append(Find_sqlstr).Append(" %'")
                FindStr.Append(")")
            End If
        End If

        '商品名称
        If LOC_Int_find_name <> 0 Then
            If FindStr.ToString <> "" Then FindStr.Append(" or ")
            If LOC_Int_find_name_mode <> 0 Then
                Dim Find_Name As String = Find_sqlstr
                ' Three passes shrink space runs of up to eight to one, then each space becomes %,
                ' so "红  苹果" yields like '%红%苹果%', matching the words in order with anything
                ' between; longer runs leave %%, which LIKE treats the same.
                If LOC_Int_spmc_space_as_like = 1 Then
                    '空格当作模糊匹配
                    Find_Name = Find_Name.Replace("  ", " ")
                    Find_Name = Find_Name.Replace("  ", " ")
                    Find_Name = Find_Name.Replace("  ", " ")
                    Find_Name = Find_Name.Replace(" ", "%")
                End If
                FindStr.Append("[新商品信息].[商品名称] like '%").Append(Find_Name).Append("%'")
            Else
                FindStr.Append("[新商品信息].[商品名称]  =   '").Append(Find_sqlstr).Append("'")
            End If
        End If

        '拼音编号
        If LOC_Int_find_py <> 0 Then
            If FindStr.ToString <> "" Then FindStr.Append(" or ")
            If LOC_Int_find_py_mode <> 0 Then
                FindStr.Append("[新商品信息].[拼音编号] like '%").Append(Find_sqlstr).Append("%'")
            Else
                FindStr.Append("[新商品信息].[拼音编号]  =   '").Append(Find_sqlstr).Append("'")
            End If
        End If

        '序列号
        If LOA_Int_XLH_Use = 1 Then
            ' Serial numbers are matched exactly, whatever mode the other fields use.
            Dim XLH_SqlStr As String = "select 商品编号 from 序列号  where 序列号 = '" + Find_sqlstr + "'"
            If FindStr.ToString <> "" Then FindStr.Append(" or ")
            FindStr.Append("[新商品信息].[商品编号] in (" + XLH_SqlStr + ")")
        End If

        '价格
        If IsNumeric(Find_sqlstr) Then
            Dim Find_Jg As Decimal = CDec(Find_sqlstr)
            If LOC_Int_find_Jg_lsj = 1 Then
                ' With branch prices in use, retail price is matched in 分店价格表 for the current
                ' store instead of the goods table's own column.
                If LOA_Int_FDJG_Use = 0 Then
                    If FindStr.ToString <> "" Then FindStr.Append(" or ")
                    FindStr.Append("[新商品信息].[零售价] = ").Append(Find_Jg)
                Else
                    If FindStr.ToString <> "" Then FindStr.Append(" or ")
                    FindStr.Append("[新商品信息].[商品编号] in (").Append("select 商品编号 from 分店价格表 where 门店名称='" & OC_Curr_StoreName & "' and 零售价=" & Find_Jg).Append(")")
                End If
            End If
            If LOC_Int_find_Jg_pfj1 = 1 Then
                If FindStr.ToString <> "" Then FindStr.Append(" or ")
                FindStr.Append("[新商品信息].[批发价1] = ").Append(Find_Jg)
            End If
            If LOC_Int_find_Jg_pfj2 = 1 Then
                If FindStr.ToString <> "" Then FindStr.Append(" or ")
                FindStr.Append("[新商品信息].[批发价2] = ").Append(Find_Jg)
            End If
            If LOC_Int_find_Jg_pfj3 = 1 Then
                If FindStr.ToString <> "" Then FindStr.Append(" or ")
                FindStr.Append("[新商品信息].[批发价3] = ").Append(Find_Jg)
            End If
            If LOC_Int_find_Jg_jhj = 1 Then
                If FindStr.ToString <> "" Then FindStr.Append(" or ")
                FindStr.Append("[新商品信息].[进货价] = ").Append(Find_Jg)
            End If
        End If

        ' The OR group is parenthesised so the 停用/删除 filter applies to every alternative.
        If FindStr.ToString = "" Then
            Return ""
        Else
            Return "( " & FindStr.ToString & " ) and 停用 = false and 删除 = false"
        End If
    End Function

    ''' <summary>
    ''' Fills DR from the current reader row; DR must have every column written here, and the reader
    ''' must carry the 当前仓库库存 alias, which filed_SP_Get_SQLSTR adds only when given a code.
    ''' </summary>
    Public Sub filed_SP_DR_ADD(ByRef DR As DataRow, ByRef SQLrd As OleDbDataReader, ByVal row_xh As Integer, ByVal CK As String)
        DR("序号") = row_xh
        DR("商品编号") = OC_DbFiledVal_Ret_StrVal(SQLrd("商品编号"))
        DR("条形码") = OC_DbFiledVal_Ret_StrVal(SQLrd("条形码"))
        DR("商品名称") = OC_DbFiledVal_Ret_StrVal(SQLrd("商品名称"))
        DR("规格型号") = OC_DbFiledVal_Ret_StrVal(SQLrd("规格型号"))
        DR("类别") = OC_DbFiledVal_Ret_StrVal(SQLrd("类别"))
        DR("单位") = OC_DbFiledVal_Ret_StrVal(SQLrd("单位"))
        DR("产地") = OC_DbFiledVal_Ret_StrVal(SQLrd("产地"))

        DR("品牌") = OC_DbFiledVal_Ret_StrVal(SQLrd("品牌"))
        DR("微商城分类") = OC_DbFiledVal_Ret_StrVal(SQLrd("微商城分类"))
        DR("供应商") = OC_DbFiledVal_Ret_StrVal(SQLrd("供应商"))


        ' Each value goes through the OC_DbFiledVal_Ret_* converter matching the column's type.
        DR("总库存数") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("总库存数"))
        DR("库存下限") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("库存下限"))

        ' With branch prices on, retail price, discount, member price and shelf number come from
        ' SP_Read_LsjAndLszk for the current store rather than the reader; LOC_ZKL is filled by
        ' that call but not stored.
        If LOA_Int_FDJG_Use = 1 Then
            '使用了分店价格表
            '取得相关价格
            Dim curr_LSJ As Decimal = 0
            Dim curr_LSZK As Decimal = 0
            Dim LOC_ZKL As Decimal = 1
            Dim Curr_GHH As String = ""
            Dim curr_HYJ As Decimal = 0

            Dim SP As New Class_SP
            Call SP.SP_Read_LsjAndLszk(CStr(SQLrd("商品编号")), OC_Curr_StoreName, curr_LSJ, curr_LSZK, LOC_ZKL, Curr_GHH, curr_HYJ)
            DR("零售价") = curr_LSJ
            DR("零售折扣") = curr_LSZK
            DR("会员价") = curr_HYJ
            DR("货架号") = Curr_GHH
        Else
            DR("零售价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("零售价"))
            DR("零售折扣") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("零售折扣"))
            DR("会员价") = OC_DbFiledVal_Ret_StrVal(SQLrd("会员价"))
            DR("货架号") = OC_DbFiledVal_Ret_StrVal(SQLrd("货架号"))
        End If

        DR("最低零售价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("最低零售价"))
        DR("批发价1") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("批发价1"))
        DR("批发价2") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("批发价2"))
        DR("批发价3") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("批发价3"))
        DR("促销价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("促销价"))
        DR("进货价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("进货价"))
        DR("最后进货价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("最后进货价"))
        DR("成本单价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("成本单价"))
        DR("生产日期") = OC_DbFiledVal_Ret_DateVal(SQLrd("生产日期"))
        ' Shelf life is stored as text: the number followed by its unit, e.g. 12 and "月" give
        ' "12月".
        DR("保质期") = OC_DbFiledVal_Ret_IntegetVal(SQLrd("保质期")) & OC_DbFiledVal_Ret_StrVal(SQLrd("保质期单位"))
        DR("到期日期") = OC_DbFiledVal_Ret_DateVal(SQLrd("到期日期"))
        DR("返点商品") = OC_DbFiledVal_Ret_BooleanVal(SQLrd("返点商品"))
        DR("返点率") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("返点率"))
        DR("代销商品") = OC_DbFiledVal_Ret_BooleanVal(SQLrd("代销商品"))
        DR("代销点数") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("代销点数"))
        DR("积分商品") = OC_DbFiledVal_Ret_BooleanVal(SQLrd("积分商品"))
        DR("积分价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("积分价"))
        DR("特价商品") = OC_DbFiledVal_Ret_BooleanVal(SQLrd("特价商品"))
        DR("当前仓库库存") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("当前仓库库存"))
    End Sub


    ''' <summary>
    ''' Resolves input to goods codes: Nothing for empty input, no match, or a declined prompt; a
    ''' one-element array for a unique match; the picker's selection on OK; and {"无选择"} when the
    ''' picker is cancelled.
    ''' </summary>
    Public Function Select_Simp_sp(ByVal Select_Mode As String, ByVal spbh As String, ByVal CK As String,
                                   ByVal YW As String, ByVal NoDisp_ZeroKC_Sp_Flag As Boolean,
                                   ByVal Compare_mode As String) As String()
        If spbh = "" Then
            Return Nothing
        End If

        ' Offline without downloaded stock quantities, zero-stock filtering cannot be relied on,
        ' so it is switched off.
        If Cur_OffLine_State_Flag And
            LOC_Int_Offline_Down_info_kcsl = 0 Then
            '断网模式，且仓库相关商品信息下载模式为 不下载库存数,则对于商品信息查找中只能查找到的结果是全显示，而不能不显示零库存商品。
            NoDisp_ZeroKC_Sp_Flag = False
        End If

        Dim SQLrd As OleDbDataReader = Nothing
        Dim SQLstrBuilder As New StringBuilder

        '先匹配商品编号(数字编号有可能也是其他商品的条形码(相同的情况不多)),因此首先常规先匹配商品编号.
        '如果匹配到多个商品的条形码是这个编码，就采用 2023-07-17
        If Loc_Int_First_Find_bhANDtxm_samp = 1 Then
            SQLstrBuilder = New StringBuilder
            SQLstrBuilder.Append("select [商品编号]   from [新商品信息] where   [商品编号]='" & Replace(spbh, "'", "''") & "' and 停用 = false and 删除 = false")
            ' For "减少" documents hiding zero stock, goods whose total 数量 is 0 are excluded here
            ' too.
            If YW = "减少" And
                NoDisp_ZeroKC_Sp_Flag Then
                SQLstrBuilder.Append(" and 数量<>0")
            End If

            If (Not IsNothing(SQLrd)) Then SQLrd.Close()
            CNmain.RunSql(SQLstrBuilder.ToString, SQLrd)

            '准确匹配商品编号
            Dim selectCPbh() As String = Nothing
            ' An exact code hit wins at once and ends the search.
            If SQLrd.HasRows Then
                SQLrd.Read()
                ReDim selectCPbh(0)
                selectCPbh(0) = OC_DbFiledVal_Ret_StrVal(SQLrd("商品编号"))
                SQLrd.Close()
                Return selectCPbh
            End If

            '准确匹配商品的条形码
            SQLstrBuilder = New StringBuilder
            SQLstrBuilder.Append("select [商品编号]   from [新商品信息] where   [条形码]='" & Replace(spbh, "'", "''") & "' and 停用 = false and 删除 = false")
            If YW = "减少" And
                NoDisp_ZeroKC_Sp_Flag Then
                SQLstrBuilder.Append(" and 数量<>0")
            End If

            If (Not IsNothing(SQLrd)) Then SQLrd.Close()
            CNmain.RunSql(SQLstrBuilder.ToString, SQLrd)

            '数量=1的话，反而是允许简单匹配条形码的。（当然能否准确匹配到一个，还得看该条形码是否仅有一个）
            Dim I As Integer = 0
            ' Counts barcode hits; ReDim keeps only the latest code, so it is returned only when
            ' exactly one goods has this barcode, otherwise the general search below runs.
            While SQLrd.Read
                I += 1
                ReDim selectCPbh(0)
                selectCPbh(0) = OC_DbFiledVal_Ret_StrVal(SQLrd("商品编号"))
            End While
            SQLrd.Close()
            If I = 1 Then
                Return selectCPbh
            End If

        End If


        SQLstrBuilder = New StringBuilder
        SQLstrBuilder.Append("select [商品编号]   from [新商品信息] where ")

        ' "like" uses the configured multi-field condition and gives up when none is enabled; any
        ' other mode matches the code exactly.
        If Compare_mode = "like" Then
            Dim Find_Cond As String = OC_Get_find_sqlstr(spbh)
            If Find_Cond = "" Then Return Nothing
            SQLstrBuilder.Append(Find_Cond)
        Else
            SQLstrBuilder.Append(" [商品编号]='").Append(Replace(spbh, "'", "''")).Append("'")
        End If


        If YW = "减少" Then
            If NoDisp_ZeroKC_Sp_Flag Then
                ' Modes 1 and 3 test stock in wj仓库 for warehouse CK, others the total 数量; when
                ' LOC_Int_QTLS_nodisp_zerokc_cjsp is 1, goods with a non-empty 库存指向商品编号 stay
                ' visible even at zero stock.
                Select Case LOA_Int_xskcbztx
                    Case 1, 3   '分仓库库存 
                        If LOC_Int_QTLS_nodisp_zerokc_cjsp = 1 Then
                            SQLstrBuilder.Append(" and ( 商品编号 in (select 商品编号 from wj仓库 where 数量<>0 and 仓库='" & Replace(CK, "'", "''") & "') or 库存指向商品编号 <>'' )")
                        Else
                            SQLstrBuilder.Append(" and 商品编号 in (select 商品编号 from wj仓库 where 数量<>0 and 仓库='" & Replace(CK, "'", "''") & "')")
                        End If
                    Case Else   '总库存   
                        If LOC_Int_QTLS_nodisp_zerokc_cjsp = 1 Then
                            SQLstrBuilder.Append(" and ( 数量<>0 or 库存指向商品编号 <>'' )")
                        Else
                            SQLstrBuilder.Append(" and 数量<>0")
                        End If
                End Select

            End If
        End If

        If (Not IsNothing(SQLrd)) Then SQLrd.Close()
        CNmain.RunSql(SQLstrBuilder.ToString, SQLrd)

        '数据库没有相符的记录
        If SQLrd.HasRows = False Then
            SQLrd.Close()
            Return Nothing
        End If

        ' K counts matches; as above only the last code is kept, which is enough for the
        ' single-match case.
        Dim K As Integer = 0
        Dim selectCPbh2() As String = Nothing
        While SQLrd.Read
            K = K + 1
            ReDim selectCPbh2(0)
            selectCPbh2(0) = OC_DbFiledVal_Ret_StrVal(SQLrd("商品编号"))
        End While
        SQLrd.Close()

        If K = 1 Then
            Return selectCPbh2
        Else
            '数量小于 ？的时候不提示
            If LOC_Int_Find_Doc_Max_Prompt_Num >= 5 And
                K > LOC_Int_Find_Doc_Max_Prompt_Num Then
                SQLstrBuilder = New StringBuilder
                SQLstrBuilder.Append("符合条件匹配到的商品种数【" & K.ToString & "】，您确认要继续吗？")
                SQLstrBuilder.Append(vbCrLf & vbCrLf & "建议录入更加详细的内容，以更加精确查找到商品；")
                SQLstrBuilder.Append(vbCrLf & "可以【系统设置】中调整提醒此窗口的商品数。")
                If MessageBox.Show(SQLstrBuilder.ToString, "检索商品过多", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Return Nothing
                End If
            End If

            '使用采购入库的商品查找栏(frmDoc_Find)，但是可以删除多余的订单按钮--包括列表，以减少干扰
            Dim SelectSpForm As New frmDoc_Find
            If IsNothing(SelectSpForm) OrElse
                SelectSpForm.IsDisposed Then
                Return Nothing
            End If

            Call SelectSpForm.Set_Window_Work_State(Select_Mode)

            '仓库信息设置成传入CK_NM
            SelectSpForm.UC_Select_Ck1.Init_Val_Samp_CK(CK)

            ' The picker always gets the OC_Get_find_sqlstr condition, even in exact mode, with
            ' the same stock filter rebuilt using columns qualified by 新商品信息.
            SQLstrBuilder = New StringBuilder
            SQLstrBuilder.Append(OC_Get_find_sqlstr(spbh))
            If YW = "减少" Then
                If NoDisp_ZeroKC_Sp_Flag Then
                    Select Case LOA_Int_xskcbztx
                        Case 1, 3   '分仓库库存 
                            If LOC_Int_QTLS_nodisp_zerokc_cjsp = 1 Then
                                SQLstrBuilder.Append(" and ( 新商品信息.商品编号 in (select 商品编号 from wj仓库 where 数量<>0 and 仓库='" & Replace(CK, "'", "''") & "') or 新商品信息.库存指向商品编号 <>'' )")
                            Else
                                SQLstrBuilder.Append(" and 新商品信息.商品编号 in (select 商品编号 from wj仓库 where 数量<>0 and 仓库='" & Replace(CK, "'", "''") & "')")
                            End If
                        Case Else   '总库存   
                            If LOC_Int_QTLS_nodisp_zerokc_cjsp = 1 Then
                                SQLstrBuilder.Append(" and ( 新商品信息.数量<>0 or 新商品信息.库存指向商品编号 <>'' )")
                            Else
                                SQLstrBuilder.Append(" and 新商品信息.数量<>0")
                            End If
                    End Select
                End If
            End If
            SelectSpForm.Set_Window_Findsql(SQLstrBuilder.ToString, True)

            SelectSpForm.WindowState = FormWindowState.Normal

            ' The form is disposed on both paths; cancel returns the "无选择" sentinel so callers can
            ' tell it from no match, which returns Nothing.
            If (SelectSpForm.ShowDialog() = DialogResult.OK) Then
                Dim Select_Result() As String = SelectSpForm.Select_SP_2
                SelectSpForm.Dispose()
                Return Select_Result
            Else
                SelectSpForm.Dispose()
                Dim result(0) As String
                result(0) = "无选择"
                Return result
            End If

        End If

    End Function


End Module

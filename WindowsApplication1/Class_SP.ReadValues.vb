' Reads and writes product records in the shop's goods database through the shared CNmain
' connection and the SqlStr buffer. One pair of methods keeps a single template row of default
' product values in [新商品信息默认值] and moves it to and from the shared SpDefault object. The other
' methods look up one product by its code. They fetch its retail price data, taking per-store
' prices first when that option is on, as well as any single column, the stopped flag,
' member-category discounts and purchase limits. SP_Read_Val is the common lookup that
' SP_Read_Stop_state and SP_Check_xgsl build on. Most methods catch errors, show them in a message
' box and return a fallback value, and Option Compare Text makes the string comparisons below
' case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_全局变量
Imports WindowsApplication1.MyProg.Mdl_文件操作
Imports WindowsApplication1.MyProg.Mdl_窗体操作
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports System.Data.OleDb
Partial Public Class Class_SP

    ''' <summary>
    ''' Saves SpDefault as the only row of the defaults table. It first clears the product code and
    ''' resets the sales counters, online state and last-purchase and last-sale times, and stamps
    ''' the change and creation times with the current time. It then deletes every existing row and
    ''' inserts one fresh row. Because the delete runs before the insert, a failure during the
    ''' insert leaves the table empty, and SP_Read_Deafult then returns False.
    ''' </summary>
    Public Function SP_Save_Deafult() As Boolean
        SpDefault.Spbh = ""
        Try
            SpDefault.Zhjhsj = ""
            SpDefault.Zhsalesj = ""
            SpDefault.Zhchgsj = Now.ToString(OC_format_DateTime)
            SpDefault.Creatsj = Now.ToString(OC_format_DateTime)
            SpDefault.TotalSaleSL = 0
            SpDefault.TotalJhSL = 0
            SpDefault.online_Flag = False
            SpDefault.online_no = 0

            ' Deleting every row keeps the table to the single template row that SP_Read_Deafult
            ' reads back.
            SqlStr = "delete * from [新商品信息默认值] "
            CNmain.RunSql(SqlStr.ToString)

            SqlStr = "insert into [新商品信息默认值] (商品编号,条形码,商品名称,拼音编号,规格型号,货架号,类别,产地,品牌,商品简介,图片路径,单位,零售价,零售折扣,最低零售价"
            SqlStr = SqlStr & ",批发价1,批发价2,批发价3,进货价,最后进货价,会员价,成本单价,数量,商品箱装数量,库存指向商品编号,库存下限,库存上限"
            SqlStr = SqlStr & ",促销商品,促销价,返点商品,返点率,保质期,保质期单位,生产日期,到期日期,积分商品,积分价,限购商品,限购数量,称重商品,总销售数量,总进货数量,最后进货时间,最后销售时间,最后变更时间,建档时间,使用,删除,停用,特价商品,其它属性1,其它属性2,代销商品,代销点数"
            SqlStr = SqlStr & ") Values ("
            ' Each text value has its single quotes doubled so it stays inside its SQL string
            ' literal; numbers and flags below are appended in their plain string form.
            SqlStr = SqlStr & "'" & Replace(SpDefault.Spbh, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Txm, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Spmc, "'", "''") & "'"
            ' The pinyin code column is derived from the product name when saving, not taken from
            ' SpDefault.
            SqlStr = SqlStr & ",'" & Replace(Get_Py(SpDefault.Spmc), "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Ggxh, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Hjh, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Lb, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Cd, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Pp, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.SPjj, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Pic_Path_Filename, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Dw, "'", "''") & "'"
            SqlStr = SqlStr & "," & SpDefault.Lsj
            SqlStr = SqlStr & "," & SpDefault.Lszk
            SqlStr = SqlStr & "," & SpDefault.Zdlsj
            SqlStr = SqlStr & "," & SpDefault.Pfj1
            SqlStr = SqlStr & "," & SpDefault.Pfj2
            SqlStr = SqlStr & "," & SpDefault.Pfj3
            SqlStr = SqlStr & "," & SpDefault.Jhj
            SqlStr = SqlStr & "," & SpDefault.Zhjhj
            SqlStr = SqlStr & "," & SpDefault.Hyj
            ' The cost price follows the configured costing method: with 移动加权 Cbj is left as it
            ' is, and otherwise it is copied from the purchase price or the last purchase price.
            ' Example: Jhj 5 and Zhjhj 6 with method 最后进货价 save Cbj as 6. The assignment changes
            ' SpDefault itself, not only the SQL text.
            Select Case LOA_Str_cbhs
                Case "移动加权"
                Case "进货价"
                    SpDefault.Cbj = SpDefault.Jhj
                Case "最后进货价"
                    SpDefault.Cbj = SpDefault.Zhjhj
            End Select
            SqlStr = SqlStr & "," & SpDefault.Cbj
            SqlStr = SqlStr & "," & SpDefault.Kcsl
            SqlStr = SqlStr & "," & SpDefault.Xzsl
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Kczxspbh, "'", "''") & "'"
            SqlStr = SqlStr & "," & SpDefault.KcXx
            SqlStr = SqlStr & "," & SpDefault.KcSx
            SqlStr = SqlStr & "," & SpDefault.Cxsp_Flag
            SqlStr = SqlStr & "," & SpDefault.Cxj
            SqlStr = SqlStr & "," & SpDefault.Fdsp_Flag
            SqlStr = SqlStr & "," & SpDefault.Fdl
            SqlStr = SqlStr & "," & SpDefault.Bzq_day
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Bzq_Dw, "'", "''") & "'"
            ' Dates use the shared OC_format_DateTime pattern, the same one used for the change
            ' and creation stamps above.
            SqlStr = SqlStr & ",'" & SpDefault.Scrq.ToString(OC_format_DateTime) & "'"
            SqlStr = SqlStr & ",'" & SpDefault.Dqrq.ToString(OC_format_DateTime) & "'"
            SqlStr = SqlStr & "," & SpDefault.Jfsp_Flag
            SqlStr = SqlStr & "," & SpDefault.Jfj
            SqlStr = SqlStr & "," & SpDefault.Xgsp_Flag
            SqlStr = SqlStr & "," & SpDefault.Xgsl
            SqlStr = SqlStr & "," & SpDefault.Czsp_Flag
            SqlStr = SqlStr & "," & SpDefault.TotalSaleSL
            SqlStr = SqlStr & "," & SpDefault.TotalJhSL
            ' These four time values are already strings, and the last-purchase and last-sale ones
            ' were blanked above, so they are saved as empty text.
            SqlStr = SqlStr & ",'" & SpDefault.Zhjhsj.ToString() & "'"
            SqlStr = SqlStr & ",'" & SpDefault.Zhsalesj.ToString() & "'"
            SqlStr = SqlStr & ",'" & SpDefault.Zhchgsj.ToString() & "'"
            SqlStr = SqlStr & ",'" & SpDefault.Creatsj.ToString() & "'"
            ' The three status columns are written as a literal 0 whatever SpDefault holds, so a
            ' saved template never starts out as used, deleted or stopped.
            SqlStr = SqlStr & "," & 0 '使用
            SqlStr = SqlStr & "," & 0 '删除
            SqlStr = SqlStr & "," & 0 '停用
            SqlStr = SqlStr & "," & SpDefault.Tjsp_Flag
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Qtsx1, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(SpDefault.Qtsx2, "'", "''") & "'"
            SqlStr = SqlStr & "," & SpDefault.Dxsp_Flag
            SqlStr = SqlStr & "," & SpDefault.Dxds
            SqlStr = SqlStr & ")"
            CNmain.RunSql(SqlStr.ToString)
            MsgBox("保存操作成功！")
            Return True
        Catch ex As Exception
            MsgBox("保存商品信息的默认值出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Loads the template row into SpDefault. Fields the table does not supply are preset first:
    ''' the product code, the shelf-life unit 天, a case quantity of 1, both dates at OC_Min_Date,
    ''' the timestamps and discounts of 1. They keep these values even when the method returns False
    ''' because the table is empty. Fields that are neither preset nor read, such as the cost price
    ''' or the picture path, keep whatever SpDefault held before.
    ''' </summary>
    Public Function SP_Read_Deafult() As Boolean

        SpDefault.Spbh = ""
        SpDefault.Bzq_Dw = "天"
        SpDefault.Xzsl = 1
        SpDefault.Kczxspbh = ""
        SpDefault.Dqrq = OC_Min_Date
        SpDefault.Scrq = OC_Min_Date
        SpDefault.Zhjhsj = ""
        SpDefault.Zhsalesj = ""
        SpDefault.Zhchgsj = ""
        SpDefault.Creatsj = ""
        SpDefault.Qtsx1 = ""
        SpDefault.Qtsx2 = ""
        SpDefault.Lszk = 1
        SpDefault.Hyzk = 1

        ' The reader is declared outside Try so the Finally block can close it on every path,
        ' including the early return.
        Dim RdOleDb As OleDbDataReader = Nothing
        Try
            SqlStr = "select * from [新商品信息默认值] "
            CNmain.RunSql(SqlStr.ToString, RdOleDb)
            If Not RdOleDb.HasRows Then
                Return False
            End If
            ' Only the first row is used, since the save method keeps the table at one row.
            RdOleDb.Read()

            SpDefault.Txm = OC_DbFiledVal_Ret_StrVal(RdOleDb("条形码"))
            SpDefault.Spmc = OC_DbFiledVal_Ret_StrVal(RdOleDb("商品名称"))
            SpDefault.Ggxh = OC_DbFiledVal_Ret_StrVal(RdOleDb("规格型号"))
            SpDefault.Hjh = OC_DbFiledVal_Ret_StrVal(RdOleDb("货架号"))
            SpDefault.Lb = OC_DbFiledVal_Ret_StrVal(RdOleDb("类别"))
            SpDefault.Cd = OC_DbFiledVal_Ret_StrVal(RdOleDb("产地"))
            SpDefault.Pp = OC_DbFiledVal_Ret_StrVal(RdOleDb("品牌"))
            SpDefault.Dw = OC_DbFiledVal_Ret_StrVal(RdOleDb("单位"))
            SpDefault.Lsj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("零售价"))
            SpDefault.Lszk = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("零售折扣"))
            ' The member discount is not taken from the table and is forced to 1, after the same
            ' preset above.
            SpDefault.Hyzk = 1
            SpDefault.Zdlsj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("最低零售价"))
            SpDefault.Pfj1 = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("批发价1"))
            SpDefault.Pfj2 = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("批发价2"))
            SpDefault.Pfj3 = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("批发价3"))
            SpDefault.Jhj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("进货价"))
            SpDefault.Zhjhj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("最后进货价"))
            SpDefault.Hyj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("会员价"))
            SpDefault.KcXx = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("库存下限"))
            SpDefault.KcSx = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("库存上限"))
            SpDefault.Cxsp_Flag = OC_DbFiledVal_Ret_IntegetVal(RdOleDb("促销商品"))
            SpDefault.Cxj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("促销价"))
            SpDefault.Fdsp_Flag = OC_DbFiledVal_Ret_IntegetVal(RdOleDb("返点商品"))
            SpDefault.Fdl = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("返点率"))
            SpDefault.Jfsp_Flag = OC_DbFiledVal_Ret_IntegetVal(RdOleDb("积分商品"))
            SpDefault.Jfj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("积分价"))
            SpDefault.Jfhgds = 0
            ' The stop flag is read back, although the save method always writes 0 to this column.
            SpDefault.Stop_Flag = OC_DbFiledVal_Ret_IntegetVal(RdOleDb("停用"))
            SpDefault.Tjsp_Flag = OC_DbFiledVal_Ret_IntegetVal(RdOleDb("特价商品"))
            SpDefault.Qtsx1 = OC_DbFiledVal_Ret_StrVal(RdOleDb("其它属性1"))
            SpDefault.Qtsx2 = OC_DbFiledVal_Ret_StrVal(RdOleDb("其它属性2"))
            SpDefault.Dxsp_Flag = OC_DbFiledVal_Ret_IntegetVal(RdOleDb("代销商品"))
            SpDefault.Dxds = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("代销点数"))
            Return True
        Catch ex As Exception
            MsgBox("读取商品信息的默认值出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(RdOleDb) Then RdOleDb.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the retail price, retail discount, shelf number and member price for a product
    ''' through the ByRef arguments. When branch pricing is on (LOA_Int_FDJG_Use = 1) and a store
    ''' name is given, an active row in [分店价格表] for that product and store wins. Otherwise, or when
    ''' no such row exists, the main product table is used. Ret_SPHYZK is set to 1 first and only
    ''' the main table supplies a member discount, so branch prices come back with 1. A missing
    ''' product returns False and leaves the other outputs unchanged.
    ''' </summary>
    Public Function SP_Read_LsjAndLszk(Spbh As String, StoreName As String, ByRef Ret_LSJ As Decimal, ByRef Ret_LSZK As Decimal, ByRef Ret_SPHYZK As Decimal, ByRef Ret_Hjh As String, ByRef Ret_Hyj As Decimal) As Boolean
        Dim RdOleDb As OleDbDataReader = Nothing
        Try
            Ret_SPHYZK = 1
            ' Example: with the option on and an active row for store A priced at 9.5, the caller
            ' gets 9.5 even if the main table says 10.
            If LOA_Int_FDJG_Use = 1 And StoreName <> "" Then
                SqlStr = "select 零售价,零售折扣,货架号,会员价 from [分店价格表] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 门店名称='" & Replace(StoreName, "'", "''") & "' and 有效=true"
                If Not IsNothing(RdOleDb) Then RdOleDb.Close()
                CNmain.RunSql(SqlStr.ToString, RdOleDb)
                If RdOleDb.HasRows Then
                    RdOleDb.Read()
                    Ret_LSJ = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("零售价"))
                    Ret_LSZK = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("零售折扣"))
                    Ret_Hjh = OC_DbFiledVal_Ret_StrVal(RdOleDb("货架号"))
                    Ret_Hyj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("会员价"))
                    Return True
                End If
            End If

            SqlStr = "select 零售价,零售折扣,会员折扣,货架号,会员价 from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            ' The branch lookup may have left a reader open in the same variable, so it is closed
            ' before the variable is reused for the main-table query.
            If Not IsNothing(RdOleDb) Then RdOleDb.Close()
            CNmain.RunSql(SqlStr.ToString, RdOleDb)
            If Not RdOleDb.HasRows Then Return False
            RdOleDb.Read()
            Ret_LSJ = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("零售价"))
            Ret_LSZK = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("零售折扣"))
            Ret_SPHYZK = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("会员折扣"))
            Ret_Hjh = OC_DbFiledVal_Ret_StrVal(RdOleDb("货架号"))
            Ret_Hyj = OC_DbFiledVal_Ret_DecimalVal(RdOleDb("会员价"))
            Return True
        Catch ex As Exception
            MsgBox("读取商品零售价、零售折扣、货架号、会员价 出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(RdOleDb) Then RdOleDb.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the raw value of one named column for a product and has no declared return type, so
    ''' callers get an Object. Field_Name is placed inside square brackets as it is, so it must be
    ''' an exact column name of [新商品信息]. A DBNull value or an error gives Nothing, while a missing
    ''' product gives False.
    ''' </summary>
    Public Function SP_Read_Val(Spbh As String, Field_Name As String)
        Dim RdOleDb As OleDbDataReader = Nothing
        Try
            SqlStr = "select [" & Field_Name & "] from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, RdOleDb)
            If Not RdOleDb.HasRows Then Return False
            RdOleDb.Read()

            If IsDBNull(RdOleDb(Field_Name)) Then
                Return Nothing
            Else
                Return RdOleDb(Field_Name)
            End If

        Catch ex As Exception
            MsgBox("读取商品信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return Nothing
        Finally
            If Not IsNothing(RdOleDb) Then RdOleDb.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reports whether a product is stopped and can optionally tell the user when it is. A Nothing
    ''' result, which SP_Read_Val gives for a null column or a read error, counts as stopped (True),
    ''' and so does any conversion failure caught below. A missing product comes back as False from
    ''' SP_Read_Val and so counts as not stopped.
    ''' </summary>
    Public Function SP_Read_Stop_state(Spbh As String, Prompt_Flag As Boolean) As Boolean
        Try
            Dim Obj = SP_Read_Val(Spbh, "停用")
            If Obj Is Nothing Then Return True
            If CBool(Obj) And Prompt_Flag Then
                MessageBox.Show("商品" & Spbh & " 已经停用！")
            End If
            ' Obj is converted implicitly to the Boolean return type.
            Return Obj
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Looks up the member-category discount for a product. No matching row gives 1. A stored
    ''' discount of 0 gives -1 when the member pricing mode is 商品会员类别定价, and 1 otherwise. Any other
    ''' value is returned as stored, so 0.9 stays 0.9, and a read error returns 0.
    ''' </summary>
    Public Function SP_Read_HyLB_ZK(Spbh As String, hylb As String) As Decimal
        Dim RdOleDb As OleDbDataReader = Nothing
        Try
            SqlStr = "select 折扣 from [sp会员折扣] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 会员类别='" & Replace(hylb, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, RdOleDb)
            If Not RdOleDb.HasRows Then Return 1
            RdOleDb.Read()
            If OC_DbFiledVal_Ret_DecimalVal(RdOleDb("折扣")) = 0 Then
                If LOA_Str_hyjjfs = "商品会员类别定价" Then
                    Return -1
                Else
                    Return 1
                End If
            Else
                Return OC_DbFiledVal_Ret_DecimalVal(RdOleDb("折扣"))
            End If
        Catch ex As Exception
            MsgBox("读取 sp会员折扣 出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(RdOleDb) Then RdOleDb.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns False only when the product is purchase-limited and SL is above its limit. Example:
    ''' a limit of 5 allows SL 5 and rejects 6. The Object results of SP_Read_Val are converted
    ''' implicitly, so a null 限购商品 reads as Nothing, becomes False and allows any quantity. There is
    ''' no error handling here, so an exception from a conversion reaches the caller.
    ''' </summary>
    Public Function SP_Check_xgsl(Spbh As String, SL As Decimal) As Boolean
        Dim xgSpFlag As Boolean
        Dim xgsl As Decimal
        xgSpFlag = SP_Read_Val(Spbh, "限购商品")
        If Not xgSpFlag Then Return True
        xgsl = SP_Read_Val(Spbh, "限购数量")
        If SL > xgsl Then Return False
        Return True
    End Function
End Class

Option Compare Text
Imports System.Drawing.Image
Imports System.Drawing.Imaging


Partial Public Class Class_SP

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a single-quoted SQL literal; for
    ''' example O'Neil becomes O''Neil. A Nothing value becomes an empty string instead of raising,
    ''' so optional Spxx fields can be passed directly.
    ''' </summary>
    Private Function Sql_Str(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Validates Spxx before a save and stops at the first rule that fails, showing that rule's
    ''' message and returning False. Code, unit, name and category must all be non-empty. The
    ''' stock-pointing code Kczxspbh is optional, but when it is given it must differ from the
    ''' product's own code and must already exist. Because Option Compare Text is on, the equality
    ''' test on the next lines ignores letter case.
    ''' </summary>
    Private Function Check_info() As Boolean
        If Spxx.Spbh = "" Then MsgBox("商品编号不能为空，操作失败！", MsgBoxStyle.Information) : Return False
        If Spxx.Dw = "" Then MsgBox("商品的单位不能为空，操作失败！", MsgBoxStyle.Information) : Return False
        If Spxx.Spmc = "" Then MsgBox("商品名称不能为空，操作失败！", MsgBoxStyle.Information) : Return False
        If Spxx.Lb = "" Then MsgBox("商品类别不能为空，操作失败！", MsgBoxStyle.Information) : Return False
        If Spxx.Kczxspbh <> "" Then
            ' With Option Compare Text, a stock-pointing code of "ab01" on a product "AB01" is
            ' also rejected here.
            If Spxx.Spbh = Spxx.Kczxspbh Then MsgBox("拆借商品编号不可以指向自已，操作失败！", MsgBoxStyle.Information) : Return False
            If Me.is_Exist_Spbh(Spxx.Kczxspbh) = False Then MsgBox("拆借商品编号:" + Spxx.Kczxspbh + " 不存在，操作失败！", MsgBoxStyle.Information) : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Inserts the product in Spxx and its related rows, and Add_Type selects the path. "导入商品" and
    ''' "旧版导入" skip validation and every prompt. "表格式录入增加商品" skips the duplicate name and barcode
    ''' prompts. For "表格式录入增加商品" and "导入商品" this method neither begins nor ends a transaction, so
    ''' the caller must own one. The method returns False on a duplicate code, failed validation, a
    ''' user's No answer, a failed sub-save or any exception, and True only after every write has
    ''' run.
    ''' </summary>
    Public Function SP_Add(ByVal Add_Type As String, ByVal Prompt_Flag As Boolean) As Boolean

        ' The duplicate-code test runs for every Add_Type. Import types return False without a
        ' message so a batch can carry on with the next row.
        If Me.is_Exist_Spbh(Spxx.Spbh) = True Then
            If Add_Type <> "导入商品" And Add_Type <> "旧版导入" Then MsgBox("商品编号:" + Spxx.Spbh + " 已存在，增加失败！", MsgBoxStyle.Information)
            Return False
        Else

            If Add_Type <> "导入商品" And Add_Type <> "旧版导入" Then
                If Me.Check_info() = False Then Return False

                ' A duplicate name only raises a question when the setting LOA_Int_spmcxttx is 1.
                ' Answering Yes lets the product be added under a name that is already in use.
                If LOA_Int_spmcxttx = 1 And Add_Type <> "表格式录入增加商品" Then
                    If Me.is_Exist_Spmc(Spxx.Spmc) = True Then
                        If MsgBox("商品名称:" + Spxx.Spmc + " 已存在，您确认要增加这个商品吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
                    End If
                End If

                ' Barcodes follow the same rule under LOA_Int_txmxttx. An empty barcode is never
                ' checked.
                If Mdl_全局变量.LOA_Int_txmxttx = 1 And Spxx.Txm <> "" And Add_Type <> "表格式录入增加商品" Then
                    If Me.is_Exist_Txm(Spxx.Txm) = True Then
                        If MsgBox("条形码:" + Spxx.Txm + " 已存在，您确认要增加这个商品吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
                    End If
                End If


                ' Compares each pair of serial entries that have a non-empty Spbh, after
                ' upper-casing, so "sn1" and "SN1" count as duplicates. The outer loop stops one
                ' short because the last element has no later partner. With three entries the
                ' pairs checked are (0,1), (0,2) and (1,2).
                For i As Integer = 0 To XLH.GetUpperBound(0) - 1
                    If XLH(i).Spbh <> "" Then
                        For j As Integer = i + 1 To XLH.GetUpperBound(0)
                            If XLH(j).Spbh <> "" Then
                                If XLH(i).Xlh.ToUpper = XLH(j).Xlh.ToUpper Then
                                    MessageBox.Show("序列号:" + XLH(i).Xlh + " 已有存在，不可以重复!")
                                    Return False
                                End If
                            End If
                        Next
                    End If
                Next

            End If

            ' The condition used here is repeated before every Commit and Rollback below, so the
            ' method only ends transactions it began. "旧版导入" does open its own transaction.
            If Add_Type <> "表格式录入增加商品" And Add_Type <> "导入商品" Then CNmain.BeginTransaction()
            Try

                ' A new product starts with no purchase or sale history. Both last-activity times
                ' are empty, both totals are zero, and the change and creation times are both set
                ' to now.
                Me.Spxx.Zhjhsj = ""
                Me.Spxx.Zhsalesj = ""
                Me.Spxx.Zhchgsj = Now.ToString(OC_format_DateTime)
                Me.Spxx.Creatsj = Now.ToString(OC_format_DateTime)
                Me.Spxx.TotalSaleSL = 0
                Me.Spxx.TotalJhSL = 0
                ' The intro text is converted by OC_Str_Rules_BZ_to_zy, and the converted value is
                ' kept in Spxx as well as written to the row.
                Me.Spxx.SPjj = WindowsApplication1.MyProg.Mdl_公共子程序.OC_Str_Rules_BZ_to_zy(Me.Spxx.SPjj)
                ' Values are appended below in exactly the order of this column list. Adding a
                ' column means adding its value at the same position. Text values are quoted and
                ' numeric values are concatenated bare.
                SqlStr = "insert into [新商品信息] (商品编号,条形码,商品名称,拼音编号,规格型号,货架号,类别,产地,品牌,商品简介,图片路径,单位,零售价,零售折扣,会员折扣,最低零售价"
                SqlStr = SqlStr & ",批发价1,批发价2,批发价3,进货价,最后进货价,会员价,成本单价,数量,商品箱装数量,库存指向商品编号,库存下限,库存上限"
                SqlStr = SqlStr & ",促销商品,促销价,返点商品,返点率,保质期,保质期单位,生产日期,到期日期,积分商品,积分价,积分换购点数,限购商品,限购数量,称重商品,线上商品,线上顺序,总销售数量,总进货数量"
                SqlStr = SqlStr & ",最后进货时间,最后销售时间,最后变更时间,建档时间,使用,删除,停用,特价商品,其它属性1,其它属性2,代销商品,代销点数"
                SqlStr = SqlStr & ") Values ("
                SqlStr = SqlStr & "'" & Sql_Str(Spxx.Spbh) & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Txm) & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Spmc) & "'"
                ' The pinyin code column is derived from the product name by Get_Py rather than
                ' taken from Spxx.
                SqlStr = SqlStr & ",'" & Sql_Str(WindowsApplication1.MyProg.Mdl_公共子程序.Get_Py(Spxx.Spmc)) & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Ggxh) & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Hjh) & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Lb) & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Cd) & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Pp) & "'"
                SqlStr = SqlStr & ",'" & Spxx.SPjj & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Pic_Path_Filename) & "'"

                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Dw) & "'"
                SqlStr = SqlStr & "," & Spxx.Lsj
                SqlStr = SqlStr & "," & Spxx.Lszk
                SqlStr = SqlStr & "," & Spxx.Hyzk
                SqlStr = SqlStr & "," & Spxx.Zdlsj
                SqlStr = SqlStr & "," & Spxx.Pfj1
                SqlStr = SqlStr & "," & Spxx.Pfj2
                SqlStr = SqlStr & "," & Spxx.Pfj3
                SqlStr = SqlStr & "," & Spxx.Jhj
                SqlStr = SqlStr & "," & Spxx.Zhjhj
                SqlStr = SqlStr & "," & Spxx.Hyj
                ' The cost price depends on the costing setting LOA_Str_cbhs. "进货价" copies Jhj and
                ' "最后进货价" copies Zhjhj. "移动加权" and any other value keep whatever Cbj already
                ' holds. For example, with Jhj 8, Zhjhj 9 and "最后进货价", the value 9 is written and
                ' also kept in Spxx.Cbj.
                Select Case LOA_Str_cbhs
                    Case "移动加权"
                    Case "进货价"
                        Spxx.Cbj = Spxx.Jhj
                    Case "最后进货价"
                        Spxx.Cbj = Spxx.Zhjhj
                End Select


                SqlStr = SqlStr & "," & Spxx.Cbj
                '添加
                SqlStr = SqlStr & "," & Spxx.Kcsl
                SqlStr = SqlStr & "," & Spxx.Xzsl
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Kczxspbh) & "'"
                SqlStr = SqlStr & "," & Spxx.KcXx
                SqlStr = SqlStr & "," & Spxx.KcSx

                SqlStr = SqlStr & "," & Spxx.Cxsp_Flag
                SqlStr = SqlStr & "," & Spxx.Cxj

                SqlStr = SqlStr & "," & Spxx.Fdsp_Flag
                SqlStr = SqlStr & "," & Spxx.Fdl
                SqlStr = SqlStr & "," & Spxx.Bzq_day
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Bzq_Dw) & "'"
                ' Production and expiry dates are formatted with OC_format_DateTime and written as
                ' quoted text.
                SqlStr = SqlStr & ",'" & Spxx.Scrq.ToString(OC_format_DateTime) & "'"
                SqlStr = SqlStr & ",'" & Spxx.Dqrq.ToString(OC_format_DateTime) & "'"

                SqlStr = SqlStr & "," & Spxx.Jfsp_Flag
                SqlStr = SqlStr & "," & Spxx.Jfj
                SqlStr = SqlStr & "," & Spxx.Jfhgds
                SqlStr = SqlStr & "," & Spxx.Xgsp_Flag
                SqlStr = SqlStr & "," & Spxx.Xgsl

                SqlStr = SqlStr & "," & Spxx.Czsp_Flag
                SqlStr = SqlStr + "," & Spxx.online_Flag
                SqlStr = SqlStr + "," & Spxx.online_no


                SqlStr = SqlStr & "," & Spxx.TotalSaleSL
                SqlStr = SqlStr & "," & Spxx.TotalJhSL

                SqlStr = SqlStr & ",'" & Spxx.Zhjhsj.ToString & "'"
                SqlStr = SqlStr & ",'" & Spxx.Zhsalesj.ToString & "'"
                SqlStr = SqlStr & ",'" & Spxx.Zhchgsj.ToString & "'"
                SqlStr = SqlStr & ",'" & Spxx.Creatsj.ToString & "'"
                ' Writes 0 for each of the 使用, 删除 and 停用 columns.
                SqlStr = SqlStr & "," & 0
                SqlStr = SqlStr & "," & 0
                SqlStr = SqlStr & "," & 0
                SqlStr = SqlStr & "," & Spxx.Tjsp_Flag
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Qtsx1) & "'"
                SqlStr = SqlStr & ",'" & Sql_Str(Spxx.Qtsx2) & "'"

                SqlStr = SqlStr & "," & Spxx.Dxsp_Flag
                SqlStr = SqlStr & "," & Spxx.Dxds

                SqlStr = SqlStr & ")"

                ' The main row is written before the picture and the warehouse rows, which are all
                ' keyed by the same Spbh.
                CNmain.RunSql(SqlStr.ToString)
                SP_Write_Pic(Spxx.Spbh, Me.Spxx.Pic_Path_Filename)


                ' Creates one zero-quantity stock row for each configured warehouse, so
                ' SP_Set_QCSL always finds a row to update.
                For i As Integer = 0 To SysVal_Ck_Info.GetUpperBound(0)
                    SqlStr = "insert into [wj仓库] (商品编号,仓库,数量) values ("
                    SqlStr = SqlStr & "'" & Sql_Str(Spxx.Spbh) & "'"
                    SqlStr = SqlStr & ",'" & Sql_Str(SysVal_Ck_Info(i).CkName) & "'"
                    SqlStr = SqlStr & "," & 0
                    SqlStr = SqlStr & ")"
                    CNmain.RunSql(SqlStr.ToString)
                Next

                ' Opening stock is applied only when LOA_Int_qcjz_flag is 1, or for "旧版导入".
                ' Entries with an empty code or a zero quantity are skipped. Each entry is written
                ' under the new product's code, not the code stored in the entry.
                If LOA_Int_qcjz_flag = 1 Or Add_Type = "旧版导入" Then
                    If Not IsNothing(Me.KcTable) Then

                        For N = 0 To Me.KcTable.GetUpperBound(0)
                            If Me.KcTable(N).Spbh = "" OrElse Me.KcTable(N).Sl = 0 Then
                                Continue For
                            Else
                                If Not SP_Set_QCSL(Me.Spxx.Spbh, Me.KcTable(N).Ckname, Me.KcTable(N).Sl) Then
                                    If Add_Type <> "表格式录入增加商品" And Add_Type <> "导入商品" Then CNmain.Rollback()
                                    Return False
                                End If
                            End If
                        Next
                    End If
                End If

                ' For every type except "导入商品", the customer and supplier price levels are saved
                ' with their quantities set to zero first. These arrays are changed element by
                ' element, so the caller also sees the zeros afterwards.
                If Add_Type <> "导入商品" Then
                    If Not IsNothing(Me.Pfdj) Then
                        For i As Integer = 0 To Pfdj.GetUpperBound(0)
                            Pfdj(i).Sl = 0
                        Next
                    End If
                    If Not Me.Khdj_Save(Pfdj) Then
                        If Add_Type <> "表格式录入增加商品" And Add_Type <> "导入商品" Then CNmain.Rollback()
                        Return False
                    End If

                    If Not IsNothing(Me.Jhdj) Then
                        For i As Integer = 0 To Jhdj.GetUpperBound(0)
                            Jhdj(i).Sl = 0
                        Next
                    End If
                    If Not Me.Gysdj_Save(Jhdj) Then
                        If Add_Type <> "表格式录入增加商品" And Add_Type <> "导入商品" Then CNmain.Rollback()
                        Return False
                    End If

                    ' Only member-discount entries with a non-empty Spbh are written, and each row
                    ' uses the entry's own Spbh.
                    For N = 0 To Me.Hyzk.GetUpperBound(0)
                        If Me.Hyzk(N).Spbh = "" Then Continue For
                        SqlStr = "insert into [sp会员折扣] (商品编号,会员类别,折扣) values ("
                        SqlStr = SqlStr & "'" & Sql_Str(Me.Hyzk(N).Spbh) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.Hyzk(N).Hylb) & "'"
                        SqlStr = SqlStr & "," & Me.Hyzk(N).Zk
                        SqlStr = SqlStr & ")"
                        CNmain.RunSql(SqlStr.ToString)
                    Next
                End If

                ' For the three bulk types, Storenamejg is rebuilt with one entry per store in
                ' SysVal_Store_name. Each entry copies the product's shelf number, retail price
                ' and discount, and its flag is set to False. Other types use Storenamejg as the
                ' caller prepared it.
                If Add_Type = "导入商品" Or Add_Type = "旧版导入" Or Add_Type = "表格式录入增加商品" Then
                    ReDim Storenamejg(Mdl_填充.SysVal_Store_name.GetUpperBound(0))
                    For j As Integer = 0 To Mdl_填充.SysVal_Store_name.GetUpperBound(0)
                        Storenamejg(j).Spbh = Me.Spxx.Spbh
                        Storenamejg(j).StoreName = Mdl_填充.SysVal_Store_name(j)
                        Storenamejg(j).Hjh = Me.Spxx.Hjh
                        Storenamejg(j).Lsj = Me.Spxx.Lsj
                        Storenamejg(j).Lszk = Me.Spxx.Lszk
                        Storenamejg(j).UseFlag_YesNo = False
                    Next
                End If

                ' Writes one store price row per entry that has a non-empty Spbh. The flag is
                ' concatenated into the SQL as its string form.
                For N = 0 To Storenamejg.GetUpperBound(0)
                    If Storenamejg(N).Spbh = "" Then Continue For
                    SqlStr = "insert into [分店价格表] (商品编号,门店名称,零售价,零售折扣,有效,货架号,会员价) values ("
                    SqlStr = SqlStr & "'" & Sql_Str(Storenamejg(N).Spbh) & "'"
                    SqlStr = SqlStr & ",'" & Sql_Str(Storenamejg(N).StoreName) & "'"
                    SqlStr = SqlStr & "," & Storenamejg(N).Lsj
                    SqlStr = SqlStr & "," & Storenamejg(N).Lszk
                    SqlStr = SqlStr & "," & Storenamejg(N).UseFlag_YesNo
                    SqlStr = SqlStr & ",'" & Sql_Str(Storenamejg(N).Hjh) & "'"
                    SqlStr = SqlStr & "," & Storenamejg(N).Hyj
                    SqlStr = SqlStr & ")"
                    CNmain.RunSql(SqlStr.ToString)
                Next






                ' Serial rows are written only for entries with a non-empty Spbh. Duplicates
                ' within the array were already rejected above for interactive types.
                If Not IsNothing(Me.XLH) Then
                    For N = 0 To Me.XLH.GetUpperBound(0)
                        If Me.XLH(N).Spbh = "" Then Continue For
                        SqlStr = "insert into [序列号] (商品编号,序列号,进货日期,进货单号,供应商编号,供应商,销售日期,销售单号,客户编号,客户,销售类型) values ("
                        SqlStr = SqlStr & "'" & Sql_Str(Me.XLH(N).Spbh) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Xlh) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Jhrq) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Jhdh) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Jhgysbh) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Jhgysmc) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Xsrq) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Xsdh) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Xskhbh) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Xskhmc) & "'"
                        SqlStr = SqlStr & ",'" & Sql_Str(Me.XLH(N).Xslx) & "'"
                        SqlStr = SqlStr & ")"
                        CNmain.RunSql(SqlStr.ToString)
                    Next
                End If
                ' Commits only the transaction this method opened on the BeginTransaction line.
                If Add_Type <> "表格式录入增加商品" And Add_Type <> "导入商品" Then CNmain.Commit()

                If Prompt_Flag Then
                    ' The success message appears only for interactive types, and only when
                    ' Prompt_Flag is True.
                    If Add_Type <> "导入商品" And Add_Type <> "旧版导入" And Add_Type <> "表格式录入增加商品" Then MsgBox("商品增加成功！", MsgBoxStyle.Information)
                End If
                Return True
            Catch ex As Exception
                ' Any exception during the writes rolls back (when this method owns the
                ' transaction), shows the error text and returns False.
                If Add_Type <> "表格式录入增加商品" And Add_Type <> "导入商品" Then CNmain.Rollback()
                MsgBox("增加失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
        End If

    End Function

    ''' <summary>
    ''' Sets one warehouse's opening quantity for a product, then rewrites the product row's total
    ''' 数量 as Get_SP_KCSL over "所有仓库". This keeps the main row equal to the sum across warehouses;
    ''' for example, warehouses holding 5 and 3 give a total of 8. Errors are shown and turned into
    ''' a False return rather than rethrown, so callers must check the result and roll back
    ''' themselves.
    ''' </summary>
    Public Function SP_Set_QCSL(ByVal spbh As String, ByVal CkName As String, ByVal QCSL As Decimal) As Boolean
        Try
            CNmain.RunSql("update wj仓库 set 数量=" & QCSL & " where 商品编号='" & Sql_Str(spbh) & "' and 仓库='" & Sql_Str(CkName) & "'")
            SqlStr = "update [新商品信息] set [数量]=" & Get_SP_KCSL(spbh, "所有仓库") & " where [商品编号]='" & Sql_Str(spbh) & "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show("商品设置期初数量有误！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

End Class

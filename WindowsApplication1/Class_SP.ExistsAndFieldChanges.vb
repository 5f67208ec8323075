' Queries and updates the product table [新商品信息] and the stock table [wj仓库] through the shared
' connection CNmain, building each statement in the shared SqlStr field, which every method
' overwrites. The existence checks report whether a 商品编号, 商品名称 or 条形码 matches any row, and
' check_dgv_bkid_exist runs the 商品编号 check over the rows of a grid. The SP_Chg_ methods each write
' one or two product columns, with SP_Chg_CBJ choosing how cost moves from the setting in
' LOA_Str_cbhs, and the Get_ methods read single values back with a neutral default. Failures are
' shown in a message box and turned into a False, 0 or empty result instead of being rethrown, and
' text values are quoted by doubling single quotes. Option Compare Text makes the string
' comparisons here, such as the Select Case on LOA_Str_cbhs, ignore case.
Option Compare Text

Imports WindowsApplication1.MyProg

Partial Public Class Class_SP

    ''' <summary>
    ''' Returns True when there is nothing to check or when each row's 商品编号 is found by
    ''' is_Exist_Spbh, and False at the first missing row, so one call reports only one bad row. The
    ''' result starts as False, so an exception, after its message box, also yields False.
    ''' </summary>
    Function check_dgv_bkid_exist(ByVal dgv As DataGridView, ByVal prompt_flag As Boolean) As Boolean
        check_dgv_bkid_exist = False

        Try
            ' A missing grid, a grid without a 商品编号 column or an unbound grid counts as passing,
            ' not failing.
            If IsNothing(dgv) = True Then Return True
            If Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgv, "商品编号") = False Then Return True
            If dgv.DataSource Is Nothing Then Return True

            Dim i As Integer, j As String
            For i = 0 To dgv.Rows.Count - 1
                j = Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(dgv.Rows(i).Cells("商品编号").Value)
                If is_Exist_Spbh(j) = False Then
                    If prompt_flag = True Then
                        ' Row numbers in the message are 1-based: index 0 is reported as row 1.
                        MessageBox.Show("表格第 " & (i + 1).ToString & " 行的商品不存在,请检查是否已被删除." & vbCrLf & vbCrLf & "您需要将表格中这一行删除才可以继续操作!")
                    End If
                    Return False
                End If
            Next i

            Return True
        Catch ex As Exception
            MessageBox.Show("检查商品是否存在失败:" & vbCrLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs a select filtered on 商品编号 and answers only whether any row came back; no row data is
    ''' read. The reader is closed in Finally, which also runs after Exit Function, and a query
    ''' failure shows a message and returns False, the same result as not found.
    ''' </summary>
    Function is_Exist_Spbh(ByVal Spbh As String) As Boolean

        Dim oDr As OleDb.OleDbDataReader = Nothing

        Try
            SqlStr = "select 商品编号 from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, oDr)
            If oDr.HasRows = False Then
                is_Exist_Spbh = False
                Exit Function
            End If
            is_Exist_Spbh = True

        Catch ex As Exception
            MsgBox("检测商品编号是否存在:操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            is_Exist_Spbh = False
        Finally
            If IsNothing(oDr) = False Then
                oDr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as is_Exist_Spbh but matched on 商品名称; any number of matching rows gives True.
    ''' </summary>
    Function is_Exist_Spmc(ByVal Spmc As String) As Boolean

        Dim oDr As OleDb.OleDbDataReader = Nothing

        Try
            SqlStr = "select 商品编号 from [新商品信息] where [商品名称]='" & Replace(Spmc, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, oDr)
            If oDr.HasRows = False Then
                is_Exist_Spmc = False
                Exit Function
            End If
            is_Exist_Spmc = True

        Catch ex As Exception
            MsgBox("检测商品名称是否存在:操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            is_Exist_Spmc = False
        Finally
            If IsNothing(oDr) = False Then
                oDr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as is_Exist_Spbh, matched on 条形码.
    ''' </summary>
    Function is_Exist_Txm(ByVal Txm As String) As Boolean

        Dim oDr As OleDb.OleDbDataReader = Nothing

        Try
            SqlStr = "select 商品编号 from [新商品信息] where [条形码]='" & Replace(Txm, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, oDr)
            If oDr.HasRows = False Then
                is_Exist_Txm = False
                Exit Function
            End If
            is_Exist_Txm = True

        Catch ex As Exception
            MsgBox("检测条形码是否存在:操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            is_Exist_Txm = False
        Finally
            If IsNothing(oDr) = False Then
                oDr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Looks up the input first as a 商品编号 and, only if that finds nothing, as a 条形码, returning the
    ''' matching 商品编号 values through spbh. spbh is reset to Nothing first, so on no match or on
    ''' failure the caller gets Nothing rather than an empty array.
    ''' </summary>
    Function is_Exist_spbhORtxm(ByVal spbh_or_txm As String, ByRef spbh() As String) As Boolean
        Dim i As Integer = -1
        spbh = Nothing

        Dim oDr As OleDb.OleDbDataReader = Nothing

        Try
            SqlStr = "select 商品编号 from [新商品信息] where 商品编号='" & Replace(spbh_or_txm, "'", "''") & "'"          '先按商品编号查找
            If Not IsNothing(oDr) Then oDr.Close()
            CNmain.RunSql(SqlStr.ToString, oDr)
            If oDr.HasRows = False Then                                     '不存在，在按 条形码查找
                SqlStr = "select 商品编号 from [新商品信息] where 条形码='" & Replace(spbh_or_txm, "'", "''") & "'"
                ' The first reader is closed before RunSql reuses the variable for the barcode
                ' query.
                If Not IsNothing(oDr) Then oDr.Close()
                CNmain.RunSql(SqlStr.ToString, oDr)
                If oDr.HasRows = False Then                                 '不存在
                    is_Exist_spbhORtxm = False
                    Exit Function
                Else                                                        '存在
                    ' i starts at -1 and the array grows by one slot per row, so three barcode
                    ' matches leave spbh holding indices 0 to 2.
                    While oDr.Read = True
                        i = i + 1
                        ReDim Preserve spbh(i)
                        spbh(i) = OC_DbFiledVal_Ret_StrVal(oDr("商品编号"))
                    End While

                    is_Exist_spbhORtxm = True
                    Exit Function
                End If
            Else
                ' Same collection loop as the barcode branch, filled from the 商品编号 match.
                While oDr.Read = True
                    i = i + 1
                    ReDim Preserve spbh(i)
                    spbh(i) = OC_DbFiledVal_Ret_StrVal(oDr("商品编号"))
                End While

                is_Exist_spbhORtxm = True
                Exit Function
            End If

        Catch ex As Exception
            MsgBox("检测商品编号 或 条形码是否存在:操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            is_Exist_spbhORtxm = False
        Finally
            If Not IsNothing(oDr) Then
                oDr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Resets 成本单价 on product rows to match the cost method in LOA_Str_cbhs: 进货价 copies [进货价] and
    ''' 最后进货价 copies [最后进货价]. The updates have no where clause, so they touch every row.
    ''' </summary>
    Function SP_Chg_CBJ_Cbhs() As Boolean     '成本价改变（更改商品的核算 成本价的算法）：因为其他地方在大规模修改成本价，为防止计算方法的不相同，此处需要以设置的计算方法为准，所以先加这个函数。：20170403
        Try
            Select Case LOA_Str_cbhs
                ' 移动加权 leaves the stored costs as they are, since SP_Chg_CBJ accumulates them per
                ' movement; any other setting likewise changes nothing and still returns True.
                Case "移动加权"

                Case "进货价"
                    SqlStr = "update [新商品信息] set  [成本单价] = [进货价]  "
                    CNmain.RunSql(SqlStr.ToString)

                Case "最后进货价"
                    SqlStr = "update [新商品信息] set  [成本单价] = [最后进货价]  "
                    CNmain.RunSql(SqlStr.ToString)
            End Select

            Return True
        Catch ex As Exception
            MessageBox.Show("更新成本核算方式失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes New_val into the column named by dj_type for one product. dj_type is placed in
    ''' brackets as a column name, so it must name a column of [新商品信息]; an unknown name makes RunSql
    ''' throw and the function return False.
    ''' </summary>
    Function SP_Chg_val(ByVal Spbh As String, ByVal dj_type As String, ByVal New_val As Decimal) As Boolean     '改变商品的各种价
        If Spbh = "" Then Return False

        Dim oDr As OleDb.OleDbDataReader = Nothing

        Try
            SqlStr = "update [新商品信息] set  [" & dj_type & "] = " & New_val & " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("商品更新 " & dj_type & " 有误！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(oDr) Then
                oDr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Updates 成本单价 after a movement of New_SL units at unit price New_dj, following the method in
    ''' LOA_Str_cbhs. An empty code returns False, and a zero quantity returns True with no change.
    ''' </summary>
    Function SP_Chg_CBJ(ByVal Spbh As String, ByVal New_SL As Decimal, ByVal New_dj As Decimal, ByVal Chg_Zhjhj_Flag As Boolean) As Boolean     '改变成本单价
        If Spbh = "" Then Return False
        If New_SL = 0D Then Return True

        Dim oDr As OleDb.OleDbDataReader = Nothing,
            dqsl As Decimal, dqcbj As Decimal, cbj As Decimal, cbhs As String

        Try
            cbhs = LOA_Str_cbhs
            Select Case cbhs                                            '表的成本核算方式已在‘更改成本核算方式’处更改，所以此处不再更改
                Case "移动加权"
                    SqlStr = "select [数量],[成本单价] from [新商品信息]  where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                    CNmain.RunSql(SqlStr.ToString, oDr)
                    ' An unknown product returns False; the Finally block still closes the reader.
                    If oDr.HasRows = False Then Return False
                    oDr.Read()
                    dqsl = OC_DbFiledVal_Ret_DecimalVal(oDr("数量"))
                    dqcbj = OC_DbFiledVal_Ret_DecimalVal(oDr("成本单价"))

                    ' An incoming price equal to the current cost cannot change the average, so
                    ' the update is skipped.
                    If dqcbj = New_dj Then Return True
                    ' With negative stock the weighted formula has no usable base, so a positive
                    ' incoming price replaces the cost outright and a zero or negative one keeps
                    ' the old cost.
                    If dqsl < 0D Then
                        If New_dj > 0D Then cbj = New_dj Else cbj = dqcbj
                    Else
                        ' A negative quantity leaves the cost unchanged.
                        If New_SL < 0D Then
                            cbj = dqcbj
                        Else
                            ' dqsl is at least 0 and New_SL above 0 here, so the divisor is
                            ' positive. Example: 10 in stock at 5.00 plus 10 received at 7.00
                            ' gives (50 + 70) / 20 = 6.00.
                            cbj = (dqsl * dqcbj + New_SL * New_dj) / (dqsl + New_SL)
                        End If
                    End If

                    ' Skips the write when the weighted result equals the stored cost.
                    If cbj = dqcbj Then Return True

                    SqlStr = "update [新商品信息] set  [成本单价] = " & cbj & " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                    CNmain.RunSql(SqlStr.ToString)

                Case "进货价"
                    ' Copies this product's [进货价]; New_SL and New_dj play no part on this path.
                    SqlStr = "update [新商品信息] set  [成本单价] = [进货价] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                    CNmain.RunSql(SqlStr.ToString)

                Case "最后进货价"
                    ' Under 最后进货价 the cost follows New_dj only when the caller passes
                    ' Chg_Zhjhj_Flag as True; otherwise nothing is written.
                    If Chg_Zhjhj_Flag = True Then
                        SqlStr = "update [新商品信息] set  [成本单价] = " & New_dj & " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                        CNmain.RunSql(SqlStr.ToString)
                    End If
            End Select

            Return True
        Catch ex As Exception
            MsgBox("商品成本价变更有误！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(oDr) Then
                oDr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overwrites [最后进货价] for one product with New_dj; an empty code returns False without touching
    ''' the database.
    ''' </summary>
    Function SP_Chg_ZHJHJ(ByVal Spbh As String, ByVal New_dj As Decimal) As Boolean     '最后进货价
        If Spbh = "" Then Return False

        Try
            SqlStr = "update [新商品信息] set  [最后进货价] = " & New_dj & " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("商品最后进货价变更有误！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets [最后进货时间] and [最后进货价] in one update; jhrq is written as quoted text exactly as the
    ''' caller formats it.
    ''' </summary>
    Function SP_Chg_ZhjhSjAndDj(ByVal Spbh As String, ByVal jhrq As String, ByVal jhdj As Decimal) As Boolean     '最后进货时间
        If Spbh = "" Then Return False

        Try
            SqlStr = "update [新商品信息] set  "
            SqlStr = SqlStr + "[最后进货时间] = '" & Replace(jhrq, "'", "''") & "'"
            SqlStr = SqlStr + ",[最后进货价] = " & jhdj
            SqlStr = SqlStr + " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("商品最后进货日期变更有误！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds SL to [总进货数量] inside the update instead of reading and writing back, so a negative SL
    ''' lowers the total.
    ''' </summary>
    Function SP_Chg_TotalJhSL(ByVal Spbh As String, ByVal SL As Decimal) As Boolean     '总进货数量
        If Spbh = "" Then Return False

        Try
            SqlStr = "update [新商品信息] set  "
            SqlStr = SqlStr + "[总进货数量] = [总进货数量] + " & SL
            SqlStr = SqlStr + " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("商品总进货数量变更有误！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function


    ''合并在SPKC_Add里了，不单独操作了,20191009
    Function SP_Chg_ZhsaleSj_合并在SPKC_Add里了_不单独操作了_20191009(ByVal Spbh As String, ByVal salerq As String) As Boolean     '最后销售时间(合并在SPKC_Add里了，不单独操作了,20191009)
        ' Writes salerq as quoted text into [最后销售时间] for one product.
        If Spbh = "" Then Return False

        Try
            SqlStr = "update [新商品信息] set  "
            SqlStr = SqlStr + "[最后销售时间] = '" & Replace(salerq, "'", "''") & "'"
            SqlStr = SqlStr + " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("商品最后销售日期变更有误！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds SL to [总销售数量] inside the update, the same pattern as SP_Chg_TotalJhSL.
    ''' </summary>
    Function SP_Chg_TotalSaleSL_合并在SPKC_Add里了_不单独操作了_20191009(ByVal Spbh As String, ByVal SL As Decimal) As Boolean     '总销售数量(合并在SPKC_Add里了，不单独操作了,20191009)
        If Spbh = "" Then Return False

        Try
            SqlStr = "update [新商品信息] set  "
            SqlStr = SqlStr + "[总销售数量] = [总销售数量] + " & SL
            SqlStr = SqlStr + " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("商品总销售数量变更有误！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sums 数量 over the product's [wj仓库] rows, optionally limited to one 仓库. A sum without group by
    ''' returns one row even with no matches, holding NULL, so the IsNumeric check is what turns no
    ''' stock rows into 0.
    ''' </summary>
    Function Get_SP_KCSL(ByVal spbh As String, ByVal Ck As String) As Decimal    '获取商品库存指定仓库数量，如果不指定仓库，获取总数
        Get_SP_KCSL = 0D

        Dim oDr As OleDb.OleDbDataReader = Nothing

        Try
            SqlStr = "select sum(数量) as [hjsl] from [wj仓库] where [商品编号]='" & Replace(spbh, "'", "''") & "'"
            ' An empty name, 所有 or 所有仓库 leaves the warehouse filter off and totals every
            ' warehouse.
            If Ck <> "" And Ck <> "所有" And Ck <> "所有仓库" Then SqlStr = SqlStr & " and [仓库]='" & Replace(Ck, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, oDr)
            If oDr.HasRows = False Then
                Get_SP_KCSL = 0D
                Exit Function
            End If
            oDr.Read()
            If IsNumeric(oDr("hjsl")) = True Then
                Get_SP_KCSL = oDr("hjsl")
            Else
                Get_SP_KCSL = 0D
            End If

            Return Get_SP_KCSL
        Catch ex As Exception
            MsgBox("读取库存数量失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0D
        Finally
            If Not IsNothing(oDr) Then
                oDr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Reads 商品箱装数量; an unknown product, a non-numeric value or a query failure all give 0, the
    ''' same as a stored 0.
    ''' </summary>
    Function Get_sp_xzsl(ByVal Spbh As String) As Decimal    '获取商品箱装数量
        Get_sp_xzsl = 0D

        Dim oDr As OleDb.OleDbDataReader = Nothing

        Try
            SqlStr = "select [商品箱装数量] from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, oDr)
            If oDr.HasRows = False Then
                Get_sp_xzsl = 0D
                Exit Function
            End If
            oDr.Read()
            If IsNumeric(oDr("商品箱装数量")) = False Then
                Get_sp_xzsl = 0D
                Exit Function
            End If

            Get_sp_xzsl = oDr("商品箱装数量")
            Return Get_sp_xzsl
        Catch ex As Exception
            MsgBox("商品箱装数量读取失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0D
        Finally
            If Not IsNothing(oDr) Then
                oDr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Reads 库存指向商品编号; an unknown product, a DBNull value and a failed query all give an empty
    ''' string.
    ''' </summary>
    Function Get_sp_kczxspbh(ByVal Spbh As String) As String    '获取商品指向商品编号
        Get_sp_kczxspbh = ""

        Dim oDr As OleDb.OleDbDataReader = Nothing

        Try
            SqlStr = "select [库存指向商品编号] from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, oDr)
            If oDr.HasRows = False Then
                Get_sp_kczxspbh = ""
                Exit Function
            End If
            oDr.Read()
            If IsDBNull(oDr("库存指向商品编号")) = True Then
                Get_sp_kczxspbh = ""
                Exit Function
            End If

            Get_sp_kczxspbh = oDr("库存指向商品编号")
            Return Get_sp_kczxspbh
        Catch ex As Exception
            MsgBox("商品指向商品编号读取失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(oDr) Then
                oDr.Close()
            End If
        End Try
    End Function

End Class

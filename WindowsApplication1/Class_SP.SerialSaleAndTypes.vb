' Defines record structures for product, price, stock and serial-number data, plus methods that
' track whether serial numbers are sold, recompute retail cost figures, generate product codes and
' recognise configured no-barcode products. Option Compare Text makes every string comparison
' written with = here case-insensitive. Xlh_Sale_Add and Xlh_Sale_Zf_Or_Th both split a
' comma-separated serial list with XLH_Split, check each serial, update the [序列号] table through
' CNmain.RunSql and log each change with Sysrec_Add. sp_auto_creat_spbh reads its prefix, padding
' length and counter from system parameters, and writes the counter back only when asked to. Text
' values go into SQL string literals only after passing through Sql_Esc.
Option Compare Text

Partial Public Class Class_SP

    ''' <summary>
    ''' Plain value records with no behaviour of their own; a newly declared variable of any of
    ''' these structures starts with Nothing strings, zero numbers, False flags and Nothing arrays.
    ''' </summary>
    Structure _CJ
        Dim spbh As String
        Dim Ret_cmp_pds As Long
        Dim pdspbh() As String
        Dim pdsl() As Decimal
    End Structure

    Structure _Ckjg
        Dim Spbh As String
        Dim StoreName As String
        Dim Lsj As Decimal
        Dim Lszk As Decimal
        Dim Hyj As Decimal
        Dim UseFlag_YesNo As Boolean
        Dim Hjh As String
    End Structure

    Structure _CopyDj
        Dim spbh As String
        Dim SL As Decimal
        Dim Dj As Decimal
        Dim Zk As Decimal
        Dim Bz As String
    End Structure

    Structure _Hyzk
        Dim Spbh As String
        Dim Hylb As String
        Dim Zk As Decimal
    End Structure

    Structure _Jhdj
        Dim Spbh As String
        Dim Gysbh As String
        Dim Dj As Decimal
        Dim Sl As Decimal
        Dim Rq_Str As String
    End Structure

    Structure _KcTable
        Dim Spbh As String
        Dim Ckname As String
        Dim Sl As Decimal
    End Structure

    Structure _Kcdtb
        Dim djbh As String
        Dim dwbh As String
        Dim dwmc As String
        Dim rq As DateTime
        Dim ywlx As String
        Dim ck As String
        Dim spbh As String
        Dim sl As Decimal
        Dim dj As Decimal
        Dim je As Decimal
        Dim cbdj As Decimal
        Dim cbje As Decimal
        Dim gh As String
        Dim ywy As String
        Dim fdl As Decimal
        Dim fdje As Decimal
        Dim StoreName As String
        Dim Jqbh As String
        Dim Dxds As Decimal
        Dim Dxje As Decimal
    End Structure

    Structure _Pfdj
        Dim Spbh As String
        Dim Khbh As String
        Dim Dj As Decimal
        Dim Sl As Decimal
        Dim Khspbh As String
        Dim Rq_Str As String
    End Structure

    Structure _SP
        Dim Spbh As String
        Dim Txm As String
        Dim Spmc As String
        Dim Spmc_Py As String
        Dim Ggxh As String
        Dim Hjh As String
        Dim Lb As String
        Dim Cd As String
        Dim Pp As String
        Dim SPjj As String
        Dim Pic_Path_Filename As String
        Dim Dw As String
        Dim Lsj As Decimal
        Dim Lszk As Decimal
        Dim Hyzk As Decimal
        Dim Zdlsj As Decimal
        Dim Pfj1 As Decimal
        Dim Pfj2 As Decimal
        Dim Pfj3 As Decimal
        Dim Jhj As Decimal
        Dim Zhjhj As Decimal
        Dim Hyj As Decimal
        Dim Cbj As Decimal
        Dim Kcsl As Decimal
        Dim Xzsl As Decimal
        Dim Kczxspbh As String
        Dim KcXx As Decimal
        Dim KcSx As Decimal
        Dim Cxsp_Flag As Boolean
        Dim Cxj As Decimal
        Dim Fdsp_Flag As Boolean
        Dim Fdl As Decimal
        Dim Dxsp_Flag As Boolean
        Dim Dxds As Decimal
        Dim Jfsp_Flag As Boolean
        Dim Jfj As Decimal
        Dim Jfhgds As Decimal
        Dim Xgsp_Flag As Boolean
        Dim Xgsl As Decimal
        Dim Czsp_Flag As Boolean
        Dim online_Flag As Boolean
        Dim online_no As Integer
        Dim TotalJhSL As Decimal
        Dim TotalSaleSL As Decimal
        Dim Bzq_day As Integer
        Dim Bzq_Dw As String
        Dim Dqrq As DateTime
        Dim Scrq As DateTime
        Dim Zhjhsj As String
        Dim Zhsalesj As String
        Dim Zhchgsj As String
        Dim Creatsj As String
        Dim Use_Flag As Boolean
        Dim Del_Flag As Boolean
        Dim Stop_Flag As Boolean
        Dim Tjsp_Flag As Boolean
        Dim Qtsx1 As String
        Dim Qtsx2 As String
    End Structure

    Structure _Splib_xx
        Dim Spbh As String
        Dim Txm As String
        Dim Spmc As String
        Dim Ggxh As String
        Dim Lb As String
        Dim Cd As String
        Dim Pp As String
        Dim SPjj As String
        Dim Dw As String
        Dim Lsj As Decimal
    End Structure

    Structure _XLH
        Dim Spbh As String            '商品编号
        Dim Xlh As String             '序列号
        Dim Jhrq As String            '进货日期
        Dim Jhdh As String            '进货单号
        Dim Jhgysbh As String         '进货供应商编号
        Dim Jhgysmc As String         '进货供应商名称
        Dim Xsrq As String            '销售日期
        Dim Xsdh As String            '销售单号
        Dim Xskhbh As String          '销售客户编号
        Dim Xskhmc As String          '销售客户名称
        Dim Xslx As String            '销售类型
    End Structure

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, e.g. O'Neil
    ''' becomes O''Neil. Nothing is returned as Nothing, and concatenating Nothing into a string
    ''' adds nothing.
    ''' </summary>
    Private Shared Function Sql_Esc(ByVal s As String) As String
        If s Is Nothing Then Return s
        Return s.Replace("'", "''")
    End Function

    '=========================================================================
    '序列号控制-设置商品的序列号销售状态标志
    '=========================================================================
    Public Function Xlh_Sale_Add(ByVal spbh As String, ByVal Xlh As String, ByVal Xsrq As String, ByVal Xsdh As String, ByVal Khbh As String, ByVal Xslx As String) As Boolean

        Dim xlh_ay() As String
        Dim Kh_cls As Class_Kh

        ' An empty serial list means there is nothing to mark, so it counts as success.
        If Xlh = "" Then
            Return (True)
        End If

        Try

            xlh_ay = XLH_Split(Xlh)

            If xlh_ay Is Nothing Then
                Return (True)
            End If

            ' Each serial is checked and written in turn, so the checks for a later serial run
            ' after the earlier serials in the same list were already updated; for "A,B", A is
            ' checked and written before B is checked.
            For i As Integer = 0 To xlh_ay.GetUpperBound(0)     '扫描所有的序列号

                ' A serial must already exist for this product and must not already carry a sale
                ' mark; either failure stops the loop and returns False.
                If Xlh_Check_Exist(spbh, xlh_ay(i)) = False Then
                    MessageBox.Show("商品:" & spbh & " 的序列号:" & xlh_ay(i) & " 不存在，操作失败！")
                    Return (False)
                End If

                If Xlh_Check_Already_Sale_Flag(spbh, xlh_ay(i)) Then
                    MessageBox.Show("商品:" & spbh & " 的序列号:" & xlh_ay(i) & " 已经销售，不可以再次销售，操作失败！")
                    Return (False)
                End If

                Kh_cls = New Class_Kh

                ' The customer name stored in 客户 is looked up from the customer number at the
                ' moment of sale, not passed in by the caller.
                SqlStr = "update [序列号] set  销售日期='" & Sql_Esc(Xsrq) & "',销售单号='" & Sql_Esc(Xsdh) & "',客户编号='" & Sql_Esc(Khbh) & "',客户='" & Sql_Esc(Kh_cls.Get_kh_Mc(Khbh)) & "',销售类型='" & Sql_Esc(Xslx) & "'"
                SqlStr = SqlStr & " where 商品编号='" & Sql_Esc(spbh) & "' and 序列号='" & Sql_Esc(xlh_ay(i)) & "'"
                CNmain.RunSql(SqlStr.ToString)

                '[系统记录-写入]
                Sysrec_Add(Now, OC_Curr_Gh, "序列号-设置销售状态-销售单" & Xslx & "，单号:" & Xsdh & ",商品编号:" & spbh & ",序列号:" & xlh_ay(i))
            Next

            Return (True)
        Catch ex As Exception
            ' Any exception, including one raised by the database call or the customer lookup, is
            ' reported and turned into False.
            MessageBox.Show("销售业务置序列号的销售状态失败！" & vbCrLf & ex.Message)
            Return (False)
        End Try

    End Function

    ''' <summary>
    ''' Reverses Xlh_Sale_Add for a void or return: each serial must exist and already be marked as
    ''' sold, and its five sale columns are then reset to empty strings. Work_Mode only appears in
    ''' the log and error text.
    ''' </summary>
    Public Function Xlh_Sale_Zf_Or_Th(ByVal spbh As String, ByVal Xlh As String, ByVal Xsdh As String, ByVal Work_Mode As String) As Boolean

        Dim xlh_ay() As String
        Dim Kh_cls As Class_Kh

        If Xlh = "" Then
            Return (True)
        End If

        Try

            xlh_ay = XLH_Split(Xlh)

            If xlh_ay Is Nothing Then
                Return (True)
            End If

            For i As Integer = 0 To xlh_ay.GetUpperBound(0)     '扫描所有的序列号

                If Xlh_Check_Exist(spbh, xlh_ay(i)) = False Then
                    MessageBox.Show("商品:" & spbh & " 的序列号:" & xlh_ay(i) & " 不存在，操作失败！")
                    Return (False)
                End If

                ' This check is the inverse of the one in Xlh_Sale_Add: a serial that is not yet
                ' sold cannot be un-sold.
                If Xlh_Check_Already_Sale_Flag(spbh, xlh_ay(i)) = False Then
                    MessageBox.Show("商品:" & spbh & " 的序列号:" & xlh_ay(i) & " 还没有销售，不可以撤消，操作失败！")
                    Return (False)
                End If

                Kh_cls = New Class_Kh

                ' Clearing the sale columns to empty strings is what lets
                ' Xlh_Check_Already_Sale_Flag treat the serial as unsold, so Xlh_Sale_Add can sell
                ' it again.
                SqlStr = "update [序列号] set  销售日期='',销售单号='',客户编号='',客户='',销售类型=''"
                SqlStr = SqlStr & " where 商品编号='" & Sql_Esc(spbh) & "' and 序列号='" & Sql_Esc(xlh_ay(i)) & "'"
                CNmain.RunSql(SqlStr.ToString)

                '[系统记录-写入]
                Sysrec_Add(Now, OC_Curr_Gh, "序列号-撤消销售状态-销售单" & Work_Mode & "，单号:" & Xsdh & ",商品编号:" & spbh & ",序列号:" & xlh_ay(i))
            Next

            Return (True)
        Catch ex As Exception
            MessageBox.Show("销售-" & Work_Mode & "序列号删除失败！" & vbCrLf & ex.Message)
            Return (False)
        End Try

    End Function

    ''' <summary>
    ''' An empty input returns Nothing, which both callers treat as success. Splitting keeps empty
    ''' and space-padded parts as they are: "A,,B" gives three entries including "", and "A, B"
    ''' gives "A" and " B".
    ''' </summary>
    Public Function XLH_Split(ByVal XLH As String) As String()

        If XLH = "" Then
            Return (Nothing)
        End If

        Dim ay_str As String()

        Try
            ay_str = XLH.Split(","c)
            Return (ay_str)
        Catch ex As Exception
            MessageBox.Show("序列号:" & XLH & " 拆分失败！" & vbCrLf & ex.Message)
            Return (Nothing)
        End Try

    End Function

    '========================================================
    '商品-核对成本单价
    '========================================================
    Public Function chg_sp_lscbdj(ByVal spbh As String) As Boolean
        ' Takes the product's current cost unit price from Get_Sp_CBDj and rewrites 成本单价 and 成本金额
        ' on every retail detail row of that product. For example, with dj 2.5, 数量 4 and 金额 15,
        ' 成本金额 becomes 10 and 毛利金额 becomes 5.
        Dim dj As Decimal
        Dim Sp_cls As Class_SP
        Dim sql_str As String
        Dim OleDbDataReader_temp As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            Sp_cls = New Class_SP
            dj = Sp_cls.Get_Sp_CBDj(spbh) '获取单个商品的成本单价
            '修改零售明细表该商品编号的成本单价
            sql_str = "update 零售明细表 set 成本单价=" & CStr(dj) & ",成本金额=数量 * " & CStr(dj) & " where 商品编号='" & Sql_Esc(spbh) & "'"
            CNmain.RunSql(sql_str)   '毛利金额=金额-成本金额
            ' This must run after the cost update, because 毛利金额 is derived from the 成本金额 just
            ' written.
            sql_str = "update 零售明细表 set 毛利金额=金额-成本金额  where 商品编号='" & Sql_Esc(spbh) & "'"
            CNmain.RunSql(sql_str)
            sql_str = "update 零售明细表 set 毛利金额=金额-成本金额  where 商品编号='" & Sql_Esc(spbh) & "'"
            CNmain.RunSql(sql_str)
            ' The result only reports whether any retail detail row exists for the product, which
            ' tells the caller whether the updates touched anything.
            CNmain.RunSql("select 单据编号 from 零售明细表 where 商品编号='" & Sql_Esc(spbh) & "'", OleDbDataReader_temp)
            If OleDbDataReader_temp.HasRows = True Then
                Return (True)
            Else
                Return (False)
            End If
        Catch ex As Exception
            MessageBox.Show("检查商品中的序列号是否已进货失败！" & vbCrLf & ex.Message)
            Return (False)
        Finally
            ' The reader is closed on every exit path, including the early Returns inside Try.
            If Not (IsNothing(OleDbDataReader_temp)) Then
                OleDbDataReader_temp.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns "" when automatic coding is switched off or an error occurs. Otherwise it zero-pads
    ''' the counter to the configured length and prefixes it. For example, prefix "SP", length 6 and
    ''' counter 42 give "SP000042". If that code exists, it tries "SP000043", and so on.
    ''' </summary>
    Public Function sp_auto_creat_spbh(ByVal upadte_flag As Boolean) As String

        Dim spbh, lsh_str As String
        Dim lsh_length, i As Integer

        Try

            If LOA_Int_SP_Auto_Creat_spbh_use = 0 Then
                Return ("")
            End If

            LOA_Str_SP_Auto_Creat_spbh_start = Read_sysinfo_simp_para("商品编号自动创建前置编码")

            LOA_Int_SP_Auto_Creat_spbh_LSH_length = OC_DbFiledVal_Ret_IntegetVal(Read_sysinfo_simp_para("商品编号自动创建流水号长度"))
            ' Lengths of 2 or less fall back to 6, and a counter of 0 or less falls back to 1.
            If LOA_Int_SP_Auto_Creat_spbh_LSH_length <= 2 Then LOA_Int_SP_Auto_Creat_spbh_LSH_length = 6

            LOA_Int_SP_Auto_Creat_spbh_curr_LSH = OC_DbFiledVal_Ret_IntegetVal(Read_sysinfo_simp_para("商品编号自动创建当前流水号"))
            If LOA_Int_SP_Auto_Creat_spbh_curr_LSH <= 0 Then LOA_Int_SP_Auto_Creat_spbh_curr_LSH = 1

            lsh_str = ""
            Do While (1)
                lsh_str = LOA_Int_SP_Auto_Creat_spbh_curr_LSH.ToString()
                lsh_length = lsh_str.Length
                ' Padding only adds zeros; a counter with more digits than the length is used
                ' unpadded, e.g. 1234567 with length 6 gives "1234567".
                For i = lsh_length To LOA_Int_SP_Auto_Creat_spbh_LSH_length - 1
                    lsh_str = "0" & lsh_str
                Next
                spbh = LOA_Str_SP_Auto_Creat_spbh_start & lsh_str
                ' The loop ends only when is_Exist_Spbh reports the code is free.
                If is_Exist_Spbh(spbh) = False Then
                    Exit Do
                End If
                LOA_Int_SP_Auto_Creat_spbh_curr_LSH = LOA_Int_SP_Auto_Creat_spbh_curr_LSH + 1
            Loop

            ' With the flag set, the saved counter moves one past the returned code, so the next
            ' call starts after it. Without it, nothing is saved and the same code can be returned
            ' again.
            If upadte_flag Then
                LOA_Int_SP_Auto_Creat_spbh_curr_LSH = LOA_Int_SP_Auto_Creat_spbh_curr_LSH + 1   '当前流水号+1
                write_sysinfo_simp_para("商品编号自动创建当前流水号", LOA_Int_SP_Auto_Creat_spbh_curr_LSH)   '刷新当前流水号
            End If

            Return (spbh)

        Catch ex As Exception
            MessageBox.Show("自动生成商品编码失败!" & vbCrLf & ex.Message)
            Return ("")
        End Try

    End Function

    '================================================================
    '商品-检查商品是否为无码商品
    '================================================================
    Public Function check_sp_is_wmsp(ByVal spbh As String, ByRef ret_gdlll_mode As Integer, ByRef ret_ll_bfb As Decimal) As Boolean

        ' Both outputs are zeroed first, so a non-matching product returns False with mode 0 and
        ' percentage 0.
        ret_gdlll_mode = 0
        ret_ll_bfb = 0

        ' The five configured no-barcode slots are tried in order and the first match wins. If two
        ' slots hold the same code, the earlier slot's mode and percentage are returned.
        If LOA_Str_wmsp = spbh Then
            ret_gdlll_mode = LOA_Int_wmsp_gdlll_mode
            ret_ll_bfb = LOA_sng_wmsp_ll_bfb
            Return (True)
        End If

        If LOA_Str_wmsp2 = spbh Then
            ret_gdlll_mode = LOA_Int_wmsp_gdlll_mode2
            ret_ll_bfb = LOA_sng_wmsp_ll_bfb2
            Return (True)
        End If

        If LOA_Str_wmsp3 = spbh Then
            ret_gdlll_mode = LOA_Int_wmsp_gdlll_mode3
            ret_ll_bfb = LOA_sng_wmsp_ll_bfb3
            Return (True)
        End If

        If LOA_Str_wmsp4 = spbh Then
            ret_gdlll_mode = LOA_Int_wmsp_gdlll_mode4
            ret_ll_bfb = LOA_sng_wmsp_ll_bfb4
            Return (True)
        End If

        If LOA_Str_wmsp5 = spbh Then
            ret_gdlll_mode = LOA_Int_wmsp_gdlll_mode5
            ret_ll_bfb = LOA_sng_wmsp_ll_bfb5
            Return (True)
        End If

        Return (False)

    End Function

End Class

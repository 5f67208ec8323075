' Maintains per-product price rows for customers ([wj批发单价]) and suppliers ([wj进货单价]), keeps
' warehouse stock and product totals in step, checks stock before outgoing quantities, and deletes
' products from every related table. Each method builds SQL into the shared SqlStr, escapes text
' values with Sql_Esc and runs the statement through CNmain.RunSql. Price and stock saves update
' first and insert only when the update's row count is below 1. The *_Chg price methods read the
' stored quantity and date, delete every row for the product, then call the matching *_Save to
' rewrite the rows, so that order must hold. Failures show a message box and return False rather
' than throwing; Option Compare Text makes every string "=" here ignore case.
Option Compare Text

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Web
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.OffLineSale.Mdl_断网销售
Partial Public Class Class_SP

    '-------------------------客户商品价格表-----------------
    ''' <summary>
    ''' 为客户添加一个价格
    ''' </summary>
    ''' <param name="NewAdd_Pfjg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Khdj_Save(ByVal NewAdd_Pfjg() As _Pfdj) As Boolean
        ' Upserts each entry keyed by product and customer number: the quantity is added to the
        ' stored one, the date is overwritten, and entries with an empty product number are
        ' skipped.
        Dim I, J As Integer
        Try
            For I = 0 To NewAdd_Pfjg.GetUpperBound(0)
                If NewAdd_Pfjg(I).Spbh = "" Then Continue For
                ' A zero Dj leaves the stored price alone on update, but if the row must be
                ' inserted, 0 is written as the price; e.g. stored 数量 5 with Sl 3 gives 8.
                If NewAdd_Pfjg(I).Dj <> 0 Then
                    SqlStr = "update [wj批发单价] set 数量=数量 + " & NewAdd_Pfjg(I).Sl & ",[单价]=" & NewAdd_Pfjg(I).Dj & " ,[日期]='" & Sql_Esc(NewAdd_Pfjg(I).Rq_Str) & "' where [商品编号]='" & Sql_Esc(NewAdd_Pfjg(I).Spbh) & "' and [客户编号]='" & Sql_Esc(NewAdd_Pfjg(I).Khbh) & "'"
                Else
                    SqlStr = "update [wj批发单价] set 数量=数量 + " & NewAdd_Pfjg(I).Sl & " ,[日期]='" & Sql_Esc(NewAdd_Pfjg(I).Rq_Str) & "' where [商品编号]='" & Sql_Esc(NewAdd_Pfjg(I).Spbh) & "' and [客户编号]='" & Sql_Esc(NewAdd_Pfjg(I).Khbh) & "'"
                End If
                ' J is checked after the update; a value below 1 is taken to mean no row matched,
                ' so the insert below creates the row with Sl as its starting quantity.
                CNmain.RunSql(SqlStr.ToString, J)
                If J < 1 Then
                    SqlStr = "insert into [wj批发单价] (商品编号,客户编号,客户商品编号,单价,数量,日期)  values ('" & Sql_Esc(NewAdd_Pfjg(I).Spbh) & "','" & _
                    Sql_Esc(NewAdd_Pfjg(I).Khbh) & "','" & Sql_Esc(NewAdd_Pfjg(I).Khspbh) & "'," & NewAdd_Pfjg(I).Dj & "," & NewAdd_Pfjg(I).Sl & ",'" & Sql_Esc(NewAdd_Pfjg(I).Rq_Str) & "')"
                    CNmain.RunSql(SqlStr.ToString)
                End If
            Next
            ' Entries run as separate statements, so entries before one that throws have already
            ' been sent when False is returned.
            Return True
        Catch ex As Exception
            MsgBox("更新客户价格表失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only adds Sl to rows that already exist: there is no insert and no skip for empty product
    ''' numbers, so an entry with no matching row changes nothing.
    ''' </summary>
    Public Function Khdj_Chg_SL(ByVal NewAdd_Pfjg() As _Pfdj) As Boolean
        Dim I As Integer
        Try
            For I = 0 To NewAdd_Pfjg.GetUpperBound(0)
                SqlStr = "update [wj批发单价] set 数量=数量 + " & NewAdd_Pfjg(I).Sl & " where [商品编号]='" & Sql_Esc(NewAdd_Pfjg(I).Spbh) & "' and [客户编号]='" & Sql_Esc(NewAdd_Pfjg(I).Khbh) & "'"
                CNmain.RunSql(SqlStr.ToString)
            Next
            Return True
        Catch ex As Exception
            MsgBox("更新客户价格表失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 更改客户价格
    ''' </summary>
    ''' <param name="Sou_Spbh">管理价格的商品的商品编号</param>
    ''' <param name="NewAdd_Pfjg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Khdj_Chg(ByVal Sou_Spbh As String, ByVal NewAdd_Pfjg() As _Pfdj) As Boolean
        ' Array elements are changed in place and the caller sees them; entries whose customer has
        ' no stored row keep the Sl and Rq_Str they were passed with.
        Dim vRead As OleDb.OleDbDataReader = Nothing
        Dim I As Integer
        Try
            SqlStr = "select 客户编号,数量,日期 from [wj批发单价] where [商品编号]='" & Sql_Esc(Sou_Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString, vRead)
            Do While vRead.Read
                For I = 0 To NewAdd_Pfjg.GetUpperBound(0)
                    ' Only the first entry with a matching customer number receives the stored
                    ' values, because of Exit For; later duplicates keep their own.
                    If NewAdd_Pfjg(I).Khbh = vRead.Item("客户编号") Then
                        NewAdd_Pfjg(I).Sl = OC_DbFiledVal_Ret_DecimalVal(vRead.Item("数量"))
                        NewAdd_Pfjg(I).Rq_Str = OC_DbFiledVal_Ret_StrVal(vRead.Item("日期"))
                        Exit For
                    End If
                Next
            Loop
            ' The delete must come after the read; the save below then finds no rows, so each
            ' quantity is inserted fresh, e.g. stored 12 copied into Sl gives 12 again, not 24.
            SqlStr = "delete * from [wj批发单价] where [商品编号]='" & Sql_Esc(Sou_Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString)
            ' A False from Khdj_Save has already shown its own message, so it is passed straight
            ' up.
            If Not Khdj_Save(NewAdd_Pfjg) Then Return False
            Return True
        Catch ex As Exception
            MsgBox("更新客户价格表失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        Finally
            ' Runs on both the success and error paths, so the reader opened for the read is
            ' closed either way.
            If Not IsNothing(vRead) Then vRead.Close()
        End Try

    End Function
    '-----------------------------供应商商品价格表--------------------------------
    ''' <summary>
    ''' 添加供应商商品价格表
    ''' </summary>
    ''' <param name="NewAdd_jhjg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Gysdj_Save(ByVal NewAdd_jhjg() As _Jhdj) As Boolean
        ' Same update-then-insert rule as Khdj_Save, keyed by product and supplier number and
        ' without a customer product number column; the outer Try has an empty Finally.
        Try
            Dim I, J As Integer
            Try
                For I = 0 To NewAdd_jhjg.GetUpperBound(0)
                    If NewAdd_jhjg(I).Spbh = "" Then Continue For
                    If NewAdd_jhjg(I).Dj <> 0 Then
                        SqlStr = "update [wj进货单价] set 数量=数量 + " & NewAdd_jhjg(I).Sl & ",[单价]=" & NewAdd_jhjg(I).Dj & ",[日期]='" & Sql_Esc(NewAdd_jhjg(I).Rq_Str) & "' where [商品编号]='" & Sql_Esc(NewAdd_jhjg(I).Spbh) & "' and [供应商编号]='" & Sql_Esc(NewAdd_jhjg(I).Gysbh) & "'"
                    Else
                        SqlStr = "update [wj进货单价] set 数量=数量 + " & NewAdd_jhjg(I).Sl & ",[日期]='" & Sql_Esc(NewAdd_jhjg(I).Rq_Str) & "' where [商品编号]='" & Sql_Esc(NewAdd_jhjg(I).Spbh) & "' and [供应商编号]='" & Sql_Esc(NewAdd_jhjg(I).Gysbh) & "'"
                    End If
                    CNmain.RunSql(SqlStr.ToString, J)
                    If J < 1 Then
                        SqlStr = "insert into [wj进货单价] (商品编号,供应商编号,单价,数量,日期)  values ('" & Sql_Esc(NewAdd_jhjg(I).Spbh) & "','" & _
                   Sql_Esc(NewAdd_jhjg(I).Gysbh) & "'," & NewAdd_jhjg(I).Dj & "," & NewAdd_jhjg(I).Sl & ",'" & Sql_Esc(NewAdd_jhjg(I).Rq_Str) & "')"
                        CNmain.RunSql(SqlStr.ToString)
                    End If
                Next
                Return True
            Catch ex As Exception
                MsgBox("更新供应商价格表失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
                Return False
            End Try
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Adds Sl only to existing supplier rows; missing rows are not created.
    ''' </summary>
    Public Function Gysdj_Chg_SL(ByVal NewAdd_jhdj() As _Jhdj) As Boolean
        Dim cd As New OleDb.OleDbCommand
        Try
            Dim I As Integer
            Try
                For I = 0 To NewAdd_jhdj.GetUpperBound(0)
                    SqlStr = "update [wj进货单价] set 数量=数量 + " & NewAdd_jhdj(I).Sl & " where [商品编号]='" & Sql_Esc(NewAdd_jhdj(I).Spbh) & "' and [供应商编号]='" & Sql_Esc(NewAdd_jhdj(I).Gysbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)
                Next
                Return True
            Catch ex As Exception
                MsgBox("更新供应商价格表失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
                Return False
            End Try
        Finally
        End Try
    End Function
    ''' <summary>
    ''' 更改供应商进价
    ''' </summary>
    ''' <param name="NewAdd_jhjg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Gysdj_Chg(ByVal Sou_Spbh As String, ByVal NewAdd_jhjg() As _Jhdj) As Boolean
        ' Mirrors Khdj_Chg for supplier prices: it copies the stored quantity and date into
        ' matching entries by supplier number, deletes the product's rows, then rewrites them
        ' through Gysdj_Save.
        Dim vRead As OleDb.OleDbDataReader = Nothing
        Dim I As Integer
        Try
            SqlStr = "select 供应商编号,数量,日期 from [wj进货单价] where [商品编号]='" & Sql_Esc(Sou_Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString, vRead)
            Do While vRead.Read
                For I = 0 To NewAdd_jhjg.GetUpperBound(0)
                    If NewAdd_jhjg(I).Gysbh = vRead.Item("供应商编号") Then
                        NewAdd_jhjg(I).Sl = OC_DbFiledVal_Ret_DecimalVal(vRead.Item("数量"))
                        NewAdd_jhjg(I).Rq_Str = OC_DbFiledVal_Ret_StrVal(vRead.Item("日期"))
                        Exit For
                    End If
                Next
            Loop
            ' Deleting after the read keeps the stored quantities from being added twice when
            ' Gysdj_Save re-inserts them.
            SqlStr = "delete * from [wj进货单价] where [商品编号]='" & Sql_Esc(Sou_Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString)
            If Not Gysdj_Save(NewAdd_jhjg) Then Return False
            Return True
        Catch ex As Exception
            MsgBox("更新供应商价格表失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        Finally
            If Not IsNothing(vRead) Then vRead.Close()
        End Try
    End Function
    '-------------------------商品库存数量-----------------------
    ''' <summary>
    ''' 更改仓库的商品的库存数
    ''' </summary>
    ''' <param name="Spbh"></param>
    ''' <param name="SL"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SPKC_Add(ByVal Spbh As String, ByVal Ckname As String, ByVal SL As Decimal, ByVal Cj_Flag As Boolean,
                             ByVal Update_zhsalesj_flag As Boolean, ByVal zhsalesj As String,
                             ByVal Update_TotalSaleSL_flag As Boolean, ByVal TotalSaleSL As Decimal) As Boolean
        Dim I As Integer
        ' An empty product number or a zero change counts as success with nothing written.
        If Spbh = "" Or SL = 0 Then Return True
        Try
            ' SL is signed: negative values reduce stock; a missing warehouse row is inserted with
            ' SL itself, so it can start negative.
            SqlStr = "update [wj仓库] set [数量]=[数量] + " & SL & " where [商品编号]='" & Sql_Esc(Spbh) & "' and [仓库]='" & Sql_Esc(Ckname) & "'"
            CNmain.RunSql(SqlStr.ToString, I)
            If I < 1 Then
                CNmain.RunSql("insert into [wj仓库] (商品编号,仓库,数量) values ('" & Sql_Esc(Spbh) & "','" & Sql_Esc(Ckname) & "'," & SL & ")")
            End If

            ' The product's overall 数量 gets the same delta, and optional columns are appended
            ' before WHERE; e.g. SL -2 with TotalSaleSL 2 gives "[数量]=[数量] + -2,[总销售数量] = [总销售数量]
            ' + 2".
            SqlStr = "update [新商品信息] set [数量]=[数量] + " & SL & ""
            If Update_zhsalesj_flag Then
                SqlStr = SqlStr & ",[最后销售时间] = '" & Sql_Esc(zhsalesj) & "'"
            End If
            If Update_TotalSaleSL_flag Then
                SqlStr = SqlStr & ",[总销售数量] = [总销售数量] + " & TotalSaleSL
            End If
            SqlStr = SqlStr & " where [商品编号]='" & Sql_Esc(Spbh) & "'"
            CNmain.RunSql(SqlStr)

            ' The SP_KCSL_cj step needs all three: online state, a decrease and Cj_Flag.
            If Not Cur_OffLine_State_Flag Then
                If SL < 0 And Cj_Flag Then SP_KCSL_cj(Spbh, Ckname)    '商品库存是负数时就把这个商品添加到超级盘点里
            End If

            Return True
        Catch ex As Exception
            MsgBox("商品库存变更有误！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Sets an absolute quantity for one warehouse instead of adding one; unlike SPKC_Add, a zero
    ''' SL is written.
    ''' </summary>
    Public Function SPKC_Chg(ByVal Spbh As String, ByVal Ckname As String, ByVal SL As Decimal) As Boolean
        Dim ZKuc As Decimal
        Dim I As Integer
        If Spbh = "" Then Return True
        Try
            SqlStr = "update [wj仓库] set [数量]=" & SL & " where [商品编号]='" & Sql_Esc(Spbh) & "' and [仓库]='" & Sql_Esc(Ckname) & "'"
            CNmain.RunSql(SqlStr.ToString, I)
            If I < 1 Then
                SqlStr = "insert into [wj仓库] (商品编号,仓库,数量) values ('" & Sql_Esc(Spbh) & "','" & Sql_Esc(Ckname) & "'," & SL & ")"
                CNmain.RunSql(SqlStr.ToString)
            End If

            ' An empty warehouse name returns the total over all warehouses, so the product's 数量
            ' is rebuilt from the warehouse rows after the write instead of being adjusted.
            ZKuc = Get_SP_KCSL(Spbh, "")
            SqlStr = "update [新商品信息] set [数量]=" & ZKuc & " where [商品编号]='" & Sql_Esc(Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("商品库存变更有误！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' 检查商品的仓库情况，库存数是否够，是否朝盘
    ''' </summary>
    ''' <param name="Spbh"></param>
    ''' <param name="SL"></param>
    ''' <param name="CK"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SPKC_Check_FKC(ByVal Spbh() As String, ByVal SL() As Decimal, ByVal CK As String,
                                   ByVal Check_Cj_Flag As Boolean) As Boolean
        ' Returns True when the outgoing quantities may go ahead; LOA_Int_xskcbztx picks the mode:
        ' 1 and 3 check the given warehouse, 2 and 4 all warehouses, 1 and 2 let the user
        ' continue, other modes refuse.
        Dim ZKuc As Decimal
        Dim tmp_ys(0) As String
        Dim tmp_sl(0) As Decimal
        Dim tmp_num As Integer = -1
        Dim I, J As Integer

        If LOA_Int_xskcbztx = 0 Then Return True
        If Cur_OffLine_State_Flag Then Return True   '断网状态就不校验库存了


        ' Merges repeated product numbers by summing their quantities, so each product is checked
        ' once; e.g. {A,B,A} with {-2,1,-3} becomes {A,B} with {-5,1}. SL must have at least as
        ' many elements as Spbh.
        For I = 0 To Spbh.GetUpperBound(0)
            Dim Flag As Boolean = False
            For J = 0 To tmp_num
                If tmp_ys(J) = Spbh(I) Then
                    tmp_sl(J) += SL(I)
                    Flag = True
                End If
            Next
            If Flag = False Then
                tmp_num += 1
                ReDim Preserve tmp_ys(tmp_num), tmp_sl(tmp_num)
                tmp_ys(tmp_num) = Spbh(I)
                tmp_sl(tmp_num) = SL(I)
            End If
        Next

        ' Only the local parameter references change; the caller's arrays stay as they were.
        Spbh = tmp_ys
        SL = tmp_sl

        For I = 0 To Spbh.GetUpperBound(0)
            ' Only negative (outgoing) totals are checked.
            If SL(I) >= 0 Then Continue For

            If LOA_Int_xskcbztx = 1 Or LOA_Int_xskcbztx = 3 Then
                ZKuc = Get_SP_KCSL(Spbh(I), CK)
            End If
            If LOA_Int_xskcbztx = 2 Or LOA_Int_xskcbztx = 4 Then
                ZKuc = Get_SP_KCSL(Spbh(I), "")  '所有仓库的库存合计
            End If
            ' e.g. SL -5 against stock 3 gives -2, a shortfall; that -2 is what SP_cmp_spcj
            ' receives.
            If SL(I) + ZKuc < 0 Then
                If Check_Cj_Flag Then
                    Dim qty_ys(10) As Decimal
                    Dim pos_ys(10) As String
                    ' A result above -1 accepts the shortfall for this product and moves on to
                    ' the remaining products.
                    If SP_cmp_spcj(Spbh(I), CK, qty_ys, pos_ys, True, SL(I) + ZKuc) > -1 Then
                        Continue For
                    End If
                End If
                ' In modes 1 and 2, answering Yes moves on to the next product and No aborts the
                ' whole check; other modes refuse at the first shortfall.
                If LOA_Int_xskcbztx = 1 Or LOA_Int_xskcbztx = 2 Then
                    If MsgBox(Spbh(I) & " 的库存数不够，继续将使库存出现负值?", vbYesNo, "库存不足") = MsgBoxResult.No Then Return False
                Else
                    MsgBox(Spbh(I) & " 的库存不足！")
                    Return False
                End If
            End If
        Next

        Return True
    End Function
    '------------删除商品，将涉及到的数据一起删了-----------------
    Public Function SP_Del(ByVal Spbh() As String) As Boolean
        ' The permission check runs before any input validation.
        If Not OC_Check_Ygqx("删除商品", True, "") Then Return False
        ' An empty array, or one holding a single empty string, is rejected before anything is
        ' deleted.
        If Spbh.GetUpperBound(0) = -1 Then    '无商品时
            MsgBox("请先选择一个商品！", vbInformation)
            Return False
        End If
        If Spbh.GetUpperBound(0) = 0 Then
            If Spbh(0) = "" Then
                System.Windows.Forms.MessageBox.Show("请先选择一个商品！")
                Return False
            End If
        End If
        Dim vReader As OleDb.OleDbDataReader = Nothing
        Dim tmp_ys() As String
        Dim I, J As Integer
        Try
            For I = 0 To Spbh.GetUpperBound(0)
                ' Closes the previous product's reader before the variable is reused.
                If Not IsNothing(vReader) Then vReader.Close()
                ' Any warehouse row with nonzero stock blocks deletion, but products earlier in
                ' the array have already been deleted by then.
                SqlStr = "select [数量] from [wj仓库] where [商品编号]='" & Sql_Esc(Spbh(I)) & "' and [数量]<>0"
                CNmain.RunSql(SqlStr.ToString, vReader)
                If vReader.HasRows Then
                    MsgBox("商品在仓库里还有库存，不能删除！" & vbCrLf & vbCrLf & "注:如果只是不想显示出来，可以双击此商品，并将【停用商品】打上勾")
                    Return False
                End If
                ReDim tmp_ys(100)
                ' N is not declared in this method, so it is shared state; it is reset per
                ' product, and the table names fill indexes 1 to 9.
                N = 0
                N += 1 : tmp_ys(N) = "wj仓库"
                N += 1 : tmp_ys(N) = "新商品信息"
                N += 1 : tmp_ys(N) = "wj进货单价"
                N += 1 : tmp_ys(N) = "wj批发单价"
                N += 1 : tmp_ys(N) = "分店价格表"
                N += 1 : tmp_ys(N) = "新商品图片"
                N += 1 : tmp_ys(N) = "单据"
                N += 1 : tmp_ys(N) = "序列号"
                N += 1 : tmp_ys(N) = "常用类"

                ' Removes every row keyed by this product number from each listed table.
                For J = 1 To N
                    SqlStr = "delete * from  [" & tmp_ys(J) & "]  where [商品编号]='" & Sql_Esc(Spbh(I)) & "'"
                    CNmain.RunSql(SqlStr.ToString)
                Next

                SqlStr = "delete * from  [关联商品]  where [主商品]='" & Sql_Esc(Spbh(I)) & "'"
                CNmain.RunSql(SqlStr.ToString)   '删除主商品 也删除子商品
                SqlStr = "delete * from  [关联商品]  where [关联商品]='" & Sql_Esc(Spbh(I)) & "'"
                CNmain.RunSql(SqlStr.ToString)   '删除子商品  也删除主商品
            Next
            Return True
        Catch ex As Exception
            MsgBox("删除商品出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        Finally
            ' Closes the last reader whether the loop ends, returns early or throws.
            If Not IsNothing(vReader) Then vReader.Close()
        End Try
    End Function
End Class

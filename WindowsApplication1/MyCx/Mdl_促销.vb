' Decides whether a product sold at a given store, with or without a member card number, gets a
' promotional price; it also checks a sale against a promotion's remaining quota and records the
' quantity sold, all through CNmain. LOA_Int_spcxj_CX_TYPE picks the path: 0 means no promotion,
' and 1 uses one global store list and time window plus a per-product flag and price in 新商品信息. 2
' searches promotion lines in 商品促销单明细表 joined to their header 商品促销单总表. In mode 2 each lookup takes
' the first matching line by document number under the same time, validity, member-only and store
' filters. The price lookup and the sale recording both require remaining quantity of at least Sl,
' while the quota check requires only some left.
Option Compare Text

Imports WindowsApplication1.MyProg

Namespace MyCx
Module Mdl_促销

    ''' <summary>
    ''' Returns False only on an error, or in mode 2 when the first qualifying line carries exactly
    ''' the price Dj and discount Zk being used and Sl exceeds that line's remaining quantity. Every
    ''' other case returns True so the sale proceeds, including modes 0 and 1 and any unknown mode.
    ''' </summary>
    Function CX_check_sp_sl(Spbh As String, StoreName As String, hykh As String, Dj As Decimal, Zk As Decimal, Sl As Decimal) As Boolean
        Dim Mrs As OleDb.OleDbDataReader = Nothing
        Dim Sqlstr As String
        Dim sp_cx_cuxiao_sl As Decimal

        Try
            Select Case LOA_Int_spcxj_CX_TYPE
                Case 0
                    Return True
                Case 1
                    Return True
                Case 2
                    Sqlstr = "select top 1 数量,折扣,单价,已销售数量 from 商品促销单明细表 mx left join 商品促销单总表 zb on mx.单据编号=zb.单据编号 where mx.[商品编号]='" & Replace(Spbh, "'", "''") & "'"
                    Sqlstr &= " and zb.[起始时间]<= ###" & Now.ToString(OC_format_DateTime) & "###"
                    Sqlstr &= " and zb.[终止时间]>= ###" & Now.ToString(OC_format_DateTime) & "###"
                    Sqlstr &= " and 有效 = true "

                    ' An empty member card number excludes members-only promotions; any non-empty
                    ' hykh lets them match.
                    If hykh = "" Then
                        Sqlstr &= " and 只限会员参加 = false "
                    End If
                    ' The store list is colon-delimited, so wrapping the name in colons matches
                    ' whole names only: store A does not match an entry :AB:, while the :所有门店:
                    ' entry matches every store.
                    Sqlstr &= " and (zb.[促销门店] like '%:所有门店:%' or zb.[促销门店] like '%:" & Replace(StoreName, "'", "''") & ":%')"
                    ' Lines whose quota is used up are skipped, so the check looks at the first
                    ' line that still has quantity left.
                    Sqlstr &= " and mx.[数量]>mx.[已销售数量]"
                    Sqlstr &= " order by mx.[单据编号]"

                    CNmain.RunSql(Sqlstr, Mrs)

                    If Not Mrs.HasRows Then
                        Return True
                    End If

                    Mrs.Read()

                    ' A different price or discount means the sale is not using this line's
                    ' promotion, so no quota limit applies and True is returned.
                    If OC_DbFiledVal_Ret_DecimalVal(Mrs("单价")) = Dj And OC_DbFiledVal_Ret_DecimalVal(Mrs("折扣")) = Zk Then

                        ' Example: 数量 100 and 已销售数量 95 leave 5; selling 8 exceeds that by 3, which
                        ' the message reports before returning False.
                        sp_cx_cuxiao_sl = OC_DbFiledVal_Ret_DecimalVal(Mrs("数量")) - OC_DbFiledVal_Ret_DecimalVal(Mrs("已销售数量"))
                        If Sl > sp_cx_cuxiao_sl Then
                            MessageBox.Show("零售数超出了设定的可促销购买数量（超出:" & CStr(Sl - sp_cx_cuxiao_sl) & "），操作失败！" & vbCr & vbCr & _
                                                "超出的数量可以再开一张零售单，用零售价进行购买。")
                            Return False
                        End If
                    End If
            End Select
            Return True
        Catch ex As Exception
            MessageBox.Show("检查商品、单价、数量，是否可以使用促销价 错误 :" & vbCrLf & ex.Message)
            Return False
        Finally
            ' Runs on every exit path, including the early Return True when the query finds no
            ' rows.
            If Not IsNothing(Mrs) Then Mrs.Close()
        End Try

    End Function

    '得到商品的的单价，折扣
    Function CX_get_sp_djAndZk(Spbh As String, StoreName As String, hykh As String, Sl As Decimal, ByRef RetDj As Decimal, ByRef RetZK As Decimal) As Boolean
        Dim Mrs As OleDb.OleDbDataReader = Nothing
        Dim Sqlstr As String
        Try

            Select Case LOA_Int_spcxj_CX_TYPE
                Case 0      '没有商品促销
                    Return False
                Case 1
                    ' DateDiff in seconds is negative when the start time is already past and
                    ' positive when the end time is still ahead, so both bounds are exclusive to
                    ' the second.
                    If DateDiff("s", Now, LOA_DT_spcxj_start_date) < 0 And DateDiff("s", Now, LOA_DT_spcxj_end_date) > 0 Then
                        ' The exact value :所有门店: means every store; otherwise the list must
                        ' contain the store name between colons.
                        If LOA_Str_spcxj_StoreName <> ":所有门店:" Then
                            If LOA_Str_spcxj_StoreName.IndexOf(":" & StoreName & ":") < 0 Then Return False
                        End If

                        Sqlstr = "select [促销商品],[促销价] from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"

                        If Not IsNothing(Mrs) Then Mrs.Close()
                        CNmain.RunSql(Sqlstr, Mrs)
                        If Not (Mrs.HasRows) Then Return False
                        Mrs.Read()
                        ' Mode 1 gives the fixed 促销价 with discount 1, but only for products
                        ' flagged 促销商品; RetDj and RetZK are left unchanged whenever False is
                        ' returned.
                        If Mrs("促销商品") = False Then Return False
                        RetDj = Mrs("促销价")
                        RetZK = 1
                        Return True
                    Else
                        Return False
                    End If
                Case 2
                    Sqlstr = "select top 1 单价,折扣 from  商品促销单明细表 mx left join 商品促销单总表 zb on mx.单据编号=zb.单据编号 where [商品编号]='" & Replace(Spbh, "'", "''") & "'"

                    Sqlstr &= " and zb.[起始时间]<= ###" & Now.ToString(OC_format_DateTime) & "###"
                    Sqlstr &= " and [终止时间]>= ###" & Now.ToString(OC_format_DateTime) & "###"
                    Sqlstr &= " and 有效 = true "

                    If hykh = "" Then
                        Sqlstr &= " and 只限会员参加 = false "
                    End If

                    Sqlstr &= " and ([促销门店] like '%:所有门店:%' or [促销门店] like '%:" & Replace(StoreName, "'", "''") & ":%')"
                    ' Only a line with enough remaining quota for the whole Sl is offered: with 数量
                    ' 10 and 已销售数量 7, Sl 3 matches but Sl 4 does not.
                    Sqlstr &= " and ([数量]-[已销售数量]>=" & CStr(Sl) & ")"

                    Sqlstr &= " order by mx.单据编号"

                    If Not IsNothing(Mrs) Then Mrs.Close()
                    CNmain.RunSql(Sqlstr, Mrs)
                    If Not (Mrs.HasRows) Then Return False
                    Mrs.Read()
                    RetDj = Mrs("单价")
                    RetZK = Mrs("折扣")
                    Return True
                Case Else
                    Return False
            End Select

        Catch ex As Exception
            MessageBox.Show("得到商品的促销单价、折扣 错误 :" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(Mrs) Then Mrs.Close()
        End Try

    End Function

    '增加商品已销售数量
    Function CX_add_sp_already_sale_num(Spbh As String, StoreName As String, hykh As String, Sl As Decimal) As Integer
        ' Returns 0 in modes 0 and 1 or when no line fits, 1 after recording the sale, and -1 on
        ' error. Its filters match the mode 2 price lookup, so it adds to the first line that can
        ' hold all of Sl.
        Dim Sqlstr As String, Danjubh As String, Mingxiid As Integer
        Dim Mrs As OleDb.OleDbDataReader = Nothing
        Try
            Select Case LOA_Int_spcxj_CX_TYPE
                Case 0, 1
                    Return 0
                Case Else
                    Mingxiid = 0
                    Danjubh = ""
                    Sqlstr = "select top 1 mx.id,mx.单据编号 from  商品促销单明细表 mx left join 商品促销单总表 zb on mx.单据编号=zb.单据编号 where [商品编号]='" & Replace(Spbh, "'", "''") & "'"

                    Sqlstr &= " and zb.[起始时间]<= ###" & Now.ToString(OC_format_DateTime) & "###"
                    Sqlstr &= " and [终止时间]>= ###" & Now.ToString(OC_format_DateTime) & "###"
                    Sqlstr &= " and  有效 = true "

                    If hykh = "" Then
                        Sqlstr &= " and 只限会员参加 = false "
                    End If

                    Sqlstr &= " and ([促销门店] like '%:所有门店:%' or [促销门店] like '%:" & Replace(StoreName, "'", "''") & ":%')"
                    ' Any line with quota left qualifies, and the whole Sl is added to it. A sale
                    ' goes to the line whose price it took: the first that covers the whole Sl.
                    Sqlstr &= " and ([数量]-[已销售数量]>0)"
                    Sqlstr &= " and ([数量]-[已销售数量]>=" & CStr(Sl) & ")"

                    Sqlstr &= " order by mx.[单据编号]"

                    If Not IsNothing(Mrs) Then Mrs.Close()
                    CNmain.RunSql(Sqlstr, Mrs)

                    If Not (Mrs.HasRows) Then Return 0

                    Mrs.Read()
                    Mingxiid = Mrs("id")
                    Danjubh = Mrs("单据编号")
                    If Not IsNothing(Mrs) Then Mrs.Close()


                    ' The same Sl is added to the line's 已销售数量 and to its header's 合计已销售数量, so the
                    ' header total moves with its lines.
                    CNmain.RunSql("update 商品促销单明细表 set 已销售数量=已销售数量 + " & CStr(Sl) & " where id=" & CStr(Mingxiid) & " and [商品编号]='" & Replace(Spbh, "'", "''") & "' and 单据编号='" & Replace(Danjubh, "'", "''") & "'")
                    ' If Sl is negative the count can drop below zero; this clamps it at 0, so 2
                    ' sold plus Sl -5 gives -3 and is reset to 0, and the header gets the same
                    ' treatment below.
                    CNmain.RunSql("update 商品促销单明细表 set 已销售数量=0 where id=" & CStr(Mingxiid) & " and 已销售数量<0")

                    CNmain.RunSql("update 商品促销单总表 set 合计已销售数量=合计已销售数量 + " & CStr(Sl) & " where 单据编号='" & Replace(Danjubh, "'", "''") & "'")
                    CNmain.RunSql("update 商品促销单总表 set 合计已销售数量=0 where 单据编号='" & Replace(Danjubh, "'", "''") & "' and 合计已销售数量<0")

                    Return 1
            End Select
        Catch ex As Exception
            MessageBox.Show("修改商品的已促销数量 错误 :" & vbCrLf & ex.Message)
            Return -1
        Finally
            If Not IsNothing(Mrs) Then Mrs.Close()
        End Try

    End Function

End Module
End Namespace

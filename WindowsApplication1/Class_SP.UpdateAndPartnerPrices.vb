' Reads and writes product, stock-movement and price-memory records in an OleDb database for the
' product class, building each SQL statement as text and doubling single quotes in string values
' before running it through CNmain.RunSql. Every public method catches its own errors: it shows a
' message box and returns False, 0 or an empty string rather than throwing. The stock-movement
' insert and delete both go through the private SpDbs_Chg, which keeps a per-product, per-customer
' running total in 商品调拨数. The two cost methods spread a pointed-to product's unit cost to the
' products whose 库存指向商品编号 points at it. Option Compare Text makes the string tests and Select Case
' matches in this file case-insensitive.
Option Compare Text

Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports WindowsApplication1.MyProg


Partial Public Class Class_SP

    Public Function Update_Spxx_Hjh(ByVal spbh As String, ByVal hjh As String, ByVal StoreName As String) As Boolean


        Try

            ' Only Nothing skips the write; an empty string still runs the update and clears the
            ' stored shelf value.
            If IsNothing(hjh) = True Then
                Return True
            End If

            ' When LOA_Int_FDJG_Use is 0 the value goes into the shared product table; otherwise
            ' it goes into the per-store table, matched on both product and store name.
            If LOA_Int_FDJG_Use = 0 Then
                SqlStr = "update [新商品信息] set  [货架号]='" & Replace(hjh, "'", "''") & "'  where [商品编号]='" & Replace(spbh, "'", "''") & "'"
                CNmain.RunSql(SqlStr.ToString)
            Else
                Dim rows As Integer
                rows = 0
                SqlStr = "update [分店价格表] set  [货架号]='" & Replace(hjh, "'", "''") & "'  where [商品编号]='" & Replace(spbh, "'", "''") & "' and 门店名称='" & Replace(StoreName, "'", "''") & "'"
                CNmain.RunSql(SqlStr.ToString)
            End If
           
            Return True
        Catch ex As Exception
            MsgBox("更新商品货架号出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    Public Function Update_Spxx_bzqANDrq(ByVal spbh As String, ByVal Scrq As String, ByVal Bzq As Integer, ByVal Bzqdw As String, ByVal Dqrq As String) As Boolean


        Try

            ' An unparseable production or expiry date makes the method return True without
            ' writing anything, so callers cannot tell a skipped update from a completed one.
            If IsDate(Scrq) Then
                Scrq = CDate(Scrq)
            Else
                Return True
            End If
           
            If IsDate(Dqrq) Then
                Dqrq = CDate(Dqrq)
            Else
                Return True
            End If

            ' Nothing, or any unit other than 月 or 天 (for example "年"), is stored as 天. Only these
            ' two literals can reach the SQL text, which is why this value is not quote-escaped.
            If IsNothing(Bzqdw) Then
                Bzqdw = "天"
            End If
            If Bzqdw <> "月" And Bzqdw <> "天" Then
                Bzqdw = "天"
            End If

            ' A negative shelf life such as -3 is stored as 0.
            If Bzq < 0 Then
                Bzq = 0
            End If

            Dim cm As New OleDb.OleDbCommand

            SqlStr = "update [新商品信息] set "
            SqlStr = SqlStr & " [生产日期]=###" & CDate(Scrq).ToString(OC_format_DateTime) & "###"
            SqlStr = SqlStr & ",[保质期]=" & Bzq
            SqlStr = SqlStr & ",[保质期单位]='" & Bzqdw & "'"
            SqlStr = SqlStr & ", [到期日期]=###" & CDate(Dqrq).ToString(OC_format_DateTime) & "###"
            SqlStr = SqlStr & " where [商品编号]='" & Replace(spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("更新商品保质期相关信息出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function


    Public Function Chg_min_sp_cbj(ByVal Max_spbh As String) As Boolean

        ' When LOA_Int_SP_xsd_cbj_chg is 0 no cost is changed and the call counts as a success.
        If LOA_Int_SP_xsd_cbj_chg = 0 Then
            Return True
        End If

        Dim sj_reader As OleDb.OleDbDataReader
        sj_reader = Nothing

        Try

            ' This query only checks whether any product points at Max_spbh; with no such rows the
            ' method returns before computing a cost.
            SqlStr = "select [商品编号] from [新商品信息] where [库存指向商品编号]='" & Replace(Max_spbh, "'", "''") & "'"

            If Not IsNothing(sj_reader) Then sj_reader.Close()
            CNmain.RunSql(SqlStr.ToString, sj_reader)
            If sj_reader.HasRows = False Then
                Return True
            End If

            Dim s_czdj As Decimal
            s_czdj = Get_Sp_Dj(Max_spbh, "成本单价")
            Dim s_xzsl As Decimal
            s_xzsl = Get_sp_xzsl(Max_spbh)
            Dim s_cbdj As Decimal
            ' Derived unit cost is the pointed-to product's 成本单价 divided by Get_sp_xzsl. For
            ' example, 24 / 12 = 2. A zero or negative value on either side writes 0 instead of
            ' dividing.
            If (s_czdj <= 0 Or s_xzsl <= 0) Then
                s_cbdj = 0
            Else
                s_cbdj = s_czdj / s_xzsl
            End If

            ' One update writes the same cost to every product whose 库存指向商品编号 equals Max_spbh.
            SqlStr = "update [新商品信息] set [成本单价]=" & s_cbdj & " where [商品编号] in ("
            SqlStr = SqlStr & "select [商品编号] from [新商品信息] where [库存指向商品编号]='" & Replace(Max_spbh, "'", "''") & "'"
            SqlStr = SqlStr & ")"

            ' The reader from the existence check is closed before the update runs; Finally closes
            ' it again only if it is still set.
            If Not IsNothing(sj_reader) Then sj_reader.Close()
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("更新商品的成本单价时出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(sj_reader) Then sj_reader.Close()
        End Try

    End Function

    ''' <summary>
    ''' Does the reverse of Chg_min_sp_cbj: it starts from one pointing product, finds the product
    ''' it points at, and updates only the starting product's cost.
    ''' </summary>
    Public Function Chg_max_sp_cbj(ByVal Min_spbh As String)

        If LOA_Int_SP_xsd_cbj_chg = 0 Then
            Return True
        End If

        Dim Max_spbh As String = ""

        Try
            Max_spbh = Get_sp_kczxspbh(Min_spbh)

            ' An empty result means Min_spbh points at no other product, so nothing is updated.
            If Max_spbh = "" Then
                Return True
            End If

            Dim s_czdj As Decimal
            s_czdj = Get_Sp_Dj(Max_spbh, "成本单价")
            Dim s_xzsl As Decimal
            s_xzsl = Get_sp_xzsl(Max_spbh)
            Dim s_cbdj As Decimal
            If (s_czdj <= 0 Or s_xzsl <= 0) Then
                s_cbdj = 0
            Else
                s_cbdj = s_czdj / s_xzsl
            End If

            SqlStr = "update [新商品信息] set [成本单价]=" & s_cbdj & " where [商品编号]='" & Replace(Min_spbh, "'", "''") & "'"

            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("更新商品的成本单价时出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    Public Function Sp_Update_Gys(ByVal spbh As String, ByVal gysmc As String) As Boolean

        Try
            ' Stores the supplier name in 其它属性2. On failure the message does not include the
            ' exception text.
            CNmain.RunSql("update 新商品信息 set 其它属性2='" & Replace(gysmc, "'", "''") & "' where 商品编号= '" & Replace(spbh, "'", "''") & "'")
            Return True
        Catch ex As Exception
            MessageBox.Show("更新商品的供应商失败!")
            Return False
        End Try

    End Function

    Public Function kcdtb_add(ByVal NewAdd_kcdtb As _Kcdtb) As Boolean
        Try
            Try
                ' The 20 listed columns are filled by position, so any column added here needs its
                ' value added at the same place in the sequence below.
                SqlStr = "insert into [库存动态表] (单据编号,单位编号,单位名称,日期,业务,仓库,商品编号,数量,单价,金额,成本单价,成本金额,工号,业务员,返点率,返点金额,门店名称,机器编号,代销点数,代销金额)  "
                SqlStr = SqlStr & " values ('" & Replace(NewAdd_kcdtb.djbh, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.dwbh, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.dwmc, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & NewAdd_kcdtb.rq.ToString(OC_format_DateTime) & "'"
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.ywlx, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.ck, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.spbh, "'", "''") & "'"
                SqlStr = SqlStr & "," & NewAdd_kcdtb.sl
                SqlStr = SqlStr & "," & NewAdd_kcdtb.dj
                SqlStr = SqlStr & "," & NewAdd_kcdtb.je
                SqlStr = SqlStr & "," & NewAdd_kcdtb.cbdj
                SqlStr = SqlStr & "," & NewAdd_kcdtb.cbje
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.gh, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.ywy, "'", "''") & "'"
                SqlStr = SqlStr & "," & NewAdd_kcdtb.fdl
                SqlStr = SqlStr & "," & NewAdd_kcdtb.fdje
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.StoreName, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(NewAdd_kcdtb.Jqbh, "'", "''") & "'"
                SqlStr = SqlStr & "," & NewAdd_kcdtb.Dxds
                SqlStr = SqlStr & "," & NewAdd_kcdtb.Dxje
                SqlStr = SqlStr & ")"
                CNmain.RunSql(SqlStr.ToString)

                ' For Db_zsd rows the quantity is negated into the transfer total. For example, sl
                ' 5 adds -5 for spbh/dwbh. This runs after the insert, so a False from SpDbs_Chg
                ' leaves the inserted row in place.
                Select Case NewAdd_kcdtb.ywlx
                    Case YwDj_Type.Db_zsd
                        If SpDbs_Chg(NewAdd_kcdtb.spbh, NewAdd_kcdtb.dwbh, NewAdd_kcdtb.sl * -1) = False Then
                            Return False
                        End If
                End Select

                Return True
            Catch ex As Exception
                MsgBox("增加库存动态表失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
        Finally

        End Try


    End Function

    Public Function kcdtb_del(ByVal djbh As String, ByVal ywlx As String) As Boolean

        Dim con_read As OleDb.OleDbDataReader = Nothing

        Try
            ' For Db_zsd, each stored row's quantity is added back, undoing the negation made in
            ' kcdtb_add. A row inserted with 5 first added -5; deleting it adds +5, giving a net
            ' change of 0.
            Select Case ywlx
                Case YwDj_Type.Db_zsd
                    CNmain.RunSql("select 商品编号,单位编号,数量 from 库存动态表 where [单据编号]='" & Replace(djbh, "'", "''") & "' and [业务]='" & Replace(ywlx, "'", "''") & "'", con_read)
                    Do While con_read.Read
                        ' A failure partway through returns before the delete runs, so rows
                        ' already reversed keep their adjusted totals while their movement rows
                        ' remain.
                        If Not SpDbs_Chg(con_read("商品编号"), con_read("单位编号"), con_read("数量")) Then Return False
                    Loop
            End Select

            ' Removes every movement row with this document number and type, not just a single
            ' row.
            SqlStr = "delete * from [库存动态表] where [单据编号]='" & Replace(djbh, "'", "''") & "' and [业务]='" & Replace(ywlx, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            MsgBox("删除库存动态表失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(con_read) Then con_read.Close()
        End Try

    End Function

    Private Function SpDbs_Chg(ByVal Spbh As String, ByVal Khbh As String, ByVal SL As Decimal) As Boolean

        Dim intRowNum As Integer

        Try

            ' An empty product or customer number, or a zero quantity, changes nothing and counts
            ' as success.
            If Spbh = "" Or Khbh = "" Or SL = 0 Then
                Return True
            End If

            ' Works as an upsert. The update adds SL to any existing total; when intRowNum is
            ' below 1, no row matched and a new row is inserted with SL as its starting quantity.
            ' For example, a first call with -5 creates the row with -5, and a later +5 brings it
            ' to 0.
            SqlStr = "update [商品调拨数] set 数量=数量 + " & SL & " where [商品编号]='" & Replace(Spbh, "'", "''") & "' and [客户编号]='" & Replace(Khbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, intRowNum)
            If intRowNum < 1 Then
                SqlStr = "insert into [商品调拨数] (商品编号,客户编号,数量) " & " values ('" & Replace(Spbh, "'", "''") & "','" & Replace(Khbh, "'", "''") & "'," & SL & ")"
                CNmain.RunSql(SqlStr.ToString)
            End If


            Return True
        Catch ex As Exception
            MsgBox("更新商品调拨数失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 根据商品编号和客户编号,获取客户记忆单价 ;若没有找到相应的客户记忆单价,则根据If0ThenGetThisDjType返回相应的系统单价.
    ''' </summary>
    ''' <param name="Spbh"></param>
    ''' <param name="Khbh"></param>
    ''' <param name="If0ThenGetThisDjType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Get_kh_dj(ByVal Spbh As String _
                             , ByVal Khbh As String _
                             , ByVal If0ThenGetThisDjType As String _
                             ) As Decimal

        ' An empty product number returns 0 without querying.
        If Spbh = "" Then Return 0
        Dim sj_reader As OleDb.OleDbDataReader
        sj_reader = Nothing

        Try

            SqlStr = "select [单价] " & _
                     " from [wj批发单价]" & _
                     " where [商品编号]='" & Replace(Spbh, "'", "''") & "'" & _
                     " and [客户编号]='" & Replace(Khbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, sj_reader)
            If sj_reader.HasRows = False Then
                ' An empty If0ThenGetThisDjType means "no fallback", so a missing remembered price
                ' gives 0.
                If If0ThenGetThisDjType = "" Then
                    Return 0
                Else
                    Return Get_Sp_Dj(Spbh, If0ThenGetThisDjType)
                End If
            End If
            ' Only the first matching row is read if more than one exists.
            sj_reader.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(sj_reader("单价"))
        Catch ex As Exception
            MsgBox("读取客户记忆单价时出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(sj_reader) Then sj_reader.Close()
        End Try


    End Function

    ''' <summary>
    ''' Reads the 数量 field from the same customer price-memory row that Get_kh_dj uses, with no
    ''' fallback: a missing row, an empty product number or an error all give 0.
    ''' </summary>
    Public Function Get_kh_ThSl(ByVal Spbh As String _
                             , ByVal Khbh As String _
                             ) As Decimal

        If Spbh = "" Then Return 0
        Dim sj_reader As OleDb.OleDbDataReader
        sj_reader = Nothing

        Try

            SqlStr = "select  [数量] " & _
                     " from [wj批发单价]" & _
                     " where [商品编号]='" & Replace(Spbh, "'", "''") & "'" & _
                     " and [客户编号]='" & Replace(Khbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, sj_reader)
            If sj_reader.HasRows = False Then
                Return 0
            End If
            sj_reader.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(sj_reader("数量"))
        Catch ex As Exception
            MsgBox("读取客户记忆单价时出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(sj_reader) Then sj_reader.Close()
        End Try


    End Function

    ''' <summary>
    ''' 根据商品编号和供应商编号,获取供应商记忆单价 ;若没有找到相应的供应商记忆单价,则根据If0ThenGetThisDjType返回相应的系统单价.
    ''' </summary>
    ''' <param name="Spbh"></param>
    ''' <param name="Gysbh"></param>
    ''' <param name="If0ThenGetThisDjType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Get_Gys_dj(ByVal Spbh As String _
                             , ByVal Gysbh As String _
                             , ByVal If0ThenGetThisDjType As String _
                             ) As Decimal

        If Spbh = "" Then Return 0
        Dim sj_reader As OleDb.OleDbDataReader
        sj_reader = Nothing

        Try

            ' Uses the same lookup-then-fallback pattern as Get_kh_dj, but against the purchase
            ' price table keyed by 供应商编号.
            SqlStr = "select [单价]  " & _
                     " from [wj进货单价]" & _
                     " where [商品编号]='" & Replace(Spbh, "'", "''") & "'" & _
                     " and [供应商编号]='" & Replace(Gysbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, sj_reader)
            If sj_reader.HasRows = False Then
                If If0ThenGetThisDjType = "" Then
                    Return 0
                Else
                    Return Get_Sp_Dj(Spbh, If0ThenGetThisDjType)
                End If
            End If
            sj_reader.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(sj_reader("单价"))
        Catch ex As Exception
            MsgBox("读取供应商记忆单价时出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(sj_reader) Then sj_reader.Close()
        End Try

    End Function

    Public Function Get_SpJh_LastGys_Mc_Text(ByVal Spbh As String) As String

        If Spbh = "" Then Return ""
        Dim gys_text As String = ""
        Dim con_read As OleDb.OleDbDataReader = Nothing

        Try

            ' Sorting by 日期 descending with top 1 picks the supplier of the most recent
            ' purchase-price row. The left join keeps rows whose supplier number has no 供应商信息
            ' match, so the name field can be null.
            SqlStr = "select top 1 gys.供应商 " & _
                      " from wj进货单价 as jhj left join 供应商信息 as gys on jhj.供应商编号=gys.供应商编号 " & _
                      " where jhj.商品编号='" & Replace(Spbh, "'", "''") & "'"
            SqlStr = SqlStr & " order by jhj.日期 desc "
            CNmain.RunSql(SqlStr.ToString, con_read)
            If con_read.HasRows Then
                con_read.Read()
                Return OC_DbFiledVal_Ret_StrVal(con_read("供应商"))
            Else
                Return ""
            End If
        Catch ex As Exception
            MsgBox("读取商品的最新进货一个供应商名称时出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(con_read) Then con_read.Close()
        End Try

    End Function


    Public Function Get_SpJh_ALLGys_Mc_Text(ByVal Spbh As String) As String

        If Spbh = "" Then Return ""
        Dim gys_text As String = ""
        Dim con_read As OleDb.OleDbDataReader = Nothing

        Try

            ' Gives one name per purchase-price row, so a supplier with several rows appears
            ' several times, in the order the database returns them.
            SqlStr = "select gys.供应商  " & _
                      " from wj进货单价 as jhj left join 供应商信息 as gys on jhj.供应商编号=gys.供应商编号 " & _
                      " where jhj.商品编号='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, con_read)
            Do While con_read.Read()
                gys_text = gys_text & OC_DbFiledVal_Ret_StrVal(con_read("供应商")) & ","
            Loop
            ' Removes the trailing comma added by the loop; for example "A,B," becomes "A,B". A
            ' leading comma left by a blank first name is also removed.
            gys_text = gys_text.Trim(",")
            Return gys_text
        Catch ex As Exception
            MsgBox("读取商品的供应商名称时出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            ' Because the return type is String, the 0 returned after an error reaches the caller
            ' as the text "0".
            Return 0
        Finally
            If Not IsNothing(con_read) Then con_read.Close()
        End Try

    End Function

    Public Function Get_SpJh_ALLGys_Mc_Jhj_SL_Text(ByVal Spbh As String) As String

        If Spbh = "" Then Return ""
        Dim gys_text As String = ""
        Dim con_read As OleDb.OleDbDataReader = Nothing

        Try

            SqlStr = "select gys.供应商,jhj.单价,数量  " & _
                      " from wj进货单价 as jhj left join 供应商信息 as gys on jhj.供应商编号=gys.供应商编号 " & _
                      " where jhj.商品编号='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, con_read)
            Do While con_read.Read()
                ' Each row becomes one line of "name , price , quantity". The price uses the
                ' LOA_Str_dj_xsd format and the quantity uses OC_format_Num.
                gys_text = gys_text & OC_DbFiledVal_Ret_StrVal(con_read("供应商")) & " , " & OC_DbFiledVal_Ret_DecimalVal(con_read("单价")).ToString(LOA_Str_dj_xsd) & " , " & OC_DbFiledVal_Ret_DecimalVal(con_read("数量")).ToString(OC_format_Num) & vbCrLf
            Loop
            ' Trimming with the CR and LF characters strips the final line break, along with any
            ' CR or LF at either end of the text.
            gys_text = gys_text.Trim(vbCrLf.ToCharArray())
            Return gys_text
        Catch ex As Exception
            MsgBox("读取商品的供应商名称时出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(con_read) Then con_read.Close()
        End Try

    End Function



End Class

' Stores, lists, loads and deletes suspended sales (挂单) in two tables: a header row in 挂单总表 and
' one row per item in 挂单明细表, joined by 单据编号. JYGQ_save generates the number and writes both
' tables, Read_Jygq_RecNum counts headers, and JYGQ_read_GdZB lists the headers this machine may
' see. JYGQ_read_simp loads one sale with its lines and can delete it afterwards, and
' JYGQ_del_simp deletes one without reading it. Each SQL text is built by concatenation, with
' string values passed through SqlText first. Each public function reports errors in a message box
' and returns 0 or False instead of throwing.
Option Compare Text

Imports WindowsApplication1.MyProg

Namespace MyQTLS
Module Mdl_QTLS
    '挂单数量
    Public Function Read_Jygq_RecNum(ByVal StoreName As String, ByVal Jqbh As String) As Long
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim sql As String
        Dim has_where As Boolean

        ' has_where records whether a WHERE clause was already added, so the machine filter joins
        ' with AND instead of starting a second WHERE.
        has_where = False

        Try
            If Not IsNothing(dr) Then
                dr.Close()
            End If

            sql = "select count(*) as recnum from 挂单总表 "

            ' An empty name or 所有门店 means no store filter; Option Compare Text makes these string
            ' comparisons case-insensitive.
            If StoreName <> "" And StoreName <> "所有门店" Then
                has_where = True
                sql = sql + " where 门店名称='" + SqlText(StoreName) + "'"
            End If

            ' Example: StoreName A with Jqbh 01 gives "where 门店名称='A' and 机器编号='01'", while an
            ' empty StoreName with Jqbh 01 gives "where 机器编号='01'".
            If Jqbh <> "" And Jqbh <> "所有" Then
                sql &= IIf(has_where, " and ", " where ") & " 机器编号='" & SqlText(Jqbh) & "'"
            End If

            CNmain.RunSql(sql, dr)
            ' A count(*) query yields one row even when nothing matches, so the count normally
            ' comes from the Else branch; 0 is also returned after any exception.
            If Not dr.HasRows Then
                Return 0
            Else
                dr.Read()
                Return OC_DbFiledVal_Ret_LongVal(dr("recnum"))
            End If
        Catch ex As Exception
            MessageBox.Show("读取挂单记录失败!" & vbCrLf & vbCrLf & ex.Message)
            Return 0
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try
    End Function

    '挂单操作
    Public Function JYGQ_save(ByVal JYGQ As _JYGQ_REC) As Boolean
        Try
            Dim OC_Curr_GDDJ As String
            Dim sql As String
            Dim i As Integer

            sql = ""
            ' The number is GD_ followed by the current time in OC_format_DateTime, and the same
            ' value goes into the header and every detail row so they can be joined later.
            OC_Curr_GDDJ = "GD_" & Now().ToString(OC_format_DateTime) & ""

            '挂单总表
            sql = "insert into 挂单总表 (单据编号,门店名称,机器编号,客户名称,原单号,挂单备注,取单日期,挂单日期,合计数量,合计金额,会员卡号,会员信息,仓库,单据备注,退货,业务员,交易折扣,工号" & _
                ") values ("
            ' Strings pass through SqlText, dates are formatted with OC_format_DateTime, and
            ' numeric and Boolean fields are concatenated without quotes.
            sql = sql & "'" & OC_Curr_GDDJ & "','" & SqlText(JYGQ.Gdstorename) & "','" & SqlText(JYGQ.Gdjqbh) & "','" & SqlText(JYGQ.Khmc) & "','" & SqlText(JYGQ.Soudjbh) & "','" & SqlText(JYGQ.Gdbz) & "','" & JYGQ.Qdrq.ToString(OC_format_DateTime) & "','" & JYGQ.rq.ToString(OC_format_DateTime) & "'"
            sql = sql & "," & JYGQ.hjsl & "," & JYGQ.hjje & ",'" & SqlText(JYGQ.hykh) & "','" & SqlText(JYGQ.hy_info) & "','" & SqlText(JYGQ.ck) & "','" & SqlText(JYGQ.djbz) & "'," & JYGQ.th_flag & ",'" & SqlText(JYGQ.ywy) & "'," & JYGQ.jyzk & ",'" & SqlText(JYGQ.gh) & "')"
            ' The header is inserted before the lines; if a later insert throws, the catch returns
            ' False and rows already written remain.
            CNmain.RunSql(sql)


            '挂单明细表
            For i = 0 To JYGQ.Add_Row_Field.GetUpperBound(0)
                ' The loop covers indices 0 to the upper bound of Add_Row_Field, so that array
                ' must be allocated; a three-element array gives three detail inserts.
                sql = "insert into 挂单明细表 (单据编号,商品编号,数量,单价,折扣,活动名称,活动类型) values ("
                sql = sql & "'" & OC_Curr_GDDJ & "','" & SqlText(JYGQ.Add_Row_Field(i).spbh) & "'," & JYGQ.Add_Row_Field(i).sl & "," & JYGQ.Add_Row_Field(i).Dj & "," & JYGQ.Add_Row_Field(i).Zk & ",'" & SqlText(JYGQ.Add_Row_Field(i).HDname) & "','" & SqlText(JYGQ.Add_Row_Field(i).HDtype) & "')"
                CNmain.RunSql(sql)
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show("挂单操作失败!" & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    '读取挂单表
    Public Function JYGQ_read_GdZB(ByVal StoreName As String, ByRef JYGQ() As _JYGQ_REC) As Boolean
        Dim i As Integer
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim sql As String

        Try
            If Not IsNothing(dr) Then
                dr.Close()
            End If

            sql = "select 单据编号,门店名称,机器编号,客户名称,原单号,挂单备注,取单日期,挂单日期,合计数量,合计金额,会员卡号,会员信息,仓库,单据备注,退货,业务员,交易折扣,工号 from 挂单总表 "

            ' This setting chooses which suspended sales are visible: 所有机器 adds no filter,
            ' 同一个门店所有机器 filters by store only, and any other value filters by both this machine's
            ' OC_Curr_jqbh and the store.
            Select Case LOA_Str_QTLS_Allow_JYTC_Computer
                Case "所有机器"
                Case "同一个门店所有机器"
                    sql = sql & " where 门店名称='" & SqlText(StoreName) & "'"
                Case Else   '单机
                    sql = sql & " where 机器编号='" & SqlText(OC_Curr_jqbh) & "'"
                    sql = sql & " and 门店名称='" & SqlText(StoreName) & "'"
            End Select

            ' Oldest suspension first, so index 0 of the returned array is the earliest.
            sql = sql & " order by 挂单日期"

            CNmain.RunSql(sql, dr)
            If Not dr.HasRows Then
                ' When nothing matches, JYGQ is left as the caller passed it and False is returned
                ' after the message.
                MessageBox.Show("无挂单记录!")
                Return False
            Else
                ' i starts at -1 so the first row resizes JYGQ to a single element at index 0;
                ' each later row grows it by one while keeping earlier rows.
                i = -1
                While dr.Read
                    i = i + 1
                    ReDim Preserve JYGQ(i)
                    ' Only header fields are assigned here; this method does not set
                    ' Add_Row_Field, which JYGQ_read_simp loads.
                    JYGQ(i).GdDjbh = dr("单据编号")
                    JYGQ(i).Gdstorename = dr("门店名称")
                    JYGQ(i).Gdjqbh = dr("机器编号")
                    JYGQ(i).Khmc = dr("客户名称")
                    JYGQ(i).Soudjbh = dr("原单号")
                    JYGQ(i).Gdbz = dr("挂单备注")
                    JYGQ(i).Qdrq = OC_DbFiledVal_Ret_DateVal(dr("取单日期"))
                    JYGQ(i).rq = OC_DbFiledVal_Ret_DateVal(dr("挂单日期"))
                    JYGQ(i).hjsl = OC_DbFiledVal_Ret_DecimalVal(dr("合计数量"))
                    JYGQ(i).hjje = OC_DbFiledVal_Ret_DecimalVal(dr("合计金额"))
                    JYGQ(i).hykh = dr("会员卡号")
                    JYGQ(i).hy_info = dr("会员信息")
                    JYGQ(i).ck = dr("仓库")
                    JYGQ(i).djbz = dr("单据备注")
                    JYGQ(i).th_flag = OC_DbFiledVal_Ret_BooleanVal(dr("退货"))
                    JYGQ(i).ywy = dr("业务员")
                    JYGQ(i).jyzk = OC_DbFiledVal_Ret_DecimalVal(dr("交易折扣"))
                    JYGQ(i).gh = OC_DbFiledVal_Ret_StrVal(dr("工号"))
                End While
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("读取挂单操作失败!" & vbCrLf & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Loads one suspended sale by number into JYGQ, header first and then its lines, and when
    ''' del_flag is True removes both from the tables after a full read, so the same number cannot
    ''' be read again.
    ''' </summary>
    Public Function JYGQ_read_simp(ByVal djbh As String, ByVal del_flag As Boolean, ByRef JYGQ As _JYGQ_REC) As Boolean
        Dim i As Integer
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim sql As String

        Try
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            sql = "select 单据编号,门店名称,机器编号,客户名称,原单号,挂单备注,取单日期,挂单日期,合计数量,合计金额,会员卡号,会员信息,仓库,单据备注,退货,业务员,交易折扣,工号 from 挂单总表 where 单据编号='" + SqlText(djbh) + "'"
            CNmain.RunSql(sql, dr)
            If Not dr.HasRows Then
                MessageBox.Show("不能读取到这笔挂单记录!")
                Return False
            End If
            dr.Read()
            ' GdDjbh is taken from the argument rather than the row; the WHERE clause makes the
            ' two equal.
            JYGQ.GdDjbh = djbh
            JYGQ.Gdstorename = dr("门店名称")
            JYGQ.Gdjqbh = dr("机器编号")
            JYGQ.Khmc = dr("客户名称")
            JYGQ.Soudjbh = dr("原单号")
            JYGQ.Gdbz = dr("挂单备注")
            JYGQ.Qdrq = OC_DbFiledVal_Ret_DateVal(dr("取单日期"))
            JYGQ.rq = OC_DbFiledVal_Ret_DateVal(dr("挂单日期"))
            JYGQ.hjsl = OC_DbFiledVal_Ret_DecimalVal(dr("合计数量"))
            JYGQ.hjje = OC_DbFiledVal_Ret_DecimalVal(dr("合计金额"))
            JYGQ.hykh = dr("会员卡号")
            JYGQ.hy_info = dr("会员信息")
            JYGQ.ck = dr("仓库")
            JYGQ.djbz = dr("单据备注")
            JYGQ.th_flag = OC_DbFiledVal_Ret_BooleanVal(dr("退货"))
            JYGQ.ywy = dr("业务员")
            JYGQ.jyzk = OC_DbFiledVal_Ret_DecimalVal(dr("交易折扣"))
            JYGQ.gh = OC_DbFiledVal_Ret_StrVal(dr("工号"))

            ' Add_Row_Field is reset to one empty element and i to -1, so the first detail row
            ' lands at index 0 and lines from an earlier use of JYGQ are dropped.
            ReDim JYGQ.Add_Row_Field(0)
            i = -1
            ' The header reader is closed before dr is reused for the detail query.
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            sql = "select 单据编号,商品编号,数量,单价,折扣,活动名称,活动类型 from 挂单明细表 where 单据编号='" + SqlText(djbh) + "'"
            CNmain.RunSql(sql, dr)
            ' A header without lines is treated as unreadable: False is returned, the header
            ' fields stay filled, and nothing is deleted even when del_flag is set.
            If Not dr.HasRows Then
                MessageBox.Show("不能读取到这笔挂单记录!")
                Return False
            End If
            While dr.Read
                i = i + 1
                ReDim Preserve JYGQ.Add_Row_Field(i)
                JYGQ.Add_Row_Field(i).spbh = dr("商品编号")
                JYGQ.Add_Row_Field(i).sl = OC_DbFiledVal_Ret_DecimalVal(dr("数量"))
                JYGQ.Add_Row_Field(i).Dj = OC_DbFiledVal_Ret_DecimalVal(dr("单价"))
                JYGQ.Add_Row_Field(i).Zk = OC_DbFiledVal_Ret_DecimalVal(dr("折扣"))
                JYGQ.Add_Row_Field(i).HDname = dr("活动名称")
                JYGQ.Add_Row_Field(i).HDtype = dr("活动类型")
            End While

            ' Deletion happens only after both reads succeeded, header rows before detail rows.
            If del_flag Then
                CNmain.RunSql("delete * from 挂单总表 where 单据编号='" + SqlText(djbh) + "'")
                CNmain.RunSql("delete * from 挂单明细表 where 单据编号='" + SqlText(djbh) + "'")
            End If
            Return True

        Catch ex As Exception
            MessageBox.Show("读取挂单操作失败!" & vbCrLf & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Deletes header and lines by number without reading them first; a number that matches nothing
    ''' still returns True.
    ''' </summary>
    Public Function JYGQ_del_simp(ByVal djbh As String) As Boolean
        Try
            CNmain.RunSql("delete * from 挂单总表 where 单据编号='" + SqlText(djbh) + "'")
            CNmain.RunSql("delete * from 挂单明细表 where 单据编号='" + SqlText(djbh) + "'")
            Return True
        Catch ex As Exception
            MessageBox.Show("删除挂单操作失败!" & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. ab'c
    ''' becomes ab''c.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

#Region "数据结构定义"
    '交易挂起记录
    Public Structure _JYGQ_REC
        Dim GdDjbh As String    '单据编号
        Dim Gdstorename As String   '门店名称 
        Dim Gdjqbh As String    '机器编号
        Dim Khmc As String  '客户名称
        Dim Soudjbh As String '原单号
        Dim Gdbz As String  '挂单备注
        Dim Qdrq As Date    '取单日期
        Dim rq As Date    '挂单日期
        Dim hjsl As Decimal
        Dim hjje As Decimal
        Dim hykh As String
        Dim hy_info As String
        Dim ck As String
        Dim djbz As String
        Dim th_flag As Boolean
        Dim ywy As String
        Dim jyzk As Decimal '交易折扣
        Dim gh As String
        ''' <summary>
        ''' Detail lines: JYGQ_save writes indices 0 to the upper bound, JYGQ_read_simp rebuilds it
        ''' from 挂单明细表, and JYGQ_read_GdZB does not assign it.
        ''' </summary>
        Dim Add_Row_Field() As _Ret_Input_Val   '挂单明细
    End Structure
#End Region
End Module
End Namespace

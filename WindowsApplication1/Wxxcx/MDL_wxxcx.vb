' Manages documents waiting to be imported, kept as header rows in 单据待处理导入汇总 and detail rows in
' 单据待处理导入明细, both keyed by 单据编号. deldj removes one document or a bulk set from both tables.
' read_dj loads one document into the shared DJinfo, whose header fields and djmx lines callers
' read after it returns True.
Option Compare Text

Imports WindowsApplication1.MyProg

Namespace Wxxcx
Module MDL_wxxcx
    Public Structure _djzb
        Dim send_rqsj As Date
        Dim ywlx As String
        Dim djbh As String
        Dim hjsl As Decimal
        Dim hjje As Decimal
        Dim bz As String
        Dim ckname As String
        Dim send_id As String
        Dim dwbh As String
        Dim djmx() As _djmx
    End Structure
    Public Structure _djmx
        Dim djbh As String
        Dim spbh As String
        Dim sl As Decimal
        Dim dj As Decimal
        Dim zk As Decimal
        Dim je As Decimal
        Dim bz As String
        Dim sl2 As Decimal
    End Structure
    ''' <summary>
    ''' Shared result of read_dj; each successful read overwrites it, and a read that finds no
    ''' header leaves it unchanged.
    ''' </summary>
    Public DJinfo As _djzb

    Public Function deldj(ByVal djbh As String) As Boolean
        Try
            ' An empty djbh deletes every row whose 业务类型 is not 自助下单 from both tables; otherwise
            ' only rows with that 单据编号 are deleted.
            CNmain.RunSql("delete * from 单据待处理导入汇总 " & IIf(djbh = "", " where 业务类型 <> '自助下单'", " where 单据编号='" + SqlText(djbh) + "'"))
            CNmain.RunSql("delete * from 单据待处理导入明细 " & IIf(djbh = "", " where 业务类型 <> '自助下单'", " where 单据编号='" + SqlText(djbh) + "'"))
            Return True
        Catch ex As Exception
            MessageBox.Show("传入单据删除失败!" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Public Function read_dj(ByVal djbh As String) As Boolean
        Dim a1 As String
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim i As Integer

        Try
            If djbh = "" Then
                MessageBox.Show("请先选择表格中的单据！")
                Return False
            End If

            '读取抬头
            a1 = ""
            a1 = "select 传入时间,业务类型,单据编号,合计数量,合计金额,备注,仓库,传入帐号,单位编号"
            a1 = a1 & " from 单据待处理导入汇总 where 单据编号='" & SqlText(djbh) & "'"
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            CNmain.RunSql(a1, dr)
            ' A missing header returns False without a message, unlike the empty-number case
            ' above.
            If Not dr.HasRows Then
                Return False
            End If
            dr.Read()
            ' Only the date goes through a conversion helper; the other columns are assigned
            ' directly, so a DBNull in one of them throws, the catch shows the error and returns
            ' False, and DJinfo is left partly updated.
            DJinfo.send_rqsj = OC_DbFiledVal_Ret_DateVal(dr("传入时间"))
            DJinfo.ywlx = dr("业务类型")
            DJinfo.djbh = dr("单据编号")
            DJinfo.hjsl = dr("合计数量")
            DJinfo.hjje = dr("合计金额")
            DJinfo.bz = dr("备注")
            DJinfo.ckname = dr("仓库")
            DJinfo.send_id = dr("传入帐号")
            DJinfo.dwbh = dr("单位编号")

            '读取明细
            a1 = "select 单据编号,[商品编号],[数量],[单价],[折扣],[金额],[备注],数量2"
            a1 = a1 & " from 单据待处理导入明细 where 单据编号='" & SqlText(djbh) & "' " & " order by id"
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            CNmain.RunSql(a1, dr)
            ' Lines are read in id order. If the document has no detail rows, djmx is left empty.
            DJinfo.djmx = Nothing
            i = -1
            While dr.Read
                i = i + 1
                ' Each row grows djmx by one element while keeping earlier ones, starting at index
                ' 0 because i begins at -1.
                ReDim Preserve DJinfo.djmx(i)
                With DJinfo.djmx(i)
                    .djbh = dr("单据编号")
                    .spbh = dr("商品编号")
                    .sl = dr("数量")
                    .dj = dr("单价")
                    .zk = dr("折扣")
                    .je = dr("金额")
                    .bz = dr("备注")
                    .sl2 = dr("数量2")
                End With
            End While

            Return True

        Catch ex As Exception
            MessageBox.Show("读取单据失败!" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try

    End Function

    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

End Module
End Namespace

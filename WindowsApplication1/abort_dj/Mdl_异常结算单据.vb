' Keeps an in-memory list of unit-price and discount changes to items within documents, keyed by
' business type, document number and item number, and writes that list to the 异常结算单据 table. insert
' adds or updates an entry, dropping it once the new values match the recorded originals; del
' removes one entry and cls clears them all. savedb inserts one row per entry and can override the
' document number. check_djbh_is_ycjs_flag asks the table whether a document already has any such
' rows. The list is a module-wide array that is Nothing when empty, so every method checks for
' Nothing before indexing it.
Option Compare Text
Imports System.Data.OleDb

Namespace abort_dj
Module Mdl_异常结算单据
    '对原单中的特殊商品的单价和折扣进行修改的类, 目前这个类只用来用于批量零售单,用于删除
    '20160124
    Public djinfo() As _djinfo

    Public Structure _djinfo
        Dim ywlx As String '业务类型
        Dim djbh As String '单据编号
        Dim spbh As String '商品编号
        Dim soudj As Decimal '修改前的单价
        Dim souzk As Decimal '修改前的折扣,为十的整数倍
        Dim newdj As Decimal '修改后的单价
        Dim newzk As Decimal '修改后的折扣,为十的整数倍
        Dim remark As String '说明
    End Structure

    Public Sub cls()
        djinfo = Nothing
    End Sub

    Public Function del(ywlx As String, djbh As String, spbh As String) As Boolean
        '删除某条记录
        Dim loc_int_index As Integer = -1
        Dim loc_tmp_djinfo() As _djinfo
        Dim loc_tmp_int As Integer
        Try
            If IsNothing(djinfo) Then Return True
            For ii As Integer = 0 To djinfo.GetUpperBound(0)
                If ywlx = djinfo(ii).ywlx And djbh = djinfo(ii).djbh And spbh = djinfo(ii).spbh Then
                    loc_int_index = ii
                End If
            Next
            If loc_int_index = -1 Then Return True
            ' Removing the only entry sets the list back to Nothing, keeping the empty-list rule.
            If djinfo.GetUpperBound(0) = 0 And loc_int_index = 0 Then
                djinfo = Nothing
                Return True
            End If
            loc_tmp_djinfo = Nothing
            ReDim loc_tmp_djinfo(djinfo.GetUpperBound(0) - 1)
            loc_tmp_int = -1
            ' Example: with 3 entries and index 1 removed, entries 0 and 2 are copied, giving a
            ' new array with upper bound 1.
            For ii As Integer = 0 To djinfo.GetUpperBound(0)
                If ii <> loc_int_index Then
                    loc_tmp_int = loc_tmp_int + 1
                    ReDim Preserve loc_tmp_djinfo(loc_tmp_int)
                    loc_tmp_djinfo(loc_tmp_int) = djinfo(ii)
                End If
            Next
            djinfo = loc_tmp_djinfo
            Return True
        Catch ex As Exception
            MessageBox.Show("异常结算单据_去除失败!" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' When the new price and discount equal the entry's recorded originals, the entry is removed;
    ''' otherwise it is updated in place or appended.
    ''' </summary>
    Function insert(ywlx As String, djbh As String, spbh As String, soudj As Decimal, souzk As Decimal, newdj As Decimal, newzk As Decimal, remark As String) As Boolean
        Try
            Dim loc_int_i As Integer = -1
            If IsNothing(djinfo) Then
                loc_int_i = 0
                ReDim Preserve djinfo(loc_int_i)
                With djinfo(loc_int_i)
                    .ywlx = ywlx
                    .djbh = djbh
                    .spbh = spbh
                    .soudj = soudj
                    .souzk = souzk
                    .newdj = newdj
                    .newzk = newzk
                    .remark = remark
                End With
            Else
                Dim loc_tmp_is_ok_flag As Boolean = False
                For ii As Integer = 0 To djinfo.GetUpperBound(0)
                    If ywlx = djinfo(ii).ywlx And djbh = djinfo(ii).djbh And spbh = djinfo(ii).spbh Then
                        ' This compares against the stored originals, not the soudj and souzk
                        ' passed in, so reverting an item to its first-recorded values removes the
                        ' entry; Return right after del avoids looping over the shrunk array.
                        If djinfo(ii).souzk = newzk And djinfo(ii).soudj = newdj Then
                            del(ywlx, djbh, spbh)
                            Return True
                        Else
                            loc_tmp_is_ok_flag = True
                            ' The first-recorded originals are kept, and only the new values and
                            ' the remark are replaced.
                            djinfo(ii).newdj = newdj
                            djinfo(ii).newzk = newzk
                            djinfo(ii).remark = remark
                        End If
                    End If
                Next
                If loc_tmp_is_ok_flag = False Then
                    ' No existing entry matched, so the new entry is appended at the end.
                    loc_int_i = djinfo.GetUpperBound(0) + 1
                    ReDim Preserve djinfo(loc_int_i)
                    With djinfo(loc_int_i)
                        .ywlx = ywlx
                        .djbh = djbh
                        .spbh = spbh
                        .souzk = souzk
                        .soudj = soudj
                        .newzk = newzk
                        .newdj = newdj
                        .remark = remark
                    End With
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("异常结算单据_记录失败!" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Public Function check_djbh_is_ycjs_flag(ywlx As String, djbh As String) As Boolean
        Dim rd As OleDbDataReader = Nothing
        Dim loc_str_sql As String = ""
        Try
            ' Single quotes are doubled so that the values cannot end the SQL string literal.
            loc_str_sql = "select top 1 单据编号 from 异常结算单据  where 业务类型='" & Replace(ywlx, "'", "''") & "' and 单据编号='" & Replace(djbh, "'", "''") & "'"
            CNmain.RunSql(loc_str_sql, rd)
            ' The return value is computed before Finally closes the reader; on any error the
            ' message is shown and False is returned.
            Return rd.HasRows
        Catch ex As Exception
            MessageBox.Show("检查单据是否异常结算失败!" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rd) Then
                rd.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The list is left intact after saving, so the caller must call cls to start a new set.
    ''' </summary>
    Function savedb(djbh As String) As Boolean
        Dim loc_Str_sql As String = ""
        Try
            If IsNothing(djinfo) Then Return True
            For ii As Integer = 0 To djinfo.GetUpperBound(0)
                ' An empty djbh keeps each entry's own document number; a non-empty one is written
                ' to every row instead. Decimals are joined in as text, not as parameters.
                loc_Str_sql = "insert into 异常结算单据 (业务类型,单据编号,商品编号,原单价,原折扣,新单价,新折扣,事件说明) values ('" & Replace(djinfo(ii).ywlx, "'", "''") & "','" & Replace(CStr(IIf(djbh = "", djinfo(ii).djbh, djbh)), "'", "''") & "','" & Replace(djinfo(ii).spbh, "'", "''") & "'," & djinfo(ii).soudj & "," & djinfo(ii).souzk & "," & djinfo(ii).newdj & "," & djinfo(ii).newzk & ",'" & Replace(djinfo(ii).remark, "'", "''") & "')"
                ' Each row is a separate statement, so a failure midway leaves the earlier rows
                ' inserted and returns False.
                CNmain.RunSql(loc_Str_sql)
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("异常结算单据_保存失败!" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

End Module
End Namespace

Option Compare Text
Imports System.Data.OleDb

''' <summary>
''' 表格列顺序：把一个表格的列顺序、列宽、显示与对齐保存到 col_order.mdb 的 列顺序表，
''' 以"窗口名.表格名"这样的表名称为键；下次打开时按保存的值恢复。
''' 列顺序表 (表名称, 列名称, 列序号, 列宽, 列显示, 列对齐)，一列一行。
''' </summary>
Public Class Class_Col_Order
    Private P_Dgv As DataGridView
    Private P_Table_Name As String = ""

    ''' <param name="Dgv">要保存或恢复的表格（只调用 Del_All_table 时可为 Nothing）</param>
    ''' <param name="Table_Name">保存键，通常为 窗口名.表格名；为空时不保存</param>
    Public Sub New(ByVal Dgv As DataGridView, ByVal Table_Name As String)
        P_Dgv = Dgv
        ' Joining with "" turns a Nothing key into "", so the empty-key guards in the other
        ' methods see a plain empty string.
        P_Table_Name = Table_Name & ""
    End Sub

    ''' <summary>打开 col_order.mdb；文件不存在时返回 Nothing。</summary>
    Private Function Open_Col_Db() As MyDB
        ' A missing file is not treated as an error: every caller takes Nothing as "nothing to do"
        ' and returns False without a message.
        If IO.File.Exists(WindowsApplication1.MyVal.Mdl_全局常量.Col_Order_Fn) = False Then Return Nothing
        Dim CN_col As New MyDB
        ' A failed open gives the same Nothing as a missing file, so callers cannot tell the two
        ' apart.
        If CN_col.OpenDb("access", WindowsApplication1.MyVal.Mdl_全局常量.Col_Order_Fn, "admin", WindowsApplication1.MyRunTimes.Mdl_加密.Mdb_Pass, "") = False Then Return Nothing
        Return CN_col
    End Function

    ''' <summary>删除所有表格保存的列顺序（系统表格式更新后调用）。</summary>
    Public Function Del_All_table() As Boolean
        Dim CN_col As MyDB = Nothing
        Try
            CN_col = Open_Col_Db()
            If CN_col Is Nothing Then Return False
            ' There is no where clause, so the saved layout of every grid is removed.
            CN_col.RunSql("delete from 列顺序表")
            Return True
        Catch ex As Exception
            MsgBox("清除表格列顺序失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' The connection is closed on each path, including the Return True, whenever one was
            ' opened.
            If CN_col IsNot Nothing Then CN_col.Close()
        End Try
    End Function

    ''' <summary>删除本表格保存的列顺序（恢复默认）。</summary>
    Public Function Del_table() As Boolean
        Dim CN_col As MyDB = Nothing
        ' The key is checked before the database is opened, so a grid without a key never touches
        ' the file.
        If P_Table_Name = "" Then Return False
        Try
            CN_col = Open_Col_Db()
            If CN_col Is Nothing Then Return False
            CN_col.RunSql_Para("delete from 列顺序表 where 表名称=?", P_Table_Name)
            Return True
        Catch ex As Exception
            MsgBox("清除表格列顺序失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If CN_col IsNot Nothing Then CN_col.Close()
        End Try
    End Function

    ''' <summary>保存本表格当前的列顺序、列宽、显示与对齐。</summary>
    Public Function Save_Col_Order() As Boolean
        Dim CN_col As MyDB = Nothing
        If P_Dgv Is Nothing OrElse P_Table_Name = "" Then Return False
        Try
            CN_col = Open_Col_Db()
            If CN_col Is Nothing Then Return False
            ' The delete and the inserts share one transaction. If an insert fails, the Rollback
            ' in the Catch keeps the previous layout instead of leaving a partial one.
            CN_col.BeginTransaction()
            CN_col.RunSql_Para("delete from 列顺序表 where 表名称=?", P_Table_Name)
            ' Rows are written in display order, so 列序号 is the on-screen position. For example, a
            ' column with Index 3 shown first gets 列序号 0.
            Dim Cols As List(Of DataGridViewColumn) = Get_Col_Order(P_Dgv)
            For I As Integer = 0 To Cols.Count - 1
                CN_col.RunSql_Para("insert into 列顺序表 (表名称,列名称,列序号,列宽,列显示,列对齐) values (?,?,?,?,?,?)",
                                   P_Table_Name, Cols(I).Name, I, Cols(I).Width, IIf(Cols(I).Visible, 1, 0), Alig_To_Str(Cols(I).DefaultCellStyle.Alignment))
            Next
            CN_col.Commit()
            Return True
        Catch ex As Exception
            ' CN_col is still Nothing when the exception came before a connection was returned, so
            ' Rollback is skipped then.
            If CN_col IsNot Nothing Then CN_col.Rollback()
            MsgBox("保存表格列顺序失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If CN_col IsNot Nothing Then CN_col.Close()
        End Try
    End Function

    ''' <summary>按保存的值恢复本表格的列顺序、列宽、显示与对齐；没有保存时返回 False。</summary>
    Public Function Load_Col_Order() As Boolean
        Dim CN_col As MyDB = Nothing
        Dim rs As OleDbDataReader = Nothing
        Dim Col_Name As String
        Dim Have_Rows As Boolean = False
        If P_Dgv Is Nothing OrElse P_Table_Name = "" Then Return False
        Try
            CN_col = Open_Col_Db()
            If CN_col Is Nothing Then Return False
            Dim Order As New List(Of String)
            ' Sorting by 列序号 makes Order follow the saved display order.
            rs = CN_col.RunSql_Para_Reader("select * from 列顺序表 where 表名称=? order by 列序号", P_Table_Name)
            Do While rs.Read
                Col_Name = OC_DbFiledVal_Ret_StrVal(rs.Item("列名称"))
                ' Saved names the grid no longer has are skipped, and a repeated name keeps only
                ' its first row. Order therefore holds only real columns, each once, which
                ' Set_Col_Order needs.
                If P_Dgv.Columns.Contains(Col_Name) = False OrElse Order.Contains(Col_Name) Then Continue Do
                Have_Rows = True
                Order.Add(Col_Name)
                With P_Dgv.Columns(Col_Name)
                    ' A saved width of 0 or less leaves the column's current width.
                    If OC_DbFiledVal_Ret_IntegetVal(rs.Item("列宽")) > 0 Then .Width = OC_DbFiledVal_Ret_IntegetVal(rs.Item("列宽"))
                    ' Any nonzero 列显示 means the column is shown.
                    .Visible = (OC_DbFiledVal_Ret_IntegetVal(rs.Item("列显示")) <> 0)
                    ' An empty 列对齐, written for NotSet, keeps the current alignment instead of
                    ' falling into Str_To_Alig's MiddleLeft.
                    If OC_DbFiledVal_Ret_StrVal(rs.Item("列对齐")) <> "" Then
                        .DefaultCellStyle.Alignment = Str_To_Alig(OC_DbFiledVal_Ret_StrVal(rs.Item("列对齐")))
                    End If
                End With
            Loop
            ' Have_Rows is set only when some saved row matched a current column. If every saved
            ' column is gone, the grid is left as it is and False is returned.
            If Have_Rows Then
                ' Columns the saved order does not know (added later) follow the saved ones in their current order.
                For Each Col As DataGridViewColumn In Get_Col_Order(P_Dgv)
                    If Order.Contains(Col.Name) = False Then Order.Add(Col.Name)
                Next
                ' Order lists every column exactly once. For example, saved C,A with grid A,B,C
                ' gives C,A,B.
                Set_Col_Order(P_Dgv, Order)
            End If
            Return Have_Rows
        Catch ex As Exception
            MsgBox("读取表格列顺序失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' The reader is closed before its connection.
            If rs IsNot Nothing Then rs.Close()
            If CN_col IsNot Nothing Then CN_col.Close()
        End Try
    End Function

    ''' <summary>表格的列按显示顺序排列（显示序号相同时按列的原始顺序）。</summary>
    Public Shared Function Get_Col_Order(ByVal Dgv As DataGridView) As List(Of DataGridViewColumn)
        ' ThenBy(Index) gives a fixed order when several columns share a DisplayIndex.
        Return Dgv.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(C) C.DisplayIndex).ThenBy(Function(C) C.Index).ToList
    End Function

    ''' <summary>
    ''' 按 Col_Names 的先后排列表格的列（Col_Names 为表格的全部列），依次设定显示序号 0,1,2...
    ''' Mono 的表格把显示序号相同的列按列的原始顺序排，很多顺序设不出来；这时先把列本身
    ''' 按要求的顺序移开再插回（绑定的数据不变），再设显示序号。
    ''' </summary>
    Public Shared Sub Set_Col_Order(ByVal Dgv As DataGridView, ByVal Col_Names As List(Of String))
        ' Each name must exist in the grid and appear once; a missing name gives no column for the
        ' DisplayIndex assignment below.
        Dim Cols As List(Of DataGridViewColumn) = Col_Names.Select(Function(N) Dgv.Columns(N)).ToList
        For I As Integer = 0 To Cols.Count - 1
            Cols(I).DisplayIndex = I
        Next
        ' The columns are moved only if setting DisplayIndex alone did not give the requested
        ' order.
        If Get_Col_Order(Dgv).SequenceEqual(Cols) Then Exit Sub
        ' Any pending cell edit is committed before columns are removed.
        Dgv.EndEdit()
        For I As Integer = 0 To Cols.Count - 1
            If Cols(I).Index <> I Then
                ' The current cell is cleared only when it lies in the column about to be removed.
                If Dgv.CurrentCell IsNot Nothing AndAlso Dgv.CurrentCell.ColumnIndex = Cols(I).Index Then Dgv.CurrentCell = Nothing
                Dgv.Columns.Remove(Cols(I))
                Dgv.Columns.Insert(I, Cols(I))
            End If
        Next
        ' DisplayIndex is assigned again because the Remove and Insert steps change it.
        For I As Integer = 0 To Cols.Count - 1
            Cols(I).DisplayIndex = I
        Next
    End Sub

    ''' <summary>对齐方式转为 左/中/右（与 表格格式.对齐 的写法相同）。</summary>
    Public Shared Function Alig_To_Str(ByVal Alig As DataGridViewContentAlignment) As String
        ' Only the horizontal part is kept, so a Top- or Bottom- alignment comes back as Middle
        ' after saving and loading.
        Select Case Alig
            Case DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.BottomCenter
                Return "中"
            Case DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.BottomRight
                Return "右"
            Case DataGridViewContentAlignment.NotSet
                Return ""
            ' This branch covers the three Left values.
            Case Else
                Return "左"
        End Select
    End Function

    ''' <summary>左/中/右 转为对齐方式。</summary>
    Public Shared Function Str_To_Alig(ByVal Alig As String) As DataGridViewContentAlignment
        Select Case Alig
            Case "中" : Return DataGridViewContentAlignment.MiddleCenter
            Case "右" : Return DataGridViewContentAlignment.MiddleRight
            ' Any other text, "左" included, becomes MiddleLeft.
            Case Else : Return DataGridViewContentAlignment.MiddleLeft
        End Select
    End Function
End Class

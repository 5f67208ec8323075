Option Compare Text
Imports System.Data.OleDb

''' <summary>
''' 读取器 → DataTable → DataGridView。调用方先设定 T_ 字段，再调用 OC_ 方法：
''' OC_SQLreader_fill_DT 把 T_SQLreader 读入 T_Dt，OC_DT_Add_SumRow 在 T_Dt 末尾加合计行，
''' OC_Dt_To_Dgv 把 T_Dt 绑定到 T_Dgv（序号列、选取列、表格格式、保存的列顺序）。
''' 合计行总在最后一行，序号为空；表头点击排序（DGVColumnHeaderMouseClick）时合计行保持在最后。
''' </summary>
Public Class Class_SQLRD_DT_DGV
    ''' <summary>数据来源读取器（OC_SQLreader_fill_DT 读取，不关闭）</summary>
    Public T_SQLreader As OleDbDataReader
    ''' <summary>
    ''' T_Dt is the table that is filled, summed and bound in turn. It is created when Nothing by
    ''' OC_SQLreader_fill_DT and OC_Dt_To_Dgv.
    ''' </summary>
    Public T_Dt As DataTable
    ''' <summary>
    ''' T_Dgv is the grid that OC_Dt_To_Dgv binds. Without it, the grid methods return False.
    ''' </summary>
    Public T_Dgv As DataGridView
    ''' <summary>保存列顺序的键（通常为 窗口名.表格名）；为空时不读取保存的列顺序</summary>
    Public T_table_Name As String = ""
    ''' <summary>加入"序号"列并编号</summary>
    Public T_Add_NO As Boolean = False
    ''' <summary>加入可勾选的"选取"列</summary>
    Public T_Add_Select As Boolean = False
    ''' <summary>
    ''' This value is copied to T_Dgv.RowHeadersVisible on each OC_Dt_To_Dgv.
    ''' </summary>
    Public T_RowHeadersVisible As Boolean = True
    ''' <summary>合计行中要求和的列</summary>
    Public T_Sumcol_hjcols() As String = New String() {}
    ''' <summary>合计行中写"合计"字样的列</summary>
    Public T_Sumcol_Text As String = ""
    ''' <summary>各列默认是否显示（与 T_DGVCOL_name 一一对应）</summary>
    Public T_DGVCOL_DispFlag() As Boolean
    ''' <summary>
    ''' Names are matched by index with T_DGVCOL_DispFlag. Names not found among the grid columns
    ''' are skipped.
    ''' </summary>
    Public T_DGVCOL_name() As String

    ''' <summary>
    ''' Besides naming the column, a null value in it is one of the tests Find_SumRow uses to
    ''' recognise a copied sum row.
    ''' </summary>
    Public Const Con_XH_ColName As String = "序号"
    Public Const Con_Select_ColName As String = "选取"
    Public Const Con_Sum_Label As String = "合计"

    ' DataTable.ExtendedProperties keys (copied by DataTable.Copy)
    Private Const Ext_SumRow As String = "OC_SumRow"
    ''' <summary>
    ''' Find_SumRow returns Nothing whenever this key is absent.
    ''' </summary>
    Private Const Ext_Has_SumRow As String = "OC_Has_SumRow"
    ''' <summary>
    ''' The stored text column and label let Find_SumRow recognise the sum row by its content.
    ''' </summary>
    Private Const Ext_Sumcol_Text As String = "OC_Sumcol_Text"
    Private Const Ext_Sum_Label As String = "OC_Sum_Label"

#Region "读取器 → DataTable"
    ''' <summary>
    ''' 把 T_SQLreader 的所有行读入 T_Dt（T_Dt 为 Nothing 时新建）。已有同名列沿用，其余按读取器的字段类型增加；
    ''' 没有声明类型的数值表达式列（sum、count…）用 Decimal，避免按第一行的类型截断。
    ''' </summary>
    Public Function OC_SQLreader_fill_DT() As Boolean
        ' T_Dt is created before the reader check, so even a False return leaves callers a
        ' non-null table to bind.
        If T_Dt Is Nothing Then T_Dt = New DataTable
        If T_SQLreader Is Nothing Then Return False
        Dim Col_Index() As Integer
        Dim Col_Type As Type
        Dim Vals() As Object
        Dim I As Integer
        ' Col_Index maps each reader field ordinal to a table column ordinal, so an existing T_Dt
        ' with another column order still fills correctly. For example, a table with columns 数量,
        ' 名称 and a reader returning 名称, 数量 gives {1, 0}.
        ReDim Col_Index(T_SQLreader.FieldCount - 1)
        For I = 0 To T_SQLreader.FieldCount - 1
            Dim Col_Name As String = T_SQLreader.GetName(I)
            If T_Dt.Columns.Contains(Col_Name) = False Then
                Col_Type = T_SQLreader.GetFieldType(I)
                If Col_Type Is Nothing Then Col_Type = GetType(String)
                If Is_Numeric_Type(Col_Type) AndAlso T_SQLreader.GetDataTypeName(I) & "" = "" Then Col_Type = GetType(Decimal)
                T_Dt.Columns.Add(Col_Name, Col_Type)
            End If
            ' Two reader fields with the same name map to the same column, and the later field's
            ' value wins.
            Col_Index(I) = T_Dt.Columns(Col_Name).Ordinal
        Next
        ReDim Vals(T_SQLreader.FieldCount - 1)
        ' BeginLoadData suspends notifications, index upkeep and constraints while rows are added.
        ' The Finally block restores them even if Read or GetValues throws.
        T_Dt.BeginLoadData()
        Try
            Do While T_SQLreader.Read
                T_SQLreader.GetValues(Vals)
                Dim Dr As DataRow = T_Dt.NewRow
                For I = 0 To Vals.GetUpperBound(0)
                    Dr(Col_Index(I)) = IIf(Vals(I) Is Nothing, DBNull.Value, Vals(I))
                Next
                T_Dt.Rows.Add(Dr)
            Loop
        Finally
            T_Dt.EndLoadData()
        End Try
        Return True
    End Function

    Private Shared Function Is_Numeric_Type(ByVal T As Type) As Boolean
        Return T Is GetType(Integer) OrElse T Is GetType(Long) OrElse T Is GetType(Short) OrElse T Is GetType(Byte) _
            OrElse T Is GetType(Double) OrElse T Is GetType(Single) OrElse T Is GetType(Decimal)
    End Function

    ''' <summary>读取器 → DataTable（含合计行） → 表格。</summary>
    Public Function OC_Sqlrd_To_Dgv() As Boolean
        ' A reader of Nothing stops here, so no sum row is built and nothing is rebound.
        If OC_SQLreader_fill_DT() = False Then Return False
        ' Nothing and "" select the T_Sumcol_ fields and the 合计 label. Any earlier sum row is
        ' removed and the new one is appended last. If neither sum columns nor a text column are
        ' set, no sum row is added and the False result is ignored.
        OC_DT_Add_SumRow(Nothing, Nothing, "", "")
        Return OC_Dt_To_Dgv()
    End Function
#End Region

#Region "序号 选取 合计"
    ''' <summary>在 T_Dt 第一列加入"序号"（已有则沿用），按行顺序编号 1..n，合计行不编号。</summary>
    Public Function OC_Dt_Add_No() As Boolean
        If T_Dt Is Nothing Then Return False
        If T_Dt.Columns.Contains(Con_XH_ColName) = False Then
            T_Dt.Columns.Add(Con_XH_ColName, GetType(Integer))
            ' Only a newly added column is moved to ordinal 0. An existing 序号 column keeps its
            ' position but is still renumbered below.
            T_Dt.Columns(Con_XH_ColName).SetOrdinal(0)
        End If
        Dt_XH_Rewrite(T_Dt)
        Return True
    End Function

    ''' <summary>按 Dt 的行顺序重写"序号"，跳过合计行与已删除的行。</summary>
    Private Shared Sub Dt_XH_Rewrite(ByVal Dt As DataTable)
        If Dt Is Nothing OrElse Dt.Columns.Contains(Con_XH_ColName) = False Then Exit Sub
        Dim SumRow As DataRow = Find_SumRow(Dt)
        Dim N As Integer = 0
        ' The column is made writable first, so numbering still works on a column set to
        ' read-only.
        Dt.Columns(Con_XH_ColName).ReadOnly = False
        For Each Dr As DataRow In Dt.Rows
            ' Reading a Deleted row's current values throws, so such rows are skipped rather than
            ' numbered.
            If Dr.RowState = DataRowState.Deleted Then Continue For
            If Dr Is SumRow Then
                Dr(Con_XH_ColName) = DBNull.Value
                Continue For
            End If
            N += 1
            ' Rows A, B and then the sum row become 1, 2 and DBNull.
            Dr(Con_XH_ColName) = N
        Next
    End Sub

    ''' <summary>在 T_Dt 加入可勾选的"选取"列（Boolean，默认不选），放在序号之后。</summary>
    Public Function OC_Dt_Add_Select() As Boolean
        If T_Dt Is Nothing Then Return False
        If T_Dt.Columns.Contains(Con_Select_ColName) = False Then
            T_Dt.Columns.Add(Con_Select_ColName, GetType(Boolean))
            ' The ordinal is 1 when 序号 exists, so the order is 序号, 选取; otherwise 选取 becomes the
            ' first column.
            T_Dt.Columns(Con_Select_ColName).SetOrdinal(IIf(T_Dt.Columns.Contains(Con_XH_ColName), 1, 0))
            Dim SumRow As DataRow = Find_SumRow(T_Dt)
            ' Existing rows are set to False only when the column is first added. The sum row
            ' keeps DBNull so it shows no tick.
            For Each Dr As DataRow In T_Dt.Rows
                If Dr.RowState = DataRowState.Deleted OrElse Dr Is SumRow Then Continue For
                Dr(Con_Select_ColName) = False
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' 在表末尾加合计行：Sumcol_Text 列写 Sum_Label，Hjcols 各列求和。
    ''' 参数为 Nothing 或 "" 时分别取 T_Dt、T_Sumcol_hjcols、T_Sumcol_Text、"合计"。
    ''' 原有的合计行先删除；既没有合计列也没有文字列时不加。
    ''' </summary>
    Public Function OC_DT_Add_SumRow(ByVal Dt As DataTable, ByVal Hjcols() As String, ByVal Sumcol_Text As String, ByVal Sum_Label As String) As Boolean
        ' With T_Sumcol_hjcols {"数量","金额"} and T_Sumcol_Text "名称", the call (Nothing, Nothing, "",
        ' "") sums both columns and writes 合计 under 名称.
        If Dt Is Nothing Then Dt = T_Dt
        If Hjcols Is Nothing Then Hjcols = T_Sumcol_hjcols
        If Hjcols Is Nothing Then Hjcols = New String() {}
        If Sumcol_Text = "" Then Sumcol_Text = T_Sumcol_Text & ""
        If Sum_Label = "" Then Sum_Label = Con_Sum_Label
        If Dt Is Nothing Then Return False
        ' Returning here leaves any existing sum row in place.
        If Sumcol_Text = "" AndAlso Hjcols.Length = 0 Then Return False

        ' The old sum row is removed before summing so its totals are not added into the new ones.
        OC_DT_del_SumRow(Dt)
        ' An empty Hjcols gives an empty Sums array, so both loops below do nothing and only the
        ' label is written.
        Dim Sums(Hjcols.GetUpperBound(0)) As Decimal
        For Each Dr As DataRow In Dt.Rows
            If Dr.RowState = DataRowState.Deleted Then Continue For
            For I As Integer = 0 To Hjcols.GetUpperBound(0)
                ' Sums(I) stays indexed like Hjcols even when a name is missing from the table.
                ' For example, 数量 values 3, 5 and -2 give 6.
                If Dt.Columns.Contains(Hjcols(I)) Then Sums(I) += OC_DbFiledVal_Ret_DecimalVal(Dr(Hjcols(I)))
            Next
        Next

        Dim SumRow As DataRow = Dt.NewRow
        ' The label is written only into a String column. A numeric or missing text column leaves
        ' that cell null.
        If Dt.Columns.Contains(Sumcol_Text) AndAlso Dt.Columns(Sumcol_Text).DataType Is GetType(String) Then
            SumRow(Sumcol_Text) = Sum_Label
        End If
        For I As Integer = 0 To Hjcols.GetUpperBound(0)
            If Dt.Columns.Contains(Hjcols(I)) = False Then Continue For
            Dim Col As DataColumn = Dt.Columns(Hjcols(I))
            ' String and Object columns get the decimal as text. Numeric columns get it converted
            ' to their own type, and other types such as Date stay null.
            If Col.DataType Is GetType(String) OrElse Col.DataType Is GetType(Object) Then
                SumRow(Col) = Sums(I).ToString
            ElseIf Is_Numeric_Type(Col.DataType) Then
                ' For an Integer, Long, Short or Byte column, Convert.ChangeType rounds a
                ' fractional Decimal to the nearest even whole number, so 2.5 becomes 2.
                SumRow(Col) = Convert.ChangeType(Sums(I), Col.DataType)
            End If
        Next
        Dt.Rows.Add(SumRow)
        ' The row reference marks the sum row. The text column and label are stored as well so
        ' Find_SumRow can recognise the row in a DataTable.Copy, where the stored reference still
        ' points into the original table.
        Dt.ExtendedProperties(Ext_SumRow) = SumRow
        Dt.ExtendedProperties(Ext_Has_SumRow) = True
        Dt.ExtendedProperties(Ext_Sumcol_Text) = Sumcol_Text
        Dt.ExtendedProperties(Ext_Sum_Label) = Sum_Label
        Return True
    End Function

    ''' <summary>删除 Dt 的合计行（没有则不变）。</summary>
    Public Function OC_DT_del_SumRow(ByVal Dt As DataTable) As Boolean
        If Dt Is Nothing Then Return False
        Dim SumRow As DataRow = Find_SumRow(Dt)
        ' Only the marker keys are removed. Ext_Sumcol_Text and Ext_Sum_Label remain until the
        ' next OC_DT_Add_SumRow overwrites them.
        Dt.ExtendedProperties.Remove(Ext_SumRow)
        Dt.ExtendedProperties.Remove(Ext_Has_SumRow)
        If SumRow Is Nothing Then Return False
        ' Rows.Remove detaches the row at once instead of marking it Deleted, so no trace of it
        ' stays in the table.
        Dt.Rows.Remove(SumRow)
        Return True
    End Function

    ''' <summary>
    ''' 找出 Dt 的合计行：OC_DT_Add_SumRow 记下的行；表是复制来的（DataTable.Copy）时，
    ''' 取最后一行，条件是文字列为合计字样且序号为空。
    ''' </summary>
    Public Shared Function Find_SumRow(ByVal Dt As DataTable) As DataRow
        If Dt Is Nothing Then Return Nothing
        ' Without the Ext_Has_SumRow key a table is treated as having no sum row, even if its last
        ' row reads 合计.
        If Dt.ExtendedProperties.ContainsKey(Ext_Has_SumRow) = False Then Return Nothing
        Dim Marked As DataRow = TryCast(Dt.ExtendedProperties(Ext_SumRow), DataRow)
        ' A marked row that belongs to another table, as after DataTable.Copy, falls through to
        ' the scan below.
        If Marked IsNot Nothing AndAlso Marked.Table Is Dt Then
            If Marked.RowState = DataRowState.Detached OrElse Marked.RowState = DataRowState.Deleted Then Return Nothing
            Return Marked
        End If
        ' Only the last non-deleted row is examined, because every path inside the loop returns.
        ' It counts as the sum row when its text column holds the stored label, where that column
        ' exists, and its 序号 is null, where that column exists.
        For I As Integer = Dt.Rows.Count - 1 To 0 Step -1
            Dim Dr As DataRow = Dt.Rows(I)
            If Dr.RowState = DataRowState.Deleted Then Continue For
            Dim Text_Col As String = Dt.ExtendedProperties(Ext_Sumcol_Text) & ""
            If Text_Col <> "" AndAlso Dt.Columns.Contains(Text_Col) Then
                If OC_DbFiledVal_Ret_StrVal(Dr(Text_Col)) <> Dt.ExtendedProperties(Ext_Sum_Label) & "" Then Return Nothing
            End If
            If Dt.Columns.Contains(Con_XH_ColName) AndAlso Not IsDBNull(Dr(Con_XH_ColName)) Then Return Nothing
            Return Dr
        Next
        Return Nothing
    End Function
#End Region

#Region "DataTable → 表格"
    ''' <summary>
    ''' 把 T_Dt 绑定到 T_Dgv：按 T_Add_NO / T_Add_Select 加序号、选取列；套用 表格格式 的对齐、格式、列宽；
    ''' 按 T_DGVCOL_name / T_DGVCOL_DispFlag 设定默认显示；再按 T_table_Name 恢复保存的列顺序。
    ''' 有合计行时各列改为程序排序（见 DGVColumnHeaderMouseClick）。
    ''' </summary>
    Public Function OC_Dt_To_Dgv() As Boolean
        If T_Dgv Is Nothing Then Return False
        If T_Dt Is Nothing Then T_Dt = New DataTable
        ' Numbering and the 选取 column are added to T_Dt before binding so the grid generates
        ' columns for them.
        If T_Add_NO Then OC_Dt_Add_No()
        If T_Add_Select Then OC_Dt_Add_Select()

        ' Clearing the old binding first makes the grid generate its columns afresh from T_Dt.
        T_Dgv.DataSource = Nothing
        T_Dgv.AutoGenerateColumns = True
        T_Dgv.DataSource = T_Dt
        T_Dgv.RowHeadersVisible = T_RowHeadersVisible

        ' Stored formats are applied before visibility and column order, so those later steps take
        ' precedence.
        Dgv_Set_Col_Format(T_Dgv)

        If T_DGVCOL_name IsNot Nothing AndAlso T_DGVCOL_DispFlag IsNot Nothing Then
            ' Math.Min limits the loop to the shorter array. Five names with three flags set only
            ' the first three columns.
            For I As Integer = 0 To Math.Min(T_DGVCOL_name.GetUpperBound(0), T_DGVCOL_DispFlag.GetUpperBound(0))
                If T_DGVCOL_name(I) & "" <> "" AndAlso T_Dgv.Columns.Contains(T_DGVCOL_name(I)) Then
                    T_Dgv.Columns(T_DGVCOL_name(I)).Visible = T_DGVCOL_DispFlag(I)
                End If
            Next
        End If

        ' Column order is restored last, after visibility, and only when a key is given.
        If T_table_Name & "" <> "" Then
            Dim Col_Order As New Class_Col_Order(T_Dgv, T_table_Name)
            Col_Order.Load_Col_Order()
        End If

        If Find_SumRow(T_Dt) IsNot Nothing Then
            For Each Col As DataGridViewColumn In T_Dgv.Columns
                ' Programmatic mode stops the grid's own sorting, which could move the sum row.
                ' Header clicks are then handled by DGVColumnHeaderMouseClick, while NotSortable
                ' columns stay unsortable.
                If Col.SortMode <> DataGridViewColumnSortMode.NotSortable Then Col.SortMode = DataGridViewColumnSortMode.Programmatic
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' 按系统库 表格格式（Read_DGV_Alig_Format_Width 读入的 ColName 数组）设定各列的对齐、显示格式与列宽。
    ''' 数组还没读入时先读。
    ''' </summary>
    Public Shared Sub Dgv_Set_Col_Format(ByVal Dgv As DataGridView)
        If Dgv Is Nothing Then Exit Sub
        ' The format arrays are read only once, when none are loaded and the connection is open.
        ' Otherwise the loop runs over whatever ColName_num holds, possibly nothing.
        If ColName_num = 0 AndAlso CNsys IsNot Nothing AndAlso CNsys.State = ConnectionState.Open Then
            Read_DGV_Alig_Format_Width()
        End If
        For I As Integer = 0 To ColName_num - 1
            If ColName(I) & "" = "" OrElse Dgv.Columns.Contains(ColName(I)) = False Then Continue For
            With Dgv.Columns(ColName(I))
                If ColName_Alig(I) & "" <> "" Then .DefaultCellStyle.Alignment = Class_Col_Order.Str_To_Alig(ColName_Alig(I))
                ' Boolean columns get no format string, because their cells are check boxes.
                If ColName_format(I) & "" <> "" AndAlso .ValueType IsNot GetType(Boolean) Then .DefaultCellStyle.Format = ColName_format(I)
                ' Val takes the leading number, so "120" gives a width of 120, while text with no
                ' leading number gives 0 and leaves the width alone.
                If Val(ColName_width(I) & "") > 0 Then .Width = CInt(Val(ColName_width(I)))
            End With
        Next
    End Sub

    ''' <summary>按表格当前的行顺序重写"序号"列（合计行不编号）。删除或合并行之后调用。</summary>
    Public Function OC_Dgv_XH_rewrite() As Boolean
        If T_Dgv Is Nothing OrElse T_Dgv.Columns.Contains(Con_XH_ColName) = False Then Return False
        Dim Bound_Dt As DataTable = TryCast(T_Dgv.DataSource, DataTable)
        Dim SumRow As DataRow = Find_SumRow(Bound_Dt)
        If Bound_Dt IsNot Nothing AndAlso Bound_Dt.Columns.Contains(Con_XH_ColName) Then Bound_Dt.Columns(Con_XH_ColName).ReadOnly = False
        Dim N As Integer = 0
        ' Numbers follow the grid's display order rather than the table's row order, so they match
        ' what the user sees after sorting or filtering.
        For Each Row As DataGridViewRow In T_Dgv.Rows
            ' The placeholder row for new input is never numbered.
            If Row.IsNewRow Then Continue For
            Dim Drv As DataRowView = TryCast(Row.DataBoundItem, DataRowView)
            If SumRow IsNot Nothing AndAlso Drv IsNot Nothing AndAlso Drv.Row Is SumRow Then Continue For
            N += 1
            Row.Cells(Con_XH_ColName).Value = N
        Next
        Return True
    End Function
#End Region

#Region "排序"
    ''' <summary>
    ''' 表头点击排序（表格列为程序排序时）：同一列再次点击则反向；合计行保持在最后，序号按新顺序重写。
    ''' 由表格的 ColumnHeaderMouseClick 事件调用。
    ''' </summary>
    Public Function DGVColumnHeaderMouseClick(ByVal ColumnIndex As Integer) As Boolean
        If T_Dgv Is Nothing OrElse ColumnIndex < 0 OrElse ColumnIndex >= T_Dgv.Columns.Count Then Return False
        Dim Col As DataGridViewColumn = T_Dgv.Columns(ColumnIndex)
        ' Only columns set to Programmatic by OC_Dt_To_Dgv are handled. For other columns the
        ' grid's own sorting applies.
        If Col.SortMode <> DataGridViewColumnSortMode.Programmatic Then Return False
        Dim Dt As DataTable = TryCast(T_Dgv.DataSource, DataTable)
        If Dt Is Nothing Then Dt = T_Dt
        If Dt Is Nothing Then Return False
        ' A bound column's DataPropertyName is the DataTable column name. An unbound column falls
        ' back to its Name.
        Dim Col_Name As String = IIf(Col.DataPropertyName <> "", Col.DataPropertyName, Col.Name)
        If Dt.Columns.Contains(Col_Name) = False Then Return False

        ' The first click, with no glyph, or a click on a descending column sorts ascending. Only
        ' an ascending glyph flips the order to descending.
        Dim Direction As SortOrder = IIf(Col.HeaderCell.SortGlyphDirection = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        Try
            ' A pending cell edit is committed first so the sort uses the typed value.
            T_Dgv.EndEdit()
            Dim SumRow As DataRow = Find_SumRow(Dt)
            Dim Rows As New List(Of DataRow)
            For Each Dr As DataRow In Dt.Rows
                If Dr.RowState = DataRowState.Deleted OrElse Dr Is SumRow Then Continue For
                Rows.Add(Dr)
            Next
            Dim Cmp As New Cell_Comparer
            Dim Sorted As List(Of DataRow)
            If Direction = SortOrder.Ascending Then
                ' OrderBy is stable, so rows with equal keys keep their current relative order.
                Sorted = Rows.OrderBy(Function(R) R(Col_Name), Cmp).ToList
            Else
                Sorted = Rows.OrderByDescending(Function(R) R(Col_Name), Cmp).ToList
            End If
            ' Values are copied out before Rows.Clear, which detaches the DataRow objects.
            Dim Items As List(Of Object()) = Sorted.Select(Function(R) R.ItemArray).ToList
            Dim Sum_Items() As Object = If(SumRow Is Nothing, Nothing, SumRow.ItemArray)

            Dt.BeginLoadData()
            ' The table is rebuilt in sorted order. Deleted rows, already left out of Rows, do not
            ' come back.
            Dt.Rows.Clear()
            For Each Item() As Object In Items
                Dt.Rows.Add(Item)
            Next
            If Sum_Items IsNot Nothing Then
                ' The re-added sum row is a new DataRow, so the marker must point to it or
                ' Find_SumRow would reject the detached old row.
                Dim New_Sum As DataRow = Dt.Rows.Add(Sum_Items)
                Dt.ExtendedProperties(Ext_SumRow) = New_Sum
                Dt.ExtendedProperties(Ext_Has_SumRow) = True
            End If
            Dt.EndLoadData()
            ' 序号 is renumbered only when this instance added it. Otherwise the copied numbers
            ' follow their rows.
            If T_Add_NO Then Dt_XH_Rewrite(Dt)

            For Each C As DataGridViewColumn In T_Dgv.Columns
                ' Other sortable columns lose their glyph, so only the clicked column's glyph
                ' decides the next direction.
                If C.SortMode <> DataGridViewColumnSortMode.NotSortable Then C.HeaderCell.SortGlyphDirection = SortOrder.None
            Next
            Col.HeaderCell.SortGlyphDirection = Direction
            Return True
        Catch ex As Exception
            MsgBox("排序失败！" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>单元格值的比较：空值最小，数值按数值、日期按日期，其余按文字。</summary>
    Private Class Cell_Comparer
        Implements IComparer(Of Object)
        Public Function Compare(ByVal X As Object, ByVal Y As Object) As Integer Implements IComparer(Of Object).Compare
            Dim X_Null As Boolean = X Is Nothing OrElse IsDBNull(X)
            Dim Y_Null As Boolean = Y Is Nothing OrElse IsDBNull(Y)
            If X_Null AndAlso Y_Null Then Return 0
            ' Nulls sort lowest: first in ascending order and last in descending order.
            If X_Null Then Return -1
            If Y_Null Then Return 1
            If TypeOf X Is Date AndAlso TypeOf Y Is Date Then Return Date.Compare(X, Y)
            If TypeOf X Is Boolean AndAlso TypeOf Y Is Boolean Then Return CBool(X).CompareTo(CBool(Y))
            ' If either value is a String, both compare as text, so 10 against "9" puts "10"
            ' first.
            If TypeOf X Is String OrElse TypeOf Y Is String Then Return String.Compare(X.ToString, Y.ToString, StringComparison.CurrentCulture)
            ' Mixed numeric types such as Integer and Decimal compare by value. Remaining pairs,
            ' such as Date with Integer, compare as text.
            If IsNumeric(X) AndAlso IsNumeric(Y) Then Return Decimal.Compare(CDec(X), CDec(Y))
            Return String.Compare(X.ToString, Y.ToString, StringComparison.CurrentCulture)
        End Function
    End Class

    ''' <summary>关闭某列的排序；ColumnIndex 为 -1 时关闭"序号"列（没有序号列则不变）。</summary>
    Public Function OC_Close_DGV_Sort(ByVal ColumnIndex As Integer) As Boolean
        If T_Dgv Is Nothing Then Return False
        If ColumnIndex = -1 Then
            If T_Dgv.Columns.Contains(Con_XH_ColName) = False Then Return False
            ' Column index -1 addresses 序号 by name, wherever the saved column order has placed it.
            T_Dgv.Columns(Con_XH_ColName).SortMode = DataGridViewColumnSortMode.NotSortable
            Return True
        End If
        If ColumnIndex < 0 OrElse ColumnIndex >= T_Dgv.Columns.Count Then Return False
        T_Dgv.Columns(ColumnIndex).SortMode = DataGridViewColumnSortMode.NotSortable
        Return True
    End Function
#End Region

    ''' <summary>
    ''' 按行的属性设置行颜色：ColName 列（如"数量"）为负数（退货）的行用红字，其余恢复表格默认颜色。
    ''' Shared：只用到传入的行，frmqt 通过尚未创建的实例变量调用也可以。
    ''' </summary>
    Public Shared Sub DgvRow_Row_Set_Color(ByVal Row As DataGridViewRow, ByVal ColName As String)
        If Row Is Nothing OrElse Row.DataGridView Is Nothing Then Exit Sub
        If Row.DataGridView.Columns.Contains(ColName) = False Then Exit Sub
        ' Red is applied only to values below zero; zero and positive values reset the colour.
        If OC_DbFiledVal_Ret_DecimalVal(Row.Cells(ColName).Value) < 0 Then
            Row.DefaultCellStyle.ForeColor = Color.Red
        Else
            ' Color.Empty makes the row fall back to the grid's default fore colour, so rows that
            ' stop being negative lose the red.
            Row.DefaultCellStyle.ForeColor = Color.Empty
        End If
    End Sub
End Class

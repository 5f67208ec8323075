Option Compare Text

''' <summary>
''' 表格设置：列出表格的各列（按显示顺序），可改显示与否、顺序（上移/下移）和列宽。
''' 确定后应用到表格并用 Class_Col_Order 保存（键为 Table_Name，为空时用 窗口名.表格名）；
''' 恢复默认删除保存的设置并按列的原始顺序全部显示。
''' Col_Name / Col_DispFlag 给出时（如零售窗口的列定义），确定后同时改写 Col_DispFlag 中对应列的显示标志。
''' </summary>
Public Class frmDgvMenu
    Private P_Dgv As DataGridView
    Private P_Table_Name As String = ""
    ''' <summary>
    ''' Col_Name and Col_DispFlag are matched by index, only up to the smaller upper bound of the
    ''' two, so extra entries in the longer array are ignored.
    ''' </summary>
    Private P_Col_Name() As String
    Private P_Col_DispFlag() As Boolean

    ''' <param name="Frm">表格所在的窗口（Table_Name 为空时用其名称组成保存键）</param>
    ''' <param name="Dgv">要设置的表格</param>
    ''' <param name="Table_Name">保存键，通常为 窗口名.表格名</param>
    ''' <param name="Col_Name">列定义的列名，可为 Nothing</param>
    ''' <param name="Col_DispFlag">列定义的显示标志（与 Col_Name 对应），可为 Nothing</param>
    Public Sub New(ByVal Frm As Form, ByVal Dgv As DataGridView, ByVal Table_Name As String, ByVal Col_Name() As String, ByVal Col_DispFlag() As Boolean)
        InitializeComponent()
        P_Dgv = Dgv
        ' Appending "" turns a Nothing key into an empty string, so the test below and later tests
        ' can compare against "".
        P_Table_Name = Table_Name & ""
        If P_Table_Name = "" AndAlso Frm IsNot Nothing AndAlso Dgv IsNot Nothing Then P_Table_Name = Frm.Name & "." & Dgv.Name
        P_Col_Name = Col_Name
        P_Col_DispFlag = Col_DispFlag
        Fill_List()
    End Sub

    ''' <summary>按表格列的显示顺序填写列表。</summary>
    Private Sub Fill_List()
        DGVcol.Rows.Clear()
        If P_Dgv Is Nothing Then Exit Sub
        For Each Col As DataGridViewColumn In Class_Col_Order.Get_Col_Order(P_Dgv)
            ' Cell order must match DGVcol's columns: display flag, header text (or the name when
            ' the header is empty), width, and the column name. The name cell is the key
            ' btnok_Click uses to find the real column.
            DGVcol.Rows.Add(Col.Visible, IIf(Col.HeaderText <> "", Col.HeaderText, Col.Name), Col.Width, Col.Name)
        Next
    End Sub

    Private Sub frmDgvMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The callers place the window at the mouse pointer; keep it on the screen.
        Dim Area As Rectangle = Screen.FromPoint(New Point(Left, Top)).WorkingArea
        ' Pulls the window back inside the working area. For example, with a right edge of 1920, a
        ' width of 300 and Left 1800, Left becomes 1620.
        If Left + Width > Area.Right Then Left = Math.Max(Area.Left, Area.Right - Width)
        If Top + Height > Area.Bottom Then Top = Math.Max(Area.Top, Area.Bottom - Height)
    End Sub

    Private Sub DGVcol_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DGVcol.CurrentCellDirtyStateChanged
        ' Commits a check-box click at once, so the tick value is current without leaving the
        ' cell.
        If DGVcol.IsCurrentCellDirty AndAlso DGVcol.CurrentCell.OwningColumn Is col_disp Then DGVcol.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub btnup_Click(sender As Object, e As EventArgs) Handles btnup.Click
        Move_Row(-1)
    End Sub

    Private Sub btndown_Click(sender As Object, e As EventArgs) Handles btndown.Click
        Move_Row(1)
    End Sub

    ''' <summary>当前行上移（-1）或下移（1）一位。</summary>
    Private Sub Move_Row(ByVal Step_Num As Integer)
        If DGVcol.CurrentRow Is Nothing Then Exit Sub
        ' Ends any pending edit so the typed value is swapped along with the rest of the row, not
        ' lost.
        DGVcol.EndEdit()
        Dim I As Integer = DGVcol.CurrentRow.Index
        Dim J As Integer = I + Step_Num
        If J < 0 OrElse J >= DGVcol.Rows.Count Then Exit Sub
        ' Rows are swapped cell by cell rather than moving row objects, so each row keeps its
        ' position in the grid.
        For K As Integer = 0 To DGVcol.Columns.Count - 1
            Dim V As Object = DGVcol.Rows(I).Cells(K).Value
            DGVcol.Rows(I).Cells(K).Value = DGVcol.Rows(J).Cells(K).Value
            DGVcol.Rows(J).Cells(K).Value = V
        Next
        ' The current cell follows the moved row, so repeated clicks keep moving the same column
        ' up or down.
        DGVcol.CurrentCell = DGVcol.Rows(J).Cells(col_text.Index)
    End Sub

    ''' <summary>列表的设置应用到表格并保存。</summary>
    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        DGVcol.EndEdit()
        If P_Dgv Is Nothing Then
            DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        Dim Order As New List(Of String)
        For I As Integer = 0 To DGVcol.Rows.Count - 1
            Dim Col_Key As String = DGVcol.Rows(I).Cells(col_name.Index).Value & ""
            ' Names no longer in the grid, and duplicate names, are skipped. Order therefore holds
            ' each existing column at most once.
            If P_Dgv.Columns.Contains(Col_Key) = False OrElse Order.Contains(Col_Key) Then Continue For
            Order.Add(Col_Key)
            Dim Disp As Boolean = OC_DbFiledVal_Ret_BooleanVal(DGVcol.Rows(I).Cells(col_disp.Index).Value)
            Dim Int_Width As Integer = OC_DbFiledVal_Ret_IntegetVal(DGVcol.Rows(I).Cells(col_width.Index).Value)
            With P_Dgv.Columns(Col_Key)
                .Visible = Disp
                ' A width of 0 or an unreadable one leaves the column's width unchanged; a width
                ' below MinimumWidth is raised to it.
                If Int_Width > 0 Then .Width = Math.Max(Int_Width, .MinimumWidth)
            End With
            If P_Col_Name IsNot Nothing AndAlso P_Col_DispFlag IsNot Nothing Then
                For J As Integer = 0 To Math.Min(P_Col_Name.GetUpperBound(0), P_Col_DispFlag.GetUpperBound(0))
                    If P_Col_Name(J) = Col_Key Then P_Col_DispFlag(J) = Disp
                Next
            End If
        Next
        ' Columns missing from the list are appended in their current display order, so
        ' Set_Col_Order always receives every column.
        For Each Col As DataGridViewColumn In Class_Col_Order.Get_Col_Order(P_Dgv)
            If Order.Contains(Col.Name) = False Then Order.Add(Col.Name)
        Next
        Class_Col_Order.Set_Col_Order(P_Dgv, Order)
        ' Without a key the settings apply only to the open grid and are not saved.
        If P_Table_Name <> "" Then
            Dim Col_Order As New Class_Col_Order(P_Dgv, P_Table_Name)
            Col_Order.Save_Col_Order()
        End If
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>删除保存的设置，表格恢复为列的原始顺序、全部显示、表格格式中的列宽。</summary>
    Private Sub btndefault_Click(sender As Object, e As EventArgs) Handles btndefault.Click
        If P_Dgv Is Nothing Then Exit Sub
        If MsgBox("您确认要恢复表格的默认设置吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        If P_Table_Name <> "" Then
            Dim Col_Order As New Class_Col_Order(P_Dgv, P_Table_Name)
            Col_Order.Del_table()
        End If
        ' The default order is the Columns collection order, that is, by column index.
        Class_Col_Order.Set_Col_Order(P_Dgv, P_Dgv.Columns.Cast(Of DataGridViewColumn).Select(Function(C) C.Name).ToList)
        For Each Col As DataGridViewColumn In P_Dgv.Columns
            Col.Visible = True
            If P_Col_Name IsNot Nothing AndAlso P_Col_DispFlag IsNot Nothing Then
                For J As Integer = 0 To Math.Min(P_Col_Name.GetUpperBound(0), P_Col_DispFlag.GetUpperBound(0))
                    ' With column definitions given, visibility comes from Col_DispFlag instead of
                    ' every column being shown.
                    If P_Col_Name(J) = Col.Name Then Col.Visible = P_Col_DispFlag(J)
                Next
            End If
        Next
        ' Widths and formats are reapplied from the table format, undoing any width changes made
        ' in this window.
        Class_SQLRD_DT_DGV.Dgv_Set_Col_Format(P_Dgv)
        DialogResult = DialogResult.OK
    End Sub
End Class

Option Compare Text
''' <summary>
''' A DataGridView whose column headers can carry one title over several neighbouring columns
''' (e.g. 上期结存 over its 数量 and 金额): the span title is painted in the upper half of those
''' columns' headers, each column's own title in the lower half.
''' </summary>
Public Class RowMergeView
    Inherits DataGridView

    Private Structure SpanInfo
        Dim Text As String
        Dim First_Col As Integer
        Dim Last_Col As Integer
    End Structure
    ''' <summary>The span each spanned column belongs to, by column index.</summary>
    Private ReadOnly Spans As New Dictionary(Of Integer, SpanInfo)

    ''' <summary>Puts Text over the Col_Count columns that start at column Col_Index.</summary>
    Public Sub AddSpanHeader(ByVal Col_Index As Integer, ByVal Col_Count As Integer, ByVal Text As String)
        Dim S As New SpanInfo With {.Text = Text, .First_Col = Col_Index, .Last_Col = Col_Index + Col_Count - 1}
        For i As Integer = S.First_Col To S.Last_Col
            Spans(i) = S
        Next
        Invalidate()
    End Sub

    ''' <summary>Removes every span title.</summary>
    Public Sub ClearSpanInfo()
        Spans.Clear()
        Invalidate()
    End Sub

    Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
        MyBase.OnCellPainting(e)
        If e.Handled OrElse e.RowIndex <> -1 OrElse e.ColumnIndex < 0 OrElse Not Spans.ContainsKey(e.ColumnIndex) Then Exit Sub
        Dim S As SpanInfo = Spans(e.ColumnIndex)
        Dim Col As DataGridViewColumn = Columns(e.ColumnIndex)
        ' Where this cell sits inside the span: the widths of the span's visible columns shown before it.
        Dim Offset As Integer = 0, Span_Width As Integer = 0
        For i As Integer = S.First_Col To Math.Min(S.Last_Col, Columns.Count - 1)
            If Not Columns(i).Visible Then Continue For
            Span_Width += Columns(i).Width
            If Columns(i).DisplayIndex < Col.DisplayIndex Then Offset += Columns(i).Width
        Next
        Dim Half As Integer = e.CellBounds.Height \ 2
        Dim Flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
        Dim Fore As Color = e.CellStyle.ForeColor
        e.PaintBackground(e.CellBounds, False)
        TextRenderer.DrawText(e.Graphics, Col.HeaderText, e.CellStyle.Font, New Rectangle(e.CellBounds.X, e.CellBounds.Y + Half, e.CellBounds.Width, e.CellBounds.Height - Half), Fore, Flags)
        Dim Clip As Region = e.Graphics.Clip
        e.Graphics.SetClip(e.CellBounds)
        ' The span title is laid over the whole span, each cell painting its own part of it.
        Dim Top As New Rectangle(e.CellBounds.X - Offset, e.CellBounds.Y, Span_Width, Half)
        Using Back As New SolidBrush(e.CellStyle.BackColor)
            e.Graphics.FillRectangle(Back, New Rectangle(Top.X, Top.Y + 1, Top.Width - 1, Top.Height - 1))
        End Using
        e.Graphics.DrawLine(SystemPens.ControlDark, Top.Left, Top.Bottom, Top.Right, Top.Bottom)
        TextRenderer.DrawText(e.Graphics, S.Text, e.CellStyle.Font, Top, Fore, Flags)
        e.Graphics.Clip = Clip
        e.Handled = True
    End Sub

    Protected Overrides Sub OnColumnWidthChanged(ByVal e As DataGridViewColumnEventArgs)
        MyBase.OnColumnWidthChanged(e)
        ' A span title is painted across several cells: all of them are repainted.
        If Spans.Count > 0 Then Invalidate()
    End Sub
End Class

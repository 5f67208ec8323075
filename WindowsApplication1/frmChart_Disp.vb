Option Compare Text
''' <summary>
''' A column chart of grid data (Chart_Disp): one bar group per row, one coloured bar per value
''' column, with a legend. Drawn with GDI+, so it needs no charting library.
''' </summary>
Public Class frmChart_Disp
    Private Chart_Title As String = ""
    Private X_Names As New List(Of String)
    Private Series_Names As New List(Of String)
    Private Series_Vals As New List(Of Decimal())
    ''' <summary>
    ''' Series colours repeat by series index mod the eight entries, so a ninth series is drawn in
    ''' SteelBlue again, the same as the first.
    ''' </summary>
    Private ReadOnly Colors() As Color = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Orange, Color.MediumPurple, Color.Teal, Color.Goldenrod, Color.SlateGray}

    ''' <summary>Charts the first Row_Count rows of Dgv: X from Name_Col, one series per Val_Cols column that the grid has.</summary>
    Public Sub Load_Data(ByVal Dgv As DataGridView, ByVal Title As String, ByVal Name_Col As String, ByVal Val_Cols() As String, ByVal Row_Count As Integer)
        Chart_Title = Title
        Me.Text = Title
        X_Names.Clear() : Series_Names.Clear() : Series_Vals.Clear()
        Dim Rows As New List(Of DataGridViewRow)
        ' Reads at most Row_Count rows and never more than the grid holds. The new-row placeholder
        ' is skipped, so Row_Count 10 on a grid of three data rows plus the new row gives three
        ' bar groups.
        For r As Integer = 0 To Math.Min(Row_Count, Dgv.Rows.Count) - 1
            If Dgv.Rows(r).IsNewRow Then Continue For
            Rows.Add(Dgv.Rows(r))
            ' When the grid has no Name_Col column, the label is the 1-based row number (r + 1).
            X_Names.Add(If(Dgv.Columns.Contains(Name_Col), OC_DbFiledVal_Ret_StrVal(Dgv.Rows(r).Cells(Name_Col).Value), (r + 1).ToString))
        Next
        For Each C As String In Val_Cols
            ' Value columns the grid lacks are skipped, so Series_Count can be below
            ' Val_Cols.Length. Series_Names and Series_Vals are always added together and stay
            ' paired by index, and each array has one value per X_Names entry.
            If Not Dgv.Columns.Contains(C) Then Continue For
            Series_Names.Add(C)
            Series_Vals.Add(Rows.Select(Function(R) OC_DbFiledVal_Ret_DecimalVal(R.Cells(C).Value)).ToArray)
        Next
        ' Only requests a repaint; the drawing itself is done in PicChart_Paint from the lists
        ' filled above.
        PicChart.Invalidate()
    End Sub

    ''' <summary>The number of series (value columns) charted.</summary>
    Public ReadOnly Property Series_Count As Integer
        Get
            Return Series_Names.Count
        End Get
    End Property

    Private Sub PicChart_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PicChart.Paint
        Dim G As Graphics = e.Graphics
        Dim F As Font = Me.Font
        Dim W As Integer = PicChart.ClientSize.Width, H As Integer = PicChart.ClientSize.Height
        G.DrawString(Chart_Title, New Font(F.FontFamily, 12, FontStyle.Bold), Brushes.Black, 10, 8)
        ' Legend.
        For s As Integer = 0 To Series_Names.Count - 1
            Using B As New SolidBrush(Colors(s Mod Colors.Length))
                G.FillRectangle(B, W - 160, 10 + s * 18, 12, 12)
            End Using
            G.DrawString(Series_Names(s), F, Brushes.Black, W - 142, 8 + s * 18)
        Next
        ' The title and legend are drawn before this check, so an empty chart still shows them.
        If X_Names.Count = 0 OrElse Series_Names.Count = 0 Then Exit Sub
        ' Max and Min start at 0, so the value axis always includes zero. For example, values from
        ' 5 to 20 give a range of 0 to 20.
        Dim Max As Decimal = 0, Min As Decimal = 0
        For Each V As Decimal() In Series_Vals
            If V.Length > 0 Then Max = Math.Max(Max, V.Max) : Min = Math.Min(Min, V.Min)
        Next
        ' All-zero data would give a zero range and a division by zero below; widening the range
        ' to 0..1 avoids it.
        If Max = Min Then Max = Min + 1
        Dim Left As Integer = 70, Top As Integer = 40, Right As Integer = W - 180, Bottom As Integer = H - 50
        ' Stops when the client area is too small to hold the plot margins.
        If Right <= Left Or Bottom <= Top Then Exit Sub
        ' Y0 is the pixel row of value 0 and serves as the bar baseline; with Min = 0 it equals
        ' Bottom.
        Dim Y0 As Single = CSng(Bottom - (0 - Min) / (Max - Min) * (Bottom - Top))
        G.DrawLine(Pens.Black, Left, Top, Left, Bottom)
        G.DrawLine(Pens.Black, Left, Y0, Right, Y0)
        For k As Integer = 0 To 4
            ' Five gridlines at quarters of the range; a range of 0 to 20 labels them 0, 5, 10, 15
            ' and 20.
            Dim V As Decimal = Min + (Max - Min) * k / 4
            Dim Y As Single = CSng(Bottom - (V - Min) / (Max - Min) * (Bottom - Top))
            G.DrawLine(Pens.LightGray, Left + 1, Y, Right, Y)
            G.DrawString(V.ToString("0.##"), F, Brushes.Black, 2, Y - 6)
        Next
        ' Each row gets an equal slot. Its bars fill the middle 80% and leave 10% on each side.
        ' For example, a 400-pixel plot with 4 rows and 2 series gives a group width of 100 and a
        ' bar width of 40, starting 10 pixels into the slot.
        Dim Group_W As Single = CSng((Right - Left) / X_Names.Count)
        Dim Bar_W As Single = Math.Max(1.0F, Group_W * 0.8F / Series_Names.Count)
        For i As Integer = 0 To X_Names.Count - 1
            Dim X0 As Single = Left + i * Group_W + Group_W * 0.1F
            For s As Integer = 0 To Series_Names.Count - 1
                Dim Y As Single = CSng(Bottom - (Series_Vals(s)(i) - Min) / (Max - Min) * (Bottom - Top))
                Using B As New SolidBrush(Colors(s Mod Colors.Length))
                    ' Positive bars rise from the baseline and negative ones hang below it,
                    ' because the top is the smaller of Y and Y0 and the height is their distance.
                    G.FillRectangle(B, X0 + s * Bar_W, Math.Min(Y, Y0), Bar_W, Math.Abs(Y0 - Y))
                End Using
            Next
            ' The label is drawn into its group's rectangle, so long names wrap or clip within
            ' that slot.
            G.DrawString(X_Names(i), F, Brushes.Black, New RectangleF(Left + i * Group_W, Bottom + 4, Group_W, 40))
        Next
    End Sub

    ''' <summary>
    ''' All chart geometry is derived from PicChart's client size at paint time, so the chart is
    ''' redrawn on every resize.
    ''' </summary>
    Private Sub frmChart_Disp_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        PicChart.Invalidate()
    End Sub
End Class

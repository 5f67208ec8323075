Option Compare Text
Imports System.Windows.Forms.DataVisualization.Charting
''' <summary>A column chart of grid data, one series per value column (Chart_Disp).</summary>
Public Class frmChart_Disp
    ''' <summary>Charts the first Row_Count rows of Dgv: X from Name_Col, one series per Val_Cols column that the grid has.</summary>
    Public Sub Load_Data(ByVal Dgv As DataGridView, ByVal Title As String, ByVal Name_Col As String, ByVal Val_Cols() As String, ByVal Row_Count As Integer)
        Me.Text = Title
        Chart1.Titles.Clear()
        Chart1.Titles.Add(Title)
        Chart1.Series.Clear()
        For Each C As String In Val_Cols
            If Not Dgv.Columns.Contains(C) Then Continue For
            Dim S As New Series(C)
            S.ChartType = SeriesChartType.Column
            For r As Integer = 0 To Math.Min(Row_Count, Dgv.Rows.Count) - 1
                If Dgv.Rows(r).IsNewRow Then Continue For
                Dim X As String = IIf(Dgv.Columns.Contains(Name_Col), OC_DbFiledVal_Ret_StrVal(Dgv.Rows(r).Cells(Name_Col).Value), (r + 1).ToString)
                S.Points.AddXY(X, OC_DbFiledVal_Ret_DecimalVal(Dgv.Rows(r).Cells(C).Value))
            Next
            Chart1.Series.Add(S)
        Next
    End Sub
End Class

Option Compare Text

''' <summary>Helpers for the item grids of the business documents (进货单, 批发单, tools).</summary>
Public Class Class_Ywdj_Table

    ''' <summary>Back colour of the cells the user may type into.</summary>
    Public Shared Allow_Edit_BackColor As Color = Color.LightYellow

    ''' <summary>
    ''' Marks the columns open for input: when the grid is editable, every visible column that is
    ''' not ReadOnly gets Allow_Edit_BackColor, all others go back to the grid's default colour.
    ''' Call it after the ReadOnly flags of the grid and its columns are final.
    ''' </summary>
    Public Sub Dgv_Set_Allow_Edit_Col_BackColor(ByVal Dgv As DataGridView)
        For Each Col As DataGridViewColumn In Dgv.Columns
            If Dgv.ReadOnly = False AndAlso Col.ReadOnly = False AndAlso Col.Visible Then
                Col.DefaultCellStyle.BackColor = Allow_Edit_BackColor
            Else
                Col.DefaultCellStyle.BackColor = Color.Empty
            End If
        Next
    End Sub
End Class

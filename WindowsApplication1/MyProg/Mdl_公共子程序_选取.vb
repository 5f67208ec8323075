Option Compare Text

Namespace MyProg
    ''' <summary>
    ''' The row-choice menu of a grid with a 选取 tick column (as frmDoc_Find has it): tick or
    ''' untick rows, reverse every tick, hide the ticked or the unticked rows, show all again.
    ''' </summary>
    Partial Module Mdl_公共子程序
        ''' <summary>Sets the 选取 tick of the rows given (a grid's SelectedRows or Rows) to Val.</summary>
        Public Sub Dgv_Set_Select(ByVal Rows As IEnumerable, ByVal Val As Boolean)
            For Each R As DataGridViewRow In Rows
                R.Cells("选取").Value = Val
            Next
        End Sub

        ''' <summary>Reverses the 选取 tick of every row; an empty tick counts as unticked.</summary>
        Public Sub Dgv_Reverse_Select(ByVal Dgv As DataGridView)
            For Each R As DataGridViewRow In Dgv.Rows
                R.Cells("选取").Value = Not OC_DbFiledVal_Ret_BooleanVal(R.Cells("选取").Value)
            Next
        End Sub

        ''' <summary>Hides the ticked rows (Hide_Selected) or the unticked ones, and shows the others.</summary>
        Public Sub Dgv_Hide_Rows(ByVal Dgv As DataGridView, ByVal Hide_Selected As Boolean)
            Dim Keep = Function(R As DataGridViewRow) OC_DbFiledVal_Ret_BooleanVal(R.Cells("选取").Value) <> Hide_Selected
            ' The grid hides neither the row holding the current cell nor, when bound, the row at
            ' the binding's position: the rows kept are shown first and that position moves to the
            ' first of them (the row there stays shown when no row is kept).
            Dgv.CurrentCell = Nothing
            For Each R As DataGridViewRow In Dgv.Rows
                If Keep(R) Then R.Visible = True
            Next
            Dim Cm As CurrencyManager = If(Dgv.DataSource Is Nothing, Nothing, TryCast(Dgv.BindingContext(Dgv.DataSource, Dgv.DataMember), CurrencyManager))
            Dim First_Kept As DataGridViewRow = Dgv.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Keep)
            If Cm IsNot Nothing AndAlso First_Kept IsNot Nothing Then Cm.Position = First_Kept.Index
            For Each R As DataGridViewRow In Dgv.Rows
                If Not Keep(R) AndAlso Not (Cm IsNot Nothing AndAlso R.Index = Cm.Position) Then R.Visible = False
            Next
        End Sub

        ''' <summary>Shows every row again.</summary>
        Public Sub Dgv_Show_All_Rows(ByVal Dgv As DataGridView)
            Dgv.CurrentCell = Nothing
            For Each R As DataGridViewRow In Dgv.Rows
                R.Visible = True
            Next
        End Sub
    End Module
End Namespace

Option Compare Text
''' <summary>
''' 门店多选: the stores with a tick each (and 所有门店 first when asked), for a promotion's 活动范围.
''' Get_Select_StoreName_To_Str gives the ticked names as ":门店1:门店2:", the form the promotions
''' match the current store against (活动范围 like '%门店%').
''' </summary>
Public Class Uc_Select_StoreName
    Inherits UserControl

    Friend WithEvents DgvStoreName As New DataGridView

    Public Sub New()
        DgvStoreName.AllowUserToAddRows = False
        DgvStoreName.AllowUserToDeleteRows = False
        DgvStoreName.RowHeadersVisible = False
        DgvStoreName.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvStoreName.Dock = DockStyle.Fill
        DgvStoreName.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "选择", .HeaderText = "选择", .Width = 40})
        DgvStoreName.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "门店名称", .HeaderText = "门店名称", .ReadOnly = True, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
        Me.Controls.Add(DgvStoreName)
        Me.Size = New Size(225, 161)
    End Sub

    ''' <summary>
    ''' Lists the stores (SysVal_Store_name), unticked: "所有门店" first when All_Flag, and only the
    ''' stores the signed-in employee may view when Look_Qx_Flag.
    ''' </summary>
    Public Sub Init_Val(ByVal All_Flag As Boolean, ByVal Look_Qx_Flag As Boolean)
        DgvStoreName.Rows.Clear()
        If All_Flag Then DgvStoreName.Rows.Add(False, "所有门店")
        Dim Look() As String = Nothing
        If Look_Qx_Flag Then Look = MyYgxx.Mdl_相关函数_员工.Get_Yg_Look_StoreName(OC_Curr_Gh)
        If SysVal_Store_name Is Nothing Then Exit Sub
        For Each S As String In SysVal_Store_name
            If Look IsNot Nothing AndAlso Not Look.Contains(S) Then Continue For
            DgvStoreName.Rows.Add(False, S)
        Next
    End Sub

    ''' <summary>Ticks the stores named in StoreNames (":门店1:门店2:" or one name) and unticks the rest.</summary>
    Public Sub DgvStoreName_Set_StoreName_select(ByVal StoreNames As String)
        Dim Names() As String = (StoreNames & "").Split(":"c)
        For Each r As DataGridViewRow In DgvStoreName.Rows
            r.Cells("选择").Value = Names.Contains(r.Cells("门店名称").Value.ToString, StringComparer.OrdinalIgnoreCase)
        Next
    End Sub

    ''' <summary>The ticked stores as ":门店1:门店2:"; "" when none is ticked.</summary>
    Public ReadOnly Property Get_Select_StoreName_To_Str() As String
        Get
            DgvStoreName.EndEdit()
            Dim s As String = ""
            For Each r As DataGridViewRow In DgvStoreName.Rows
                If CBool(r.Cells("选择").Value) Then s &= r.Cells("门店名称").Value.ToString & ":"
            Next
            If s = "" Then Return ""
            Return ":" & s
        End Get
    End Property

    ''' <summary>A click on the tick box takes effect at once, not when the cell is left.</summary>
    Private Sub DgvStoreName_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DgvStoreName.CurrentCellDirtyStateChanged
        If DgvStoreName.IsCurrentCellDirty Then DgvStoreName.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
End Class

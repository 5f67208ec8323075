Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量

''' <summary>
''' 更改商品库存：列出商品在各仓库的库存，录入新的库存数量（以盘点单的方式更改）与成本单价。
''' 调用者先 Load_Spxx，确定后读 Txtcbj。
''' </summary>
Public Class frmDoc_Chgkcsl
    Inherits System.Windows.Forms.Form

    Friend WithEvents LbSpxx As New Label
    Friend WithEvents DGV As New DataGridView
    Friend WithEvents Txtcbj As New TextBox
    Friend WithEvents BtnSave As New Button
    Friend WithEvents Btnclose As New Button
    Private SP As New Class_SP
    ''' <summary>
    ''' Spbh is set by Load_Spxx and used by every save step below.
    ''' </summary>
    Private Spbh As String = ""
    ''' <summary>
    ''' Old_Cbj is the cost price last loaded or saved, so the cost is written only when it really
    ''' changes.
    ''' </summary>
    Private Old_Cbj As Decimal = 0

    Public Sub New()
        Text = "更改商品库存"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(420, 330)
        LbSpxx.Location = New Point(10, 10)
        LbSpxx.AutoSize = True
        Controls.Add(LbSpxx)
        DGV.Location = New Point(10, 35)
        DGV.Size = New Size(400, 210)
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.RowHeadersVisible = False
        DGV.Columns.Add("仓库名称", "仓库名称")
        DGV.Columns.Add("库存数量", "库存数量")
        DGV.Columns.Add("新库存数量", "新库存数量")
        DGV.Columns("仓库名称").ReadOnly = True
        DGV.Columns("库存数量").ReadOnly = True
        Controls.Add(DGV)
        Controls.Add(New Label With {.Text = "成本单价:", .Location = New Point(10, 259), .AutoSize = True})
        Txtcbj.Location = New Point(80, 255)
        Txtcbj.Width = 120
        Controls.Add(Txtcbj)
        BtnSave.Text = "&S 保存"
        BtnSave.Location = New Point(240, 292)
        Btnclose.Text = "&X 关闭"
        Btnclose.Location = New Point(330, 292)
        Btnclose.DialogResult = DialogResult.Cancel
        Controls.Add(BtnSave)
        Controls.Add(Btnclose)
        CancelButton = Btnclose
    End Sub

    ''' <summary>装入商品在每个仓库的库存与成本单价；商品不存在时返回 False。</summary>
    Public Function Load_Spxx(ByVal _Spbh As String) As Boolean
        Spbh = _Spbh
        ' Cleared first so that a failed load leaves an empty grid behind, not the previous
        ' product's stock.
        DGV.Rows.Clear()
        If SP.SP_Read(Spbh, False) = False Then
            LbSpxx.Text = "商品不存在:" & Spbh
            ' With no product loaded, saving is disabled until a later successful Load_Spxx
            ' re-enables it.
            BtnSave.Enabled = False
            Return False
        End If
        LbSpxx.Text = SP.Spxx.Spbh & "  " & SP.Spxx.Spmc & "  " & SP.Spxx.Dw
        For Each Ck As Mdl_填充._Ck_Info In SysVal_Ck_Info
            Dim Sl As Decimal = SP.Get_SP_KCSL(Spbh, Ck.CkName)
            ' The new quantity starts as a copy of the current one, so rows left untouched are
            ' skipped when saving.
            DGV.Rows.Add(Ck.CkName, Sl.ToString(OC_format_Num), Sl.ToString(OC_format_Num))
        Next
        Old_Cbj = SP.Spxx.Cbj
        Txtcbj.Text = Old_Cbj.ToString(OC_CBJ_Xsd)
        BtnSave.Enabled = True
        Return True
    End Function

    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        ' Only 新库存数量 is editable, because the other two columns are read-only, so only it needs
        ' checking.
        If DGV.Columns(e.ColumnIndex).Name <> "新库存数量" Then Exit Sub
        If Not IsNumeric(e.FormattedValue.ToString) Then
            MsgBox("要求录入数字！", MsgBoxStyle.Information)
            ' Cancelling keeps the user in the cell until a number is entered.
            e.Cancel = True
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        ' Commits the cell still being edited so its value is read below.
        DGV.EndEdit()
        If Not Check_TextBox_To_DjJe(Txtcbj) Then Txtcbj.Focus() : Exit Sub
        ' 成本单价先改，盘点单按新的成本单价计算金额。
        If CDec(Txtcbj.Text) <> Old_Cbj Then
            ' A failed cost change stops here, before any stock is changed.
            If SP.SP_Chg_val(Spbh, "成本单价", CDec(Txtcbj.Text)) = False Then Exit Sub
            ' Updated right away so a retry after a later stock failure does not write the cost
            ' again.
            Old_Cbj = CDec(Txtcbj.Text)
        End If
        For Each Row As DataGridViewRow In DGV.Rows
            Dim Old_Sl As Decimal = OC_DbFiledVal_Ret_DecimalVal(Row.Cells("库存数量").Value)
            Dim New_Sl As Decimal = OC_DbFiledVal_Ret_DecimalVal(Row.Cells("新库存数量").Value)
            If New_Sl = Old_Sl Then Continue For
            ' A failure stops the loop. Warehouses already processed keep their new stock, and
            ' their 库存数量 cells were updated, so a retry skips them.
            If SP.SP_KCSL_Chg(Spbh, Row.Cells("仓库名称").Value.ToString, New_Sl) = False Then Exit Sub
            Row.Cells("库存数量").Value = New_Sl.ToString(OC_format_Num)
        Next
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

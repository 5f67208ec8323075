Option Compare Text
''' <summary>
''' 录入的商品在表格中已有时选择处理方式：数量累加（OK）、替换数量（Yes）、新增一行（Abort）、
''' 不处理（Cancel）。勾选 chkAll 则以后相同商品都按本次选择处理。
''' </summary>
Public Class frminput_samp_sp_proc
    Inherits Form

    ''' <summary>
    ''' Not hooked to events; the caller reads Checked after the dialog closes to apply the same
    ''' choice to later duplicates.
    ''' </summary>
    Friend chkAll As New CheckBox
    Friend WithEvents BtnAdd As New Button
    Friend WithEvents BtnReplace As New Button
    Friend WithEvents BtnNewRow As New Button
    Friend WithEvents BtnSkip As New Button

    ''' <param name="Row_No">表格中已有该商品的行号（从 1 起）</param>
    ''' <param name="Add_Row_Flag">是否允许新增一行</param>
    Sub New(ByVal Row_No As Integer, ByVal Old_SL As Decimal, ByVal Spbh As String, ByVal New_SL As Decimal, ByVal Add_Row_Flag As Boolean)
        Me.Text = "相同商品"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(470, 160)
        Dim Lb As New Label With {.Bounds = New Rectangle(15, 12, 440, 45)}
        ' Both quantities use OC_format_Num, so the two figures the user compares are shown the
        ' same way.
        Lb.Text = "商品【" & Spbh & "】已在第 " & Row_No & " 行，数量:" & Old_SL.ToString(OC_format_Num) & vbCrLf & "本次录入数量:" & New_SL.ToString(OC_format_Num) & "，请选择处理方式："
        ' Each button's DialogResult closes the modal dialog with that value, so no click handler
        ' is needed; the caller maps OK, Yes, Abort and Cancel to add, replace, new line and skip.
        BtnAdd.Text = "&A 数量累加" : BtnAdd.SetBounds(15, 65, 105, 35) : BtnAdd.DialogResult = DialogResult.OK
        BtnReplace.Text = "&R 替换数量" : BtnReplace.SetBounds(128, 65, 105, 35) : BtnReplace.DialogResult = DialogResult.Yes
        BtnNewRow.Text = "&N 新增一行" : BtnNewRow.SetBounds(241, 65, 105, 35) : BtnNewRow.DialogResult = DialogResult.Abort
        ' With Add_Row_Flag False the Abort result cannot be chosen.
        BtnNewRow.Enabled = Add_Row_Flag
        BtnSkip.Text = "&C 不处理" : BtnSkip.SetBounds(354, 65, 105, 35) : BtnSkip.DialogResult = DialogResult.Cancel
        chkAll.Text = "以后录入相同的商品都按此方式处理"
        chkAll.SetBounds(15, 120, 440, 22)
        Me.Controls.AddRange(New Control() {Lb, BtnAdd, BtnReplace, BtnNewRow, BtnSkip, chkAll})
        ' Enter gives OK (add quantities) and Esc gives Cancel (skip), matching the underlined &A
        ' and &C keys.
        Me.AcceptButton = BtnAdd
        Me.CancelButton = BtnSkip
    End Sub
End Class

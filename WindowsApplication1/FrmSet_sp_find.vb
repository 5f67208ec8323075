Option Compare Text
''' <summary>
''' 设置录入商品时的筛选条件：按商品编号、条形码、商品名称、拼音首字母查找，各自是否模糊匹配。
''' 确定后写入系统参数（查找商品编号、查找商品编号_匹配模式 …），查找商品时（OC_Get_find_sqlstr）按此组成条件。
''' </summary>
Public Class FrmSet_sp_find
    Inherits Form

    ''' <summary>
    ''' Item_Name, Item_Text and both check box arrays share one index order. 0 is 商品编号, 1 is 条形码, 2
    ''' is 商品名称 and 3 is 拼音首字母. Each match-mode parameter key is the name plus _匹配模式.
    ''' </summary>
    Private ReadOnly Item_Name() As String = {"查找商品编号", "查找条形码", "查找商品名称", "查找名称拼音首字母"}
    Private ReadOnly Item_Text() As String = {"商品编号", "条形码", "商品名称", "名称拼音首字母"}
    ''' <summary>
    ''' An upper bound of 3 gives four elements. Chk_Find(I) and Chk_Like(I) make up row I.
    ''' </summary>
    Private Chk_Find(3) As CheckBox
    Private Chk_Like(3) As CheckBox
    Friend WithEvents Btnok As New Button
    Friend WithEvents Btncancel As New Button

    Sub New()
        Me.Text = "设置商品的筛选条件"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(330, 200)
        ' The values are gathered in the same index order, so the loop can pair each setting with
        ' its row. Any value other than 0 ticks the box.
        Dim Find_Val() As Integer = {LOC_Int_find_spbh, LOC_Int_find_txm, LOC_Int_find_name, LOC_Int_find_py}
        Dim Mode_Val() As Integer = {LOC_Int_find_spbh_mode, LOC_Int_find_txm_mode, LOC_Int_find_name_mode, LOC_Int_find_py_mode}
        For I As Integer = 0 To 3
            ' Rows are 30 px apart starting at 15, so row 3 sits at 105.
            Chk_Find(I) = New CheckBox With {.Text = "查找" & Item_Text(I), .Bounds = New Rectangle(15, 15 + I * 30, 160, 22), .Checked = (Find_Val(I) <> 0)}
            Chk_Like(I) = New CheckBox With {.Text = "模糊匹配", .Bounds = New Rectangle(190, 15 + I * 30, 120, 22), .Checked = (Mode_Val(I) <> 0)}
            Me.Controls.Add(Chk_Find(I))
            Me.Controls.Add(Chk_Like(I))
        Next
        Btnok.Text = "确定" : Btnok.SetBounds(120, 155, 90, 32)
        Btncancel.Text = "取消" : Btncancel.SetBounds(225, 155, 90, 32)
        ' Giving the button a DialogResult closes the modal dialog without a click handler.
        Btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {Btnok, Btncancel})
        Me.AcceptButton = Btnok
        Me.CancelButton = Btncancel
    End Sub

    Private Sub Btnok_Click(sender As Object, e As EventArgs) Handles Btnok.Click
        ' When every 查找 box is cleared, the form stays open and nothing is saved, so at least one
        ' search item always stays on.
        If Not Chk_Find.Any(Function(C) C.Checked) Then
            MsgBox("至少要选择一个查找项目！")
            Exit Sub
        End If
        ' The globals are updated first, and the loop below then writes the same 1 or 0 values
        ' under their parameter keys.
        LOC_Int_find_spbh = IIf(Chk_Find(0).Checked, 1, 0) : LOC_Int_find_spbh_mode = IIf(Chk_Like(0).Checked, 1, 0)
        LOC_Int_find_txm = IIf(Chk_Find(1).Checked, 1, 0) : LOC_Int_find_txm_mode = IIf(Chk_Like(1).Checked, 1, 0)
        LOC_Int_find_name = IIf(Chk_Find(2).Checked, 1, 0) : LOC_Int_find_name_mode = IIf(Chk_Like(2).Checked, 1, 0)
        LOC_Int_find_py = IIf(Chk_Find(3).Checked, 1, 0) : LOC_Int_find_py_mode = IIf(Chk_Like(3).Checked, 1, 0)
        For I As Integer = 0 To 3
            Mdl_读系统表.write_gsxx_simp_para(Item_Name(I), IIf(Chk_Find(I).Checked, "1", "0"))
            Mdl_读系统表.write_gsxx_simp_para(Item_Name(I) & "_匹配模式", IIf(Chk_Like(I).Checked, "1", "0"))
        Next
        ' Btnok has no DialogResult of its own, so the dialog closes only after the check above
        ' has passed.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

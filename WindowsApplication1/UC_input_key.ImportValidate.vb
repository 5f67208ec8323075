' Handlers for the product-entry control's menus and text boxes. Each import handler fills the
' shared IN_spbh, IN_SL, IN_DJ and IN_ZK arrays from a chosen business document or a custom-format
' spreadsheet. It then hands them to Mult_Sp_RetInputVal, clears the code box and calls
' End_in_OnMouseClick, always in that order. The Validated handlers send focus back to a box whose
' value fails its check. Other handlers view or delete the current product, pick a shelf number,
' and persist the auto-enter toggle. With Option Compare Text, string comparisons with = here
' ignore case.
Option Compare Text
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub Event_LostRetspbhEventHandler()

#Region "货架号处理"
#End Region
#Region "销售单"


#End Region


    Private Sub 从盘点单导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从盘点单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Pd_zsd) Then
            ' Only the first element of IN_DJ and IN_ZK decides whether prices and discounts are
            ' passed on for the whole batch. If IN_DJ(0) equals Con_NotVal, every price is treated
            ' as absent, even when later rows carry values.
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = ""
            TxtSpbh.Focus()
            End_in_OnMouseClick()
        End If
    End Sub
    Private Sub 从转仓单导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从转仓单导入ToolStripMenuItem.Click
        ' Same sequence as the stocktake import; only the document type passed to InData_From_Djbh
        ' differs.
        If InData_From_Djbh(YwDj_Type.Zc_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = ""
            TxtSpbh.Focus()
            End_in_OnMouseClick()
        End If
    End Sub
    Private Sub 从报损单导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从报损单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Bs_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = ""
            TxtSpbh.Focus()
            End_in_OnMouseClick()
        End If
    End Sub

    Private Sub 从报溢单导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从报溢单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.By_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = ""
            TxtSpbh.Focus()
            End_in_OnMouseClick()
        End If
    End Sub

#Region "调拨单"


#End Region

#Region "盘点单"


#End Region
    Private Sub 从调拨单导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从调拨单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Db_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = ""
            TxtSpbh.Focus()
            End_in_OnMouseClick()
        End If
    End Sub

    Private Sub Txtdj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdj.Validated
        ' Validated runs after focus has already left the box. Calling Focus returns the user to
        ' the rejected box instead of letting them move on with a bad unit price.
        If Check_TextBox_To_DjJe(sender) = False Then CType(sender, System.Windows.Forms.TextBox).Focus()


    End Sub


    Private Sub Txtsl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtsl.Validated

        If Check_TextBox_To_Decimal(sender) = False Then CType(sender, System.Windows.Forms.TextBox).Focus()


    End Sub
    Private Sub Txtzk_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtzk.Validated
        If Check_TextBox_To_ZK(sender) = False Then CType(sender, System.Windows.Forms.TextBox).Focus()

    End Sub


    Private Sub 查看商品ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看商品ToolStripMenuItem.Click
        Call SP.OPEN_window_SP_Look(TxtSpbh.Text)
    End Sub

    Private Sub 删除商品ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 删除商品ToolStripMenuItem.Click
        Dim str As String
        ' Stops before any lookup if the current user lacks the delete-product permission.
        If OC_Check_Ygqx("删除商品", True, "") = False Then Exit Sub


        ' An empty code exits silently, without an error message.
        If TxtSpbh.Text = "" Then Exit Sub
        If SP.is_Exist_Spbh(TxtSpbh.Text) = False Then
            MessageBox.Show("商品编号:【" & TxtSpbh.Text & "】不存在，请检查编号！")
            Exit Sub
        End If
        ' The confirmation shows both the code and the product description currently in lbspxx, so
        ' the user can see which item will be removed.
        str = "您确认要删除商品:【" & TxtSpbh.Text & "】吗？" & vbCrLf & vbCrLf & "【" & Me.lbspxx.Text & "】"
        If MessageBox.Show(str, "删除", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' SP_Del takes an array of codes; a one-element array deletes just this product.
        Call SP.SP_Del(New String() {TxtSpbh.Text})
    End Sub


    Private Sub TxtSpbh_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtSpbh.TextChanged
        ' Clearing the code also clears the description label, so a stale product description is
        ' not left beside an empty box.
        If TxtSpbh.Text = "" Then lbspxx.Text = ""
    End Sub


    Private Sub 定制格式导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 定制格式导入ToolStripMenuItem.Click
        ' The spreadsheet import uses this control's current DjType, so rows are read for the
        ' document being edited.
        If InData_From_Xlsfile_dzformat20171225(DjType) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = ""
            TxtSpbh.Focus()
            End_in_OnMouseClick()
        End If

    End Sub

    Private Sub btnselecthjh_Click(sender As System.Object, e As System.EventArgs) Handles btnselecthjh.Click
        Dim str As String
        str = Select_info("货架楼层")
        ' An empty result from Select_info leaves the existing shelf number unchanged.
        If str <> "" Then cmbhjh.Text = str
    End Sub


    Private Sub autoenterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles autoenterToolStripMenuItem.Click
        Me.autoenterToolStripMenuItem.Checked = Not Me.autoenterToolStripMenuItem.Checked
        ' The toggle is stored as 1 or 0. NameOf makes the saved key the variable's own name, so
        ' renaming the variable changes the key that is written.
        LOC_int_uc_input_key_autoenter = IIf(Me.autoenterToolStripMenuItem.Checked, 1, 0)
        write_gsxx_simp_para(NameOf(LOC_int_uc_input_key_autoenter), LOC_int_uc_input_key_autoenter.ToString)
    End Sub
End Class

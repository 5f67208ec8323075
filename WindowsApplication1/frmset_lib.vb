Option Compare Text

''' <summary>
''' 商品库设置：how a product taken from the cloud product library (frmDoc_splib) gets its category:
''' the default category, whether an empty category or every category becomes the default, and
''' whether a category this store does not have is added or replaced by the default. Saved with
''' the other settings (write_gsxx).
''' </summary>
Public Class frmset_lib
    Inherits System.Windows.Forms.Form

    Friend CmbDefault_lb As New ComboBox
    Friend ChkLb_empty_set_default As New CheckBox
    Friend ChkLb_set_local As New CheckBox
    Friend OptNo_samp_newadd As New RadioButton
    Friend OptNo_samp_default As New RadioButton
    Friend WithEvents BtnSave As New Button
    Friend WithEvents BtnClose As New Button

    Sub New()
        Me.Text = "商品库设置"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(420, 250)
        Me.Controls.Add(New Label With {.Text = "商品库下载默认分类", .AutoSize = True, .Location = New Point(15, 18)})
        CmbDefault_lb.SetBounds(150, 15, 250, 23)
        Fill_Splb(CmbDefault_lb)
        ChkLb_empty_set_default.Text = "商品库的分类为空时，设置为默认分类"
        ChkLb_empty_set_default.SetBounds(15, 50, 390, 24)
        ChkLb_set_local.Text = "下载的商品固定设置为默认分类"
        ChkLb_set_local.SetBounds(15, 80, 390, 24)
        Dim GrpNo_samp As New GroupBox With {.Text = "商品库的分类在本店没有时"}
        GrpNo_samp.SetBounds(15, 112, 390, 80)
        OptNo_samp_newadd.Text = "自动新建这个分类"
        OptNo_samp_newadd.SetBounds(15, 22, 360, 24)
        OptNo_samp_default.Text = "不新建分类，设置为默认分类"
        OptNo_samp_default.SetBounds(15, 48, 360, 24)
        GrpNo_samp.Controls.AddRange(New Control() {OptNo_samp_newadd, OptNo_samp_default})
        BtnSave.Text = "保存"
        BtnSave.SetBounds(220, 210, 85, 28)
        BtnClose.Text = "关闭"
        BtnClose.SetBounds(315, 210, 85, 28)
        BtnClose.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {CmbDefault_lb, ChkLb_empty_set_default, ChkLb_set_local, GrpNo_samp, BtnSave, BtnClose})
        Me.CancelButton = BtnClose

        CmbDefault_lb.Text = LOC_Str_booklib_default_splb
        ChkLb_empty_set_default.Checked = (LOC_Str_booklib_lb_empty_set_default = "1")
        ChkLb_set_local.Checked = (LOC_Str_booklib_lb_set_local = "1")
        OptNo_samp_newadd.Checked = (LOC_Str_booklib_lb_no_samp_proc = "newadd")
        OptNo_samp_default.Checked = Not OptNo_samp_newadd.Checked
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        LOC_Str_booklib_default_splb = CmbDefault_lb.Text.Trim
        LOC_Str_booklib_lb_empty_set_default = IIf(ChkLb_empty_set_default.Checked, "1", "0")
        LOC_Str_booklib_lb_set_local = IIf(ChkLb_set_local.Checked, "1", "0")
        ' "newadd" adds the missing category; "0" (不自动新建) puts the default one instead.
        LOC_Str_booklib_lb_no_samp_proc = IIf(OptNo_samp_newadd.Checked, "newadd", "0")
        write_gsxx()
        MessageBox.Show("保存成功！")
        Me.Close()
    End Sub
End Class

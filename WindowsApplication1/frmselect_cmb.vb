Option Compare Text
''' <summary>
''' Asks for one value from a list (a remark, a reason): the caller sets lbmc's text and fills
''' cmbmc, and reads cmbmc.Text after OK. btndjbz_gl (hidden unless the caller shows it) opens the
''' list of document remarks for editing.
''' </summary>
Public Class frmselect_cmb
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbmc As New Label With {.AutoSize = True, .Location = New Point(12, 18)}
    Friend WithEvents cmbmc As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(110, 14), .Width = 220}
    Friend WithEvents btndjbz_gl As New Button With {.Text = "管理", .Location = New Point(336, 13), .Width = 50, .Visible = False}
    Friend WithEvents btnok As New Button With {.Text = "确定", .Location = New Point(170, 52), .Width = 75}
    Friend WithEvents btncancel As New Button With {.Text = "取消", .Location = New Point(255, 52), .Width = 75, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "请选择"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(400, 90)
        Me.Controls.AddRange({lbmc, cmbmc, btndjbz_gl, btnok, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btndjbz_gl_Click(sender As Object, e As EventArgs) Handles btndjbz_gl.Click
        Dim Text_Old As String = cmbmc.Text
        Dim Frm As New FrmLb
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.Set_Item_Type = Set_info_OR_LB_Val.Info_Ywdjbz
        Frm.Allow_Edit = True
        Frm.ShowDialog()
        Frm.Dispose()
        Fill_Ywdjbz(cmbmc)
        cmbmc.Text = Text_Old
    End Sub
End Class

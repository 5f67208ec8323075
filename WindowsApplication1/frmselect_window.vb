Option Compare Text
''' <summary>
''' Asks which rows a tool works on. The caller names the two buttons (e.g. 所有商品 / 选中的商品)
''' and reads ShowDialog: OK for all rows, Yes for the ticked rows, Cancel for none.
''' </summary>
Public Class frmselect_window
    Inherits Form

    Friend WithEvents btnall As New Button
    Friend WithEvents btnselect As New Button
    Friend WithEvents btncancel As New Button

    Public Sub New()
        Me.Text = "请选择"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(330, 70)
        btnall.Text = "所有行" : btnall.SetBounds(15, 20, 95, 30) : btnall.DialogResult = DialogResult.OK
        btnselect.Text = "选中的行" : btnselect.SetBounds(118, 20, 95, 30) : btnselect.DialogResult = DialogResult.Yes
        btncancel.Text = "取消" : btncancel.SetBounds(221, 20, 95, 30) : btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {btnall, btnselect, btncancel})
        Me.AcceptButton = btnselect
        Me.CancelButton = btncancel
    End Sub
End Class

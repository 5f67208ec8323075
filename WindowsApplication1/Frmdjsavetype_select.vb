Option Compare Text
''' <summary>
''' 保存单据时选择保存方式：保存为正式单（DialogResult.Yes，影响库存和往来账）或待审核单（No）；
''' 取消（Cancel）则不保存。按钮按员工的“存为正式单”、“存为待审核单”权限可用。
''' </summary>
Public Class Frmdjsavetype_select
    Inherits Form

    Friend WithEvents Btnzsd As New Button
    Friend WithEvents Btnydd As New Button
    Friend WithEvents Btncancel As New Button
    Friend lbtext As New Label

    Sub New(ByVal DjType As String)
        ' Any type other than YwDj_Type.Pf_zsd uses the 采购进货 rights. The right checked is this
        ' prefix plus a suffix, e.g. 批发销售_存为正式单 for a wholesale order.
        Dim Qx As String = IIf(DjType = YwDj_Type.Pf_zsd, "批发销售", "采购进货")
        Me.Text = "保存单据"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(420, 130)
        lbtext.Text = "请选择单据的保存方式："
        lbtext.SetBounds(15, 15, 390, 20)
        Btnzsd.Text = "&Y 保存为正式单"
        Btnzsd.SetBounds(15, 60, 125, 40)
        ' Each button's DialogResult closes the modal dialog with that value, so the buttons need
        ' no click handlers.
        Btnzsd.DialogResult = DialogResult.Yes
        Btnzsd.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Qx & "_存为正式单", False, "")
        Btnydd.Text = "&N 保存为待审核单"
        Btnydd.SetBounds(148, 60, 125, 40)
        Btnydd.DialogResult = DialogResult.No
        Btnydd.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Qx & "_存为待审核单", False, "")
        Btncancel.Text = "&C 取消"
        Btncancel.SetBounds(281, 60, 125, 40)
        Btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {lbtext, Btnzsd, Btnydd, Btncancel})
        ' Esc ends the dialog with Cancel, the same result as clicking Btncancel.
        Me.CancelButton = Btncancel
        ' Enter presses the formal-order button when the employee may use it, otherwise the
        ' pending-order button.
        Me.AcceptButton = IIf(Btnzsd.Enabled, Btnzsd, Btnydd)
    End Sub
End Class

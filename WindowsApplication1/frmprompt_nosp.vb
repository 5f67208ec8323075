Option Compare Text
''' <summary>录入商品时查不到商品的提示窗口：显示 lbtext 的文字，按确定或回车关闭。</summary>
Public Class frmprompt_nosp
    Inherits Form

    Friend lbtext As New Label
    Friend WithEvents Btnok As New Button

    Sub New()
        Me.Text = "提示"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(420, 150)
        lbtext.SetBounds(15, 15, 390, 75)
        ' Size 12 keeps the label's font family.
        lbtext.Font = New Font(lbtext.Font.FontFamily, 12)
        lbtext.ForeColor = Color.Red
        Btnok.Text = "确定"
        Btnok.SetBounds(160, 100, 100, 35)
        Btnok.DialogResult = DialogResult.OK
        Me.Controls.AddRange(New Control() {lbtext, Btnok})
        Me.AcceptButton = Btnok
        ' Btnok is both AcceptButton and CancelButton, so Enter and Esc both close the window with
        ' OK, the only result it gives.
        Me.CancelButton = Btnok
    End Sub
End Class

Option Compare Text
''' <summary>
''' 整单打折: the discount of the whole sale in txtzk (0.85 is 八五折), from 0 to 折扣最大值; it starts
''' at the sale's current discount.
''' </summary>
Public Class frmqt_chg_zdzk
    Inherits Form

    Public txtzk As New TextBox
    Public WithEvents btnok As New Button
    Public btncancel As New Button

    ''' <summary>
    ''' Zk is the sale's current discount, shown as the starting value in the OC_format_ZK_Xsd
    ''' format.
    ''' </summary>
    Public Sub New(ByVal Zk As Decimal)
        Me.Text = "整单打折"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 100)
        Dim Lb As New Label With {.Text = "整单折扣:"}
        Lb.SetBounds(15, 18, 80, 24)
        txtzk.SetBounds(100, 15, 180, 24)
        txtzk.Text = Zk.ToString(OC_format_ZK_Xsd)
        btnok.Text = "确定" : btnok.SetBounds(110, 60, 80, 28)
        btncancel.Text = "取消" : btncancel.SetBounds(200, 60, 80, 28) : btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {Lb, txtzk, btnok, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
        ' The current discount is selected when shown, so typing a new one replaces it.
        AddHandler Me.Shown, Sub() txtzk.SelectAll()
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        ' A rejected discount keeps the dialog open with focus on the box. The caller reads txtzk
        ' after OK.
        If Not Check_TextBox_To_ZK(txtzk) Then
            txtzk.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

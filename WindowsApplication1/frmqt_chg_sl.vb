Option Compare Text
''' <summary>
''' 更改数量: the POS asks a number in txtsl (its label Lbzl, e.g. 默认数量:). OK only with a number.
''' </summary>
Public Class frmqt_chg_sl
    Inherits Form

    ''' <summary>
    ''' Public so the caller can preset and read txtsl. frmqt_chg_dj relabels Lbzl.
    ''' </summary>
    Public Lbzl As New Label
    Public txtsl As New TextBox
    Public WithEvents btnok As New Button
    Public btncancel As New Button

    Public Sub New()
        Me.Text = "更改数量"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 100)
        Lbzl.Text = "数量:" : Lbzl.SetBounds(15, 18, 80, 24)
        txtsl.SetBounds(100, 15, 180, 24)
        btnok.Text = "确定" : btnok.SetBounds(110, 60, 80, 28)
        btncancel.Text = "取消" : btncancel.SetBounds(200, 60, 80, 28) : btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {Lbzl, txtsl, btnok, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
        ' The preset value is selected when shown, so typing replaces it.
        AddHandler Me.Shown, Sub() txtsl.SelectAll()
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        ' On a rejected value the dialog stays open and focus returns to the box. Only a valid
        ' value sets DialogResult OK.
        If Not Check_Val() Then
            txtsl.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Overridable: frmqt_chg_dj swaps in its own price/amount check, and btnok_Click calls
    ''' whichever version the instance has.
    ''' </summary>
    Protected Overridable Function Check_Val() As Boolean
        Return Check_TextBox_To_Decimal(txtsl)
    End Function
End Class

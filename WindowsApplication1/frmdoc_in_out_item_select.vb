''' <summary>
''' Dialog whose two buttons close it and report OK or Cancel to the code that showed it.
''' </summary>
Public Class frmdoc_in_out_item_select

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Setting DialogResult closes a modal dialog without an explicit Close call.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

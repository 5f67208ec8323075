Public Class Uc_Kczc_Splb
    Event Return_Spbh()
    Public Function Returnbh() As String
        ' Handlers run before the label text is read, so they may change it.
        RaiseEvent Return_Spbh()
        Return lbspbh.Text
    End Function

    ' The label fills the tile, so a click on it is the tile's click.
    Private Sub lbspbh_Click(sender As Object, e As EventArgs) Handles lbspbh.Click
        OnClick(e)
    End Sub
End Class

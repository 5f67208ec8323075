Option Compare Text

''' <summary>The product picture of the till (PicDoc), larger, in a window of its own.</summary>
Public Class frmpic
    Inherits Form

    Friend WithEvents PicDoc As New PictureBox

    Public Sub New()
        Me.Name = "frmpic"
        Me.Text = "商品图片"
        Me.FormBorderStyle = FormBorderStyle.SizableToolWindow
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(320, 320)
        PicDoc.Dock = DockStyle.Fill
        PicDoc.SizeMode = PictureBoxSizeMode.Zoom
        Me.Controls.Add(PicDoc)
    End Sub

    Private Sub PicDoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicDoc.Click
        Me.Close()
    End Sub
End Class

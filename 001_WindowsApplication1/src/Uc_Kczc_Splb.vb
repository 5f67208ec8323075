Public Class Uc_Kczc_Splb
    Event Return_Spbh()
    Public Function Returnbh() As String
        ' Handlers run before the label text is read, so they may change it.
        RaiseEvent Return_Spbh()
        Return lbspbh.Text
    End Function
End Class

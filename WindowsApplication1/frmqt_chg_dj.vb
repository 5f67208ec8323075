Option Compare Text
''' <summary>
''' 录入单价 / 金额: the price of a 无码商品, or the sale's new total (修改整单金额), in txtsl; the
''' same dialog as frmqt_chg_sl with its price label, and not below 0.
''' </summary>
Public Class frmqt_chg_dj
    Inherits frmqt_chg_sl

    Public Sub New()
        MyBase.New()
        Me.Text = "录入单价"
        Lbzl.Text = "金额:"
    End Sub

    Protected Overrides Function Check_Val() As Boolean
        Return Check_TextBox_To_DjJe(txtsl)
    End Function
End Class

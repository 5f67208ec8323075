Public Class FrmSet_OffLineSale
    Inherits Form
End Class

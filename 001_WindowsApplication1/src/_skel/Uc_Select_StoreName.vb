Public Class Uc_Select_StoreName
    Inherits UserControl
End Class

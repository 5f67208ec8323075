Public Class frmqt_hd
    Inherits Form
End Class

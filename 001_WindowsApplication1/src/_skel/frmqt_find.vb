Public Class frmqt_find
    Inherits Form
End Class

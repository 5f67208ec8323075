Public Class frmqt2
    Inherits Form
End Class

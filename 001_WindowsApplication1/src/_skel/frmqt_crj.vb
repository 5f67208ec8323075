Public Class frmqt_crj
    Inherits Form
End Class

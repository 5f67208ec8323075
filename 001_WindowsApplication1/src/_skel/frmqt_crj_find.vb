Public Class frmqt_crj_find
    Inherits Form
End Class

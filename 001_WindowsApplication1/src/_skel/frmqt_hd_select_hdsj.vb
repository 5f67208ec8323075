Public Class frmqt_hd_select_hdsj
    Inherits Form
End Class

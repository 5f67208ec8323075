Public Class frmqt_TouchScreen_findSp
    Inherits Form
End Class

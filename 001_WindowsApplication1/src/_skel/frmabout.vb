Public Class frmabout
    Inherits Form
End Class

Public Class frmselect_dgv
    Inherits Form
End Class

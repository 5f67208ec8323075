Public Class frmset_prn
    Inherits Form
End Class

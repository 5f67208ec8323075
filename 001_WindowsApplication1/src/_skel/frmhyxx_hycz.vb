Public Class frmhyxx_hycz
    Inherits Form
End Class

Public Class frmhyxx_GetHykh
    Inherits Form
End Class

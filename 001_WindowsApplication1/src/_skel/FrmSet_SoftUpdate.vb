Public Class FrmSet_SoftUpdate
    Inherits Form
End Class

Public Class FrmSet_gsxx
    Inherits Form
End Class

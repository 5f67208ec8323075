Public Class frmreport_jbbb
    Inherits Form
End Class

Public Class frmreport_sysrec
    Inherits Form
End Class

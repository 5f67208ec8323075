Partial Class frmset_prn
    Inherits System.Windows.Forms.Form

End Class

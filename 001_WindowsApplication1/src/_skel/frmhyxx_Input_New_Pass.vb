Public Class frmhyxx_Input_New_Pass
    Inherits Form
End Class

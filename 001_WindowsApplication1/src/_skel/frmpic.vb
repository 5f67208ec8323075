Public Class frmpic
    Inherits Form
End Class

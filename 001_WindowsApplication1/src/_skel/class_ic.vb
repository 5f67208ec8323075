Public Class class_ic
End Class

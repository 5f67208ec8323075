Option Compare Text

''' <summary>
''' 其它收入单: money taken in besides sales (其它收入) (laid out and printed as Frm_Je_Dj).
''' </summary>
Public Class frmqtsr
    Inherits Frm_Je_Dj

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        MyBase.New("其它收入", "收入类别", "其它收入", YwDj_Type.Qtsr, Function() LOC_Str_PrnFile_qtsr, Check_Qx_Flag)
    End Sub
End Class

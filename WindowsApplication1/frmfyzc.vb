Option Compare Text

''' <summary>
''' 费用支出单: money paid out for expenses (费用支出) (laid out and printed as Frm_Je_Dj).
''' </summary>
Public Class frmfyzc
    Inherits Frm_Je_Dj

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        MyBase.New("费用支出", "费用类别", "费用支出", YwDj_Type.Fyzc, Function() LOC_Str_PrnFile_fyzc, Check_Qx_Flag)
    End Sub
End Class

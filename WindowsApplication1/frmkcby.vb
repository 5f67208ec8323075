Option Compare Text

''' <summary>
''' 库存报溢单: products found over the book stock in a warehouse (laid out and printed as Frm_Stock_Dj).
''' </summary>
Public Class frmkcby
    Inherits Frm_Stock_Dj

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        MyBase.New("库存报溢单", "库存报溢_查看单据", YwDj_Type.By_zsd, Function() LOC_Str_PrnFile_by, Check_Qx_Flag)
    End Sub
End Class

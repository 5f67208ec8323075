Option Compare Text

''' <summary>
''' 库存报损单: the products lost from a warehouse (laid out and printed as Frm_Stock_Dj).
''' </summary>
Public Class frmkcbs
    Inherits Frm_Stock_Dj

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        MyBase.New("库存报损单", "库存报损_查看单据", YwDj_Type.Bs_zsd, Function() LOC_Str_PrnFile_bs, Check_Qx_Flag)
    End Sub
End Class

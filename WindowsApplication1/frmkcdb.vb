Option Compare Text

''' <summary>
''' 库存调拨单: a stock adjustment (调拨) of a warehouse's products (laid out and printed as Frm_Stock_Dj).
''' </summary>
Public Class frmkcdb
    Inherits Frm_Stock_Dj

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        MyBase.New("库存调拨单", "库存调拨_查看单据", YwDj_Type.Db_zsd, Function() LOC_Str_PrnFile_db, Check_Qx_Flag)
    End Sub
End Class

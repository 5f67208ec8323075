Option Compare Text
''' <summary>
''' 查找供应商: lists the suppliers matching a keyword (code, name, contact, phones, address) or a
''' condition a caller gives. In the 单选 / 多选 states 确定 returns the chosen suppliers' names
''' through Select_gysmc_2.
''' </summary>
Public Class frmgys_Find
    Inherits FrmDw_Find

    Public Sub New()
        MyBase.New("供应商", "供应商信息", "总金额-总付款-总预付-总去零 as 应付账款")
    End Sub

    ''' <summary>The names chosen with 确定, in the grid's order.</summary>
    Public ReadOnly Property Select_gysmc_2() As String()
        Get
            Return Select_Names
        End Get
    End Property

    ''' <summary>Fills the grid (see FrmDw_Find.Find_List).</summary>
    Public Sub Find_gys(ByVal Mode As String, ByVal Sqlstr As String)
        Find_List(Mode, Sqlstr)
    End Sub
End Class

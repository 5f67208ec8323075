Option Compare Text

''' <summary>商品档案的供应商价格：选择供应商并录入这个供应商的进货单价，确定后由调用者读 Uc_Gys1 与 Txtdj。</summary>
Public Class frmDoc_gysjg
    Inherits FrmDoc_Dwjg

    Friend WithEvents Uc_Gys1 As Uc_Gys

    Public Sub New()
        ' The base constructor receives the supplier picker as its Dw control, and the cast below
        ' gets it back with its Uc_Gys type.
        MyBase.New("供应商价格", "供应商:", New Uc_Gys)
        Uc_Gys1 = DirectCast(Dw, Uc_Gys)
        Uc_Gys1.Fill_Val(False, Txtdj)
    End Sub

    Public Sub Write_val(ByVal Gysbh As String, ByVal Dj As Decimal)
        Uc_Gys1.SetBh(Gysbh)
        ' Write_val fills in an existing supplier price for editing, with the price formatted by
        ' LOA_Str_dj_xsd.
        Txtdj.Text = Dj.ToString(LOA_Str_dj_xsd)
    End Sub

    Protected Overrides Function Check_Dw() As Boolean
        ' An empty code is refused before any lookup. Otherwise Class_GYS must find the code; if
        ' it does not, focus goes back to the picker and False is returned.
        If Uc_Gys1.GetBh() = "" OrElse New Class_GYS().Check_Exist_Gysbh(Uc_Gys1.GetBh()) = False Then
            MessageBox.Show("供应商不存在，请重新选择！")
            Uc_Gys1.Focus() : Return False
        End If
        Return True
    End Function
End Class

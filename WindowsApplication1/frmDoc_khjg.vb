Option Compare Text

''' <summary>商品档案的客户价格：选择客户并录入这个客户的单价，确定后由调用者读 Uc_kh1 与 Txtdj。</summary>
Public Class frmDoc_khjg
    Inherits FrmDoc_Dwjg

    Friend WithEvents Uc_kh1 As Uc_kh

    Public Sub New()
        ' The customer picker goes to the base constructor as Dw and is cast back to Uc_kh here.
        MyBase.New("客户价格", "客户:", New Uc_kh)
        Uc_kh1 = DirectCast(Dw, Uc_kh)
        Uc_kh1.Fill_Val(False, Txtdj)
    End Sub

    Public Sub Write_val(ByVal Khbh As String, ByVal Dj As Decimal)
        ' Write_val puts an existing customer price up for editing, formatting the price with
        ' LOA_Str_dj_xsd.
        Uc_kh1.SetBh(Khbh)
        Txtdj.Text = Dj.ToString(LOA_Str_dj_xsd)
    End Sub

    Protected Overrides Function Check_Dw() As Boolean
        ' Here the existence check is left to the picker's own Check_kh_Exist.
        If Uc_kh1.Check_kh_Exist() = False Then
            MessageBox.Show("客户不存在，请重新选择！")
            Uc_kh1.Focus() : Return False
        End If
        Return True
    End Function
End Class

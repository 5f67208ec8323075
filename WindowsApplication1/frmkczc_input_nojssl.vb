Option Compare Text
''' <summary>
''' Changes a transfer line's quantity and rejected quantity: shows the present ones (kept in
''' Sou_djsl and Sou_nojssl) and gives the new ones in txtdjsl and txtnojssl after OK.
''' </summary>
Public Class frmkczc_input_nojssl
    Inherits frmkczc_input_dlg

    Friend WithEvents txtdjsl As New TextBox With {.Location = New Point(110, 40), .Width = 120}
    Friend WithEvents txtnojssl As New TextBox With {.Location = New Point(110, 70), .Width = 120}
    Public Sou_djsl As Decimal
    Public Sou_nojssl As Decimal

    Public Sub New(ByVal Djbh As String, ByVal Spbh As String)
        Init_Dlg("更改转仓数、拒收数", New Size(300, 145), New Point(60, 105),
                 {New Label With {.Text = "转仓数量:", .AutoSize = True, .Location = New Point(12, 43)}, txtdjsl,
                  New Label With {.Text = "拒收数量:", .AutoSize = True, .Location = New Point(12, 73)}, txtnojssl}, {txtdjsl, txtnojssl})
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select dj.数量,dj.拒收数量,sp.商品名称 from 转仓单 as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号 where dj.单据编号=? and dj.商品编号=?", Djbh, Spbh)
        If Dt.Rows.Count > 0 Then
            Sou_djsl = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(0)("数量"))
            Sou_nojssl = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(0)("拒收数量"))
            lbspxx.Text = "单据:" & Djbh & "  商品:" & Spbh & " " & OC_DbFiledVal_Ret_StrVal(Dt.Rows(0)("商品名称"))
        End If
        txtdjsl.Text = Sou_djsl.ToString(OC_format_Num)
        txtnojssl.Text = Sou_nojssl.ToString(OC_format_Num)
    End Sub
End Class

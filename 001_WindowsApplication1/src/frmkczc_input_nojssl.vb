Option Compare Text
''' <summary>
''' Changes a transfer line's quantity and rejected quantity: shows the present ones (kept in
''' Sou_djsl and Sou_nojssl) and gives the new ones in txtdjsl and txtnojssl after OK.
''' </summary>
Public Class frmkczc_input_nojssl
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbspxx As New Label With {.AutoSize = True, .Location = New Point(12, 12)}
    Friend WithEvents txtdjsl As New TextBox With {.Location = New Point(110, 40), .Width = 120}
    Friend WithEvents txtnojssl As New TextBox With {.Location = New Point(110, 70), .Width = 120}
    Friend WithEvents btnok As New Button With {.Text = "确定", .Location = New Point(60, 105), .Width = 75}
    Friend WithEvents btncancel As New Button With {.Text = "取消", .Location = New Point(150, 105), .Width = 75, .DialogResult = DialogResult.Cancel}
    Public Sou_djsl As Decimal
    Public Sou_nojssl As Decimal

    Public Sub New(ByVal Djbh As String, ByVal Spbh As String)
        Me.Text = "更改转仓数、拒收数"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 145)
        Me.Controls.AddRange({lbspxx, New Label With {.Text = "转仓数量:", .AutoSize = True, .Location = New Point(12, 43)}, txtdjsl,
                              New Label With {.Text = "拒收数量:", .AutoSize = True, .Location = New Point(12, 73)}, txtnojssl, btnok, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select dj.数量,dj.拒收数量,sp.商品名称 from 转仓单 as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号 where dj.单据编号=? and dj.商品编号=?", Djbh, Spbh)
        If Dt.Rows.Count > 0 Then
            Sou_djsl = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(0)("数量"))
            Sou_nojssl = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(0)("拒收数量"))
            lbspxx.Text = "单据:" & Djbh & "  商品:" & Spbh & " " & OC_DbFiledVal_Ret_StrVal(Dt.Rows(0)("商品名称"))
        End If
        txtdjsl.Text = Sou_djsl.ToString(OC_format_Num)
        txtnojssl.Text = Sou_nojssl.ToString(OC_format_Num)
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        If Not IsNumeric(txtdjsl.Text) Or Not IsNumeric(txtnojssl.Text) Then
            MsgBox("请录入正确的数量！")
            Exit Sub
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class

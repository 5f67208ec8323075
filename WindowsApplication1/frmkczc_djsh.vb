Option Compare Text
Imports WindowsApplication1.MyYgxx

''' <summary>
''' Audits temporary transfers: each chosen document becomes a formal transfer (转仓单), either
''' waiting for the receiving warehouse or already received (the stock moves at once). Gives OK
''' when at least one document was made formal.
''' </summary>
Public Class frmkczc_djsh
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstdjbh As New ListBox With {.Location = New Point(12, 30), .Size = New Size(260, 120)}
    Friend WithEvents optdjs As New RadioButton With {.Text = "存为正式单_待接收状态", .AutoSize = True, .Location = New Point(12, 160)}
    Friend WithEvents optyjs As New RadioButton With {.Text = "存为正式单_已接收状态", .AutoSize = True, .Location = New Point(12, 185)}
    Friend WithEvents btnok As New Button With {.Text = "审核", .Location = New Point(110, 215), .Width = 75}
    Friend WithEvents btncancel As New Button With {.Text = "取消", .Location = New Point(197, 215), .Width = 75, .DialogResult = DialogResult.Cancel}
    Private Djbh() As String

    Public Sub New(ByVal Select_Djbh() As String)
        Me.Text = "转仓单审核"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(285, 255)
        Me.Controls.AddRange({New Label With {.Text = "要审核的临时单据:", .AutoSize = True, .Location = New Point(12, 10)}, lstdjbh, optdjs, optyjs, btnok, btncancel})
        Me.CancelButton = btncancel
        Djbh = Select_Djbh
        lstdjbh.Items.AddRange(Djbh)
        ' The default state follows LOA_Int_autowritezcd: a value of 1 preselects the received
        ' state, and any other value preselects the waiting state, so exactly one option starts
        ' checked.
        optyjs.Checked = (LOA_Int_autowritezcd = 1)
        optdjs.Checked = Not optyjs.Checked
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        ' The permission checked depends on the chosen state; if it is refused, nothing is saved.
        If Not OC_Check_Ygqx(IIf(optyjs.Checked, "库存转仓_存为正式单_已接收状态", "库存转仓_存为正式单_待收接状态"), True, "") Then Exit Sub
        Dim Done As Integer = 0
        For Each Bh As String In Djbh
            ' Each draft's rows are read in id order. The first row supplies the header fields,
            ' and a number with no rows is skipped without being counted.
            Dim Dt_Dj As DataTable = CNmain.RunSql_Para_Table("select * from 转仓待审核单 where 单据编号=? order by id", Bh)
            If Dt_Dj.Rows.Count = 0 Then Continue For
            Dim H As DataRow = Dt_Dj.Rows(0)
            Dim Lines As New DataTable
            ' Lines keeps only these four columns, with cost and quantity typed as Decimal, for
            ' Zcd_Check and Zcd_Save_Zsd.
            Lines.Columns.Add("商品编号") : Lines.Columns.Add("成本单价", GetType(Decimal)) : Lines.Columns.Add("数量", GetType(Decimal)) : Lines.Columns.Add("备注")
            For Each R As DataRow In Dt_Dj.Rows
                Lines.Rows.Add(R("商品编号"), OC_DbFiledVal_Ret_DecimalVal(R("成本单价")), OC_DbFiledVal_Ret_DecimalVal(R("数量")), OC_DbFiledVal_Ret_StrVal(R("备注")))
            Next
            Dim Ckout As String = OC_DbFiledVal_Ret_StrVal(H("转出仓库"))
            Dim Ckin As String = OC_DbFiledVal_Ret_StrVal(H("转入仓库"))
            ' A failed check, a rejected date or an empty new number stops the whole loop.
            ' Documents saved earlier stay saved. Example: with three drafts where the second
            ' fails, Done is 1, the message reports 1 and the dialog still returns OK.
            If Not frmkczc.Zcd_Check(Ckout, Ckin, Lines, True) Then Exit For
            If Not Check_JZ_Date(OC_DbFiledVal_Ret_DateVal(H("日期"))) Then Exit For
            Dim New_Djbh As String = frmkczc.Zcd_Save_Zsd(OC_DbFiledVal_Ret_DateVal(H("日期")).ToString(OC_format_DateTime), Ckout, Ckin, OC_DbFiledVal_Ret_StrVal(H("单据备注")), Lines, optyjs.Checked,
                                                          OC_DbFiledVal_Ret_StrVal(H("工号")), OC_DbFiledVal_Ret_StrVal(H("门店名称")), OC_DbFiledVal_Ret_StrVal(H("机器编号")), Bh)
            If New_Djbh = "" Then Exit For
            Done += 1
        Next
        ' When nothing was saved, the dialog stays open with no result, so the caller does not
        ' refresh.
        If Done = 0 Then Exit Sub
        MsgBox("审核完成：" & Done & " 张单据已存为正式单。", MsgBoxStyle.Information)
        ' Setting DialogResult closes the modal dialog and reports OK to the caller.
        DialogResult = DialogResult.OK
    End Sub
End Class

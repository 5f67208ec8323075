Option Compare Text
Imports WindowsApplication1.MyInData
''' <summary>
''' 按单退货: shows a retail sale (Load_Dj) with its lines and what of them is already returned.
''' 退货 returns the quantities entered in 本次退货, 整单退货 all that is left, through the open
''' POS window's TH_Sou_Djbh (the lines go in MyInData's IN_ arrays, with their ids).
''' </summary>
Public Class Frmqt_dj_info
    Inherits Form

    Public lbinfo As New Label
    Public txtthyy As New TextBox
    Public DGV As New DataGridView
    Public WithEvents btnth As New Button
    Public WithEvents btnall As New Button
    Public btnclose As New Button
    ''' <summary>
    ''' Load_Dj fills these from the sale, and TH passes them on to the retail window. They stay
    ''' empty until a sale has loaded.
    ''' </summary>
    Private Djbh As String = "", Hykh As String = "", Ywy As String = ""

    Public Sub New()
        Me.Text = "零售单信息"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(800, 450)
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 50}
        lbinfo.SetBounds(10, 5, 780, 40)
        Pan.Controls.Add(lbinfo)
        Dim Pan2 As New Panel With {.Dock = DockStyle.Bottom, .Height = 44}
        Pan2.Controls.Add(New Label With {.Text = "退货原因:", .Location = New Point(10, 15), .AutoSize = True})
        txtthyy.SetBounds(80, 11, 330, 24)
        btnth.Text = "退货" : btnth.SetBounds(520, 8, 80, 28)
        btnall.Text = "整单退货" : btnall.SetBounds(610, 8, 80, 28)
        ' Closing this way only returns Cancel from the dialog, and CancelButton makes Esc do the
        ' same.
        btnclose.Text = "关闭" : btnclose.SetBounds(700, 8, 80, 28) : btnclose.DialogResult = DialogResult.Cancel
        Pan2.Controls.AddRange(New Control() {txtthyy, btnth, btnall, btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.RowHeadersVisible = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' WinForms docks the control added last first, so the grid is added first and takes only
        ' the space that the top and bottom panels leave.
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan)
        Me.Controls.Add(Pan2)
        Me.CancelButton = btnclose
    End Sub

    ''' <summary>Shows the sale Djbh; False when there is no such sale.</summary>
    Public Function Load_Dj(ByVal Sou_Djbh As String) As Boolean
        Try
            Dim Zb As DataTable = CNmain.RunSql_Para_Table("select * from 零售总表 where 单据编号=?", Sou_Djbh)
            If Zb.Rows.Count = 0 Then
                MessageBox.Show("单据:" & Sou_Djbh & " 不存在，请检查！")
                ' With no sale loaded, both return buttons are switched off so that TH can't run
                ' without a sale number.
                btnth.Enabled = False : btnall.Enabled = False
                Return False
            End If
            Djbh = Sou_Djbh
            With Zb.Rows(0)
                Hykh = OC_DbFiledVal_Ret_StrVal(.Item("会员卡号"))
                Ywy = OC_DbFiledVal_Ret_StrVal(.Item("业务员"))
                lbinfo.Text = "单据编号:" & Djbh & "    日期:" & OC_DbFiledVal_Ret_StrVal(.Item("日期")) & "    " & OC_DbFiledVal_Ret_StrVal(.Item("退货")) &
                    "    合计金额:" & OC_DbFiledVal_Ret_DecimalVal(.Item("合计金额")).ToString(LOA_Str_dj_xsd) & "    结算方式:" & OC_DbFiledVal_Ret_StrVal(.Item("结算方式")) & vbCrLf &
                    "会员卡号:" & Hykh & "    业务员:" & Ywy & "    工号:" & OC_DbFiledVal_Ret_StrVal(.Item("工号")) & "    备注:" & OC_DbFiledVal_Ret_StrVal(.Item("单据备注"))
                ' A return can't be returned again.
                btnth.Enabled = OC_DbFiledVal_Ret_StrVal(.Item("退货")) <> "退货"
                btnall.Enabled = btnth.Enabled
            End With
            ' The lines come in id order, and the left join keeps a line even when its product
            ' record is missing, leaving its name blank. Each line's id is kept for TH.
            Dim Mx As DataTable = CNmain.RunSql_Para_Table("select a.id,a.商品编号,b.商品名称,a.数量,a.单价,a.折扣,a.金额,a.已退货数,a.活动名称,a.活动类型 from 零售明细表 a left join 新商品信息 b on a.商品编号=b.商品编号 where a.单据编号=? order by a.id", Djbh)
            ' Each row starts at 0, so a row that was never edited counts as nothing to return.
            Mx.Columns.Add("本次退货", GetType(Decimal))
            For Each r As DataRow In Mx.Rows
                r("本次退货") = 0D
            Next
            DGV.DataSource = Mx
            For Each Col As DataGridViewColumn In DGV.Columns
                ' Only the 本次退货 column can be edited. The id column is hidden below but is still
                ' read in TH.
                Col.ReadOnly = Col.Name <> "本次退货"
            Next
            DGV.Columns("id").Visible = False
            Return True
        Catch ex As Exception
            MsgBox("读取单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub btnth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnth.Click
        TH(False)
    End Sub

    Private Sub btnall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnall.Click
        TH(True)
    End Sub

    ''' <summary>The lines to return (what is left of each with All_Flag) go to the POS as a return against this sale.</summary>
    Private Sub TH(ByVal All_Flag As Boolean)
        ' EndEdit commits a number that is still being typed, so the cell being edited is
        ' included.
        DGV.EndEdit()
        Dim Qt As frmqt = CType(Check_WinForm_Open("frmqt"), frmqt)
        ' A return only goes ahead when the retail window is open, and only when it has no lines
        ' yet.
        If Qt Is Nothing Then Exit Sub
        If Qt.DGV.Rows.Count > 0 Then
            MessageBox.Show("当前已经录入了交易商品，请先完成交易 或是 取消交易！")
            Exit Sub
        End If
        ' -1 stands for no lines. Each line that is kept raises it by one, and all seven IN_
        ' arrays grow together so they share the same index.
        IN_Rec_num = -1
        For Each r As DataGridViewRow In DGV.Rows
            ' Ky is what can still be returned. For example, 5 sold with 2 already returned gives
            ' 3: 整单退货 takes 3, an entry of 4 or of -1 shows the message and sends nothing, and an
            ' entry of 0 is skipped.
            Dim Ky As Decimal = CDec(r.Cells("数量").Value) - CDec(r.Cells("已退货数").Value)
            Dim Sl As Decimal = If(All_Flag, Ky, OC_DbFiledVal_Ret_DecimalVal(r.Cells("本次退货").Value))
            If Sl = 0 Then Continue For
            If Sl < 0 OrElse Sl > Ky Then
                MessageBox.Show("商品:" & r.Cells("商品编号").Value.ToString & " 最多还可以退货:" & Ky.ToString(OC_format_Num) & " !")
                Exit Sub
            End If
            IN_Rec_num += 1
            ReDim Preserve IN_spbh(IN_Rec_num), IN_SL(IN_Rec_num), IN_DJ(IN_Rec_num), IN_ZK(IN_Rec_num), IN_HDname(IN_Rec_num), IN_HDtype(IN_Rec_num), IN_ID(IN_Rec_num)
            IN_spbh(IN_Rec_num) = r.Cells("商品编号").Value.ToString
            IN_SL(IN_Rec_num) = Sl
            IN_DJ(IN_Rec_num) = CDec(r.Cells("单价").Value)
            IN_ZK(IN_Rec_num) = CDec(r.Cells("折扣").Value)
            IN_HDname(IN_Rec_num) = OC_DbFiledVal_Ret_StrVal(r.Cells("活动名称").Value)
            IN_HDtype(IN_Rec_num) = OC_DbFiledVal_Ret_StrVal(r.Cells("活动类型").Value)
            IN_ID(IN_Rec_num) = CInt(r.Cells("id").Value)
        Next
        ' In a 整单退货, this also happens when every line has already been fully returned.
        If IN_Rec_num = -1 Then
            MessageBox.Show("没有可以退货的商品，请在【本次退货】录入退货数量！")
            Exit Sub
        End If
        ' Only a non-empty result from the retail window closes this dialog with OK. Otherwise it
        ' stays open.
        If Qt.TH_Sou_Djbh(Hykh, Ywy, Djbh, txtthyy.Text, All_Flag) <> "" Then Me.DialogResult = DialogResult.OK
    End Sub
End Class

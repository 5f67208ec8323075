Option Compare Text
Imports WindowsApplication1.MyQTLS.Mdl_QTLS
''' <summary>
''' 交易弹出 (取单): lists the parked sales this machine may take back (前台零售交易取单机器); the
''' chosen one's number is TC_REC_djbh on OK. A parked sale can also be deleted here.
''' </summary>
Public Class frmqt_jytc
    Inherits Form

    ''' <summary>
    ''' Holds the parked sale's number when the form closes with OK. btnok sets it, possibly to ""
    ''' when no row is selected.
    ''' </summary>
    Public TC_REC_djbh As String = ""
    Public DGV As New DataGridView
    Public WithEvents btnok As New Button
    Public WithEvents btndel As New Button
    Public btncancel As New Button

    Public Sub New()
        Me.Text = "交易弹出"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(760, 400)
        Dim Pan As New Panel With {.Dock = DockStyle.Bottom, .Height = 44}
        btnok.Text = "取出" : btnok.SetBounds(480, 8, 80, 28)
        btndel.Text = "删除" : btndel.SetBounds(570, 8, 80, 28)
        btncancel.Text = "取消" : btncancel.SetBounds(660, 8, 80, 28) : btncancel.DialogResult = DialogResult.Cancel
        Pan.Controls.AddRange(New Control() {btnok, btndel, btncancel})
        Report_Layout_List(Me, DGV, Pan, False, btnok, btncancel)
        ' A double-click on a data row acts as 取出. RowIndex -1 (the header) is ignored.
        AddHandler DGV.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then btnok.PerformClick()
        ' The list loads on Load and is loaded again after each successful delete.
        AddHandler Me.Load, AddressOf Load_List
    End Sub

    Private Sub Load_List(ByVal sender As Object, ByVal e As EventArgs)
        Dim T As New DataTable
        ' Every column is an untyped string, and numbers and dates are formatted before they are
        ' added. The values in Rows.Add must follow this column order.
        For Each Col As String In {"单据编号", "挂单日期", "客户名称", "原单号", "挂单备注", "取单日期", "合计数量", "合计金额", "会员卡号", "退货", "业务员", "工号", "机器编号"}
            T.Columns.Add(Col)
        Next
        Dim R() As _JYGQ_REC = Nothing
        ' Rows are added only when the read succeeds. Otherwise the grid shows just the headers.
        If JYGQ_read_GdZB(OC_Curr_StoreName, R) Then
            For Each Gd As _JYGQ_REC In R
                ' th_flag is shown as 退货 or 销售.
                T.Rows.Add(Gd.GdDjbh, Gd.rq.ToString(OC_format_DateTime), Gd.Khmc, Gd.Soudjbh, Gd.Gdbz, Gd.Qdrq.ToString(OC_format_DateTime),
                           Gd.hjsl.ToString(OC_format_Num), Gd.hjje.ToString(LOA_Str_dj_xsd), Gd.hykh, IIf(Gd.th_flag, "退货", "销售"), Gd.ywy, Gd.gh, Gd.Gdjqbh)
            Next
        End If
        DGV.DataSource = T
    End Sub

    Private Function Cur_Djbh() As String
        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先选择一笔挂单！")
            Return ""
        End If
        ' 单据编号 is the key that 取出 and 删除 use.
        Return DGV.CurrentRow.Cells("单据编号").Value.ToString
    End Function

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        TC_REC_djbh = Cur_Djbh()
        ' With no selection the number is "", so the dialog stays open after the prompt.
        If TC_REC_djbh <> "" Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btndel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndel.Click
        Dim Djbh As String = Cur_Djbh()
        If Djbh = "" Then Exit Sub
        If MessageBox.Show("您确认要删除挂单【" & Djbh & "】吗？", "删除", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' The log entry and reload happen only when the deletion reports success.
        If JYGQ_del_simp(Djbh) Then
            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-删除挂单:" & Djbh)
            Load_List(Nothing, Nothing)
        End If
    End Sub
End Class

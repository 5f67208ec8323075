' Handles several events of the frmpf form: opening a linked document from a label's Tag, setting
' focus and logging when the form is shown, and a pick-up menu whose dialog is followed by
' reloading the current document. Option Compare Text makes these string comparisons
' case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

    Private Sub lbkh_qkxx_Click(sender As System.Object, e As System.EventArgs) Handles lbkh_qkxx.Click
        ' An unset Tag compares equal to "", so the lookup runs only when a document number is
        ' stored there.
        If lbkh_qkxx.Tag <> "" Then
            Call Look_YWDJ(YwDj_Type.Pf_zsd, lbkh_qkxx.Tag, False, False)
        End If
    End Sub

    Private Sub frmpf_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Any exception is swallowed, so a focus or logging failure never stops the form from
        ' showing.
        Try

            '已弹出,可能是退货界面弹出的,不操作焦点
            If Uc_kh1.Enabled Then
                Uc_kh1.cmbkh.Focus()
            End If

            ' Entry is logged only when the grid has no rows.
            If DGV.Rows.Count = 0 Then
                Sysrec_Add(Now, OC_Curr_Gh, "批发销售-进入")
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnth_Click(sender As System.Object, e As System.EventArgs) Handles btnth.Click

        '提货
        ContextMenuStrip_th.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 进行提货ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 进行提货ToolStripMenuItem.Click

        Dim frm As New frmpf_th(Me)
        ' ShowDialog blocks, so the reload below runs only after the pick-up dialog closes.
        frm.ShowDialog()

        ' The number is read before Clear_val runs, then passed to Load_Dj to reload that same
        ' document.
        Dim djbh As String = Txtdjbh.Text
        Clear_val(False)
        Call Load_Dj(djbh, YwDj_Type.Pf_zsd, False)
    End Sub

    Private Sub 查看商品的提货操作记录ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看商品的提货操作记录ToolStripMenuItem.Click

        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先选择表格中的商品!")
            Exit Sub
        End If
        ' An empty converted product number stops here with a message instead of opening the
        ' history form.
        Dim cltxm As String = OC_DbFiledVal_Ret_StrVal(DGV.CurrentRow.Cells("商品编号").Value.ToString)
        If cltxm = "" Then
            MessageBox.Show("您还没有选择商品!")
            Exit Sub
        End If
        Dim f As New FrmLook_dj_thjd_history(YwDj_Type.Pf_zsd, Txtdjbh.Text, cltxm)
        f.Show()
    End Sub

    Private Sub btndj_hd_Click(sender As System.Object, e As System.EventArgs) Handles btndj_hd.Click
        ' The grid is passed to frmdj_hd, which is shown modeless.
        Dim frm As New frmdj_hd(Me.DGV)
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.Show()
    End Sub

End Class

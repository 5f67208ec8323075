' Option Compare Text makes string comparisons in this file case-insensitive. The handlers
' batch-edit every product row currently shown in DGV. Each loop reads the row's 商品编号 cell as the
' key and sends one UPDATE per row through CNmain.RunSql, doubling quotes so the values fit inside
' the SQL literals. If a statement throws, the loop stops there: earlier rows keep their new
' values and later rows are not touched. The name-change handler also writes one log entry after
' all rows succeed.
Option Compare Text

Partial Public Class FrmDoc_Tool_Chg
    Inherits System.Windows.Forms.Form

    Private Sub btnfdjg_lsj_Click(sender As System.Object, e As System.EventArgs) Handles btnfdjg_lsj.Click
        If Not IsNumeric(Me.txtfdjg_lsj.Text) Then
            MessageBox.Show("零售价录入有误,请录入数值!")
            Exit Sub
        End If
        Try
            Dim j As Integer
            For j = 0 To DGV.Rows.Count - 1
                ' The store name in the WHERE clause limits the change to that store's row in
                ' 分店价格表.
                CNmain.RunSql("update 分店价格表 set 零售价= " & CDec(txtfdjg_lsj.Text) & " where 商品编号='" & Replace(DGV.Rows(j).Cells("商品编号").Value & "", "'", "''") & "' and 门店名称='" & Replace(cmbfdjg_sou.Text, "'", "''") & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub btnchgzk2_Click(sender As System.Object, e As System.EventArgs) Handles btnchgzk2.Click
        ' Both a target column and a source column are needed because one is copied onto the
        ' other.
        If cmbnewzk.Text = "" Or cmbsouzk.Text = "" Then
            MessageBox.Show("请先选择更改的折扣项目！")
            Exit Sub
        End If
        Try
            Dim addzk As Decimal
            addzk = 0
            ' An empty increment means the source column is copied unchanged.
            If txtaddzk.Text = "" Then
                addzk = 0
            Else
                If Not IsNumeric(txtaddzk.Text) Then
                    MessageBox.Show("请录入数值!")
                    Exit Sub
                End If
                addzk = CDec(txtaddzk.Text)
            End If
            Dim j As Integer
            For j = 0 To DGV.Rows.Count - 1
                ' Closing brackets are doubled so the combo text stays inside [ ]. Example: target
                ' A, source B and increment 0.5 give set [A]=[B] + 0.5 for each row.
                CNmain.RunSql("update 新商品信息 set [" & Replace(cmbnewzk.Text, "]", "]]") & "]=[" & Replace(cmbsouzk.Text, "]", "]]") & "] + " & addzk.ToString & " where 商品编号='" & Replace(DGV.Rows(j).Cells("商品编号").Value & "", "'", "''") & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbNewLine & ex.Message)
        End Try

    End Sub

    Private Sub btnselecthjh_Click(sender As System.Object, e As System.EventArgs) Handles btnselecthjh.Click
        Dim strsql As String = MyProg.Mdl_公共子程序.Select_info("货架楼层")
        ' An empty return means nothing was chosen, so the current text is kept.
        If strsql <> "" Then Me.cmbhjh.Text = strsql
    End Sub
    Private Sub btnchgdw_Click(sender As System.Object, e As System.EventArgs) Handles btnchgdw.Click
        Try
            Dim j As Integer
            For j = 0 To DGV.Rows.Count - 1
                ' An empty combo writes an empty unit to every row.
                CNmain.RunSql("update 新商品信息 set 单位='" & Replace(cmbdw.Text, "'", "''") & "' where 商品编号='" & Replace(DGV.Rows(j).Cells("商品编号").Value & "", "'", "''") & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbNewLine & ex.Message)
        End Try
    End Sub


    Private Sub btnchgcpbh_cpqd_Click(sender As System.Object, e As System.EventArgs) Handles btnchgcpbh_cpqd.Click
        ' The entered text becomes a product-name LIKE filter for a single-select search dialog.
        ' Its search panel and tool buttons are hidden, so only the filtered list is shown.
        If txtsoubh.Text = "" Then MessageBox.Show("请先录入产品编号中包含的符合！") : txtsoubh.Focus() : Exit Sub
        Dim strfind As String, frm As frmDoc_Find
        strfind = ""
        frm = New frmDoc_Find
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.UC_find_windows_sp1.chkFind_py.Checked = False
        strfind = strfind & "  商品名称 like '%" & Replace(Me.txtsoubh.Text, "'", "''") & "%'"
        frm.Set_Window_Work_State("单选")
        frm.Set_Window_Findsql(strfind, True)
        frm.BtnSelect_Sp_1.Visible = False
        frm.Pan_find.Visible = False
        frm.btntool.Visible = False
        frm.WindowState = FormWindowState.Normal
        ' The dialog is modal and is disposed once it closes. Nothing is read back from it here.
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub btnchgcpbh_ok_Click(sender As System.Object, e As System.EventArgs) Handles btnchgcpbh_ok.Click
        If txtsoubh.Text = "" Then MessageBox.Show("请先录入原品名中包含的文字！") : txtsoubh.Focus() : Exit Sub
        Try
            Cursor = Cursors.WaitCursor

            Dim yuan As String
            Dim j As Integer
            Dim newname As String
            For j = 0 To DGV.Rows.Count - 1
                yuan = DGV.Rows(j).Cells("商品名称").Value
                ' Count -1 replaces every match, and the comparison ignores case. For example,
                ' "Red cup red" with "red" changed to "Blue" becomes "Blue cup Blue".
                newname = Replace(yuan, Me.txtsoubh.Text, Me.txtnewbh.Text, 1, -1, CompareMethod.Text)
                CNmain.RunSql("update 新商品信息 set 商品名称='" & Replace(newname, "'", "''") & "' where 商品编号='" & Replace(DGV.Rows(j).Cells("商品编号").Value & "", "'", "''") & "'")
            Next
            ' The log entry is written only after every row has updated without an exception.
            MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "批理更改品名，原品名:" & txtsoubh.Text & ",新品名:" & txtnewbh.Text)

            MessageBox.Show("更改完成！")
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show("更改品名失败！" & vbNewLine & ex.Message)
        Finally
            ' Finally restores the cursor on success as well as on failure.
            Cursor = Cursors.Default
        End Try
    End Sub
End Class

Option Compare Text
''' <summary>
''' 重复打印小票: lists the latest sales of this store and machine (the latest one, or the given
''' number, chosen); the chosen numbers are RePRN_DJBH on OK.
''' </summary>
Public Class frmqt_RePrn
    Inherits Form

    ''' <summary>
    ''' Stays Nothing unless OK is pressed with at least one row selected. The caller reads it after
    ''' the dialog closes.
    ''' </summary>
    Public RePRN_DJBH() As String = Nothing
    Public DGV As New DataGridView
    Public WithEvents btnok As New Button
    Public btncancel As New Button
    ''' <summary>
    ''' The document number to select first when the list loads.
    ''' </summary>
    Private Sou_Djbh As String

    Public Sub New(ByVal Djbh As String)
        Sou_Djbh = Djbh
        Me.Text = "重复打印小票"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(700, 400)
        Dim Pan As New Panel With {.Dock = DockStyle.Bottom, .Height = 44}
        Pan.Controls.Add(New Label With {.Text = "可以按住 Ctrl 选择多张单据", .Location = New Point(10, 15), .AutoSize = True})
        btnok.Text = "打印" : btnok.SetBounds(510, 8, 80, 28)
        btncancel.Text = "取消" : btncancel.SetBounds(600, 8, 80, 28) : btncancel.DialogResult = DialogResult.Cancel
        Pan.Controls.AddRange(New Control() {btnok, btncancel})
        Report_Layout_List(Me, DGV, Pan, True, btnok, btncancel)
        ' The list is read on Load, after Report_Layout_List has placed the grid.
        AddHandler Me.Load, AddressOf Load_List
    End Sub

    Private Sub Load_List(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The 100 newest sales of this store and machine, newest first, so row 0 is the latest
            ' sale.
            DGV.DataSource = CNmain.RunSql_Para_Table("select top 100 单据编号,日期,退货,合计数量,合计金额,结算方式,会员卡号,工号 from 零售总表 where 门店名称=? and 机器编号=? order by 日期 desc", OC_Curr_StoreName, OC_Curr_jqbh)
        Catch ex As Exception
            MsgBox("读取单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' Clears whatever row the binding selected, so only the matching sale ends up selected.
        DGV.ClearSelection()
        For Each r As DataGridViewRow In DGV.Rows
            ' Compares with Option Compare Text, so case is ignored.
            If r.Cells("单据编号").Value.ToString = Sou_Djbh Then r.Selected = True
        Next
        ' When Sou_Djbh is not among the 100 rows, the newest sale is chosen instead. An empty
        ' list selects nothing.
        If DGV.SelectedRows.Count = 0 AndAlso DGV.Rows.Count > 0 Then DGV.Rows(0).Selected = True
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        If DGV.SelectedRows.Count = 0 Then
            MessageBox.Show("请先选择要打印的单据！")
            Exit Sub
        End If
        ' SelectedRows comes in the order rows were selected. Sorting by Index puts the numbers in
        ' grid order, newest first. For example, Ctrl-clicking row 3 and then row 0 gives row 0's
        ' number first.
        RePRN_DJBH = DGV.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index).Select(Function(r) r.Cells("单据编号").Value.ToString).ToArray
        ' Logged only when LOA_Int_Qtls_Sysrec_ALL is 1.
        If LOA_Int_Qtls_Sysrec_ALL = 1 Then Sysrec_Add(Now, OC_Curr_Gh, "前台零售-重复打印小票:" & String.Join(",", RePRN_DJBH))
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

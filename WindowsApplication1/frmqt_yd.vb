Option Compare Text
''' <summary>
''' 预订信息查询: the reservations (零售预订单) of this store not yet collected (or all), found by
''' customer or reservation number; 取单 marks the chosen one collected.
''' </summary>
Public Class frmqt_yd
    Inherits Form

    ''' <summary>
    ''' The text is searched as a part of either the customer or the reservation number, so an empty
    ''' box matches every reservation of the store.
    ''' </summary>
    Public txtfind As New TextBox
    Public chkall As New CheckBox
    Public DGV As New DataGridView
    Public WithEvents btnfind As New Button
    Public WithEvents btnqd As New Button
    Public btnclose As New Button

    Public Sub New()
        Me.Text = "预订信息查询"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(760, 420)
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 44}
        Pan.Controls.Add(New Label With {.Text = "客户/预订单号:", .Location = New Point(10, 14), .AutoSize = True})
        txtfind.SetBounds(110, 11, 180, 24)
        chkall.Text = "显示已取单" : chkall.SetBounds(300, 11, 100, 24)
        btnfind.Text = "查询" : btnfind.SetBounds(410, 8, 80, 28)
        btnqd.Text = "取单" : btnqd.SetBounds(500, 8, 80, 28)
        btnclose.Text = "关闭" : btnclose.SetBounds(590, 8, 80, 28) : btnclose.DialogResult = DialogResult.Cancel
        Pan.Controls.AddRange(New Control() {txtfind, chkall, btnfind, btnqd, btnclose})
        ' The panel goes above the grid through the shared list layout, which is also given the
        ' find and close buttons.
        Report_Layout_List(Me, DGV, Pan, False, btnfind, btnclose)
        ' Opening runs the search at once: with the box still empty and 显示已取单 unchecked, it lists
        ' every reservation of this store not yet collected.
        AddHandler Me.Load, Sub() btnfind.PerformClick()
    End Sub

    Private Sub btnfind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnfind.Click
        ' The three placeholders are bound in order: the store name, then the same pattern twice.
        ' 单据编号 is renamed 零售单号, the column name that 取单 reads back.
        Dim Sql As String = "select 预订单号,客户,取单时间,金额,单据编号 as 零售单号,备注,取单状态,机器编号 from 零售预订单 where 门店名称=? and (客户 like ? or 预订单号 like ?)"
        ' Unless 显示已取单 is checked, collected reservations are left out.
        If Not chkall.Checked Then Sql &= " and 取单状态=false"
        Try
            ' For example, "张" becomes "%张%" and matches any customer or reservation number that
            ' contains it.
            Dim Find As String = "%" & txtfind.Text.Trim & "%"
            DGV.DataSource = CNmain.RunSql_Para_Table(Sql & " order by 取单时间", OC_Curr_StoreName, Find, Find)
        Catch ex As Exception
            MsgBox("读取预订信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnqd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnqd.Click
        ' An empty grid has no current row.
        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先选择一条预订信息！")
            Exit Sub
        End If
        ' The row is marked by its retail sale number rather than its reservation number, so every
        ' reservation row sharing that 单据编号 is updated.
        Dim Lsdh As String = DGV.CurrentRow.Cells("零售单号").Value.ToString
        If MessageBox.Show("您确认客户【" & DGV.CurrentRow.Cells("客户").Value.ToString & "】已经取单了吗？", "取单", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        CNmain.RunSql_Para("update 零售预订单 set 取单状态=? where 单据编号=?", True, Lsdh)
        ' The collection is logged with the employee signed in and the sale number.
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-预订取单,零售单号:" & Lsdh)
        ' Searching again drops the collected row from the list while 显示已取单 is unchecked.
        btnfind.PerformClick()
    End Sub
End Class

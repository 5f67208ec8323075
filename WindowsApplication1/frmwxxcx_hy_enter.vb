Option Compare Text

''' <summary>
''' Which members may sign in to the mini-program and what they may see there
''' (微信小程序会员登录): one row per member category (会员类别), or every member when
''' 所有会员都可以登录 is ticked (hy_enter_all 1 on each row). 保存 writes the grid back whole.
''' </summary>
Public Class frmwxxcx_hy_enter
    Inherits Form

    Public chkall As New CheckBox With {.Text = "所有会员都可以登录", .AutoSize = True}
    Public DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 90}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 90, .DialogResult = DialogResult.Cancel}
    ''' <summary>
    ''' One column list serves the select, the default row and the insert, so their order must
    ''' match. Each row's ItemArray is inserted in this order, right after hy_enter_all.
    ''' </summary>
    Private Const Cols As String = "会员类别,停用,帐号永久有效,帐号有效时间起始,帐号有效时间终止,报表天数,查看消费记录,查看余额变化记录,查看积分变化记录,查看店内商品,查看商品零售价,查看商品类型,查看商品"

    Public Sub New()
        Text = "会员--登录微信商家小程序的操作设置"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(900, 400)
        Dim Top_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30}
        Top_Pan.Controls.Add(chkall)
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Btn_Pan.Controls.AddRange(New Control() {BtnSave, Btnclose})
        Controls.Add(DGV)
        Controls.Add(Top_Pan)
        Controls.Add(Btn_Pan)
        CancelButton = Btnclose
    End Sub

    ''' <summary>The saved rows, and a stopped row with default rights for each category not saved yet.</summary>
    Private Sub frmwxxcx_hy_enter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' hy_enter_all is written with the same value on every row, so the first row is
            ' enough. An empty table leaves the box unticked.
            chkall.Checked = OC_DbFiledVal_Ret_StrVal(CNmain.RunSql_Para_Scalar("select top 1 hy_enter_all from 微信小程序会员登录")) = "1"
            Dim Dt As DataTable = CNmain.RunSql_Para_Table("select " & Cols & " from 微信小程序会员登录 order by id")
            For Each R As DataRow In CNmain.RunSql_Para_Table("select 类别名称 from 会员类别 order by 类别名称").Rows
                ' Quotes in a category name are doubled for the DataTable.Select filter.
                ' Categories that already have a saved row are skipped.
                If Dt.Select("会员类别='" & R(0).ToString.Replace("'", "''") & "'").Length > 0 Then Continue For
                ' Defaults for a category with no saved row: 停用 and 帐号永久有效 ticked, both dates
                ' today, 报表天数 1, every 查看 right off and the last two text columns empty. That is
                ' thirteen values for the thirteen columns.
                Dt.Rows.Add(R(0), True, True, Today, Today, 1, False, False, False, False, False, "", "")
            Next
            ' The category column cannot be edited, since each row stands for one category.
            Dt.Columns("会员类别").ReadOnly = True
            DGV.DataSource = Dt
        Catch ex As Exception
            MessageBox.Show("读取会员登录设置失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Commits the cell being edited, so its value is in the table before the rows are read.
        DGV.EndEdit()
        Try
            ' Deletes all rows and reinserts them inside one transaction. On any error Rollback
            ' restores the old rows and the form stays open.
            CNmain.BeginTransaction()
            CNmain.RunSql("delete from 微信小程序会员登录")
            For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                ' The check box's value is written onto every row.
                Dim V As New List(Of Object) From {IIf(chkall.Checked, "1", "0")}
                V.AddRange(R.ItemArray)
                CNmain.RunSql_Para_Insert("微信小程序会员登录", "hy_enter_all," & Cols, V.ToArray)
            Next
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("保存会员登录设置失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        ' The change is logged only after a successful commit.
        Sysrec_Add(Now, OC_Curr_Gh, "微信小程序-会员登录设置")
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Close()
    End Sub
End Class

Option Compare Text

''' <summary>
''' 员工信息 for the mini-program: lists the employees (a keyword finds them by 工号 or 姓名) with
''' whether each holds the right 登录微信小程序 that signing in to the mini-program asks for;
''' 保存 gives or takes that right (员工权限) as ticked. Administrators hold every right.
''' </summary>
Public Class FrmYgxx_Find
    Inherits Form

    ''' <summary>
    ''' The same name serves as the grid's extra column and as the 权限 value written to 员工权限.
    ''' </summary>
    Public Const Qx_Name As String = "登录微信小程序"
    Public Txtfind As New TextBox With {.Width = 200}
    Public DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public WithEvents BtnFind As New Button With {.Text = "&F 查找", .Width = 80}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 80}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 80, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "员工信息--登录微信商家小程序"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(700, 420)
        Dim Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 36}
        Pan.Controls.AddRange(New Control() {New Label With {.Text = "查找:", .AutoSize = True}, Txtfind, BtnFind, BtnSave, Btnclose})
        Controls.Add(DGV)
        Controls.Add(Pan)
        AcceptButton = BtnFind
        CancelButton = Btnclose
    End Sub

    Private Sub FrmYgxx_Find_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Find_yg()
    End Sub

    Public Sub Find_yg()
        Try
            ' The trimmed keyword is wrapped in % so it matches anywhere in 工号 or 姓名. The same
            ' value fills both ? placeholders.
            Dim K As String = "%" & Trim(Txtfind.Text) & "%"
            Dim Dt As DataTable = CNmain.RunSql_Para_Table("select 工号,姓名,门店名称,管理员,停用 from 员工信息 where 工号 like ? or 姓名 like ? order by 工号", K, K)
            ' This column is not in the query. Each row's value comes from OC_Check_Ygqx, called
            ' for that row's 工号.
            Dt.Columns.Add(Qx_Name, GetType(Boolean))
            For Each R As DataRow In Dt.Rows
                R(Qx_Name) = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Qx_Name, False, R("工号").ToString)
            Next
            ' Only the right column can be edited. The other columns are shown but never written
            ' back.
            For Each C As DataColumn In Dt.Columns
                C.ReadOnly = (C.ColumnName <> Qx_Name)
            Next
            DGV.DataSource = Dt
        Catch ex As Exception
            MessageBox.Show("查找员工出错！" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_yg()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' EndEdit commits a check box that is still being edited, so its value reaches the DataRow
        ' before the rows are read.
        DGV.EndEdit()
        Try
            ' All the deletes and inserts either commit together or are rolled back together when
            ' any one of them fails.
            CNmain.BeginTransaction()
            For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                ' Administrator rows are skipped, so their 员工权限 rows are neither deleted nor
                ' inserted.
                If OC_DbFiledVal_Ret_BooleanVal(R("管理员")) Then Continue For
                ' Deleting before the insert means a ticked employee ends with exactly one row for
                ' this right, even if they already held it. An unticked employee ends with none.
                CNmain.RunSql_Para("delete from 员工权限 where 工号=? and 权限=?", R("工号").ToString, Qx_Name)
                If OC_DbFiledVal_Ret_BooleanVal(R(Qx_Name)) Then CNmain.RunSql_Para_Insert("员工权限", "工号,权限", R("工号").ToString, Qx_Name)
            Next
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("保存员工权限失败！" & vbCrLf & ex.Message)
            ' On failure, the log entry and the reload are skipped, so the grid keeps the unsaved
            ' ticks.
            Exit Sub
        End Try
        Sysrec_Add(Now, OC_Curr_Gh, "微信小程序-员工登录权限设置")
        ' Reloading makes the grid show the rights as OC_Check_Ygqx reports them after the save.
        Find_yg()
        MessageBox.Show("员工权限已保存！")
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Close()
    End Sub
End Class

' Shows each product category in a grid with its points ratio (the spend amount that earns one
' point), lets the user edit the ratios, and writes them back. Load_info_dgv fills the shared
' table Dt from the category list and the current settings, CellValidating checks each edited
' ratio, and _Save replaces every product setting inside one transaction. Option Compare Text
' makes the category-name matching in the load step case-insensitive.
Option Compare Text

Imports System.Data.OleDb

Public Class frmset_hy_jfhs_splb

    Dim SqlStr As String
    Dim Dt As New DataTable


    Private Sub frmset_hy_jfhs_hylb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Load_info_dgv()

    End Sub

    Private Sub Load_info_dgv()
        Dim Dr0 As OleDbDataReader = Nothing

        Try
            ' The columns are added on each call, so this method relies on running only once, from
            ' the form's Load event.
            Dt.Columns.Add("商品类别", GetType(String))
            Dt.Columns.Add("换算1个积分的消费金额", GetType(Decimal))

            ' Every product category gets one row, in the stored order, with a ratio of 0 until a
            ' saved setting is found.
            SqlStr = "select 类别 as 类别名称 from 类别 where 项目='商品' order by [顺序] "

            If Not IsNothing(Dr0) Then Dr0.Close()
            CNmain.RunSql(SqlStr.ToString, Dr0)
            While (Dr0.Read)
                Dim newrow As DataRow = Dt.NewRow
                newrow("商品类别") = Dr0("类别名称")
                newrow("换算1个积分的消费金额") = 0

                Dt.Rows.Add(newrow)
            End While

            SqlStr = "select 类别编号,积分比率 from 类别积分设置表 where [项目]='商品'  "

            If Not IsNothing(Dr0) Then Dr0.Close()
            CNmain.RunSql(SqlStr.ToString, Dr0)
            While (Dr0.Read)
                For Each Dr As DataRow In Dt.Rows
                    ' Saved settings are matched to grid rows by category name. A category with no
                    ' setting keeps 0. A setting whose name matches no listed category is not
                    ' shown, and the next save drops it.
                    If Dr("商品类别") = Dr0("类别编号") Then
                        Dr("换算1个积分的消费金额") = Dr0("积分比率")
                        Exit For
                    End If
                Next
            End While


            Me.DGV.DataSource = Dt
            Me.DGV.Columns("商品类别").Width = 250
            Me.DGV.Columns("换算1个积分的消费金额").Width = 150

            Me.DGV.Columns("换算1个积分的消费金额").DefaultCellStyle.Format = LOA_Str_dj_xsd

            Me.DGV.ReadOnly = False
            Me.DGV.Columns("商品类别").ReadOnly = True

        Catch ex As Exception
            MsgBox("读取 类别积分设置表 出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr0) Then Dr0.Close()
        End Try
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' Closes the dialog without saving anything.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Only the ratio column is checked. Text that is not numeric, or any value below 0, keeps
    ''' focus on the cell. A value of 0 is accepted.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim ColName As String
        Dim V As Decimal

        ColName = Me.DGV.Columns(e.ColumnIndex).Name.ToString

        '数量验证
        If ColName = "换算1个积分的消费金额" Then
            V = 0

            If Not IsNumeric(e.FormattedValue.ToString) Then
                e.Cancel = True
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
                Exit Sub
            End If

            V = e.FormattedValue.ToString

            If V < 0 Then
                e.Cancel = True
                MsgBox("要求大于0！", MsgBoxStyle.Information)
                Exit Sub
            End If

            '通过验证后，要恢复格式为0.00的小数格式，否则无格式数字也能填入！
            Me.DGV.CurrentCell.Value = V
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' The dialog closes with OK only after a successful save. After a failed save it stays
        ' open.
        If _Save() Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Deletes all product settings and then inserts one row per grid row, within one transaction.
    ''' Any failure rolls back, so the old settings remain. It returns True only after the commit.
    ''' </summary>
    Private Function _Save() As Boolean

        Dim Dr0 As OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor

        '开启事务，确保数据完整性。
        CNmain.BeginTransaction()

        Try
            '--------------------------------------------------------
            CNmain.RunSql("delete * from  类别积分设置表 where 项目='商品' ")
            '--------------------------------------------------------

            '--------------------------------------------------------
            For Each ROW As DataGridViewRow In Me.DGV.Rows
                Dim 类别编号 As String = ROW.Cells("商品类别").Value.ToString
                Dim 积分比率 As Decimal = ROW.Cells("换算1个积分的消费金额").Value

                ' Single quotes in the name are doubled, so A'B is written as 'A''B'.
                Me.SqlStr = "insert into [类别积分设置表] (项目,类别编号,积分比率) values ('商品','" + 类别编号.Replace("'", "''") + "'," &
                            积分比率 & ")"

                CNmain.RunSql(SqlStr)
            Next
            '---------------------------------------------------------


            '完成事务
            CNmain.Commit()

            MsgBox("信息已保存！")

            Return True

        Catch ex As Exception
            CNmain.Rollback()

            MsgBox("保存失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)

            Return False

        Finally
            If Not IsNothing(Dr0) Then Dr0.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Function


End Class

' Edits, per member category, the spending amount that converts to one point. Load builds Dt from
' the category list with rates defaulting to 0, overlays the rates stored under 项目='会员', and binds
' Dt to DGV. Cell validation accepts only non-negative numbers, and Save replaces all member rows
' in one transaction. Option Compare Text makes the late-bound name match in the overlay loop
' ignore case.
Option Compare Text

Public Class frmset_hy_jfhs_hylb


    Dim SqlStr As String
    Dim Dt As New DataTable

    Private Sub frmset_hy_jfhs_hylb_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call Load_info_dgv()
    End Sub

    Private Sub Load_info_dgv()

        Dim Dr As DataRow
        Dim dr1 As OleDb.OleDbDataReader = Nothing

        Try

            ' The columns are added on every call, and only Load calls this method.
            Dt.Columns.Add("会员类别", GetType(String))
            Dt.Columns.Add("换算1个积分的消费金额", GetType(Decimal))

            SqlStr = "select 类别名称 from 会员类别  order by [类别名称] "
            If IsNothing(dr1) = False Then dr1.Close()
            CNmain.RunSql(SqlStr.ToString, dr1)

            Do Until dr1.Read = False
                Dr = Dt.NewRow()
                Dr("会员类别") = dr1("类别名称")
                ' A category with no stored rate keeps 0. A stored row whose 类别编号 matches no
                ' category is never shown, and Save drops it.
                Dr("换算1个积分的消费金额") = 0
                Dt.Rows.Add(Dr)

            Loop

            SqlStr = "select 类别编号,积分比率 from 类别积分设置表 where [项目]='会员'  "

            If IsNothing(dr1) = False Then dr1.Close()
            CNmain.RunSql(SqlStr.ToString, dr1)
            ' For each stored row, Dt is scanned linearly, and Exit For leaves a repeated category
            ' name with only its first match updated.
            Do Until dr1.Read = False
                For Each r As DataRow In Dt.Rows
                    If r("会员类别") = dr1("类别编号") Then
                        r("换算1个积分的消费金额") = dr1("积分比率")
                        Exit For
                    End If
                Next


            Loop
            DGV.DataSource = Dt

            DGV.Columns("会员类别").Width = 250
            DGV.Columns("换算1个积分的消费金额").Width = 150
            DGV.Columns("换算1个积分的消费金额").DefaultCellStyle.Format = LOA_Str_dj_xsd

            ' Only the rate column is editable, so the saved names always match the loaded
            ' category list.
            DGV.ReadOnly = False
            DGV.Columns("会员类别").ReadOnly = True
        Catch ex As Exception
            MsgBox("读取 类别积分设置表 出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If IsNothing(dr1) = False Then dr1.Close()
        End Try

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' Closes the dialog without writing anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub DGV_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating

        Dim DGV_col_name As String

        DGV_col_name = DGV.Columns(e.ColumnIndex).Name.ToString


        If DGV_col_name = "换算1个积分的消费金额" Then

            Dim value As Decimal = 0

            ' IsNumeric rejects empty text, so a cell cannot be left blank.
            If IsNumeric(e.FormattedValue.ToString()) = False Then
                e.Cancel = True
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
                Exit Sub
            End If


            value = CDec(e.FormattedValue.ToString())

            ' Zero passes. "-1" cancels the edit and keeps focus in the cell.
            If value < 0 Then
                e.Cancel = True
                MsgBox("要求大于0！", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Writes the parsed decimal back, so "2.50" is stored as 2.5 and then shown in the
            ' LOA_Str_dj_xsd format.
            DGV.CurrentCell.Value = value

        End If


    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' Returns OK only on success, so a failed save leaves the dialog open.
        If _Save() = True Then Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Function _Save() As Boolean
        Dim sys_leibie_bianhao As String
        Dim sys_jifen_bilv As Decimal

        Dim Dr As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        Try

            ' Deleting first and then inserting once per grid row makes the table mirror the grid
            ' exactly. Any failure rolls back and restores the previous rows.
            CNmain.RunSql("delete * from  类别积分设置表 where 项目='会员' ")
            For Each r As DataGridViewRow In DGV.Rows
                sys_leibie_bianhao = r.Cells("会员类别").Value.ToString
                sys_jifen_bilv = CDec(r.Cells("换算1个积分的消费金额").Value)
                ' Doubling single quotes keeps the name inside its SQL literal.
                SqlStr = "insert into [类别积分设置表] (项目,类别编号,积分比率) values ('会员','" & Replace(sys_leibie_bianhao, "'", "''") & "'," & CStr(sys_jifen_bilv) & ")"
                CNmain.RunSql(SqlStr)
            Next

            CNmain.Commit()
            MsgBox("信息已保存！")
            _Save = True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            _Save = False
            Exit Function
        Finally
            If IsNothing(Dr) = False Then Dr.Close()
            Me.Cursor = Cursors.Default

        End Try

    End Function
End Class

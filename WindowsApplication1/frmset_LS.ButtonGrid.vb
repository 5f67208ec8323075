' Builds, loads and saves the table of retail functions with their shortcut key, display mode and
' display text, and handles the sound-file pickers on the same settings form. Dgv_Init fills the
' grid with a fixed default list. Dgv_Load then overwrites each row from the stored [零售功能设置]
' record with the same function name. write_LS_ButtonAndMenu rejects duplicate shortcuts and then
' replaces the whole table in one transaction. Editing goes through three combo boxes laid over
' the current cell, and their change events write straight back into that cell. Option Compare
' Text makes the = and Select Case string comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

Partial Public Class frmset_LS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the grid to a new in-memory table holding the default settings. Dgv_Load and
    ''' write_LS_ButtonAndMenu read cells by these four column names, so Dgv_Init has to run first
    ''' and the names must stay the same in all three places.
    ''' </summary>
    Private Sub Dgv_Init()
        Dim tb As DataTable
        Dim rw As DataRow
        Dim i As Integer
        ' The column names match the field names of [零售功能设置]. The save builds its INSERT from
        ' them, and the load matches rows on 功能名称.
        tb = New DataTable
        tb.Columns.Add("功能名称", GetType(String))
        tb.Columns.Add("快捷键", GetType(String))
        tb.Columns.Add("显示方式", GetType(String))
        tb.Columns.Add("显示文字", GetType(String))

        i = 0
        ' Each default row is a function name, its key ("" for none), a display mode ("", 按钮 or
        ' 功能列表) and the text shown to the cashier. The function name is the key used to find the
        ' stored row on load, so renaming an entry here orphans any saved settings for it.
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "业务模式【销售】" : rw("快捷键") = "Ctrl + S" : rw("显示方式") = "" : rw("显示文字") = "销售 S" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "业务模式【退货】" : rw("快捷键") = "Ctrl + B" : rw("显示方式") = "" : rw("显示文字") = "退货 B" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "选择业务员" : rw("快捷键") = "Ctrl + W" : rw("显示方式") = "" : rw("显示文字") = "业务员:" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "选择出货仓库" : rw("快捷键") = "Ctrl + O" : rw("显示方式") = "" : rw("显示文字") = "仓库:" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "录入单据备注" : rw("快捷键") = "" : rw("显示方式") = "" : rw("显示文字") = "备注:" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "光标跳转到【编号/条码】框" : rw("快捷键") = "F1" : rw("显示方式") = "" : rw("显示文字") = "F1" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "改变数量的默认状态" : rw("快捷键") = "F2" : rw("显示方式") = "" : rw("显示文字") = "数量 F2" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "改变打印小票状态" : rw("快捷键") = "" : rw("显示方式") = "" : rw("显示文字") = "打印小票" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "查看会员详情" : rw("快捷键") = "Ctrl + Y" : rw("显示方式") = "" : rw("显示文字") = "" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "商品查询" : rw("快捷键") = "F8" : rw("显示方式") = "按钮" : rw("显示文字") = "商品查询 F8" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "会员消费" : rw("快捷键") = "F12" : rw("显示方式") = "按钮" : rw("显示文字") = "会员消费 F12" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "积分换购" : rw("快捷键") = "Ctrl + Q" : rw("显示方式") = "功能列表" : rw("显示文字") = "积分换购 Ctrl + Q" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "会员欠款结算" : rw("快捷键") = "Ctrl + D" : rw("显示方式") = "功能列表" : rw("显示文字") = "会员欠款结算 Ctrl + D" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "新增会员" : rw("快捷键") = "Ctrl + N" : rw("显示方式") = "功能列表" : rw("显示文字") = "新增会员 Ctrl + N" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "新增商品" : rw("快捷键") = "Alt + A" : rw("显示方式") = "按钮" : rw("显示文字") = "新增商品" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "查看活动" : rw("快捷键") = "Ctrl + H" : rw("显示方式") = "按钮" : rw("显示文字") = "查看活动 Ctrl + H" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "更改数量" : rw("快捷键") = "*" : rw("显示方式") = "按钮" : rw("显示文字") = "更改数量 *" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "单品打折" : rw("快捷键") = "+" : rw("显示方式") = "按钮" : rw("显示文字") = "单价折扣 +" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "整单打折" : rw("快捷键") = "F11" : rw("显示方式") = "按钮" : rw("显示文字") = "整单打折 F11" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "赠送商品" : rw("快捷键") = "Ctrl + E" : rw("显示方式") = "按钮" : rw("显示文字") = "赠送商品 Ctrl + E" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "删除商品" : rw("快捷键") = "F3" : rw("显示方式") = "按钮" : rw("显示文字") = "删除商品 F3" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "取消交易" : rw("快捷键") = "F4" : rw("显示方式") = "按钮" : rw("显示文字") = "取消交易 F4" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "按单退货" : rw("快捷键") = "Ctrl + L" : rw("显示方式") = "按钮" : rw("显示文字") = "按单退货 Ctrl + L" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "修改整单金额" : rw("快捷键") = "Ctrl + J" : rw("显示方式") = "按钮" : rw("显示文字") = "修改整单金额 Ctrl + J" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "交易结算" : rw("快捷键") = "=" : rw("显示方式") = "按钮" : rw("显示文字") = "交易结算 =" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "出金" : rw("快捷键") = "F6" : rw("显示方式") = "按钮" : rw("显示文字") = "出金 F6" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "入金" : rw("快捷键") = "F7" : rw("显示方式") = "按钮" : rw("显示文字") = "入金 F7" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "挂单" : rw("快捷键") = "Ctrl + G" : rw("显示方式") = "按钮" : rw("显示文字") = "挂单 Ctrl + G" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "取单" : rw("快捷键") = "Ctrl + T" : rw("显示方式") = "按钮" : rw("显示文字") = "取单 Ctrl + T" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "预订信息填写" : rw("快捷键") = "Alt + W" : rw("显示方式") = "按钮" : rw("显示文字") = "预订信息填写 Alt + W" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "预订信息查询" : rw("快捷键") = "Alt + E" : rw("显示方式") = "按钮" : rw("显示文字") = "预订信息查询 Alt + E" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "打开钱箱" : rw("快捷键") = "F5" : rw("显示方式") = "按钮" : rw("显示文字") = "打开钱箱 F5" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "重复打印小票" : rw("快捷键") = "Ctrl + P" : rw("显示方式") = "按钮" : rw("显示文字") = "重复打印小票 Ctrl + P" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "更换操作员" : rw("快捷键") = "F9" : rw("显示方式") = "按钮" : rw("显示文字") = "更换操作员 F9" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "锁住屏幕" : rw("快捷键") = "" : rw("显示方式") = "按钮" : rw("显示文字") = "锁住屏幕" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "录入序列号" : rw("快捷键") = "Ctrl + R" : rw("显示方式") = "功能列表" : rw("显示文字") = "录入序列号 Ctrl + R" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "计算器" : rw("快捷键") = "Ctrl + M" : rw("显示方式") = "功能列表" : rw("显示文字") = "计算器 Ctrl + M" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "导入商品清单" : rw("快捷键") = "" : rw("显示方式") = "功能列表" : rw("显示文字") = "导入商品清单" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "查询零售记录" : rw("快捷键") = "" : rw("显示方式") = "功能列表" : rw("显示文字") = "查询零售记录" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "查询出入金记录" : rw("快捷键") = "" : rw("显示方式") = "功能列表" : rw("显示文字") = "查询出入金记录" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "交班报表" : rw("快捷键") = "" : rw("显示方式") = "功能列表" : rw("显示文字") = "交班报表" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "设置外接设备" : rw("快捷键") = "" : rw("显示方式") = "按钮" : rw("显示文字") = "设置外接设备" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "设置零售参数" : rw("快捷键") = "" : rw("显示方式") = "按钮" : rw("显示文字") = "设置零售参数" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "会员充值" : rw("快捷键") = "" : rw("显示方式") = "功能列表" : rw("显示文字") = "会员充值" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "更改会员密码" : rw("快捷键") = "Ctrl + K" : rw("显示方式") = "" : rw("显示文字") = "更改会员密码 Ctrl + K" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "表格设置" : rw("快捷键") = "" : rw("显示方式") = "按钮" : rw("显示文字") = "表格设置" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "功能列表" : rw("快捷键") = "Alt + N" : rw("显示方式") = "" : rw("显示文字") = "功能列表 Alt + N" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "无码商品" : rw("快捷键") = "Alt + X" : rw("显示方式") = "" : rw("显示文字") = "无码商品 Alt + X" : tb.Rows.Add(rw)
        i = i + 1 : rw = tb.NewRow : rw("功能名称") = "退出零售" : rw("快捷键") = "Ctrl + X" : rw("显示方式") = "按钮" : rw("显示文字") = "退出零售 Ctrl + X" : tb.Rows.Add(rw)

        ' Setting DataSource creates the grid columns from the table, so the widths can only be
        ' set after this line.
        dgv.DataSource = tb
        dgv.Columns.Item("功能名称").Width = 300
        dgv.Columns.Item("快捷键").Width = 150
        dgv.Columns.Item("显示方式").Width = 150
        dgv.Columns.Item("显示文字").Width = 300
    End Sub
    ''' <summary>
    ''' Returns True only when the grid was written to the database. It returns False when two rows
    ''' share a shortcut or when any step throws.
    ''' </summary>
    Private Function write_LS_ButtonAndMenu() As Boolean
        Dim str As String
        str = ""
        Try
            Dim m, n As Integer
            Dim tmp_shortkey As String
            tmp_shortkey = ""
            '【1】防止在本界面中设置了重复的快捷键
            For m = 0 To dgv.Rows.Count - 1
                ' Each row's key is compared with every later row's key, so each pair is checked
                ' once. For example, if 取单 and 挂单 both held "Ctrl + T", the message names both
                ' functions and the method returns before anything is deleted.
                tmp_shortkey = dgv.Rows.Item(m).Cells("快捷键").Value.ToString
                ' Empty keys are skipped, so any number of functions can have no shortcut.
                If tmp_shortkey <> "" Then
                    For n = m + 1 To dgv.Rows.Count - 1
                        If tmp_shortkey = dgv.Rows.Item(n).Cells("快捷键").Value.ToString Then
                            MessageBox.Show("保存失败！" & vbCrLf & "【" & dgv.Rows.Item(m).Cells("功能名称").Value.ToString & "】与【" & dgv.Rows.Item(n).Cells("功能名称").Value.ToString & "】的快捷键相同，请修改快捷键，设置为不同的快捷键！")
                            Return False
                        End If
                    Next
                End If
            Next
            '【2】直接删除原来的【零售功能设置】表，然后插入记录
            CNsys.BeginTransaction()
            ' All stored rows are deleted and then every grid row is inserted again, so rows in
            ' the table that the grid no longer lists are dropped. Both steps sit in one
            ' transaction so a failed insert does not leave the table empty.
            CNsys.RunSql("delete * from [零售功能设置]")

            For Each row As DataGridViewRow In dgv.Rows
                ' Prefixing each cell with "" turns it into a string before every single quote is
                ' doubled. For example, a display text of it's becomes 'it''s' inside the SQL
                ' literal.
                str = "insert into  [零售功能设置] (功能名称,快捷键,显示方式,显示文字) values ('" & Replace("" & row.Cells("功能名称").Value, "'", "''") & "','" & Replace("" & row.Cells("快捷键").Value, "'", "''") & "','" & Replace("" & row.Cells("显示方式").Value, "'", "''") & "','" & Replace("" & row.Cells("显示文字").Value, "'", "''") & "')"
                CNsys.RunSql(str)
            Next

            CNsys.Commit()

            Return True
        Catch ex As Exception
            ' Any failure after BeginTransaction undoes both the delete and the inserts done so
            ' far.
            CNsys.Rollback()
            MessageBox.Show("保存零售参数失败！" & vbCrLf & ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the defaults from Dgv_Init with the stored values, one query per grid row. A
    ''' function with no stored row keeps its default. A read error shows a message and leaves the
    ''' remaining rows unchanged.
    ''' </summary>
    Private Sub Dgv_Load()
        Dim str As String
        str = ""
        Dim dr As OleDbDataReader
        dr = Nothing
        Try
            For Each row As DataGridViewRow In dgv.Rows
                ' The lookup is by function name, with single quotes doubled as in the save.
                str = "select * from  零售功能设置 where 功能名称='" & Replace("" & row.Cells("功能名称").Value, "'", "''") & "'"
                ' The reader from the previous row is closed before RunSql opens the next one. The
                ' Finally block closes the last one.
                If Not IsNothing(dr) Then dr.Close()
                CNsys.RunSql(str, dr)

                ' Only the first matching record is used if the table holds more than one for a
                ' name.
                If dr.HasRows Then
                    dr.Read()
                    row.Cells("快捷键").Value = dr("快捷键")
                    row.Cells("显示方式").Value = dr("显示方式")
                    row.Cells("显示文字").Value = dr("显示文字")
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("读取零售参数失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(dr) Then dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lays an editor over the current cell according to its column and hides the other two
    ''' editors. The editor is placed at the cell's visible rectangle and given the same size and
    ''' font, so it looks like in-place editing. Any exception, for example when there is no current
    ''' cell, is swallowed and no editor changes state.
    ''' </summary>
    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.CurrentCellChanged
        Try
            Select Case dgv.CurrentCell.ColumnIndex
                Case dgv.Columns("快捷键").Index
                    Dim r As Rectangle = dgv.GetCellDisplayRectangle(dgv.CurrentCell.ColumnIndex, dgv.CurrentCell.RowIndex, True)
                    Dim ValShortKey As String = dgv.CurrentCell.Value.ToString
                    CmbShortCutKeys.Text = dgv.CurrentCell.Value.ToString
                    CmbShortCutKeys.Location = New Point(r.Left, r.Top)
                    CmbShortCutKeys.Width = r.Width
                    CmbShortCutKeys.Height = r.Height
                    CmbShortCutKeys.Font = dgv.DefaultCellStyle.Font
                    CmbShortCutKeys.Visible = True
                    ' DropDownList limits the shortcut to the combo's own items, so a key can't be
                    ' typed freely.
                    CmbShortCutKeys.DropDownStyle = ComboBoxStyle.DropDownList
                    CmbShortCutKeys.Focus()
                    CmbDispMode.Visible = False
                    CmbDispText.Visible = False
                Case dgv.Columns("显示方式").Index
                    ' Rows whose display mode is empty get no editor. Their mode cannot be changed
                    ' here, and only the defaults or stored values decide it.
                    If dgv.CurrentCell.Value.ToString = "" Then
                        CmbShortCutKeys.Visible = False
                        CmbDispMode.Visible = False
                        CmbDispText.Visible = False
                        Exit Sub
                    End If
                    Dim r As Rectangle = dgv.GetCellDisplayRectangle(dgv.CurrentCell.ColumnIndex, dgv.CurrentCell.RowIndex, True)
                    Dim ValDispMode As String = dgv.CurrentCell.Value.ToString
                    CmbDispMode.Text = dgv.CurrentCell.Value.ToString
                    CmbDispMode.Location = New Point(r.Left, r.Top)
                    CmbDispMode.Width = r.Width
                    CmbDispMode.Height = r.Height
                    CmbDispMode.Font = dgv.DefaultCellStyle.Font
                    CmbDispMode.Visible = True
                    CmbDispMode.DropDownStyle = ComboBoxStyle.DropDownList
                    CmbDispMode.Focus()
                    CmbShortCutKeys.Visible = False
                    CmbDispText.Visible = False
                Case dgv.Columns("显示文字").Index
                    ' Unlike the other two, this combo keeps its editable style, so any display
                    ' text can be typed.
                    Dim r As Rectangle = dgv.GetCellDisplayRectangle(dgv.CurrentCell.ColumnIndex, dgv.CurrentCell.RowIndex, True)
                    Dim ValDispText As String = dgv.CurrentCell.Value.ToString
                    CmbDispText.Text = dgv.CurrentCell.Value.ToString
                    CmbDispText.Location = New Point(r.Left, r.Top)
                    CmbDispText.Width = r.Width
                    CmbDispText.Height = r.Height
                    CmbDispText.Font = dgv.DefaultCellStyle.Font
                    CmbDispText.Visible = True
                    CmbDispText.Focus()
                    CmbShortCutKeys.Visible = False
                    CmbDispMode.Visible = False
                ' Any other column, such as the function name, hides all editors, so that column
                ' cannot be edited through them.
                Case Else
                    CmbShortCutKeys.Visible = False
                    CmbDispMode.Visible = False
                    CmbDispText.Visible = False
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the chosen key into the cell under the overlay. This also fires when
    ''' DGV_CurrentCellChanged sets the combo's Text, which writes back the value just read.
    ''' </summary>
    Private Sub CmbShortCutKeys_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbShortCutKeys.SelectedIndexChanged
        If IsNothing(dgv.CurrentCell) Then Exit Sub
        dgv.CurrentCell.Value = CmbShortCutKeys.Text
    End Sub
    ''' <summary>
    ''' Copies the chosen display mode into the cell under the overlay.
    ''' </summary>
    Private Sub CmbDispMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDispMode.SelectedIndexChanged
        If IsNothing(dgv.CurrentCell) Then Exit Sub
        dgv.CurrentCell.Value = CmbDispMode.Text
    End Sub
    ''' <summary>
    ''' Uses TextChanged rather than a selection event, so the cell follows every keystroke typed
    ''' into the display-text editor.
    ''' </summary>
    Private Sub CmbDispText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDispText.TextChanged
        If IsNothing(dgv.CurrentCell) Then Exit Sub
        dgv.CurrentCell.Value = CmbDispText.Text
    End Sub
    ''' <summary>
    ''' The editors were placed by the cell's screen rectangle, so scrolling would leave them over
    ''' the wrong cell. They are hidden until the current cell changes again.
    ''' </summary>
    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgv.Scroll
        CmbShortCutKeys.Visible = False
        CmbDispMode.Visible = False
        CmbDispText.Visible = False
    End Sub
    ''' <summary>
    ''' A column resize moves or resizes cells under the editors, so they are hidden for the same
    ''' reason as on scroll.
    ''' </summary>
    Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgv.ColumnWidthChanged
        CmbShortCutKeys.Visible = False
        CmbDispMode.Visible = False
        CmbDispText.Visible = False
    End Sub
    ''' <summary>
    ''' One handler serves all four browse buttons and picks the target text box by the sender's
    ''' Name. Cancelling the dialog returns "" and leaves the text box unchanged.
    ''' </summary>
    Private Sub btnselect_input_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselect_input.Click, btnselect_opencash.Click, btnselect_NoFind.Click, btnselect_jywc.Click
        Dim tmp_filename As String = Select_Sound_FileName()
        If tmp_filename = "" Then
            Exit Sub
        End If
        Select Case CType(sender, Button).Name
            Case btnselect_input.Name
                Me.txtSoundFileName_input.Text = tmp_filename
            Case btnselect_NoFind.Name
                Me.txtSoundFileName_NoFind.Text = tmp_filename
            Case btnselect_opencash.Name
                Me.txtSoundFileName_opencash.Text = tmp_filename
            Case btnselect_jywc.Name
                Me.txtSoundFileName_jywc.Text = tmp_filename
        End Select
    End Sub
    ''' <summary>
    ''' Returns the chosen .wav path, or "" when the dialog is closed without OK.
    ''' </summary>
    Private Function Select_Sound_FileName() As String
        Dim result As Integer
        Dim openfiledia As OpenFileDialog
        openfiledia = New OpenFileDialog
        ' The dialog starts in the application folder and shows only .wav files.
        openfiledia.InitialDirectory = Application.StartupPath
        openfiledia.Filter = "声音文件 *.wav|*.wav"
        openfiledia.FilterIndex = 1
        result = openfiledia.ShowDialog()
        openfiledia.Dispose()

        ' The DialogResult is held as an Integer and compared with DialogResult.OK's value.
        If result = DialogResult.OK Then
            Select_Sound_FileName = openfiledia.FileName
        Else
            Select_Sound_FileName = ""
        End If
    End Function
    ''' <summary>
    ''' One handler serves all four test buttons and reads the path from the text box paired with
    ''' the sender.
    ''' </summary>
    Private Sub btntest_input_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntest_input.Click, btntest_opencash.Click, btntest_NoFind.Click, btntest_jywc.Click
        Dim tmp_filename As String = ""
        Select Case CType(sender, Button).Name
            Case btntest_input.Name
                tmp_filename = Me.txtSoundFileName_input.Text
            Case btntest_NoFind.Name
                tmp_filename = Me.txtSoundFileName_NoFind.Text
            Case btntest_opencash.Name
                tmp_filename = Me.txtSoundFileName_opencash.Text
            Case btntest_jywc.Name
                tmp_filename = Me.txtSoundFileName_jywc.Text
        End Select
        ' An empty path shows a prompt and returns without playing anything.
        If tmp_filename = "" Then
            MessageBox.Show("请先选择一个声音文件！")
            Exit Sub
        End If
        ' A typed path is checked on disk before playing, because the text boxes can hold a path
        ' that was never picked through the dialog.
        If IO.File.Exists(tmp_filename) = False Then
            MessageBox.Show("文件不存在，请确认！")
            Exit Sub
        End If
        ' Plays the file with the Other sound type, so the chosen path is used for the test.
        PlaySound_Fn(MyVal.Con_SoundType.Other, True, tmp_filename)
    End Sub
End Class

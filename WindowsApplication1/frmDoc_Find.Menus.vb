' Handles the menus, buttons and grid events of the product lookup form, whose DGV lists products
' by the "商品编号" column, ticks them in the "选取" column and may end with a sum row whose code is
' empty. Picking products fills the shared Select_SP_2 array and sets DialogResult to OK, so a
' caller that showed the form modally reads the chosen codes from it. When both select buttons are
' hidden, Enter and double-click view the current product instead. The label printing, batch
' change, scale file and collector file tools first call New_Doc_Tool, which asks for all or
' ticked products. For ticked products it deletes the sum row and every unticked row from the
' bound data, so the tool code afterwards reads the whole grid. Option Compare Text makes every
' string comparison here case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.FrmVip
Imports WindowsApplication1.MyVal

Partial Public Class frmDoc_Find
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the product viewer on the current row's code, or with an empty code when no row is
    ''' current.
    ''' </summary>
    Private Sub Look_Doc()
        If DGV.CurrentRow Is Nothing Then
            Dim My_Class As New Class_SP
            My_Class.OPEN_window_SP_Look("")
        Else

            Dim My_Class As New Class_SP
            My_Class.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Multi-pick: gathers the code of each ticked row with a non-empty code, so the sum row is
    ''' never returned. Setting DialogResult only when at least one code was found keeps the form
    ''' open after the prompt.
    ''' </summary>
    Private Sub BtnSelect_Sp_2_Click(sender As Object, e As EventArgs) Handles BtnSelect_Sp_2.Click
        Dim k As Integer = 0
        Dim m_sp As String = ""
        For i = 0 To DGV.Rows.Count - 1
            m_sp = DGV.Rows(i).Cells("商品编号").Value.ToString
            If m_sp <> "" Then
                If OC_DbFiledVal_Ret_BooleanVal(DGV.Rows(i).Cells("选取").Value) = True Then
                    ' Each pass grows the array by one, so it ends with exactly k entries; e.g.
                    ' three ticked rows leave indexes 0 to 2.
                    ReDim Preserve Select_SP_2(k)
                    Select_SP_2(k) = m_sp
                    k += 1

                End If

            End If
        Next
        If k = 0 Then
            MsgBox("请先选择表格中的商品！", MsgBoxStyle.Information)
        Else

            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        End If

    End Sub
    ''' <summary>
    ''' Single-pick used by double-click and Enter: returns only the current row's code as a
    ''' one-element Select_SP_2.
    ''' </summary>
    Private Sub Ret_sp()
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的商品！", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The array is reset before the empty-code check. A sum row therefore leaves Select_SP_2
        ' holding one unset entry, and the form stays open.
        ReDim Select_SP_2(0)
        If DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString = "" Then Exit Sub
        Select_SP_2(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Deletion needs the "删除商品" permission and a confirmation before any row is touched.
    ''' </summary>
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("删除商品", True, "") Then Exit Sub


        If MsgBox("您确认要删除这些选中的商品吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Dim My_Class As New Class_SP
        Dim IsDeleted As Boolean = False
        Dim DeletedIds() As String = {}
        Dim Ik As Integer = -1

        ' Walk backwards so a removal does not shift rows not yet visited; the sum row, with no
        ' product code, is left alone.
        For i = DGV.Rows.Count - 1 To 0 Step -1

            If OC_DbFiledVal_Ret_BooleanVal(DGV.Rows(i).Cells("选取").Value) = True And DGV.Rows(i).Cells("商品编号").Value.ToString <> "" Then

                Ik += 1
                ReDim Preserve DeletedIds(Ik)
                DeletedIds(Ik) = DGV.Rows(i).Cells("商品编号").Value.ToString
                DGV.Rows(i).DataBoundItem.Delete()
                IsDeleted = True
            End If

        Next

        ' The current row becomes the target only when no row was ticked, so ticks always take
        ' precedence over the cursor position.
        If IsDeleted = False Then

            If Not (DGV.CurrentRow Is Nothing) Then
                Ik += 1
                ReDim Preserve DeletedIds(Ik)
                DeletedIds(Ik) = DGV.CurrentRow.Cells("商品编号").Value.ToString
                DGV.CurrentRow.DataBoundItem.Delete()
                IsDeleted = True
            End If

        End If

        ' DeletedIds can still be empty here when nothing is ticked and there is no current row;
        ' the closing message follows IsDeleted, not the array, and a refusal by SP_Del has
        ' shown its own message.
        Me.Cursor = Cursors.WaitCursor
        Dim Del_Ok As Boolean = My_Class.SP_Del(DeletedIds)
        ' Rows were removed from the bound data above, so the sequence column is rewritten after
        ' the store deletion.
        Class_Dgv.OC_Dgv_XH_rewrite()
        Me.Cursor = Cursors.Default
        If IsDeleted And Del_Ok Then
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
        ElseIf Not IsDeleted Then
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If
    End Sub

    ''' <summary>
    ''' Builds a layout key from the form name, grid name and display-mode text, so each entry of
    ''' cmbdisp_mode gets a distinct key, e.g. "frmDoc_Find.DGV." followed by the mode text.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        Return Me.Name & "." & DGV.Name & "." & cmbdisp_mode.Text

    End Function
    ''' <summary>
    ''' Shows the grid settings menu modally at the mouse position, then reruns Check_Qx once it
    ''' closes.
    ''' </summary>
    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        Dim My_Menu As frmDgvMenu = New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name(), Nothing, Nothing)
        If My_Menu Is Nothing OrElse My_Menu.IsDisposed Then
            Exit Sub
        End If
        My_Menu.Left = MousePosition.X
        My_Menu.Top = MousePosition.Y
        My_Menu.ShowDialog()
        My_Menu.Dispose()
        Check_Qx()

    End Sub


    Private Sub btntool_Click(sender As Object, e As EventArgs) Handles btntool.Click

        Me.ContextMenuStripTool.Show(MousePosition.X, MousePosition.Y)


    End Sub

    ''' <summary>
    ''' Returns -1 when the grid has no rows, otherwise the chooser dialog's result as an integer.
    ''' Callers treat 1 (OK) as all products and 2 (Cancel) as abort.
    ''' </summary>
    Private Function Select_Sp_Proc(Prompt_Flag As Boolean) As Integer
        If DGV.Rows Is Nothing Then
            If Prompt_Flag Then MessageBox.Show("请先在表格中查询出商品!")
            Return (-1)
        End If

        If DGV.Rows.Count = 0 Then
            If Prompt_Flag Then MessageBox.Show("请先在表格中查询出商品!")
            Return (-1)
        End If

        Dim frmselect_winow = New frmselect_window
        frmselect_winow.btnall.Text = "所有商品"
        frmselect_winow.btnselect.Text = "选中的商品"
        Return frmselect_winow.ShowDialog

    End Function

    Private Sub 导出为mdb文件ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出为mdb文件ToolStripMenuItem.Click
        Dim res As Integer = Select_Sp_Proc(True)
        ' Cancel or an empty grid stops the export before any codes are collected.
        If res = 2 Or res = -1 Then Exit Sub

        Dim Ik As Integer = -1
        Dim Dgv_Mul_Row(0) As String
        ' The sum row, with no product code, is left out of the export.
        For i = 0 To DGV.Rows.Count - 1
            If DGV.Rows(i).Cells("商品编号").Value.ToString = "" Then Continue For
            ' DialogResult.Yes is 6, so 6 And True gives 6 (true) and 6 And False gives 0. The
            ' second clause therefore follows the row's tick alone.
            If res = 1 Or (DialogResult.Yes And OC_DbFiledVal_Ret_BooleanVal(DGV.Rows(i).Cells("选取").Value) = True) Then
                Ik += 1
                ReDim Preserve Dgv_Mul_Row(Ik)
                Dgv_Mul_Row(Ik) = DGV.Rows(i).Cells("商品编号").Value
            End If

        Next
        ' Ik stays -1 when no row qualified, even though the array was declared with one slot.
        If Ik = -1 Then
            MessageBox.Show("没有符合条件的商品需要导出！")
            Exit Sub
        End If

        Dim My_Class As New Class_SP
        My_Class.Dj_Copyinfo = Nothing
        My_Class.导出商品与单据到MDB(Dgv_Mul_Row, False)
    End Sub

    Private Sub 从mdb文件导入ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 从mdb文件导入ToolStripMenuItem.Click
        Dim my_class As New Class_SP

        ' A return of -1 is taken as nothing imported. Any other result reloads the category lists
        ' so new categories appear.
        If my_class.从文件导入商品("mdb", False, "") = -1 Then Exit Sub

        Re_Read_splb()

    End Sub

    Private Sub 导出为excel文件ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出为excel文件ToolStripMenuItem.Click

        ' Excel export reuses the print button's handler rather than a separate path.
        BtnPrn_Click(Me, Nothing)
    End Sub

    Private Sub 从excel文件导入ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 从excel文件导入ToolStripMenuItem.Click
        Dim my_class As New Class_SP

        If my_class.从文件导入商品("Excel", False, Con_商品信息格式范例文件) = -1 Then Exit Sub

        Re_Read_splb()
    End Sub

    ''' <summary>
    ''' Rebuilds the category combo and tree after an import while trying to keep the user's
    ''' previous choices.
    ''' </summary>
    Private Sub Re_Read_splb()
        SysVal_read("商品")

        Dim Pre_Text As String = UC_find_windows_sp1.CmbLb.Text()


        Fill_Splb(UC_find_windows_sp1.CmbLb)

        ' The old combo text is restored only if it is still among the reloaded category names.
        ' Otherwise the combo keeps whatever Fill_Splb set.
        If Check_arr_samp_strval(SysVal_Splb_name, Pre_Text) Then
            UC_find_windows_sp1.CmbLb.Text = Pre_Text
        End If

        Dim Pre_TvText As String

        If TVLB.SelectedNode Is Nothing Then
            Pre_TvText = ""
        Else
            Pre_TvText = TVLB.SelectedNode.Text
        End If

        ' The tree is reloaded first and the old node is then re-selected by its text. An empty
        ' text is passed when nothing was selected.
        OC_Treeview_Load_lb(TVLB, "商品", Nothing)

        OC_Treeview_Select_Text(TVLB, Pre_TvText)

    End Sub

    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps the search panel tall enough to reach the bottom edge of the embedded search
        ' control whenever that control resizes.
        Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top

    End Sub

    Private Sub 打印标价签ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打印标价签ToolStripMenuItem.Click
        ' When New_Doc_Tool returns True the grid holds only the products chosen for the tool.
        ' That is why the loop below takes every row without checking ticks.
        If New_Doc_Tool() = False Then Exit Sub

        Dim My_Class As New frmDOC_Tool("打印标价签")

        If My_Class Is Nothing OrElse My_Class.IsDisposed Then
            Exit Sub
        End If
        ' The label tool is shown modelessly before the codes are collected. If no rows remain,
        ' the message appears with the tool already open and empty.
        My_Class.Show()
        Dim arr_sp_bh() As String = Nothing
        Dim i As Integer = -1

        For k = 0 To DGV.Rows.Count - 1
            i += 1
            ReDim Preserve arr_sp_bh(i)
            arr_sp_bh(i) = DGV.Rows(k).Cells("商品编号").Value.ToString
        Next
        If i = -1 Then
            MessageBox.Show("没有选中的商品可以打印！")
            Exit Sub
        End If
        My_Class.批量增加行(arr_sp_bh, Nothing)
    End Sub

    Private Sub 批量更改ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 批量更改ToolStripMenuItem.Click

        If New_Doc_Tool() = False Then Exit Sub

        ' The batch-change form receives the pruned grid itself, not a list of codes.
        Dim My_Class As New FrmDoc_Tool_Chg(DGV)

        If My_Class Is Nothing OrElse My_Class.IsDisposed Then
            Exit Sub
        End If

        My_Class.ShowDialog()
    End Sub

    Private Sub 生成秤导入用文件使用秤软件手工导入ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 生成秤导入用文件使用秤软件手工导入ToolStripMenuItem.Click
        If New_Doc_Tool() = False Then Exit Sub

        Dim m_file As String = ""
        ' An empty incoming name leaves the file location to the builder. An empty result means no
        ' file was made, and then no message is shown.
        m_file = Creat_Tmc_TxtFileName_For_TLD(m_file, DGV)
        If m_file <> "" Then
            MessageBox.Show("文件已建立！" & vbCrLf & m_file)
        End If

    End Sub

    Private Sub 生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem.Click
        If New_Doc_Tool() = False Then Exit Sub

        Dim m_file As String = ""
        m_file = Creat_Tmc_TxtFileName_For_SHYS(m_file, DGV)
        If m_file <> "" Then
            MessageBox.Show("文件已建立！" & vbCrLf & m_file)
        End If

    End Sub

    Private Sub 下发数据到托利多秤ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 下发数据到托利多秤ToolStripMenuItem1.Click
        If New_Doc_Tool() = False Then Exit Sub

        ' The scale upload writes a fixed plu.txt beside the executable. The upload form opens
        ' only after that file was produced.
        Dim m_file As String = Application.StartupPath & "\plu.txt"
        m_file = Creat_Tmc_TxtFileName_For_TLD(m_file, DGV)
        If m_file = "" Then
            Exit Sub
        End If


        Dim My_Class As New FrmDOC_TMC_TLD

        My_Class.ShowDialog()
    End Sub

    Private Sub 生成盘点机采集器导入文件txt格式ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 生成盘点机采集器导入文件txt格式ToolStripMenuItem1.Click
        If New_Doc_Tool() = False Then Exit Sub

        Dim m_file As String = ""
        m_file = Creat_Pdj_Cjq_TxtFileName(DGV)
        If m_file <> "" Then
            MessageBox.Show("文件已建立！" & vbCrLf & m_file)
        End If


    End Sub

    ''' <summary>
    ''' Treats the last row as the sum row when its code is Nothing or empty. On an empty grid,
    ''' Rows(-1) throws, the message is shown, and the result is False.
    ''' </summary>
    Private Function Check_Dgv_Last_Row_Is_SumRow_FLag() As Boolean
        Try

            If DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号").Value Is Nothing Then
                Check_Dgv_Last_Row_Is_SumRow_FLag = True
                Exit Function
            End If
            If DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号").Value.ToString = "" Then
                Check_Dgv_Last_Row_Is_SumRow_FLag = True
                Exit Function
            End If
            Check_Dgv_Last_Row_Is_SumRow_FLag = False
        Catch ex As Exception
            MessageBox.Show("检查最后是否为合计行，失败！" & vbCrLf & ex.Message)
            Check_Dgv_Last_Row_Is_SumRow_FLag = False
        End Try
    End Function

    ''' <summary>
    ''' Common preparation for the tool menus: it requires bound data, asks all/ticked silently, and
    ''' edits the bound rows in place. The grid afterwards shows only what the tool will use.
    ''' </summary>
    Private Function New_Doc_Tool() As Boolean
        If DGV.DataSource Is Nothing Then
            MessageBox.Show("请先在表格中筛选出商品清单！")
            Return (False)
        End If

        Dim res As Integer = Select_Sp_Proc(False)

        ' Cancel (2) aborts. A result of -1 is not checked here and falls through to the pruning
        ' below.
        If res = 2 Then Return (False)

        ' The sum row is deleted in both the all and ticked cases, so tools never see it.
        If Check_Dgv_Last_Row_Is_SumRow_FLag() = True Then
            DGV.Rows(DGV.Rows.Count - 1).DataBoundItem.Delete()

        End If

        If res = 1 Then
            Return (True)
        End If

        ' Walks backwards so each deletion cannot shift rows not yet checked. A DBNull tick counts
        ' as unticked through OC_DbFiledVal_Ret_BooleanVal.
        For j = DGV.Rows.Count - 1 To 0 Step -1
            If OC_DbFiledVal_Ret_BooleanVal(DGV.Rows(j).Cells("选取").Value) = False Then DGV.Rows(j).DataBoundItem.Delete()
        Next
        ' The sequence column is opened only long enough to renumber the survivors 1, 2, 3…, then
        ' locked again.
        DGV.Columns("序号").ReadOnly = False
        For j = 0 To DGV.Rows.Count - 1
            DGV.Rows(j).Cells("序号").Value = (j + 1).ToString
        Next
        DGV.Columns("序号").ReadOnly = True
        Return True

    End Function

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = MouseButtons.Right Then
            Me.ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Class_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)

    End Sub

    ''' <summary>
    ''' Clicks outside data cells or outside the "选取" column are ignored. A DBNull tick becomes
    ''' True; any other value is inverted.
    ''' </summary>
    Private Sub DGV_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.CellMouseClick

        If e.ColumnIndex = -1 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        If DGV.Columns(e.ColumnIndex).Name <> "选取" Then Exit Sub
        If IsDBNull(DGV.Rows(e.RowIndex).Cells("选取").Value) Then
            DGV.Rows(e.RowIndex).Cells("选取").Value = True
        Else
            DGV.Rows(e.RowIndex).Cells("选取").Value = Not (DGV.Rows(e.RowIndex).Cells("选取").Value)
        End If


        Dim m_Bol As Boolean = DGV.Rows(e.RowIndex).Cells("选取").Value
        ' Clicking the tick of the last row copies its new value to every row. For example,
        ' ticking the sum row ticks the whole grid, and unticking it clears all ticks.
        If e.RowIndex = DGV.Rows.Count - 1 Then
            For k As Integer = 0 To DGV.Rows.Count - 1

                DGV.Rows(k).Cells("选取").Value = m_Bol
            Next
        End If

    End Sub

    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                BtnSelect_Sp_1_Click(Me, Nothing)

            ' Unlike a mouse click, Space leaves a DBNull tick unchanged instead of setting it to
            ' True.
            Case Keys.Space
                If DGV.CurrentRow Is Nothing Then Exit Sub
                If DGV.CurrentRow.Cells("选取").Value Is DBNull.Value Then Exit Sub

                DGV.CurrentRow.Cells("选取").Value = Not (DGV.CurrentRow.Cells("选取").Value)

        End Select
    End Sub

    ''' <summary>
    ''' Shared by double-click, Enter and the single-select button. The two conditions are
    ''' complementary, so exactly one of returning the row or viewing the product runs.
    ''' </summary>
    Private Sub BtnSelect_Sp_1_Click(sender As Object, e As EventArgs) Handles DGV.DoubleClick, BtnSelect_Sp_1.Click



        If BtnSelect_Sp_1.Visible Or BtnSelect_Sp_2.Visible Then
            Ret_sp()
        End If

        If BtnSelect_Sp_1.Visible = False And BtnSelect_Sp_2.Visible = False Then
            Look_Doc()
        End If


    End Sub

    Private Sub frmDoc_Find_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        选取所有行ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        反向选取ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        取消所有选取ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        隐藏没有选中的行ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        显示所有行ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        隐藏选中的行ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        DGVHeight_Add()

        ' When rows are already loaded, the grid gets focus and the method returns early. The
        ' button text and saved-search reload below then run only when the grid is empty or
        ' unbound.
        If IsNothing(DGV.DataSource) = False Then
            If DGV.Rows.Count > 0 Then
                DGV.Focus()
                Exit Sub
            End If
        End If
        If UC_find_windows_sp1.Visible Then
            UC_find_windows_sp1.Focus()

        End If

        Set_Btnpan_find_Text()
        re_load_doc_find_dt_save()
    End Sub

    ''' <summary>
    ''' Enlarges each row once, by 1.5 or by 2.5 on a touch-screen till, e.g. 22 px becomes 33 or
    ''' 55. The step is skipped while the category tree panel is visible.
    ''' </summary>
    Private Sub DGVHeight_Add()
        If PanTv.Visible = True Then Exit Sub
        Dim Con_自定义高度 As Decimal = 1.5
        If Check_Is_TouchScreen_LS_Windows() Then
            Con_自定义高度 = 2.5
        End If

        For i As Integer = 0 To DGV.Rows.Count - 1
            DGV.Rows(i).Height = (DGV.Rows(i).Height) * Con_自定义高度

        Next
    End Sub

    Private Sub 选取所有行ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 选取所有行ToolStripMenuItem.Click, 选取所有行ToolStripMenuItem1.Click
        For i As Integer = 0 To DGV.Rows.Count - 1
            DGV.Rows(i).Cells("选取").Value = True
        Next
    End Sub

    Private Sub 反向选取ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 反向选取ToolStripMenuItem.Click, 反向选取所有行ToolStripMenuItem.Click
        For i As Integer = 0 To DGV.Rows.Count - 1
            ' A tick that is Nothing or DBNull is treated as unticked and becomes True; any other
            ' value is inverted.
            If DGV.Rows(i).Cells("选取").Value Is Nothing Or DGV.Rows(i).Cells("选取").Value Is DBNull.Value Then
                DGV.Rows(i).Cells("选取").Value = True
            Else
                DGV.Rows(i).Cells("选取").Value = Not (DGV.Rows(i).Cells("选取").Value)
            End If

        Next
    End Sub

    Private Sub 取消所有选取ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 取消所有选取ToolStripMenuItem.Click, 取消所有行的选取ToolStripMenuItem.Click
        For i As Integer = 0 To DGV.Rows.Count - 1
            DGV.Rows(i).Cells("选取").Value = False
        Next
    End Sub

    Private Sub 复制商品编号ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看商品ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 复制商品名称ToolStripMenuItem.Click, 查看商品图片ToolStripMenuItem.Click
        Dim my_select As String = ""
        ' Maps whichever shared menu item raised the event to the action name DGV_Mouse_Right
        ' expects. An unmatched sender passes an empty action.
        Select Case CType(sender, ToolStripMenuItem).Name
            Case 查看商品ToolStripMenuItem.Name
                my_select = "查看商品"
            Case 复制商品编号ToolStripMenuItem.Name
                my_select = "复制商品编号"
            Case 复制商品名称ToolStripMenuItem.Name
                my_select = "复制商品名称"
            Case 复制条形码ToolStripMenuItem.Name
                my_select = "复制条形码"
            Case 查看商品图片ToolStripMenuItem.Name
                my_select = "查看商品图片"
        End Select
        DGV_Mouse_Right(DGV, my_select)

    End Sub


    Private Sub 设置查询结果显示顺序ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 设置查询结果显示顺序ToolStripMenuItem.Click
        Dim frm As New frmset_qtyw("排序")
        frm.ShowDialog()


    End Sub

    Private Sub btnhelp_Click(sender As Object, e As EventArgs) Handles btnhelp.Click
        Show_Help("商品选取说明")

    End Sub

    ''' <summary>
    ''' Fills "差价利润%" for each row from two price columns picked in a dialog. The sale price comes
    ''' from the Cmbxsj choice and the cost from the Cmbcbj choice.
    ''' </summary>
    Private Sub 显示两种单价的差价利润ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 显示两种单价的差价利润ToolStripMenuItem.Click
        Dim My_proc As New frmDoc_Find_jc
        If My_proc Is Nothing OrElse My_proc.IsDisposed Then
            Exit Sub
        End If
        If My_proc.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim myht As String = My_proc.Cmbxsj.Text
            Dim myhtcbj As String = My_proc.Cmbcbj.Text

            Dim MK_price As Decimal
            Dim MK_PriceBuy As Decimal

            ' The upper bound excludes a trailing sum row so it is not given a margin.
            Dim m_rows As Integer
            If Check_Dgv_Last_Row_Is_SumRow_FLag() Then
                m_rows = DGV.Rows.Count - 2
            Else
                m_rows = DGV.Rows.Count - 1
            End If

            For i As Integer = 0 To m_rows
                Try
                    MK_price = CDec(DGV.Rows(i).Cells(myht).Value)
                Catch ex As Exception
                    ' An unconvertible cell sets the price to Nothing, which for Decimal is 0, so
                    ' it takes the zero branches below.
                    MK_price = Nothing
                End Try

                Try
                    MK_PriceBuy = CDec(DGV.Rows(i).Cells(myhtcbj).Value)
                Catch ex As Exception
                    MK_PriceBuy = Nothing
                End Try

                ' A zero cost would divide by zero, so such rows are set to 1 instead. A zero sale
                ' price gives 0.
                If MK_PriceBuy = 0 Then
                    DGV.Rows(i).Cells("差价利润%").Value = 1
                Else

                    If MK_price = 0 Then
                        DGV.Rows(i).Cells("差价利润%").Value = 0
                    Else

                        ' Margin is relative to cost, e.g. sale 12 and cost 10 give (12-10)/10 =
                        ' 0.2.
                        DGV.Rows(i).Cells("差价利润%").Value = (MK_price - MK_PriceBuy) / MK_PriceBuy

                    End If

                End If
            Next

        End If
        My_proc.Dispose()

    End Sub


    Private Sub 显示与商品发生过采购业务的供应商ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 显示与商品发生过采购业务的供应商ToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Exit Sub inside Try still runs Finally, so the cursor is restored even when the user
            ' declines.
            If MessageBox.Show("此操作会在表格的【" & _
                               "供应商】列显示与商品发生过采购业务的【供应商名称与价格】" & _
                                ",您确认要继续吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim My_Class As New Class_SP
            For Each dgr As DataGridViewRow In Me.DGV.Rows
                ' The "供应商" cell of every row, the sum row included, is overwritten with the
                ' supplier text for that row's code. An exception ends the loop silently, leaving
                ' earlier rows filled.
                dgr.Cells("供应商").Value = My_Class.Get_SpJh_ALLGys_Mc_Jhj_Text(OC_DbFiledVal_Ret_StrVal(dgr.Cells("商品编号").Value))
            Next
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Ticks every highlighted row, bridging the grid's row selection to the "选取" column that the
    ''' other actions read.
    ''' </summary>
    Private Sub 将当前选中行置为选取状态ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 将当前选中行置为选取状态ToolStripMenuItem.Click
        If Me.DGV.SelectedRows Is Nothing Then Exit Sub

        For Each dr As DataGridViewRow In Me.DGV.SelectedRows
            dr.Cells("选取").Value = True
        Next


    End Sub

End Class

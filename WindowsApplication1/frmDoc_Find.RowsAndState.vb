' Lists the product grid DGV, and its menu and button handlers act on the current row, the
' selected rows or the rows ticked in the "选取" column. They open modal dialogs, export rows for a
' scale to Excel, and print or design FastReport reports. When the form closes, save_doc_find_dt
' stores a copy of Dt, the scroll row, the window geometry and the tree state in the doc_find_*
' fields. re_load_doc_find_dt_save reads them back later, but only when LOC_int_doc_find_dt_save
' is not 0. chkdoc_find_dt_save sets that flag and saves it as a parameter.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Partial Public Class frmDoc_Find
    Inherits System.Windows.Forms.Form

    Private Sub 取消当前选中行的选取状态ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 取消当前选中行的选取状态ToolStripMenuItem.Click
        '  取消当前选中的行
        If DGV.SelectedRows Is Nothing Then Exit Sub
        ' This clears the tick in the "选取" column of each selected row; the grid selection itself
        ' is left as it is.
        For Each DR As DataGridViewRow In Me.DGV.SelectedRows
            DR.Cells("选取").Value = False
        Next
    End Sub

    Private Sub btnpan_find_disp_Click(sender As Object, e As EventArgs) Handles btnpan_find_disp.Click
        ' BtnFind follows the new visibility of Pan_find. PanTv and Splitter1 are each flipped on
        ' every click, so how they line up with Pan_find depends on their state when the form
        ' opens.
        Me.Pan_find.Visible = Not Me.Pan_find.Visible
        Me.BtnFind.Visible = Me.Pan_find.Visible
        Me.PanTv.Visible = Not Me.PanTv.Visible
        Me.Splitter1.Visible = Not Me.Splitter1.Visible
        Me.Set_Btnpan_find_Text()
    End Sub
    ''' <summary>
    ''' The caption word is swapped to match the new visibility, so this must run after
    ''' Pan_find.Visible has changed. Replace changes nothing if the word to swap is not in the
    ''' text.
    ''' </summary>
    Private Sub Set_Btnpan_find_Text()
        If Me.Pan_find.Visible Then
            Me.btnpan_find_disp.Text = Me.btnpan_find_disp.Text.Replace("显示", "隐藏")
        Else
            Me.btnpan_find_disp.Text = Me.btnpan_find_disp.Text.Replace("隐藏", "显示")
        End If
    End Sub

    Private Sub 表格式录入ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 表格式录入ToolStripMenuItem.Click
        Dim T As frmdoc_table_input
        T = New frmdoc_table_input
        If T Is Nothing Then
            Exit Sub
        End If
        If T.IsDisposed Then
            Exit Sub
        End If
        ' The dialog is modal, so Dispose runs only after the user closes it.
        T.ShowDialog()
        T.Dispose()
    End Sub

    Private Sub btnchgsl_Click(sender As Object, e As EventArgs) Handles btnchgsl.Click
        Call Chg_SL()
    End Sub


    Private Sub Chg_SL()
        Dim Spno As String
        Dim Tfrmdoc_chgkcsl As frmDoc_Chgkcsl
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Return
        End If
        ' The product number is read from the current row; an empty value ends the method before
        ' any dialog opens.
        Spno = DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString
        If Spno = "" Then Return
        Tfrmdoc_chgkcsl = New frmDoc_Chgkcsl
        ' The dialog is given the product number before it is shown.
        Tfrmdoc_chgkcsl.Load_Spxx(Spno)
        ' Only an OK result reruns Find_sp, which refreshes the grid with the changed quantities.
        If Tfrmdoc_chgkcsl.ShowDialog = DialogResult.OK Then
            Call Find_sp("sql", "")
        End If
        Tfrmdoc_chgkcsl.Dispose()
    End Sub


    Private Sub 将商品信息直接下发到大华秤ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 将商品信息直接下发到大华秤ToolStripMenuItem.Click
        ' New_Doc_Tool must return True first; the dialog gets the whole grid to read rows from.
        If New_Doc_Tool() = False Then Return
        With New FrmDOC_TMC_DH_tm(DGV)
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    Private Sub 将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem.Click
        If New_Doc_Tool() = False Then Return
        Dim ToFile, Dh_Dm As String
        Dim Dr_New As DataRow
        Dim Dt As DataTable
        Dim k As Integer
        Dh_Dm = ""
        Dh_Dm = InputBox("录入店号", "店号")
        ' InputBox returns an empty string on Cancel, so both Cancel and an empty entry stop the
        ' export.
        If Dh_Dm = "" Then Return
        ' Every column is typed String, so the numeric constants set below are stored as text.
        Dt = New DataTable
        Dt.Columns.Add("PLU编号", GetType(String))
        Dt.Columns.Add("品名", GetType(String))
        Dt.Columns.Add("商品编码", GetType(String))
        Dt.Columns.Add("单价", GetType(String))
        Dt.Columns.Add("模式", GetType(String))
        Dt.Columns.Add("有效期", GetType(String))
        Dt.Columns.Add("皮重", GetType(String))
        Dt.Columns.Add("店号", GetType(String))
        Dim DB_plu_bm As String
        k = -1
        ' Every row in DGV.Rows is exported, whether it is visible or ticked. The starting value
        ' of k set just above is replaced by the loop.
        For k = 0 To DGV.Rows.Count - 1
            ' The store code is prefixed to the product number, for example "01" and "1234" give
            ' "011234". The same value fills both "PLU编号" and "商品编码".
            DB_plu_bm = Dh_Dm & DGV.Rows(k).Cells("商品编号").Value.ToString
            Dr_New = Dt.NewRow
            Dr_New("PLU编号") = DB_plu_bm
            Dr_New("商品编码") = DB_plu_bm
            Dr_New("品名") = DGV.Rows(k).Cells("商品名称").Value.ToString
            ' FormattedValue copies the price as the grid displays it, with the column's format
            ' applied.
            Dr_New("单价") = DGV.Rows(k).Cells("零售价").FormattedValue.ToString
            Dr_New("模式") = 0
            Dr_New("有效期") = 100
            Dr_New("皮重") = 0
            Dr_New("店号") = Dh_Dm
            Dt.Rows.Add(Dr_New)
        Next
        ToFile = ExcelProc.Mdl_npoi.ReadDataTableToExcel(Dt, "", "")
        ' A non-empty return is treated as the path of the written file, which the user may then
        ' open.
        If ToFile <> "" Then
            If MessageBox.Show("数据导出成功！" & vbCrLf & vbCrLf & "您现在要打开查看吗？", "导出成功", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Call Open_File_Xls(ToFile)
            End If
        End If
    End Sub

    Private Sub btnprnpos_Click(sender As Object, e As EventArgs) Handles btnprnpos.Click
        Call Prn_Dj(1, False, "", False)
    End Sub
    ''' <summary>
    ''' Three modes are handled. With _Edit_Flag False, the template named by LOC_Str_PrnFile_dgv in
    ''' the startup folder is shown as a modal preview. With _Edit_Flag True, _FrxFilename is loaded
    ''' and opened in the designer. With both flags True, it is printed straight away with PrnCopies
    ''' copies.
    ''' </summary>
    Public Sub Prn_Dj(ByVal PrnCopies As Integer, ByVal _Edit_Flag As Boolean, ByVal _FrxFilename As String, ByVal Prn_Test_Page_Flag As Boolean)
        Dim Report As FastReport.Report = Nothing
        Try
            Dim TDgv As DataTable = New DataTable
            Dim ds As DataSet
            Dim Tdt_gsxx As DataTable
            Dim Tdt_Mx As DataTable
            ds = New DataSet
            Tdt_gsxx = New DataTable
            ' The names given to both tables are the data source names the report template refers
            ' to, so renaming them breaks the binding.
            Tdt_gsxx.TableName = "公司信息"
            ds.Tables.Add(Tdt_gsxx)
            Fastreport_Prn.Mdl_prn.Prn_Fill_Gsxx(Tdt_gsxx)
            '添加打印明细信息表
            Tdt_Mx = New DataTable
            Tdt_Mx.TableName = "明细记录"
            ds.Tables.Add(Tdt_Mx)
            ' This copies the grid contents into the detail table that the report prints from.
            Fastreport_Prn.Mdl_prn.DGV_TO_DT(DGV, Tdt_Mx)

            '实例化一个报表
            Report = New FastReport.Report

            '注册数据集到报表中.*****************************
            Report.RegisterData(ds)
            Report.PrintSettings.ShowDialog = False
            If _Edit_Flag Then
                Report.Load(_FrxFilename)
                If Prn_Test_Page_Flag = False Then
                    Report.Design()
                Else
                    Report.PrintSettings.Copies = PrnCopies
                    Report.PrintSettings.ShowDialog = False
                    ' A printer is chosen only when a receipt printer name is set. The name is
                    ' checked again after Check_And_Update_Lsd_PrinterName, since that call may
                    ' change or clear it.
                    If LOC_Str_prn_lsd_printername <> "" Then
                        '检查热打是否有了变化
                        Check_And_Update_Lsd_PrinterName()
                        If LOC_Str_prn_lsd_printername <> "" Then
                            Report.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                        End If
                    End If
                    Report.Print()
                End If

            Else
                Report.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_dgv)

                Report.PrintSettings.Copies = PrnCopies
                If LOC_Str_prn_lsd_printername <> "" Then
                    '检查热打是否有了变化
                    Check_And_Update_Lsd_PrinterName()
                    If LOC_Str_prn_lsd_printername <> "" Then
                        Report.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                    End If
                End If
                Report.PrintSettings.ShowDialog = False
                ' Show(True) makes the preview modal, so the report is still in use until the
                ' preview closes.
                Report.Show(True)
            End If

            ' Setting Report to Nothing after Dispose stops Finally from disposing it a second
            ' time. If an exception occurs, Finally disposes it instead.
            Report.Dispose()
            Report = Nothing
        Catch ex As Exception
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)

        Finally
            If Report IsNot Nothing Then Report.Dispose()
        End Try
    End Sub

    Private Sub 生成商品二维码微商城ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 生成商品二维码微商城ToolStripMenuItem.Click
        If DGV.CurrentRow Is Nothing Then Exit Sub
        ' The product number is passed as both arguments.
        Dim Tcpno As String = DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString
        Call HY_wxxcx.mdl_wxxcx_hy_para.creatqrcode_goods(Tcpno, Tcpno)
    End Sub

    Private Sub 生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem.Click
        If DGV.CurrentRow Is Nothing Then Exit Sub
        Call HY_wxxcx.mdl_wxxcx_hy_para.cread_wxxcx_link_cp_url(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString, True)
    End Sub

    Private Sub 隐藏没有选中的行ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 隐藏没有选中的行ToolStripMenuItem.Click
        Dim tval_boolean As Boolean
        ' The current cell is cleared first, because DataGridView will not hide the row that holds
        ' the current cell.
        Me.DGV.CurrentCell = Nothing
        For Each Dr As DataGridViewRow In Me.DGV.Rows
            ' The tick in the "选取" cell, after conversion to Boolean, decides each row's
            ' visibility: ticked rows stay shown and the others are hidden.
            tval_boolean = OC_DbFiledVal_Ret_BooleanVal(Dr.Cells("选取").Value)
            If tval_boolean = True Then
                Dr.Visible = True
            Else
                Dr.Visible = False
            End If
        Next
    End Sub

    Private Sub 隐藏选中的行ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 隐藏选中的行ToolStripMenuItem.Click
        Dim tval_boolean As Boolean
        Me.DGV.CurrentCell = Nothing
        For Each Dr As DataGridViewRow In Me.DGV.Rows
            ' This is the reverse of the handler above: ticked rows are hidden and unticked rows
            ' are shown.
            tval_boolean = OC_DbFiledVal_Ret_BooleanVal(Dr.Cells("选取").Value)
            If tval_boolean = True Then
                Dr.Visible = False
            Else
                Dr.Visible = True
            End If
        Next
    End Sub

    Private Sub 显示所有行ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles 显示所有行ToolStripMenuItem.Click
        Me.DGV.CurrentCell = Nothing
        For Each Dr As DataGridViewRow In Me.DGV.Rows
            Dr.Visible = True
        Next
    End Sub

    Private Sub re_load_doc_find_dt_save()
        Dim lng_len As Long
        Try
            ' Nothing is restored unless the option is on. A saved table that is Nothing skips the
            ' grid rebuild but still restores the window and tree, while an empty saved table
            ' stops the method before that restore.
            If LOC_int_doc_find_dt_save = 0 Then Exit Sub
            If IsNothing(doc_find_dt) = False Then
                lng_len = doc_find_dt.Rows.Count
                If lng_len = 0 Then Exit Sub
                ' A copy is bound, so edits made to Dt later do not change the stored doc_find_dt.
                Dt = doc_find_dt.Copy
                Me.DGV.DataSource = Nothing
                CLass_Dgv.T_Dt = Dt
                CLass_Dgv.T_Dgv = DGV
                CLass_Dgv.T_Sumcol_Text = Sumcol_Text
                CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
                CLass_Dgv.T_Add_NO = True
                CLass_Dgv.T_RowHeadersVisible = True
                CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
                ' CLass_Dgv needs all the T_ settings above, including the sum columns and the
                ' table name, before OC_Dt_To_Dgv builds the grid.
                CLass_Dgv.OC_Dt_To_Dgv()
                Call Check_Qx()
                If DGV.Rows.Count > 0 Then DGV.Focus()
                ' The tick column is shown only when the grid allows multi-select. All ticks are
                ' cleared below, so no earlier tick state is carried over.
                DGV.Columns("选取").Visible = DGV.MultiSelect

                Call DGVHeight_Add()
                For Each dr As DataGridViewRow In DGV.Rows
                    dr.Cells("选取").Value = False
                Next
                If Me.Visible = False Then Exit Sub
                If Me.DGV.Visible = False Then Exit Sub
                ' The saved scroll row is used only if it is still in range and visible, since
                ' hidden rows cannot be scrolled to first place.
                If (doc_find_rowIndex >= 0) And (doc_find_rowIndex < DGV.Rows.Count) Then
                    If DGV.Rows(doc_find_rowIndex).Visible Then DGV.FirstDisplayedScrollingRowIndex = doc_find_rowIndex

                End If
            End If
            Me.Location = New Point(doc_find_window_postion_x, doc_find_window_postion_y)
            Me.Width = doc_find_window_width
            Me.Height = doc_find_window_heigh
            Me.PanTv.Width = doc_find_tree_width
            Call tvlb_load_expand(TVLB)
            ' Pending window messages are processed after the tree nodes are expanded and before
            ' TopNode is set.
            System.Windows.Forms.Application.DoEvents()
            If doc_find_tree_top_node_name <> "" Then
                ' Nodes.Find searches the whole tree by node Name, and the first match becomes the
                ' top node.
                Dim top_nodes() As TreeNode = Me.TVLB.Nodes.Find(doc_find_tree_top_node_name, True)
                If top_nodes.Length > 0 Then Me.TVLB.TopNode = top_nodes(0)
            End If
            DGV.Focus()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmDoc_Find_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call save_doc_find_dt(True)
    End Sub
    Private Sub save_doc_find_dt(ByVal dt_copy_flag As Boolean)
        ' The FormClosing handler asks for the table copy; without it, only the view and window
        ' state are saved.
        If dt_copy_flag Then doc_find_dt = Dt.Copy
        doc_find_rowIndex = DGV.FirstDisplayedScrollingRowIndex
        Call tvlb_save_expand(TVLB)
        doc_find_tree_width = PanTv.Width
        doc_find_window_postion_x = Me.Location.X
        doc_find_window_postion_y = Me.Location.Y
        doc_find_window_width = Me.Width
        doc_find_window_heigh = Me.Height
        doc_find_tree_top_node_name = ""
        If IsNothing(TVLB.TopNode) = False Then doc_find_tree_top_node_name = TVLB.TopNode.Name

    End Sub
    ''' <summary>
    ''' This walks the children of tns depth first, adding the name of each expanded node to the
    ''' shared array.
    ''' </summary>
    Private Sub PrintRecursive_save(ByVal tns As TreeNode)
        For Each tn As TreeNode In tns.Nodes
            If tn.IsExpanded Then
                doc_find_tree_expand_nodes_num += 1
                ReDim Preserve doc_find_tree_expand_nodes_name(doc_find_tree_expand_nodes_num)
                doc_find_tree_expand_nodes_name(doc_find_tree_expand_nodes_num) = tn.Name
            End If
            PrintRecursive_save(tn)
        Next
    End Sub
    Private Sub tvlb_save_expand(ByVal TV As TreeView)
        ' The array is reset and doc_find_tree_expand_nodes_num holds the last index, not a count.
        ' For example, two expanded nodes give 1, with names at indices 0 and 1.
        doc_find_tree_expand_nodes_name = Nothing
        doc_find_tree_expand_nodes_num = -1
        For Each tn As TreeNode In TV.Nodes
            If tn.IsExpanded Then
                doc_find_tree_expand_nodes_num += 1
                ' The array grows by one element for each expanded node, and ReDim Preserve keeps
                ' the names already stored.
                ReDim Preserve doc_find_tree_expand_nodes_name(doc_find_tree_expand_nodes_num)
                doc_find_tree_expand_nodes_name(doc_find_tree_expand_nodes_num) = tn.Name
            End If
            PrintRecursive_save(tn)
        Next


    End Sub
    ''' <summary>
    ''' Each child is expanded if its Name equals any saved name, then its own children are checked,
    ''' so all nodes with the same name are expanded.
    ''' </summary>
    Private Sub PrintRecursive_load(ByVal tns As TreeNode)
        For Each tn As TreeNode In tns.Nodes

            For k As Integer = 0 To doc_find_tree_expand_nodes_num
                If tn.Name = doc_find_tree_expand_nodes_name(k) Then
                    tn.Expand()
                End If
            Next
            PrintRecursive_load(tn)

        Next
    End Sub
    Private Sub tvlb_load_expand(ByVal TV As TreeView)
        ' A value of -1 means no tree state was saved, so nothing is expanded.
        If doc_find_tree_expand_nodes_num = -1 Then Exit Sub
        For Each tn As TreeNode In TV.Nodes
            For k As Integer = 0 To doc_find_tree_expand_nodes_num
                If tn.Name = doc_find_tree_expand_nodes_name(k) Then
                    tn.Expand()
                End If
            Next
            PrintRecursive_load(tn)
        Next
    End Sub

    Private Sub chkdoc_find_dt_save_Click(sender As Object, e As EventArgs) Handles chkdoc_find_dt_save.Click

        ' The flag is stored as 1 or 0 and saved under its own name, so the choice is kept for
        ' later.
        LOC_int_doc_find_dt_save = IIf(chkdoc_find_dt_save.Checked = True, 1, 0)
        write_gsxx_simp_para("LOC_int_doc_find_dt_save", LOC_int_doc_find_dt_save.ToString)
    End Sub

End Class

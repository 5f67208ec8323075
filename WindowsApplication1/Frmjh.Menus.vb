' Handles the menu, context-menu and button actions of the purchase-receipt form. These actions
' bulk-edit line quantities, copy lines out to or import them from mdb and Excel files, and keep a
' side panel of purchase history and stored prices for one item. The grid DGV is shared state: its
' 商品编号, 数量, 单价, 折扣 and 金额 columns are read and written here. Cur_Spbh remembers which item the
' history panel last loaded, and the checked states of the 进货历史 menu items decide which query that
' panel runs. Option Compare Text makes every string = or <> in this file case-insensitive,
' including menu-item name checks and the Cur_Spbh comparison.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports System.Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyTempSave.Mdl_临时文件

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the quantity dialog and applies its setting to the chosen rows. Each changed row's
    ''' amount is then recomputed and handed to JE_Row_Chg together with its old quantity and
    ''' amount.
    ''' </summary>
    Private Sub Chg_SL()
        Dim Fm As New Frminput_Chg_SL
        If Fm Is Nothing OrElse Fm.IsDisposed Then Exit Sub
        If Fm.ShowDialog = DialogResult.OK Then
            Dim Sel_Row(-1) As Integer
            Dim t As Integer = -1
            Dim SL_Chged_Flag As Boolean = False
            Dim OLD_SL As Decimal
            Dim OLD_JE As Decimal
            Dim r As Integer
            ' Rows are collected bottom-up, so Sel_Row holds indexes in descending order. With the
            ' "all rows" option every row is taken; otherwise only selected rows are.
            For r = DGV.Rows.Count - 1 To 0 Step -1
                If Fm.OptRow_All.Checked Then '全部行 
                    t += 1
                    ReDim Preserve Sel_Row(t)
                    Sel_Row(t) = r
                    SL_Chged_Flag = True
                Else
                    If DGV.Rows(r).Selected = True Then
                        t += 1
                        ReDim Preserve Sel_Row(t)
                        Sel_Row(t) = r
                        SL_Chged_Flag = True
                    End If
                End If
            Next
            ' If nothing was selected, the current row is used. If there is no current row either,
            ' Sel_Row stays empty (upper bound -1), the loop below never runs and the message
            ' reports 0 rows.
            If Not SL_Chged_Flag Then
                If DGV.CurrentRow IsNot Nothing Then
                    t += 1
                    ReDim Preserve Sel_Row(t)
                    Sel_Row(t) = DGV.CurrentRow.Index
                    SL_Chged_Flag = True
                End If
            End If
            Dim SL_New As Decimal
            For r = 0 To Sel_Row.GetUpperBound(0)
                With DGV.Rows(Sel_Row(r))
                    ' The old quantity and amount are captured before any change, because
                    ' JE_Row_Chg needs both to adjust totals for this row.
                    OLD_SL = .Cells("数量").Value
                    OLD_JE = .Cells("金额").Value
                    ' The three options give different results. With an existing quantity of 5 and
                    ' an input of 3: "new" gives 3, "add" gives 8, "multiply" gives 15.
                    If Fm.OptSL_New.Checked Then SL_New = Fm.TxtSL.Text
                    If Fm.OptSL_Add.Checked Then SL_New = CDec(Fm.TxtSL.Text) + .Cells("数量").Value
                    If Fm.OptSL_x.Checked Then SL_New = CDec(Fm.TxtSL.Text) * .Cells("数量").Value
                    ' Values at or above OC_Max_Val stop the whole operation at this row. Rows
                    ' handled earlier in this loop keep their new quantities.
                    If SL_New < MyVal.Mdl_全局常量.OC_Max_Val Then
                        .Cells("数量").Value = SL_New
                    Else
                        MessageBox.Show("第 " & .Index + 1 & " 行的数量过大，修改失败！")
                        Exit Sub
                    End If
                    Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "采购进货-更改数量-编号:" & .Cells("商品编号").Value.ToString & ",品名:" & .Cells("商品名称").Value.ToString & ",原数量:" & OLD_SL.ToString(Mdl_全局变量.LOA_Str_dj_xsd) & ",新数量:" & SL_New.ToString)
                    ' The amount is quantity × unit price × discount. For example, 8 × 2.50 × 0.9
                    ' = 18.00. It must be written before JE_Row_Chg reads the row.
                    .Cells("金额").Value = .Cells("数量").Value * .Cells("单价").Value * .Cells("折扣").Value
                    Call JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(Sel_Row(r)), OLD_SL, OLD_JE)
                End With
            Next
            MessageBox.Show("已对 " & Sel_Row.GetUpperBound(0) + 1 & " 行的商品做了数量修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both amount boxes, so both are normalised whichever one lost focus.
    ''' Non-numeric text becomes zero in the LOA_Str_dj_xsd format, and then the document-level
    ''' figures are recomputed in RepComputYsYfZk mode, with no row and zero old values.
    ''' </summary>
    Private Sub txtqlje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqlje.LostFocus, txtyfje.LostFocus
        If IsNumeric(txtqlje.Text) Then txtqlje.Text = CDec(txtqlje.Text).ToString(LOA_Str_dj_xsd) Else txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        If IsNumeric(txtyfje.Text) Then txtyfje.Text = CDec(txtyfje.Text).ToString(LOA_Str_dj_xsd) Else txtyfje.Text = 0.ToString(LOA_Str_dj_xsd)
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk _
                   , Nothing _
                   , 0 _
                   , 0 _
                    )
    End Sub

    ''' <summary>
    ''' Builds Dj_Copyinfo with one entry per grid row, in grid order, plus a parallel array Bh of
    ''' item numbers. Both are passed to 导出商品与单据到MDB.
    ''' </summary>
    Private Sub 复制商品与单据到mdb文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制商品与单据到mdb文件ToolStripMenuItem.Click
        Dim Sp As New Class_SP
        ' Bh starts with one element. The i = -1 check below, not Bh's length, is what detects an
        ' empty grid.
        Dim Bh(0) As String
        Dim i As Integer = -1
        With Sp
            For Each rowx As DataGridViewRow In DGV.Rows
                i += 1
                ReDim Preserve .Dj_Copyinfo(i)
                .Dj_Copyinfo(i).spbh = rowx.Cells("商品编号").Value
                .Dj_Copyinfo(i).Sl = rowx.Cells("数量").Value
                .Dj_Copyinfo(i).Dj = rowx.Cells("单价").Value
                .Dj_Copyinfo(i).Zk = rowx.Cells("折扣").Value
                .Dj_Copyinfo(i).Bz = rowx.Cells("备注").Value
                ReDim Preserve Bh(i)
                Bh(i) = rowx.Cells("商品编号").Value
            Next
            If i = -1 Then
                MessageBox.Show("没有商品可以复制！")
            Else
                .导出商品与单据到MDB(Bh, True)
            End If
        End With
    End Sub

    Private Sub 从mdb文件导入商品与单据ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从mdb文件导入商品与单据ToolStripMenuItem.Click
        From_File_In("mdb")
    End Sub

    Private Sub 从Excel文件导入商品信息数量单价ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从Excel文件导入商品信息数量单价折扣ToolStripMenuItem.Click
        From_File_In("Excel")
    End Sub
    ''' <summary>
    ''' Any FnType other than "mdb" takes the Excel path, passing the format constant that describes
    ''' the expected columns.
    ''' </summary>
    Private Sub From_File_In(FnType As String)
        Dim Sp As New Class_SP
        Select Case FnType
            Case "mdb"
                Sp.从文件导入商品("mdb", True, "")
            Case Else
                Sp.从文件导入商品("Excel", True, Con_商品信息格式范例导入商品且填写单据数量单价折扣)
        End Select
        ' A Dj_Copyinfo left as Nothing means nothing was imported, and then no rows are added.
        If Not Sp.Dj_Copyinfo Is Nothing Then
            ' Ret_Input_Val is resized to match the imported entries and filled before 批量增加行 is
            ' called.
            ReDim Ret_Input_Val(Sp.Dj_Copyinfo.GetUpperBound(0))
            Dim i As Integer
            For i = 0 To Sp.Dj_Copyinfo.GetUpperBound(0)
                With Sp
                    Ret_Input_Val(i).spbh = .Dj_Copyinfo(i).spbh
                    Ret_Input_Val(i).Sl = .Dj_Copyinfo(i).Sl
                    Ret_Input_Val(i).Dj = .Dj_Copyinfo(i).Dj
                    Ret_Input_Val(i).Zk = .Dj_Copyinfo(i).Zk
                    Ret_Input_Val(i).Bz = .Dj_Copyinfo(i).Bz
                    ' Sou_Text is set to the item number itself.
                    Ret_Input_Val(i).Sou_Text = .Dj_Copyinfo(i).spbh
                    Dim BZQ_DW As String = ""
                    Dim Hjh As String = ""
                    Dim BZQ As Integer
                    Dim SCRQ As Date
                    Dim DQRQ As Date
                    ' The values left in these locals after the lookup for the current store are
                    ' copied into the entry. The locals are declared inside the loop, so each item
                    ' starts from their defaults.
                    .Get_Sp_Bzq_rq_Hjh(.Dj_Copyinfo(i).spbh, BZQ, BZQ_DW, SCRQ, DQRQ, Hjh, Mdl_全局变量.OC_Curr_StoreName)
                    Ret_Input_Val(i).Hjh = Hjh
                    Ret_Input_Val(i).Bzq = BZQ
                    Ret_Input_Val(i).BzqDw = BZQ_DW
                    Ret_Input_Val(i).Scrq = SCRQ
                    Ret_Input_Val(i).Dqrq = DQRQ
                End With
            Next
            批量增加行(True)
        End If
    End Sub


#Region "右键菜单"
    ''' <summary>
    ''' Only the right button opens the item context menu, placed at the screen position of the
    ''' mouse.
    ''' </summary>
    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' Four menu items share this handler. The sender's Name picks an operation string for
    ''' DGV_Mouse_Right; a sender matching none of them passes an empty string.
    ''' </summary>
    Private Sub 复制商品编号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看商品ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 复制商品名称ToolStripMenuItem.Click
        Dim opt_type As String = ""
        With DirectCast(sender, ToolStripMenuItem)
            If .Name = 查看商品ToolStripMenuItem.Name Then
                opt_type = "查看商品"
            ElseIf .Name = 复制商品编号ToolStripMenuItem.Name Then
                opt_type = "复制商品编号"
            ElseIf .Name = 复制商品名称ToolStripMenuItem.Name Then
                opt_type = "复制商品名称"
            ElseIf .Name = 复制条形码ToolStripMenuItem.Name Then
                opt_type = "复制条形码"
            End If
        End With
        DGV_Mouse_Right(DGV, opt_type)
    End Sub


#End Region

    ''' <summary>
    ''' 显示进货历史信息
    ''' </summary>
    Private Sub Dgvjhjr_Load(ByVal spbh As String, ByVal ReDisp_Flag As Boolean)
        ' Unless ReDisp_Flag is True, asking for the item already shown does nothing, so repeated
        ' clicks on one row do not re-query.
        If ReDisp_Flag = False Then If Cur_Spbh = spbh Then Exit Sub
        ' Cur_Spbh is updated before the checks below. That way it still records the item when the
        ' panel is cleared or hidden, which is what later reloads use.
        Cur_Spbh = spbh
        If Cur_Spbh = "" Then
            dgvjhjr.DataSource = Nothing
            dgvdocjginfo.DataSource = Nothing
        ElseIf 显示进货历史ToolStripMenuItem.Checked = False Then
            dgvjhjr.DataSource = Nothing
            dgvdocjginfo.DataSource = Nothing
        Else
            Dim Sqlrd As OleDb.OleDbDataReader = Nothing
            SqlStr = New System.Text.StringBuilder
            Try
                Dim Class_SQLRD As New Class_SQLRD_DT_DGV
                Dim SumName As String = ""
                Dim Sum_cols() As String
                Dim Dt2 As New DataTable
                ' Summary mode lists one row per supplier from the price table, joined to supplier
                ' info. It keeps only suppliers that also appear in stock-movement rows of
                ' business type Jh_zsd for this item, and totals 进货数.
                If 进货历史_汇总ToolStripMenuItem.Checked Then
                    SqlStr = New System.Text.StringBuilder
                    SqlStr.Append("select gys.[供应商],[单价] as [进货价],[数量] as [进货数],[日期] as [最后发生日期]")
                    SqlStr.Append(" from [wj进货单价] dj left join [供应商信息] gys on dj.供应商编号=gys.供应商编号")
                    ' Single quotes are doubled so that a value containing an apostrophe stays
                    ' inside the SQL literal.
                    SqlStr.Append(" where [商品编号]='").Append(Replace(Cur_Spbh, "'", "''")).Append("'")
                    ' In summary mode the current-supplier filter matches by supplier number. The
                    ' detail query below matches by supplier name instead.
                    If 进货历史_只显示当前供应商ToolStripMenuItem.Checked Then SqlStr.Append(" and  dj.供应商编号 = '" & Replace(Uc_Gys1.GetBh, "'", "''") & "'")
                    Dim SqlStr2 As String = "select 单位名称 as 供应商 from [库存动态表] where  [商品编号]='" & Replace(Cur_Spbh, "'", "''") & "' and 业务='" & YwDj_Type.Jh_zsd & "'"
                    SqlStr.Append(" and [供应商] in (" & SqlStr2 & ")")
                    SqlStr.Append(" order by dj.[供应商编号]")
                    SumName = "供应商"
                    ReDim Sum_cols(0)
                    Sum_cols(0) = "进货数"
                Else
                    SqlStr = New System.Text.StringBuilder
                    ' Detail mode shows the 20 most recent purchase movements of this item, newest
                    ' first, and totals 数量.
                    SqlStr.Append("select top 20 [日期],单位名称 as 供应商,单价,数量,单据编号 from [库存动态表] where  [商品编号]='" & Replace(Cur_Spbh, "'", "''") & "' and 业务='" & YwDj_Type.Jh_zsd & "'")
                    If 进货历史_只显示当前供应商ToolStripMenuItem.Checked Then SqlStr.Append(" and  单位名称 = '" & Replace(Uc_Gys1.Getmc(), "'", "''") & "'")
                    SqlStr.Append(" order by [日期] desc ")
                    SumName = "供应商"
                    ReDim Sum_cols(0)
                    Sum_cols(0) = "数量"
                End If
                '执行读取数据库的命令
                CNmain.RunSql(SqlStr.ToString, Sqlrd)
                Dt2 = New DataTable
                ' The steps run in this order: fill the DataTable from the reader, append the
                ' total row grouped under SumName, then bind the result to dgvjhjr.
                With Class_SQLRD
                    .T_Dt = Dt2
                    .T_SQLreader = Sqlrd
                    .T_Dgv = dgvjhjr
                    .T_Sumcol_Text = SumName
                    .T_Sumcol_hjcols = Sum_cols
                    .T_Add_NO = False
                    .T_RowHeadersVisible = False
                    .T_table_Name = ""
                    .OC_SQLreader_fill_DT()
                    .OC_DT_Add_SumRow(Nothing, Nothing, "", "")
                    .OC_Dt_To_Dgv()
                    dgvjhjr.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                End With

                ' A second table lists the stored prices and counts of the item as label/value
                ' pairs. All values sit in one Decimal column shown with format 0.00, so the
                ' counts also show two decimals.
                Dim DtDjjg As New DataTable
                DtDjjg.Columns.Add("档案设定价", GetType(String))
                DtDjjg.Columns.Add("单价", GetType(Decimal))
                ' SP_Read loads the item into Sp.Spxx, and the eleven rows below are read from it.
                Sp.SP_Read(Cur_Spbh, False)
                Dim DR As DataRow
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "进货价" : DR("单价") = Sp.Spxx.Jhj
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "最后进货价" : DR("单价") = Sp.Spxx.Zhjhj
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "总进货数" : DR("单价") = Sp.Spxx.TotalJhSL
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "总销售数" : DR("单价") = Sp.Spxx.TotalSaleSL
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "零售价" : DR("单价") = Sp.Spxx.Lsj
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "零售折扣" : DR("单价") = Sp.Spxx.Lszk
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "最低零售价" : DR("单价") = Sp.Spxx.Zdlsj
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "会员价" : DR("单价") = Sp.Spxx.Hyj
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "批发价1" : DR("单价") = Sp.Spxx.Pfj1
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "批发价2" : DR("单价") = Sp.Spxx.Pfj2
                DtDjjg.Rows.Add(DR)
                DR = DtDjjg.NewRow()
                DR("档案设定价") = "批发价3" : DR("单价") = Sp.Spxx.Pfj3
                DtDjjg.Rows.Add(DR)

                dgvdocjginfo.DataSource = DtDjjg
                dgvdocjginfo.DefaultCellStyle.Format = "0.00"
                dgvdocjginfo.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                dgvdocjginfo.Columns("档案设定价").Width = 120
                dgvdocjginfo.Columns("单价").Width = 80
            Catch ex As Exception
                ' Any failure in either query or table is reported in one message. The finally
                ' block still closes the reader and resets the cursor.
                MsgBox("显示进货价格信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Finally
                If Not IsNothing(Sqlrd) Then Sqlrd.Close()
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub


    Private Sub DGV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.Click
        If DGV.CurrentRow Is Nothing Then Exit Sub
        ' The cell value passes through OC_DbFiledVal_Ret_StrVal before the lookup. ReDisp is
        ' False, so clicking the same item again does not reload.
        Dgvjhjr_Load(OC_DbFiledVal_Ret_StrVal(DGV.CurrentRow.Cells("商品编号").Value.ToString), False)
    End Sub

    Private Sub 查看本单的结算记录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看本单的结算记录ToolStripMenuItem.Click
        Look_Dj_Js_History(YwDj_Type.Jh_zsd, Txtdjbh.Text)

    End Sub

    Private Sub btnFind_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind_dj.Click
        Dim frm As New Frmjh_Find
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.Show()
    End Sub

    Private Sub Uc_Gys1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Uc_Gys1.TabIndexChanged
        ' When the supplier changes, several things are refreshed from its number: the arrears
        ' labels, the key-input control's Dwbh, and a new supplier serial for the document.
        GYS.Get_Sqqk(Uc_Gys1.GetBh, Txtdjbh.Text, lbgys_qkxx, lbgys_qkxx2)
        UC_input_key1.Set_Dwbh = Uc_Gys1.GetBh
        Txtgyslsh.Text = GYS.Get_New_GysLsh(Uc_Gys1.GetBh)
        Chg_dwmc(TempSave_Djbh_Rq, Uc_Gys1.Getmc)
        ' The payment due date is the document date plus the supplier's term in days. For example,
        ' a term of 30 gives a date 30 days after DTPrq.
        dtpfkqx.Value = DTPrq.Value.AddDays(GYS.Gys_Read_Fkqx(Uc_Gys1.GetBh))
    End Sub

    Private Sub btnupdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdj.Click
        ' The "up" and "down" strings pick the direction for Look_dj_UpORDown on documents of type
        ' Jh_zsd.
        Look_dj_UpORDown(YwDj_Type.Jh_zsd, Txtdjbh.Text, "up")
    End Sub

    Private Sub btnnextdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnextdj.Click
        Look_dj_UpORDown(YwDj_Type.Jh_zsd, Txtdjbh.Text, "down")
    End Sub

    Private Sub optdisp_jhjr_hz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hidden radio buttons are ignored. Visible ones force a reload of the current item.
        If DirectCast(sender, RadioButton).Visible = False Then Exit Sub
        Dgvjhjr_Load(Cur_Spbh, True)
    End Sub

    Private Sub UC_input_key1_Event_LostRetBkid() Handles UC_input_key1.Event_LostRetspbh
        Dgvjhjr_Load(UC_input_key1.Already_Find_spbh, False)
    End Sub

    Private Sub btndisp_jhjr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndisp_jhjr.Click
        ContextMenuStrip_disp_history.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 显示进货历史ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示进货历史ToolStripMenuItem.Click
        显示进货历史ToolStripMenuItem.Checked = Not 显示进货历史ToolStripMenuItem.Checked
        ' Turning the display back on reloads the history for the item already recorded.
        dgvjhjr.Visible = 显示进货历史ToolStripMenuItem.Checked
        ' The grid's visibility follows the menu item's new checked state.
        If 显示进货历史ToolStripMenuItem.Checked Then Dgvjhjr_Load(Cur_Spbh, True)
    End Sub

    ''' <summary>
    ''' This pair of supplier-filter items, and the summary/detail pair below, act as radio groups.
    ''' Each click checks one item and unchecks its partner, then forces a reload with ReDisp True
    ''' so the new query runs even for the same item.
    ''' </summary>
    Private Sub 进货历史_所有供应商ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 进货历史_所有供应商ToolStripMenuItem.Click
        进货历史_所有供应商ToolStripMenuItem.Checked = True
        进货历史_只显示当前供应商ToolStripMenuItem.Checked = False
        Dgvjhjr_Load(Cur_Spbh, True)
    End Sub

    Private Sub 进货历史_只显示当前供应商ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 进货历史_只显示当前供应商ToolStripMenuItem.Click
        进货历史_所有供应商ToolStripMenuItem.Checked = False
        进货历史_只显示当前供应商ToolStripMenuItem.Checked = True
        Dgvjhjr_Load(Cur_Spbh, True)
    End Sub

    Private Sub 进货历史_汇总ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 进货历史_汇总ToolStripMenuItem.Click
        进货历史_汇总ToolStripMenuItem.Checked = True
        进货历史_明细ToolStripMenuItem.Checked = False
        Dgvjhjr_Load(Cur_Spbh, True)
    End Sub

    Private Sub 进货历史_明细ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 进货历史_明细ToolStripMenuItem.Click
        进货历史_汇总ToolStripMenuItem.Checked = False
        进货历史_明细ToolStripMenuItem.Checked = True
        Dgvjhjr_Load(Cur_Spbh, True)
    End Sub


    Private Sub lbdispic_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbdispic.LinkClicked
        UC_ywdj_pic_list1.Visible = Not UC_ywdj_pic_list1.Visible
        ' The label text is refreshed after the toggle so it describes the new visibility.
        lbdispic_text()
    End Sub
    Private Sub lbdispic_text()
        If UC_ywdj_pic_list1.Visible Then
            lbdispic.Text = "点击隐藏单据图片 ▲"
        Else
            lbdispic.Text = "点击添加单据图片 ▼"
        End If
    End Sub

    Private Sub 上移ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移ToolStripMenuItem.Click
        Dgv_Row_Move_Up(_DGV)
    End Sub


    Private Sub 下移ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移ToolStripMenuItem.Click
        Dgv_Row_Move_Down(_DGV)
    End Sub

    Private Sub lbgys_qkxx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbgys_qkxx.Click
        ' The Tag holds the document to open; an empty Tag leaves the click doing nothing.
        If lbgys_qkxx.Tag <> "" Then
            Look_YWDJ(YwDj_Type.Jh_zsd, lbgys_qkxx.Tag, False, False)
        End If
    End Sub

    Private Sub btnprnbjq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprnbjq.Click
        Dim Fm As New frmDOC_Tool("打印标价签")
        If Fm Is Nothing OrElse Fm.IsDisposed Then Exit Sub
        Fm.Show()
        Dim sel_Bh() As String = Nothing
        ' sel_Audit is sized to the grid and gets each row's quantity as a Long. sel_Bh grows
        ' alongside it, so both end up with one entry per row.
        Dim sel_Audit(DGV.Rows.Count - 1) As Long
        Dim i As Integer = -1
        Dim r As Integer
        For r = 0 To DGV.Rows.Count - 1
            i += 1
            ReDim Preserve sel_Bh(i)
            sel_Bh(i) = DGV.Rows(r).Cells("商品编号").Value.ToString
            sel_Audit(r) = OC_DbFiledVal_Ret_LongVal(DGV.Rows(r).Cells("数量").Value)
        Next
        ' i tracks r, so it is -1 only when the grid has no rows. By then the tool form is already
        ' shown.
        If i = -1 Then
            MessageBox.Show("没有选中的商品可以打印！")
            Exit Sub
        Else
            Fm.批量增加行(sel_Bh, sel_Audit)
        End If
    End Sub
    ''' <summary>
    ''' On first display, focus goes to the supplier box if it is enabled. An entry is recorded only
    ''' when the grid has no rows, and any exception is discarded so showing the form continues.
    ''' </summary>
    Private Sub Frmjh_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If Uc_Gys1.Enabled Then
                Uc_Gys1.cmbgys.Focus()
            End If
            If DGV.Rows.Count = 0 Then
                Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "采购进货-进入")
            End If
        Catch ex As Exception

        End Try


    End Sub


End Class

' Handles the buttons, menus and grids of an item-record form: a stock-change dialog, a
' serial-number grid bound to a DataTable, purchase and sales windows prefilled with the current
' item, help topics, value pickers, history reports, a check-digit append, and a preference for
' how new items are entered. The stock-change, purchase and sale actions first make sure the code
' in TxtSpbh is known, and otherwise offer to save it through Save_Add(False). The serial-number
' add and change dialogs re-show until Dgvxlh_add_row or Dgvxlh_Chg_row accepts the entry or the
' user cancels. Option Compare Text makes the = and <> string comparisons in this file
' case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyInData.Mdl_导入数据
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.OemSoft.Mdl_定制软件
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    Private Sub BtnChg_kc_Click(sender As Object, e As EventArgs) Handles BtnChg_kc.Click
        Dim Frmkc As frmDoc_Chgkcsl
        Dim LOC_spbh As String = TxtSpbh.Text
        ' If SP.is_Exist_Spbh returns False, the user must answer Yes and Save_Add(False) must
        ' succeed before the dialog opens; No or a failed save ends the handler with nothing
        ' changed.
        If Not SP.is_Exist_Spbh(LOC_spbh) Then
            If MessageBox.Show("当前商品编号【" & LOC_spbh & "】不存在，是否要保存为新商品？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If Save_Add(False) = False Then

                    Exit Sub
                End If

            End If
        End If


        Frmkc = New frmDoc_Chgkcsl
        Frmkc.Load_Spxx(TxtSpbh.Text)
        ' And does not short-circuit, so both sides are evaluated, but ShowDialog comes first and
        ' the dialog always shows; the reload and the Txtcbj copy happen only on OK with a
        ' non-empty code.
        If Frmkc.ShowDialog = Windows.Forms.DialogResult.OK And TxtSpbh.Text <> "" Then
            Load_Spxx_dgvkcsl(TxtSpbh.Text)
            Txtcbj.Text = Frmkc.Txtcbj.Text

        End If
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here after its Txtcbj value has been read.
        Frmkc.Dispose()
    End Sub



    Private Sub Timelivdog_Tick(sender As Object, e As EventArgs) Handles Timelivdog.Tick
        Dim flag As Boolean = True
        ' The flag is a new local set to True on every tick, so any value written back into it is
        ' dropped when the handler returns.
        MyLiv.living.Check_Liv_Flag(flag)

    End Sub

    Private Sub Btnczreadme_Click(sender As Object, e As EventArgs) Handles Btnczreadme.Click
        ' Each help button passes a fixed topic key string to Show_Help.
        MyProg.Mdl_公共子程序.Show_Help("商品拆借说明")
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        MyProg.Mdl_公共子程序.Show_Help("商品档案")
    End Sub

    Private Sub Btnhelp_FDJG_Use_Click(sender As Object, e As EventArgs) Handles Btnhelp_FDJG_Use.Click
        MyProg.Mdl_公共子程序.Show_Help("门店说明")
    End Sub


    Private Sub Btnxlh_add_Click(sender As Object, e As EventArgs) Handles BtnXLH_add.Click
        Dim frmxlhadd As frmdoc_xlh
        ' Each pass makes a fresh entry dialog so several serial numbers can be added in a row.
        ' Cancel leaves the loop, and the dialog still open then is disposed below.
        While True
            frmxlhadd = New frmdoc_xlh
            If frmxlhadd Is Nothing OrElse frmxlhadd.IsDisposed Then
                Exit Sub
            End If

            ' The inner Do shows the same dialog again when the row is rejected; the closed modal
            ' form keeps its text, so the user edits the entry instead of typing it again.
            Do
                If frmxlhadd.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    If Not Dgvxlh_add_row(frmxlhadd.TxtXLH.Text, frmxlhadd.TxtJhrq.Text, frmxlhadd.Txtjhdh.Text, frmxlhadd.txtGys.Text, _
               frmxlhadd.txtXsrq.Text, frmxlhadd.txtXsdh.Text, frmxlhadd.txtKh.Text, frmxlhadd.CmbXslx.Text) Then
                        Continue Do
                    Else

                        ' The accepted dialog is disposed here because Continue While makes a new
                        ' one; on Cancel the loop exits and the dispose after it handles the last
                        ' dialog.
                        frmxlhadd.Dispose()
                        Continue While
                    End If



                Else
                    Exit While

                End If
            Loop
        End While
        frmxlhadd.Dispose()
    End Sub

    Private Function Dgvxlh_add_row(ByVal XLH As String, ByVal jhrq As String, ByVal jhdh As String, ByVal gys As String, _
                                    ByVal xsrq As String, ByVal xsdh As String, ByVal kh As String, ByVal xslx As String) As Boolean
        ' Passing -1 here, where the change path passes the edited row index, checks the serial
        ' number against the grid's rows; a match shows the message and returns False, which makes
        ' the caller show the dialog again.
        If Is_Exist_Dgv_Have_Val(DGVXLH, "序列号", XLH, -1) Then
            MsgBox("这个序列号已经增加了，不可以重复增加！")
            Return False
        End If
        Dt = New DataTable
        ' DGVXLH must already be bound to a DataTable that has every column written below; the
        ' rows are added to that bound table itself.
        Dt = DGVXLH.DataSource
        ' Rows.Add with no values appends a row that holds default values and returns it, so it is
        ' already counted when 序号 is set.
        Dim dr As DataRow = Dt.Rows.Add()
        ' 序号 comes from the row count after the add: with three rows present, the new row gets 4.
        dr("序号") = Dt.Rows.Count
        dr("序列号") = XLH
        dr("进货日期") = jhrq
        dr("进货单号") = jhdh
        dr("供应商") = gys
        dr("销售日期") = xsrq
        dr("销售单号") = xsdh
        dr("客户") = kh
        dr("销售类型") = xslx

        DGVXLH.DataSource = Dt
        ' Columns are resized to fit every cell, so the new values are not cut off.
        DGVXLH.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)


        Return True

    End Function
    Private Sub Btnxlh_chg_Click(sender As Object, e As EventArgs) Handles BtnXLH_chg.Click
        Dim frmxlh As frmdoc_xlh
        If DGVXLH.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中行！")
            Exit Sub
        End If
        frmxlh = New frmdoc_xlh
        If frmxlh Is Nothing OrElse frmxlh.IsDisposed Then
            Exit Sub
        End If
        ' The dialog is told which grid row it edits before its fields are filled from that row.
        frmxlh.Set_Cur_Dgv_row = DGVXLH.CurrentRow.Index
        ' Empty fields in the bound table come back as DBNull, whose ToString is an empty string,
        ' so blank columns show as empty boxes.
        frmxlh.Write_val(DGVXLH.CurrentRow.Cells("序列号").Value.ToString, _
                                                 DGVXLH.CurrentRow.Cells("进货日期").Value.ToString, _
                                                DGVXLH.CurrentRow.Cells("进货单号").Value.ToString, _
                                                 DGVXLH.CurrentRow.Cells("供应商").Value.ToString, _
                                                 DGVXLH.CurrentRow.Cells("销售日期").Value.ToString, _
                                                 DGVXLH.CurrentRow.Cells("销售单号").Value.ToString, _
                                                 DGVXLH.CurrentRow.Cells("客户").Value.ToString, _
                                                 DGVXLH.CurrentRow.Cells("销售类型").Value.ToString)

        ' The same dialog is shown again after a rejected change so the user's edits stay; only an
        ' accepted change or Cancel ends the loop.
        While True

            If frmxlh.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The row index is read again after the dialog closes; while the modal dialog was
                ' open the grid's current row could not be changed through the UI.
                If Not Dgvxlh_Chg_row(DGVXLH.CurrentRow.Index, frmxlh.TxtXLH.Text, frmxlh.TxtJhrq.Text, frmxlh.Txtjhdh.Text, frmxlh.txtGys.Text, _
                                  frmxlh.txtXsrq.Text, frmxlh.txtXsdh.Text, frmxlh.txtKh.Text, frmxlh.CmbXslx.Text) Then

                    Continue While
                Else

                    Exit While
                End If
            Else

                Exit While

            End If
        End While

        frmxlh.Dispose()
        ' Focus goes back to the grid so the edited row stays selected for the keyboard.
        DGVXLH.Focus()

    End Sub

    Private Function Dgvxlh_Chg_row(ByVal RowNum As Integer, ByVal XLH As String, ByVal jhrq As String, ByVal jhdh As String, ByVal gys As String, _
                                   ByVal xsrq As String, ByVal xsdh As String, ByVal kh As String, ByVal xslx As String) As Boolean

        ' The edited row's own index is passed instead of -1, so the check knows which row is
        ' being edited.
        If Is_Exist_Dgv_Have_Val(DGVXLH, "序列号", XLH, RowNum) Then
            MsgBox("这个序列号已经增加过了，不可以重复！")
            Return False
        End If
        ' Writing through the grid cells updates the bound DataRow, so the DataTable and the grid
        ' stay in step.
        DGVXLH.Rows(RowNum).Cells("序列号").Value = XLH
        DGVXLH.Rows(RowNum).Cells("进货日期").Value = jhrq
        DGVXLH.Rows(RowNum).Cells("进货单号").Value = jhdh
        DGVXLH.Rows(RowNum).Cells("供应商").Value = gys
        DGVXLH.Rows(RowNum).Cells("销售日期").Value = xsrq
        DGVXLH.Rows(RowNum).Cells("销售单号").Value = xsdh
        DGVXLH.Rows(RowNum).Cells("客户").Value = kh
        DGVXLH.Rows(RowNum).Cells("销售类型").Value = xslx

        DGVXLH.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True

    End Function

    Private Sub Btnxlh_del_Click(sender As Object, e As EventArgs) Handles BtnXLH_del.Click
        If DGVXLH.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中行！")
            Exit Sub

        End If
        ' With a DataTable source the bound item is a DataRowView, and Delete is called on it
        ' late-bound; a row added in this session is removed, and a row that was already stored is
        ' marked Deleted.
        DGVXLH.CurrentRow.DataBoundItem.Delete()

    End Sub

    Private Sub Btnxlh_cls_Click(sender As Object, e As EventArgs) Handles BtnXLH_cls.Click
        Dt = New DataTable
        Dt = DGVXLH.DataSource
        ' Rows.Clear removes every row outright instead of marking rows Deleted as the single-row
        ' delete can.
        Dt.Rows.Clear()
        DGVXLH.DataSource = Dt

    End Sub

    Private Sub DGVXLH_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVXLH.CellContentDoubleClick
        ' The clicked cell becomes the current cell on double-click, which is why CurrentCell is
        ' read below rather than the event arguments.
        Dim colname As String = DGVXLH.Columns(e.ColumnIndex).Name
        If colname = "销售单号" Then
            Dim LOC_dj As String
            ' An empty converted value opens nothing; a number in 销售单号 opens a Pf_zsd document,
            ' and one in 进货单号 opens a Jh_zsd document.
            LOC_dj = OC_DbFiledVal_Ret_StrVal(DGVXLH.CurrentCell.Value.ToString)
            If Not LOC_dj = "" Then

                Look_YWDJ(YwDj_Type.Pf_zsd, LOC_dj, False, False)

            End If
        ElseIf colname = "进货单号" Then
            Dim LOC_dj As String
            LOC_dj = OC_DbFiledVal_Ret_StrVal(DGVXLH.CurrentCell.Value.ToString)
            If Not LOC_dj = "" Then

                Look_YWDJ(YwDj_Type.Jh_zsd, LOC_dj, False, False)

            End If
        End If
        Return
    End Sub

    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        Dim FRM_DgvMenu As frmDgvMenu
        ' The layout key joins the form name and the grid name, for example FrmDOC.DGVfzb when
        ' both keep those names.
        FRM_DgvMenu = New frmDgvMenu(Me, DGVfzb, Me.Name & "." & DGVfzb.Name, Nothing, Nothing)
        ' MousePosition is in screen coordinates, so the menu form is placed at the pointer.
        FRM_DgvMenu.Left = MousePosition.X
        FRM_DgvMenu.Top = MousePosition.Y
        FRM_DgvMenu.ShowDialog()
        FRM_DgvMenu.Dispose()

    End Sub

    Private Sub Chkfzb_Lock_CheckedChanged(sender As Object, e As EventArgs) Handles Chkfzb_Lock.CheckedChanged
        Try
            DGVfzb.Focus()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub 光标模式更改零售价ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 光标模式更改零售价方式ToolStripMenuItem.Click
        光标模式更改零售价方式ToolStripMenuItem.Checked = Not 光标模式更改零售价方式ToolStripMenuItem.Checked
    End Sub
    Private Sub Cur_skip()
        ' Focus moves to Txtlsj only when the form is visible, Txtlsj is enabled, the menu option
        ' is checked, and both the code and the name are filled in.
        If Me.Visible = True And Txtlsj.Enabled = True Then
            If 光标模式更改零售价方式ToolStripMenuItem.Checked = True Then
                If TxtSpbh.Text <> "" And Txtspmc.Text <> "" Then

                    Txtlsj.Focus()

                End If
            End If
        End If

    End Sub

    Private Sub btncgjh_Click(sender As Object, e As EventArgs) Handles btncgjh.Click
        cgjh()

    End Sub

    Private Sub cgjh()
        Dim LOC_sl As Decimal
        Dim LOCspbh As String
        Dim LOC_SL_STR As String
        Dim frmXJJH As Frmjh

        LOCspbh = TxtSpbh.Text
        If Not SP.is_Exist_Spbh(LOCspbh) Then
            If MessageBox.Show("当前商品编号【" & LOCspbh & "】不存在，是否要保存为新商品？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If Save_Add(False) = False Then

                    Exit Sub
                End If

            End If
        End If


        LOC_sl = -1
        LOC_SL_STR = ""
        ' InputBox returns an empty string on Cancel and when the box is cleared, and both of
        ' these end the action; the default quantity is 1.
        LOC_SL_STR = InputBox("进货数量", "数量", 1)
        If LOC_SL_STR = "" Then
            Exit Sub
        End If

        ' IsNumeric accepts values such as 2.5 or -3, and CDec then turns 2.5 into the decimal
        ' 2.5; text such as abc stops here.
        If Not IsNumeric(LOC_SL_STR) Then
            MessageBox.Show("数量要求录入数字格式！")
            Exit Sub

        End If
        LOC_sl = CDec(LOC_SL_STR)


        ' If the purchase window cannot be created, the shared input arrays are left as they were.
        frmXJJH = Creat_New_Windows_Cg_jh("")
        If frmXJJH Is Nothing Then
            Exit Sub
        End If
        ' Each MyInData input array is reset to one slot, index 0, and IN_Rec_num is set to 0,
        ' replacing whatever an earlier call left, just before IN_Add_SP reads them.
        MyInData.IN_Rec_num = 0
        ReDim MyInData.IN_spbh(0)
        MyInData.IN_spbh(0) = LOCspbh
        ReDim IN_SL(0)
        IN_SL(0) = LOC_sl
        ReDim IN_DJ(0)
        ' The price comes from Txtjhj when it is numeric and is 0 otherwise, so abc gives 0 and
        ' 12.50 gives 12.50.
        IN_DJ(0) = If(IsNumeric(Txtjhj.Text) = True, CDec(Txtjhj.Text), 0D)
        ReDim IN_ZK(0)
        IN_ZK(0) = 1


        ReDim IN_Sou_Text(0)
        IN_Sou_Text(0) = LOCspbh

        ' The item is handed over only after every input array has been filled.
        frmXJJH.IN_Add_SP(True, True)

    End Sub

    Private Sub btnpfxs_Click(sender As Object, e As EventArgs) Handles btnpfxs.Click
        pfxs()
    End Sub


    ''' <summary>
    ''' Works the same way as cgjh, but it creates a sales window and takes the price from Txtpfj1.
    ''' </summary>
    Private Sub pfxs()
        Dim LOCspbh As String
        Dim LOC_sl As Decimal
        Dim LOC_SL_STR As String
        Dim frmxjpf As frmpf

        LOCspbh = TxtSpbh.Text
        If Not SP.is_Exist_Spbh(LOCspbh) Then
            If MessageBox.Show("当前商品编号【" & LOCspbh & "】不存在，是否要保存为新商品？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If Save_Add(False) = False Then

                    Exit Sub
                End If

            End If
        End If

        LOC_sl = -1
        LOC_SL_STR = ""
        LOC_SL_STR = InputBox("销售数量", "数量", 1)
        If LOC_SL_STR = "" Then
            Exit Sub
        End If

        If Not IsNumeric(LOC_SL_STR) Then
            MessageBox.Show("数量要求录入数字格式！")
            Exit Sub

        End If
        LOC_sl = CDec(LOC_SL_STR)

        frmxjpf = Creat_New_Windows_pf_xs("")
        If frmxjpf Is Nothing Then
            Exit Sub
        End If

        IN_Rec_num = 0
        ReDim MyInData.IN_spbh(0)
        MyInData.IN_spbh(0) = LOCspbh
        ReDim IN_SL(0)
        IN_SL(0) = LOC_sl
        ReDim IN_DJ(0)
        IN_DJ(0) = If(IsNumeric(Txtpfj1.Text) = True, CDec(Txtpfj1.Text), 0D)
        ReDim IN_ZK(0)
        IN_ZK(0) = 1


        ReDim IN_Sou_Text(0)
        IN_Sou_Text(0) = LOCspbh

        frmxjpf.IN_Add_SP(True, True)

    End Sub

    Private Sub dgvhistory_pf_DoubleClick(sender As Object, e As EventArgs) Handles dgvhistory_pf.DoubleClick
        Dim LOC_dj As String
        If dgvhistory_pf.CurrentRow Is Nothing Then
            MsgBox("请先列出商品的记录！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The document number comes from the 单据编号 column of the current row and opens as a Pf_zsd
        ' document; the purchase-history grid below opens Jh_zsd instead.
        LOC_dj = dgvhistory_pf.Rows(dgvhistory_pf.CurrentRow.Index).Cells("单据编号").Value.ToString
        Look_YWDJ(YwDj_Type.Pf_zsd, LOC_dj, False, False)


    End Sub

    Private Sub dgvhistory_jh_DoubleClick(sender As Object, e As EventArgs) Handles dgvhistory_jh.DoubleClick
        Dim LOC_dj As String
        If dgvhistory_jh.CurrentRow Is Nothing Then
            MsgBox("请先列出商品的记录！", MsgBoxStyle.Information)
            Exit Sub

        End If
        LOC_dj = dgvhistory_jh.Rows(dgvhistory_jh.CurrentRow.Index).Cells("单据编号").Value.ToString
        Look_YWDJ(YwDj_Type.Jh_zsd, LOC_dj, False, False)

    End Sub

    Private Sub mnudoc_yw_newadd_simp_Click(sender As Object, e As EventArgs) Handles mnudoc_yw_newadd_simp.Click

        ' The guard makes clicking the option that is already active do nothing; otherwise the
        ' mode, both check marks and the saved setting are updated together.
        If LOC_Int_Doc_Yw_NewAdd_Simp = 0 Then

            MessageBox.Show("在下次提示新增商品时,会以简洁的方式进行录入!")
            LOC_Int_Doc_Yw_NewAdd_Simp = 1
            mnudoc_yw_newadd_all.Checked = False
            mnudoc_yw_newadd_simp.Checked = True
            write_gsxx_simp_para("业务窗口新增商品简洁方式", LOC_Int_Doc_Yw_NewAdd_Simp.ToString)

        End If


    End Sub

    Private Sub mnudoc_yw_newadd_all_Click(sender As Object, e As EventArgs) Handles mnudoc_yw_newadd_all.Click

        ' This is the reverse switch to mode 0, saved under the same key, so the two menu items
        ' always stay opposite to each other.
        If LOC_Int_Doc_Yw_NewAdd_Simp = 1 Then

            MessageBox.Show("在下次提示新增商品时,会以完整档案录入窗口的方式进行录入!")
            LOC_Int_Doc_Yw_NewAdd_Simp = 0
            mnudoc_yw_newadd_all.Checked = True
            mnudoc_yw_newadd_simp.Checked = False
            write_gsxx_simp_para("业务窗口新增商品简洁方式", LOC_Int_Doc_Yw_NewAdd_Simp.ToString)

        End If

    End Sub

    Private Sub btnSet_doc_yw_newadd_mode_Click(sender As Object, e As EventArgs) Handles btnSet_doc_yw_newadd_mode.Click
        ContextMenuStrip_doc_yw_newadd.Show(MousePosition.X, MousePosition.Y)

    End Sub


    Private Sub btnselectdw_Click(sender As Object, e As EventArgs) Handles btnselectdw.Click
        Dim XX As String

        ' Select_info returns an empty string when nothing is picked, and the combo box then keeps
        ' its current text; the other picker buttons below follow the same rule.
        XX = Select_info("商品单位")
        If XX = "" Then
            Return
        End If
        CmbDw.Text = XX

    End Sub

    Private Sub btnselectcd_Click(sender As Object, e As EventArgs) Handles btnselectcd.Click
        Dim XX As String
        XX = Select_info("商品产地")
        If XX = "" Then
            Return
        End If
        Cmbcd.Text = XX

    End Sub

    Private Sub btnselectpp_Click(sender As Object, e As EventArgs) Handles btnselectpp.Click
        Dim XX As String
        XX = Select_info("商品品牌")
        If XX = "" Then
            Return
        End If
        cmbpp.Text = XX


    End Sub

    Private Sub btnselecthjh_Click(sender As Object, e As EventArgs) Handles btnselecthjh.Click

        Dim XX As String
        XX = Select_info("货架楼层")
        If XX = "" Then
            Return
        End If
        Cmbhjh.Text = XX

    End Sub

    Private Sub btnsplib_Click(sender As Object, e As EventArgs) Handles btnsplib.Click

        Dim Frm_Set_Spdw As frmset_lib
        Frm_Set_Spdw = New frmset_lib
        If Frm_Set_Spdw Is Nothing OrElse Frm_Set_Spdw.IsDisposed Then
            Exit Sub
        End If
        Frm_Set_Spdw.ShowDialog()
        ' The modal settings form is disposed once it closes.
        Frm_Set_Spdw.Dispose()


    End Sub

    Private Sub 商品编码自动创建规则ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品编码自动创建规则ToolStripMenuItem.Click
        Dim FrmSet As New frmset_sp_auto_creat_spbh
        If FrmSet Is Nothing OrElse FrmSet.IsDisposed Then
            Exit Sub
        End If
        FrmSet.ShowDialog()

    End Sub

    Private Sub btnhistory_pf_more_Click(sender As Object, e As EventArgs) Handles btnhistory_pf_more.Click

        If TxtSpbh.Text = "" Then
            MessageBox.Show("请先录入商品编号!")
            Exit Sub

        End If

        Dim Frmpfsp_more As frmreport_spxsmxb

        Frmpfsp_more = New frmreport_spxsmxb
        If Frmpfsp_more Is Nothing OrElse Frmpfsp_more.IsDisposed Then
            Exit Sub
        End If
        ' The report opens modeless and is filled after it is shown, so the user can switch back
        ' to this form while it is open.
        Frmpfsp_more.Show()

        Frmpfsp_more.doc_history_pf_more(Me.TxtSpbh.Text)

    End Sub

    Private Sub btnhistory_jh_more_Click(sender As Object, e As EventArgs) Handles btnhistory_jh_more.Click

        If TxtSpbh.Text = "" Then
            MessageBox.Show("请先录入商品编号!")
            Exit Sub

        End If

        Dim Frmpfsp_more As frmreport_spcgmxb

        Frmpfsp_more = New frmreport_spcgmxb
        If Frmpfsp_more Is Nothing OrElse Frmpfsp_more.IsDisposed Then
            Exit Sub
        End If
        Frmpfsp_more.Show()

        ' The purchase report is filled through a method with the same name as the sales report's.
        Frmpfsp_more.doc_history_pf_more(Me.TxtSpbh.Text)

    End Sub

    Private Sub F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Click

        ' Only spaces are trimmed before the code is passed on, and the returned text is appended
        ' to the trimmed code.
        Dim LOC_jym As String = cmp_txm_12_to_13jym(TxtTxm.Text.Trim(" "c))

        TxtTxm.Text = TxtTxm.Text.Trim(" "c) & LOC_jym
    End Sub

    Private Sub F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Click
        ' The same append is applied to the item-code box; changing TxtSpbh here also raises its
        ' TextChanged handler.
        Dim LOC_jym As String = cmp_txm_12_to_13jym(TxtSpbh.Text.Trim(" "c))
        TxtSpbh.Text = TxtSpbh.Text.Trim(" "c) & LOC_jym

    End Sub

    Private Sub TxtSpbh_TextChanged(sender As Object, e As EventArgs) Handles TxtSpbh.TextChanged
        Dim LOC_spbh As String
        ' The three empty strings are passed straight to Get_Sp_lbmc_from_spbh, which runs on
        ' every change to the code text.
        Dim LOC_不建立新记录 As String = ""
        Dim LOC_不建立新类别 As String = ""
        Dim LOC_不修改类别 As String = ""

        '通过商品编号智能匹配相应的类别
        LOC_spbh = Get_Sp_lbmc_from_spbh(TxtSpbh.Text, LOC_不建立新记录, LOC_不建立新类别, LOC_不修改类别)
        ' LOC_spbh holds the returned value, not an item code; an empty result leaves CmbLb
        ' unchanged, so an earlier match remains when later text matches nothing.
        If Not LOC_spbh = "" Then

            CmbLb.Text = LOC_spbh

        End If
    End Sub


End Class

' Drives the product-entry form: Enter/arrow key handling moves focus between fields and loads a
' product by code, an auxiliary grid (DGVfzb) is refilled from [新商品信息] as the user types a code,
' barcode, name or category, and dialogs add, change or delete rows of the customer-price and
' supplier-price grids. Several methods reuse the form-level fields Dt and SqlStr, so each one
' reassigns them before use. With Option Compare Text, string equality and Select Case in this
' file ignore letter case.
Option Compare Text
Imports System.Data.OleDb
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Proc_Cmb_Key turns the key into a direction string, and only "up" and "down" are acted on.
    ''' On "down" in the product code box, the text is normalized and the lookup grid refreshed.
    ''' Load_Spxx is then called with False in the "增加商品" work state and True otherwise. If it
    ''' reports no load, get_splib tries to add the code from the library. Focus then moves to the
    ''' barcode box.
    ''' </summary>
    Private Sub focusmove_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSpbh.KeyDown, CmbLb.KeyDown, cmbpp.KeyDown, CmbDw.KeyDown, Txtjhj.KeyDown, Txthyj.KeyDown, Txtlsj.KeyDown, txtzhjhj.KeyDown, Txtpfj1.KeyDown, Txtpfj2.KeyDown, Txtpfj3.KeyDown, Txtlszk.KeyDown, txthyzk.KeyDown, Chkstop_flag.KeyDown, Txtcxj.KeyDown, Chkcxsp_flag.KeyDown, Txtjfj.KeyDown, Chkjfsp_flag.KeyDown, Txtfdl.KeyDown, Chkfdsp_flag.KeyDown, txtzdlsj.KeyDown, Cmbcd.KeyDown, Cmbhjh.KeyDown, TxtXzsl.KeyDown, Txtbzq.KeyDown, CmbBzq_dw.KeyDown, Txtcbj.KeyDown, Txtkcsx.KeyDown, Txtkcxx.KeyDown, DTPscrq.KeyDown, DTPdqrq.KeyDown, Txtspmc.KeyDown, TxtGgxh.KeyDown, TxtTxm.KeyDown, TxtKczxspbh.KeyDown, Chktjsp_flag.KeyDown, cmbqtsx1.KeyDown, txtdxds.KeyDown, ChkDxsp_Flag.KeyDown, txtjfhgds.KeyDown, chkCzsp_flag.KeyDown, ChkXgsp_Flag.KeyDown, Txtxgsl.KeyDown
        Dim inputStr As String = MyProg.Mdl_公共子程序.Proc_Cmb_Key(Me, sender, e)
        If inputStr = "up" Then
            Select Case sender.Name.ToUpper
                Case "txtspbh".ToUpper
                    TxtSpbh.Focus()
            End Select
        End If
        If inputStr = "down" Then
            Select Case sender.Name.ToUpper
                Case "txtspbh".ToUpper
                    TxtSpbh.Text = MyProg.Mdl_公共子程序.OC_Str_Rules(TxtSpbh.Text)
                    Disp_DGVFZB("商品编号", TxtSpbh.Text)
                    If TxtSpbh.Text <> "" Then
                        Dim IsLoad_Lib As Boolean = Load_Spxx(TxtSpbh.Text, IIf(Work_State_str = "增加商品", False, True))
                        If Not IsLoad_Lib Then
                            get_splib("商品编号", TxtSpbh.Text)
                        End If
                    End If
                    TxtTxm.Focus()
                    Cur_skip()
                Case "txttxm".ToUpper
                    TxtTxm.Text = MyProg.Mdl_公共子程序.OC_Str_Rules(TxtTxm.Text)
                    Disp_DGVFZB("条形码", TxtTxm.Text)
                Case "txtspmc".ToUpper
                    Txtspmc.Text = MyProg.Mdl_公共子程序.OC_Str_Rules(Txtspmc.Text)
                    Disp_DGVFZB("商品名称", Txtspmc.Text)
                ' The last field in the sequence hands focus to the button panel, then forward to
                ' the first selectable control after it.
                Case "TxtKczxspbh".ToUpper
                    PanBtn.Focus()
                    SelectNextControl(PanBtn, True, True, True, True)
                Case "cmblb".ToUpper
                    CmbLb.Text = MyProg.Mdl_公共子程序.OC_Str_Rules(CmbLb.Text)
                    Disp_DGVFZB("类别", CmbLb.Text)
                    ' Focus goes to the spec field only when both code and name are filled;
                    ' otherwise it goes to the first empty one, code before name.
                    If CmbLb.Text <> "" Then
                        If TxtSpbh.Text <> "" And Txtspmc.Text <> "" Then
                            TxtGgxh.Focus()
                        ElseIf TxtSpbh.Text = "" Then
                            TxtSpbh.Focus()
                        ElseIf Txtspmc.Text = "" Then
                            Txtspmc.Focus()
                        End If
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The last row of DGVkcsl holds the total of 库存数量, so editing that row is not validated. For
    ''' any other row the old value is taken out of the total and the new one added. Example: total
    ''' 10, row 3, user types 5 gives 10-3=7, then 7+5=12.
    ''' </summary>
    Private Sub DGVkcsl_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVkcsl.CellValidating
        If e.RowIndex = DGVkcsl.Rows.Count - 1 Then Exit Sub
        If DGVkcsl.Columns(e.ColumnIndex).Name.ToString = "库存数量" Then
            Try
                ' CDec runs before any cell is touched, so non-numeric input cancels the edit and
                ' leaves the total unchanged.
                Dim val1 As Decimal = CDec(e.FormattedValue.ToString)
                DGVkcsl.Rows(DGVkcsl.Rows.Count - 1).Cells("库存数量").Value -= DGVkcsl.Rows(e.RowIndex).Cells("库存数量").Value
                DGVkcsl.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = val1
                DGVkcsl.Rows(DGVkcsl.Rows.Count - 1).Cells("库存数量").Value += DGVkcsl.Rows(e.RowIndex).Cells("库存数量").Value
            Catch ex As Exception
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
                e.Cancel = True
            End Try
        End If
    End Sub
    Private Sub BtnCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCls.Click
        Clear_Val(False)
    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If TxtSpbh.Text = "" Then
            MsgBox("请先选取一个商品！")
            Exit Sub
        End If
        If MsgBox("您确认要删除这个商品吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' SP_Del takes an array of codes; here it is a one-element array holding the current
        ' product code.
        Dim sp_gx(-1) As String
        ReDim sp_gx(0)
        sp_gx(0) = TxtSpbh.Text
        Dim Del_State As Boolean = SP.SP_Del(sp_gx)
        ' The form is cleared only when the delete reports success, so a failed delete keeps the
        ' entry visible.
        If Del_State Then
            MsgBox("商品已被删除！")
            Clear_Val(False)
        End If
    End Sub
    ''' <summary>
    ''' TxtTxm holds several barcodes separated by spaces. The dialog shows them one per line, and
    ''' on OK the non-empty lines are joined back with single spaces. Exceptions are swallowed, and
    ''' focus returns to the barcode box in every case.
    ''' </summary>
    Private Sub Btntxm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btntxm.Click
        Try
            Dim afrmdoc_txm As New Frmdoc_txm
            If afrmdoc_txm Is Nothing OrElse afrmdoc_txm.IsDisposed Then Exit Sub
            afrmdoc_txm.RTBtxm.Text = ""
            For Each it_one In TxtTxm.Text.Split(" ")
                afrmdoc_txm.RTBtxm.Text &= it_one & vbCrLf
            Next
            If afrmdoc_txm.ShowDialog = Windows.Forms.DialogResult.OK Then
                TxtTxm.Text = ""
                For Each item In afrmdoc_txm.RTBtxm.Text.Split(vbLf)
                    If item = "" Then Continue For
                    TxtTxm.Text &= item & " "
                Next
            End If
            afrmdoc_txm.Dispose()
            ' This removes the trailing space left by the join loop, along with any leading or
            ' trailing null characters.
            TxtTxm.Text = TxtTxm.Text.Trim(" ", vbNullChar) '前后的空格去掉
        Catch ex As Exception
        Finally
            TxtTxm.Focus()
        End Try

    End Sub
    ''' <summary>
    ''' Adds customer prices in a loop. After each accepted row a fresh dialog opens for the next
    ''' customer, while a rejected duplicate re-shows the same dialog with its input kept. Any
    ''' result other than OK ends the loop.
    ''' </summary>
    Private Sub Btnkhjg_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnkhjg_add.Click
again:
        Dim ahy1 As New frmDoc_khjg
        If ahy1 Is Nothing OrElse ahy1.IsDisposed Then Exit Sub
again_show:
        If ahy1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not DgvKhdj_add_row(ahy1.Uc_kh1.GetBh, ahy1.Uc_kh1.Getmc, CDec(ahy1.Txtdj.Text)) Then GoTo again_show
            ahy1.Dispose()
            GoTo again
        End If
        ahy1.Dispose()
    End Sub
    ''' <summary>
    ''' Rejects a customer code already present in the grid; the change path passes the edited row's
    ''' index instead of -1. The row is added to the table bound to DGVkhjg, not to a new one. Its
    ''' 序号 is the row count after adding, so a fourth row gets 4.
    ''' </summary>
    Private Function DgvKhdj_add_row(ByVal bh As String, ByVal mc As String, ByVal dj As Decimal) As Boolean
        If MyProg.Mdl_公共子程序.Is_Exist_Dgv_Have_Val(DGVkhjg, "客户编号", bh, -1) Then
            MsgBox("这个客户已经增加了，不可以重复增加！")
            Return False
        End If
        Dt = New DataTable
        Dt = DGVkhjg.DataSource
        Dim drr = Dt.Rows.Add()
        drr("序号") = Dt.Rows.Count
        drr("客户编号") = bh
        drr("客户名称") = mc
        drr("单价") = dj
        drr("客户购买数") = 0
        DGVkhjg.DataSource = Dt
        DGVkhjg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True
    End Function
    ''' <summary>
    ''' The dialog is prefilled with the selected row's customer code and price and remembers that
    ''' row's index. A duplicate customer re-shows the dialog until it is accepted or cancelled.
    ''' </summary>
    Private Sub Btnkhjg_chg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnkhjg_chg.Click
        If DGVkhjg.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中行！")
            Exit Sub
        End If
        Dim ahy1 As New frmDoc_khjg
        If ahy1 Is Nothing OrElse ahy1.IsDisposed Then Exit Sub
        ahy1.Set_Cur_Dgv_row = DGVkhjg.CurrentRow.Index
        ahy1.Write_val(DGVkhjg.CurrentRow.Cells("客户编号").Value.ToString, DGVkhjg.CurrentRow.Cells("单价").Value)
again:
        If ahy1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not DgvKhdj_Chg_row(DGVkhjg.CurrentRow.Index, ahy1.Uc_kh1.GetBh, ahy1.Uc_kh1.Getmc, CDec(ahy1.Txtdj.Text)) Then GoTo again
        End If
        ahy1.Dispose()
        DGVkhjg.Focus()
    End Sub
    ''' <summary>
    ''' The check passes RowNum so the row being edited can keep its own customer code. The cells
    ''' are written directly through the grid into its bound table.
    ''' </summary>
    Private Function DgvKhdj_Chg_row(ByVal RowNum As Integer, ByVal bh As String, ByVal mc As String, ByVal dj As Decimal) As Boolean
        If MyProg.Mdl_公共子程序.Is_Exist_Dgv_Have_Val(DGVkhjg, "客户编号", bh, RowNum) Then
            MsgBox("这个客户已经增加过了，不可以重复！")
            Return False
        End If
        DGVkhjg.Rows(RowNum).Cells("客户编号").Value = bh
        DGVkhjg.Rows(RowNum).Cells("客户名称").Value = mc
        DGVkhjg.Rows(RowNum).Cells("单价").Value = dj
        DGVkhjg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True
    End Function
    Private Sub Btnkhjg_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnkhjg_del.Click
        If DGVkhjg.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中行！")
            Exit Sub
        End If
        ' The bound item is a row view of the grid's DataTable, so Delete removes the row from
        ' that table. 序号 values of the remaining rows are left as they are.
        DGVkhjg.CurrentRow.DataBoundItem.Delete()
    End Sub
    ''' <summary>
    ''' Empties the table bound to DGVkhjg and rebinds it, keeping its columns.
    ''' </summary>
    Private Sub Btnkhjg_cls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnkhjg_cls.Click
        Dt = New DataTable
        Dt = DGVkhjg.DataSource
        Dt.Rows.Clear()
        DGVkhjg.DataSource = Dt
    End Sub
    ''' <summary>
    ''' Same add loop as for customers. The price box is masked with '*' when the employee lacks the
    ''' "查看进货价" permission.
    ''' </summary>
    Private Sub Btngysjg_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngysjg_add.Click
again:
        Dim ahy1 As New frmDoc_gysjg
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") Then
            ahy1.Txtdj.PasswordChar = "*"
        End If
again_show:
        If ahy1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not Dgvgysdj_add_row(ahy1.Uc_Gys1.GetBh, ahy1.Uc_Gys1.Getmc, CDec(ahy1.Txtdj.Text)) Then GoTo again_show
            ahy1.Dispose()
            GoTo again
        End If
        ahy1.Dispose()
    End Sub
    Private Function Dgvgysdj_add_row(ByVal bh As String, ByVal mc As String, ByVal dj As Decimal) As Boolean
        If MyProg.Mdl_公共子程序.Is_Exist_Dgv_Have_Val(DGVgysjg, "供应商编号", bh, -1) Then
            MsgBox("这个供应商已经增加了，不可以重复增加！")
            Return False
        End If
        Dt = New DataTable
        Dt = DGVgysjg.DataSource
        Dim drr = Dt.Rows.Add()
        drr("序号") = Dt.Rows.Count
        drr("供应商编号") = bh
        drr("供应商") = mc
        drr("单价") = dj
        drr("供应商采购数") = 0
        DGVgysjg.DataSource = Dt
        DGVgysjg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True
    End Function
    ''' <summary>
    ''' Prefills the dialog from the selected supplier row, with the same price masking and the same
    ''' re-show on duplicate as the add path.
    ''' </summary>
    Private Sub Btngysjg_chg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngysjg_chg.Click
        If DGVgysjg.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中行！")
            Exit Sub
        End If
        Dim ahy1 As New frmDoc_gysjg
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") Then
            ahy1.Txtdj.PasswordChar = "*"
        End If
        ahy1.Set_Cur_Dgv_row = DGVgysjg.CurrentRow.Index
        ahy1.Write_val(DGVgysjg.CurrentRow.Cells("供应商编号").Value.ToString, DGVgysjg.CurrentRow.Cells("单价").Value)
again:
        If ahy1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not Dgvgysdj_Chg_row(DGVgysjg.CurrentRow.Index, ahy1.Uc_Gys1.GetBh, ahy1.Uc_Gys1.Getmc, CDec(ahy1.Txtdj.Text)) Then GoTo again
        End If
        ahy1.Dispose()
        DGVgysjg.Focus()
    End Sub
    ''' <summary>
    ''' RowNum is passed to the duplicate check so the edited row may keep its own supplier code.
    ''' </summary>
    Private Function Dgvgysdj_Chg_row(ByVal RowNum As Integer, ByVal bh As String, ByVal mc As String, ByVal dj As Decimal) As Boolean
        If MyProg.Mdl_公共子程序.Is_Exist_Dgv_Have_Val(DGVgysjg, "供应商编号", bh, RowNum) Then
            MsgBox("这个供应商已经增加过了，不可以重复！")
            Return False
        End If
        DGVgysjg.Rows(RowNum).Cells("供应商编号").Value = bh
        DGVgysjg.Rows(RowNum).Cells("供应商").Value = mc
        DGVgysjg.Rows(RowNum).Cells("单价").Value = dj
        DGVgysjg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True
    End Function
    ''' <summary>
    ''' Removes the selected supplier row from the grid's bound DataTable.
    ''' </summary>
    Private Sub Btngysjg_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngysjg_del.Click
        If DGVgysjg.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中行！")
            Exit Sub
        End If
        DGVgysjg.CurrentRow.DataBoundItem.Delete()
    End Sub
    ''' <summary>
    ''' Empties the supplier price table while keeping its columns bound to the grid.
    ''' </summary>
    Private Sub Btngysjg_cls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngysjg_cls.Click
        Dt = New DataTable
        Dt = DGVgysjg.DataSource
        Dt.Rows.Clear()
        DGVgysjg.DataSource = Dt
    End Sub
    ''' <summary>
    ''' Nothing is refreshed while the lock box is checked, the grid is hidden, or the search text
    ''' is empty. "1=0" rebuilds an empty grid with the lookup columns. Code, name and barcode
    ''' searches match anywhere in the field, while category needs an exact match. Any other
    ''' Find_Type appends Find_str as a raw condition.
    ''' </summary>
    Private Sub Disp_DGVFZB(ByVal Find_Type As String, ByVal Find_str As String)
        If Chkfzb_Lock.Checked Then Exit Sub
        If DGVfzb.Visible = False Then Exit Sub
        If Find_str = "" Then Exit Sub
        If Find_str = "1=0" Then
            Dt = New DataTable
            Dt.Columns.Add("序号", GetType(Integer))
            Dt.Columns.Add("商品编号", GetType(String))
            Dt.Columns.Add("商品名称", GetType(String))
            Dt.Columns.Add("规格型号", GetType(String))
            Dt.Columns.Add("条形码", GetType(String))
            Dt.Columns.Add("类别", GetType(String))
            Dt.Columns.Add("零售价", GetType(Decimal))
            Dim aclass_sqlrd_dt_dgv As New Class_SQLRD_DT_DGV
            aclass_sqlrd_dt_dgv.T_SQLreader = Nothing : aclass_sqlrd_dt_dgv.T_Dt = Dt : aclass_sqlrd_dt_dgv.T_Dgv = DGVfzb
            aclass_sqlrd_dt_dgv.T_Add_NO = True : aclass_sqlrd_dt_dgv.T_RowHeadersVisible = False : aclass_sqlrd_dt_dgv.T_Sumcol_Text = ""
            aclass_sqlrd_dt_dgv.T_Sumcol_hjcols = New String() {} : aclass_sqlrd_dt_dgv.T_table_Name = Name & "." & DGVfzb.Name
            aclass_sqlrd_dt_dgv.OC_Dt_To_Dgv()
            Exit Sub
        End If
        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select [商品编号],[商品名称],[规格型号],[条形码],[类别],[零售价] from [新商品信息] ")
        Select Case Find_Type
            ' Single quotes are doubled so the typed text stays inside the SQL string literal.
            Case "商品编号" : SqlStr.Append(" where [商品编号] like '%").Append(Replace(Find_str, "'", "''")).Append("%'")
            Case "商品名称"
                ' And binds tighter than Or here, so the name search is skipped when code is
                ' filled, or when barcode and category are both filled. Example: code empty,
                ' barcode "690", category empty gives False Or (True And False), so the query
                ' runs.
                If TxtSpbh.Text <> "" Or TxtTxm.Text <> "" And CmbLb.Text <> "" Then Exit Sub
                SqlStr.Append(" where [商品名称] like '%").Append(Replace(Find_str, "'", "''")).Append("%'")
            Case "条形码"
                If TxtSpbh.Text <> "" Or Txtspmc.Text <> "" And CmbLb.Text <> "" Then Exit Sub
                SqlStr.Append(" where [条形码] like '%").Append(Replace(Find_str, "'", "''")).Append("%'")
            Case "类别"
                If TxtSpbh.Text <> "" Or TxtTxm.Text <> "" And Txtspmc.Text <> "" Then Exit Sub
                SqlStr.Append(" where [类别] = '").Append(Replace(Find_str, "'", "''")).Append("'")
            Case Else
                SqlStr.Append(" where ").Append(Find_str)
        End Select
        ' Every branch above ends in a WHERE clause, which lets deleted rows be filtered with "
        ' and ". The results are ordered by product code.
        SqlStr.Append(" and [删除]=0").Append(" order by [商品编号]")
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString, reader)
            Dt = New DataTable
            Dim aclass_sqlrd_dt_dgv As New Class_SQLRD_DT_DGV
            aclass_sqlrd_dt_dgv.T_Add_NO = True : aclass_sqlrd_dt_dgv.T_Dgv = DGVfzb : aclass_sqlrd_dt_dgv.T_Dt = Dt
            aclass_sqlrd_dt_dgv.T_RowHeadersVisible = False : aclass_sqlrd_dt_dgv.T_SQLreader = reader : aclass_sqlrd_dt_dgv.T_Sumcol_Text = ""
            aclass_sqlrd_dt_dgv.T_Sumcol_hjcols = New String() {} : aclass_sqlrd_dt_dgv.T_table_Name = Name & "." & DGVfzb.Name
            aclass_sqlrd_dt_dgv.OC_Sqlrd_To_Dgv()
            ' With the add button visible and no rows found, a barcode or code search returns
            ' here. Both inner paths exit, so DGVHeight_Add is not reached.
            If Not reader.HasRows And BtnAdd.Visible Then
                If Find_Type = "条形码" Or Find_Type = "商品编号" Then
                    If Find_Type = "商品编号" Then If Txtspmc.Text <> "" Or TxtTxm.Text <> "" And CmbLb.Text <> "" Then Exit Sub
                    Exit Sub
                End If
            End If
            DGVHeight_Add()
        Catch ex As Exception
            MsgBox("填写辅助查询表失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed even when filling the grid fails.
            If Not IsNothing(reader) Then reader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Only product codes of at least 10 characters are checked, and a code already in [新商品信息]
    ''' returns False. Otherwise Class_SP.Check_Lib_Add is asked for a code, and any non-empty code
    ''' it returns is loaded. True is returned whenever the lookup finished without an exception,
    ''' even if nothing was loaded.
    ''' </summary>
    Private Function get_splib(ByVal Find_Type As String, ByVal Find_str As String) As Boolean
        If Find_Type <> "商品编号" Then Return False
        If Find_str.Length < 10 Then Return False
        Dim Sql_find_str As String = "select top 1 [商品编号]  from [新商品信息] where 商品编号='" & Replace(Find_str, "'", "''") & "'"
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(Sql_find_str, reader)
            If reader.HasRows Then
                Return False
            End If
            Dim asp_class As New Class_SP()
            Dim Chk_Ret_Spbh As String = asp_class.Check_Lib_Add(Find_str, False, False)
            If Chk_Ret_Spbh <> "" Then
                Load_Spxx(Chk_Ret_Spbh, IIf(Work_State_str = "增加商品", False, True))
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Not IsNothing(reader) Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Each row height is multiplied by 1.5, so 22 becomes 33. It is called once per grid fill, on
    ''' freshly created rows, so the growth does not compound.
    ''' </summary>
    Private Sub DGVHeight_Add()
        Dim rat As Decimal = 1.5
        For i = 0 To DGVfzb.Rows.Count - 1
            DGVfzb.Rows(i).Height = DGVfzb.Rows(i).Height * rat
        Next
    End Sub
    ''' <summary>
    ''' Loads the product of the selected lookup row and moves the cursor on. Errors are swallowed,
    ''' and focus goes to the code box only if a code ended up in it.
    ''' </summary>
    Private Sub DGVfzb_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVfzb.DoubleClick
        Try
            If DGVfzb.CurrentRow Is Nothing Then Exit Sub
            Load_Spxx(DGVfzb.CurrentRow.Cells("商品编号").Value.ToString, False)
            Cur_skip()
        Catch ex As Exception
        Finally
            If TxtSpbh.Text <> "" Then
                TxtSpbh.Focus()
            End If
        End Try

    End Sub
    Private Sub DGVfzb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVfzb.KeyDown
        ' Enter in the lookup grid behaves like a double-click on the current row.
        If e.KeyCode = Keys.Enter Then DGVfzb_DoubleClick(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the settings menu at the current mouse position, which is given in screen coordinates.
    ''' </summary>
    Private Sub btnSet_DOC_spbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDOC_Set.Click
        Me.ContextMenuStrip1.Show(Control.MousePosition.X, Control.MousePosition.Y)
    End Sub
    Private Sub 设置商品录入窗口的默认值ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置商品录入窗口的默认值ToolStripMenuItem.Click
        Dim acls As New frmDOC_Default_Val
        If acls Is Nothing OrElse acls.IsDisposed Then Exit Sub
        acls.ShowDialog()
        acls.Dispose()
    End Sub
    ''' <summary>
    ''' Both menu items share this handler, and each one toggles only its own checked state.
    ''' </summary>
    Private Sub Save_xx_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_xx_ToolStripMenuItem.Click, bh_Add_1_ToolStripMenuItem.Click
        Dim toolitem As ToolStripMenuItem = sender
        toolitem.Checked = Not toolitem.Checked
    End Sub
End Class

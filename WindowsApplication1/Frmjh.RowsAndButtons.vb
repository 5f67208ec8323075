Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.MyInData

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

#Region "表格行"
    ''' <summary>
    ''' Keeps the totals (合计数量, 合计金额, 应付金额 = 合计金额 - 已付金额 - 去零金额) and the
    ''' temporary copy in 临时单据 in step with the grid. Row_Proc: 1 added, 2 deleted (the row is
    ''' still in the grid and is left out), 3 changed (Sousl / Souje: its quantity and amount
    ''' before), 4 no rows, 5 recount.
    ''' </summary>
    Public Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal)
        Dim hjsl As Decimal = 0
        Dim hjje As Decimal = 0
        If Row_Proc = MyVal.Con_Row_Proc_Mode.AddRow Or Row_Proc = MyVal.Con_Row_Proc_Mode.ChgRow Then dr.Cells("金额").Value = je_to_zero(OC_DbFiledVal_Ret_DecimalVal(dr.Cells("金额").Value))
        If Row_Proc <> MyVal.Con_Row_Proc_Mode.ClsAllRow Then
            For Each r As DataGridViewRow In DGV.Rows
                If Row_Proc = MyVal.Con_Row_Proc_Mode.DelRow AndAlso r.Index = dr.Index Then Continue For
                hjsl += OC_DbFiledVal_Ret_DecimalVal(r.Cells("数量").Value)
                hjje += OC_DbFiledVal_Ret_DecimalVal(r.Cells("金额").Value)
            Next
        Else
            txtyfje.Text = 0.ToString(LOA_Str_dj_xsd)
            txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        End If
        txthjsl.Text = hjsl.ToString(OC_format_Num)
        txthjje.Text = hjje.ToString(LOA_Str_dj_xsd)
        txtyfzk.Text = (hjje - OC_DbFiledVal_Ret_DecimalVal(txtyfje.Text) - OC_DbFiledVal_Ret_DecimalVal(txtqlje.Text)).ToString(LOA_Str_dj_xsd)

        Select Case Row_Proc
            Case MyVal.Con_Row_Proc_Mode.AddRow
                Dim Rec As _TempSave
                Rec.Djbh_RQ = TempSave_Djbh_Rq : Rec.dwmc = Uc_Gys1.Getmc() : Rec.Ywlx = YwDj_Type.Jh_zsd : Rec.Ck = cmbck.Text
                Rec.RowNum = dr.Cells("序号").Value : Rec.Spbh = dr.Cells("商品编号").Value
                Rec.SL = dr.Cells("数量").Value : Rec.Dj = dr.Cells("单价").Value : Rec.ZK = dr.Cells("折扣").Value
                Rec.TH_Flag = TH_Flag
                Add_Rec(Rec)
            Case MyVal.Con_Row_Proc_Mode.DelRow
                Del_Rec(TempSave_Djbh_Rq, dr.Cells("序号").Value)
            Case MyVal.Con_Row_Proc_Mode.ChgRow
                Chg_SL_DJ_ZK(TempSave_Djbh_Rq, dr.Cells("序号").Value, dr.Cells("数量").Value, dr.Cells("单价").Value, dr.Cells("折扣").Value)
            Case MyVal.Con_Row_Proc_Mode.ClsAllRow
                Del_ALL(TempSave_Djbh_Rq)
        End Select
    End Sub

    ''' <summary>
    ''' Adds one product line: amount = quantity × price × discount. Check_FKC_Flag checks that a
    ''' return does not take the warehouse stock below zero; Check_Samp_Flag lets a product already
    ''' listed be summed, replaced or skipped as UC_input_key1's menu says; Last_Flag makes the new
    ''' line current and shows its purchase history. An unknown product gives False.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Check_FKC_Flag As Boolean, ByVal Last_Flag As Boolean, ByVal Check_Samp_Flag As Boolean) As Boolean
        If Add_Row_Field.spbh Is Nothing OrElse Add_Row_Field.spbh = "" Then Return False
        If Add_Row_Field.sl > MyVal.OC_Max_Val Then MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!") : Return False
        Dim dr As OleDbDataReader = Nothing
        Try
            CNmain.RunSql(Mdl_业务单据表格.filed_SP_Get_SQLSTR(YwDj_Type.Jh_zsd, Add_Row_Field.spbh, "=", cmbck.Text), dr)
            If Not dr.HasRows Then Return False
            If Check_FKC_Flag And TH_Flag Then
                If Sp.SPKC_Check_FKC(New String() {Add_Row_Field.spbh}, New Decimal() {Add_Row_Field.sl * -1}, cmbck.Text, True) = False Then Return False
            End If
            If Check_Samp_Flag Then
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2, 4, -2
                        Return True
                End Select
            End If
            dr.Read()
            Dim nr As DataRow = Dt.NewRow
            Mdl_业务单据表格.filed_SP_DR_ADD(nr, dr, Dt.Rows.Count + 1, cmbck.Text)
            nr("数量") = Add_Row_Field.sl
            nr("单价") = Add_Row_Field.Dj
            nr("折扣") = Add_Row_Field.Zk
            nr("金额") = Add_Row_Field.sl * Add_Row_Field.Dj * Add_Row_Field.Zk
            nr("备注") = Add_Row_Field.Bz & ""
            nr("序列号") = Add_Row_Field.XLH & ""
            nr("存放货架号") = Add_Row_Field.Hjh & ""
            nr("商品生产日期") = Add_Row_Field.Scrq & ""
            nr("商品保质期") = Add_Row_Field.Bzq
            nr("商品保质期单位") = Add_Row_Field.BzqDw & ""
            nr("商品到期日期") = Add_Row_Field.Dqrq & ""
            Dt.Rows.Add(nr)
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.AddRow, DGV.Rows(DGV.Rows.Count - 1), 0, 0)
            If Last_Flag Then
                DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号")
                Dgvjhjr_Load(Add_Row_Field.spbh, False)
            End If
            Sysrec_Add(Now, OC_Curr_Gh, "采购进货-录入商品-商品编号:" & Add_Row_Field.spbh & ",数量:" & Add_Row_Field.sl.ToString & ",单价:" & Add_Row_Field.Dj.ToString & ",折扣:" & Add_Row_Field.Zk.ToString)
            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dr) Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds every entry of Ret_Input_Val as a line; only the last one is made current. Entries that
    ''' fail are listed in the import report, shown (with the progress window) when Prompt_Flag is
    ''' True.
    ''' </summary>
    Public Sub 批量增加行(ByVal Prompt_Flag As Boolean)
        Dim frmproc As New frmproc_in(1, Ret_Input_Val.GetUpperBound(0) + 1)
        Dim i As Integer
        If Prompt_Flag = True Then frmproc.Show(Me)
        InData_Err_Init()
        For i = 0 To Ret_Input_Val.GetUpperBound(0)
            If frmproc.Get_End_Flag = True Then Exit For
            frmproc.Add_1()
            Application.DoEvents()
            If Add_row(Ret_Input_Val(i), False, IIf(i = Ret_Input_Val.GetUpperBound(0), True, False), True) = False Then
                InData_Err_AddRec(Ret_Input_Val(i).Sou_Text, i + 1)
            End If
        Next
        frmproc.Dispose()
        If DGV.Rows.Count > 0 Then DGV.FirstDisplayedScrollingRowIndex = DGV.Rows.Count - 1
        If i > Ret_Input_Val.GetUpperBound(0) Then i = Ret_Input_Val.GetUpperBound(0)
        If Prompt_Flag = True Then InData_Err_Disp_Report(i, "")
    End Sub

    ''' <summary>Deletes the selected lines (or the current one) after asking.</summary>
    Private Sub Del_Row()
        Dim Rows As List(Of DataGridViewRow) = Dgv_Chosen_Rows(DGV)
        If Rows.Count = 0 Then Exit Sub
        If MessageBox.Show("您确认要删除选中的 " & Rows.Count & " 行记录吗？", "删除", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' From the bottom up, so the temporary copy's renumbering matches the grid's.
        For Each r As DataGridViewRow In Rows.OrderByDescending(Function(x) x.Index)
            Sysrec_Add(Now, OC_Curr_Gh, "采购进货-删除行-商品编号:" & r.Cells("商品编号").Value.ToString & ",数量:" & r.Cells("数量").Value.ToString)
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.DelRow, r, 0, 0)
            DGV.Rows.Remove(r)
        Next
        Class_Dgv.OC_Dgv_XH_rewrite()
        If DGV.Rows.Count = 0 Then JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ClsAllRow, Nothing, 0, 0)
    End Sub

    Private Sub Dgv_Row_Move_Up(ByVal D As DataGridView)
        Dgv_Row_Move(D, -1)
    End Sub

    Private Sub Dgv_Row_Move_Down(ByVal D As DataGridView)
        Dgv_Row_Move(D, 1)
    End Sub

    ''' <summary>Swaps the current line with the one Stp rows away and keeps the numbering.</summary>
    Private Sub Dgv_Row_Move(ByVal D As DataGridView, ByVal Stp As Integer)
        If Not Dgv_Dt_Row_Move(D, Dt, Class_Dgv, Stp) Then Exit Sub
        Re_Creat_ALL(TempSave_Djbh_Rq, Uc_Gys1.Getmc(), cmbck.Text, YwDj_Type.Jh_zsd, TH_Flag, DGV)
    End Sub
#End Region

#Region "单据"
    ''' <summary>
    ''' Saving is refused, saying why, without a supplier, without lines, without a warehouse, with
    ''' a line whose quantity is not a number, or with a paid / rounded-off amount that is not a
    ''' number.
    ''' </summary>
    Private Function Check_Save() As Boolean
        If Uc_Gys1.GetBh() = "" OrElse GYS.Check_Exist_Gysbh(Uc_Gys1.GetBh()) = False Then
            MsgBox("请选择供应商！供应商不存在，不能保存！")
            Return False
        End If
        If DGV.Rows.Count = 0 Then
            MsgBox("表格中没有商品记录，不能保存！")
            Return False
        End If
        If cmbck.Text = "" Then
            MsgBox("请选择仓库！")
            Return False
        End If
        For Each r As DataGridViewRow In DGV.Rows
            If Not IsNumeric(r.Cells("数量").Value) Then
                MsgBox("第 " & r.Index + 1 & " 行的数量不是数字，不能保存！")
                Return False
            End If
        Next
        If IsNumeric(txtyfje.Text) = False Or IsNumeric(txtqlje.Text) = False Then
            MsgBox("已付金额、去零金额要求录入数字！")
            Return False
        End If
        Return True
    End Function

    ''' <summary>The value of a date typed in the grid's date editor, "" while it is not a whole date.</summary>
    Private Function Mask_Date_Text() As String
        Dim D As Date
        If MaskTxt_Scrq_Dqrq.MaskCompleted AndAlso Date.TryParseExact(MaskTxt_Scrq_Dqrq.Text, "yyyy年MM月dd日", Nothing, Globalization.DateTimeStyles.None, D) Then Return D.ToString(OC_format_Date)
        Return ""
    End Function
#End Region

#Region "事件"
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If Save_dj(False) <> "" Then Clear_val(False)
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        If DGV.Rows.Count = 0 Then
            MessageBox.Show("没有记录可以打印！")
            Exit Sub
        End If
        Prn_Dj(IIf(BtnSave.Enabled And BtnSave.Visible, YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd))
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub Btncls_Click(sender As Object, e As EventArgs) Handles Btncls.Click
        Clear_val(True)
    End Sub

    Private Sub Btndelrow_Click(sender As Object, e As EventArgs) Handles Btndelrow.Click
        Del_Row()
    End Sub

    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        Show_Dgv_Menu(Me, DGV, DGVCOL_name, Get_DGVCOL_DispFlag)
        Check_Qx()
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        Show_Help("采购进货")
    End Sub

    Private Sub BtnLook_Click(sender As Object, e As EventArgs) Handles BtnLook.Click
        ContextMenuStrip_Look.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        ContextMenuStrip_tool.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看本单的操作记录ToolStripMenuItem.Click
        Mdl_单据打开_删除.Look_Dj_Operation_History(IIf(BtnSave.Enabled And BtnSave.Visible, YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd), Txtdjbh.Text)
    End Sub

    ''' <summary>A line handed over by the input control (its KeyDown is raised with no key) is added.</summary>
    Private Sub UC_input_key1_KeyDown(sender As Object, e As KeyEventArgs) Handles UC_input_key1.KeyDown
        If UC_input_key1.TxtSpbh.Text = "" Then
            If Ret_Input_Val(0).spbh = "" Then Exit Sub
        End If
        批量增加行(False)
    End Sub

    ''' <summary>Lines imported through the input control's menu are added with the progress window and report.</summary>
    Private Sub UC_input_key1_MouseClick(sender As Object, e As MouseEventArgs) Handles UC_input_key1.MouseClick
        批量增加行(True)
    End Sub

    Private Sub cmbck_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbck.SelectedIndexChanged
        UC_input_key1.Set_CKname(cmbck.Text)
        Chg_CK(TempSave_Djbh_Rq, cmbck.Text)
    End Sub

    ''' <summary>A typed quantity, price or discount must be a number; the line amount follows it.</summary>
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly Or e.RowIndex < 0 Then Exit Sub
        Dim colname As String = DGV.Columns(e.ColumnIndex).Name
        If colname <> "数量" And colname <> "单价" And colname <> "折扣" Then Exit Sub
        If Not Dgv_Num_Input_Ok(e) Then Exit Sub
        Dim V As Decimal = CDec(e.FormattedValue.ToString)
        With DGV.Rows(e.RowIndex)
            Dim Old_SL As Decimal = .Cells("数量").Value
            Dim Old_Je As Decimal = .Cells("金额").Value
            .Cells(colname).Value = V
            .Cells("金额").Value = .Cells("数量").Value * .Cells("单价").Value * .Cells("折扣").Value
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(e.RowIndex), Old_SL, Old_Je)
        End With
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Class_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' The shelf number, shelf-life unit and the two dates are typed in editors laid over the
    ''' current cell (CmbHjh, CmbBzqDw, MaskTxt_Scrq_Dqrq); other cells hide them.
    ''' </summary>
    Private Sub DGV_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV.CurrentCellChanged
        CmbHjh.Visible = False : CmbBzqDw.Visible = False : MaskTxt_Scrq_Dqrq.Visible = False
        If DGV.CurrentCell Is Nothing OrElse DGV.ReadOnly Then Exit Sub
        Dim Editor As Control
        Select Case DGV.Columns(DGV.CurrentCell.ColumnIndex).Name
            Case "存放货架号"
                Editor = CmbHjh
            Case "商品保质期单位"
                Editor = CmbBzqDw
            Case "商品生产日期", "商品到期日期"
                Editor = MaskTxt_Scrq_Dqrq
                Dim D As Date
                MaskTxt_Scrq_Dqrq.Text = If(Date.TryParse(DGV.CurrentCell.Value.ToString, D), D, Today).ToString("yyyy年MM月dd日")
                MaskTxt_Scrq_Dqrq.Select(0, 0)
            Case Else
                Exit Sub
        End Select
        If Not (TypeOf Editor Is MaskedTextBox) Then Editor.Text = DGV.CurrentCell.Value.ToString
        Editor.Bounds = DGV.GetCellDisplayRectangle(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, False)
        Editor.Visible = True
        Editor.Focus()
    End Sub

    ''' <summary>Those cells don't open the grid's own editor (EditOnEnter), which would take the focus from theirs.</summary>
    Private Sub DGV_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGV.CellBeginEdit
        If {"存放货架号", "商品保质期单位", "商品生产日期", "商品到期日期"}.Contains(DGV.Columns(e.ColumnIndex).Name) Then e.Cancel = True
    End Sub

    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        CmbHjh.Visible = False : CmbBzqDw.Visible = False : MaskTxt_Scrq_Dqrq.Visible = False
    End Sub

    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        CmbHjh.Visible = False : CmbBzqDw.Visible = False : MaskTxt_Scrq_Dqrq.Visible = False
    End Sub

    Private Sub CmbHjh_TextChanged(sender As Object, e As EventArgs) Handles CmbHjh.TextChanged
        If CmbHjh.Visible AndAlso DGV.CurrentCell IsNot Nothing Then DGV.CurrentCell.Value = CmbHjh.Text
    End Sub

    Private Sub CmbBzqDw_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBzqDw.SelectedIndexChanged
        If CmbBzqDw.Visible AndAlso DGV.CurrentCell IsNot Nothing Then DGV.CurrentCell.Value = CmbBzqDw.Text
    End Sub

    Private Sub MaskTxt_Scrq_Dqrq_TextChanged(sender As Object, e As EventArgs) Handles MaskTxt_Scrq_Dqrq.TextChanged
        If MaskTxt_Scrq_Dqrq.Visible AndAlso DGV.CurrentCell IsNot Nothing AndAlso Mask_Date_Text() <> "" Then DGV.CurrentCell.Value = Mask_Date_Text()
    End Sub

    Private Sub Editor_LostFocus(sender As Object, e As EventArgs) Handles CmbHjh.LostFocus, CmbBzqDw.LostFocus, MaskTxt_Scrq_Dqrq.LostFocus
        CType(sender, Control).Visible = False
    End Sub

    Private Sub 调整数量ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Chg_SL()
    End Sub

    ''' <summary>Sets the discount the user types on the selected lines (or the current one).</summary>
    Private Sub 调整折扣ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 调整折扣ToolStripMenuItem.Click
        If DGV.Rows.Count = 0 Then Exit Sub
        Dim s As String = InputBox("请录入新的折扣(例如 0.9):", "调整折扣", "1")
        If s = "" Then Exit Sub
        If IsNumeric(s) = False OrElse CDec(s) < 0 OrElse CDec(s) > LOA_Sng_Zk_Max_Val Then
            MessageBox.Show("折扣要求录入 0 到 " & LOA_Sng_Zk_Max_Val & " 之间的数字！")
            Exit Sub
        End If
        Dim Rows As List(Of DataGridViewRow) = Dgv_Chosen_Rows(DGV)
        For Each r As DataGridViewRow In Rows
            Dim Old_SL As Decimal = r.Cells("数量").Value
            Dim Old_Je As Decimal = r.Cells("金额").Value
            r.Cells("折扣").Value = CDec(s)
            r.Cells("金额").Value = r.Cells("数量").Value * r.Cells("单价").Value * r.Cells("折扣").Value
            Sysrec_Add(Now, OC_Curr_Gh, "采购进货-更改折扣-编号:" & r.Cells("商品编号").Value.ToString & ",新折扣:" & s)
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, r, Old_SL, Old_Je)
        Next
    End Sub

    ''' <summary>
    ''' Lines with the same product, price and discount are merged into the first of them (their
    ''' quantities and amounts added), after asking.
    ''' </summary>
    Private Sub 相同商品进行合并ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        Dim colcount As Integer = 0
        For i As Integer = DGV.Rows.Count - 1 To 1 Step -1
            For j As Integer = 0 To i - 1
                With DGV.Rows(j)
                    If .Cells("商品编号").Value = DGV.Rows(i).Cells("商品编号").Value AndAlso .Cells("单价").Value = DGV.Rows(i).Cells("单价").Value AndAlso .Cells("折扣").Value = DGV.Rows(i).Cells("折扣").Value Then
                        .Cells("数量").Value += DGV.Rows(i).Cells("数量").Value
                        .Cells("金额").Value += DGV.Rows(i).Cells("金额").Value
                        DGV.Rows.RemoveAt(i)
                        colcount += 1
                        Exit For
                    End If
                End With
            Next
        Next
        If colcount > 0 Then
            Class_Dgv.OC_Dgv_XH_rewrite()
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
            Re_Creat_ALL(TempSave_Djbh_Rq, Uc_Gys1.Getmc(), cmbck.Text, YwDj_Type.Jh_zsd, TH_Flag, DGV)
            Sysrec_Add(Now(), OC_Curr_Gh, "采购进货-相同商品合并")
        End If
        MessageBox.Show("合并操作完成，共将 " & colcount & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Keeps the current lines: in 临时单据 when the temporary copy is on (批发进货创建临时文件),
    ''' otherwise in a text file beside the program.
    ''' </summary>
    Private Sub 将当前记录保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 将当前记录保存ToolStripMenuItem.Click
        If LOC_Int_pfjh_tempfile = 0 Then
            Temp_DJ_Save("进货单临时保存.txt", DGV, New String() {"商品编号", "数量", "单价", "折扣"})
        ElseIf DGV.Rows.Count = 0 Then
            MsgBox("没有记录需要保存！")
        ElseIf Re_Creat_ALL(TempSave_Djbh_Rq, Uc_Gys1.Getmc(), cmbck.Text, YwDj_Type.Jh_zsd, TH_Flag, DGV) Then
            MsgBox("保存操作成功！")
        End If
    End Sub

    ''' <summary>
    ''' Reads kept lines back into the grid: from 临时单据 the lines of the last purchase window of
    ''' the same kind (receipt or return) that was not saved, otherwise from the text file.
    ''' </summary>
    Private Sub 读回保存的记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 读回保存的记录ToolStripMenuItem.Click
        If LOC_Int_pfjh_tempfile = 0 Then
            If Temp_DJ_read(YwDj_Type.Jh_zsd, "进货单临时保存.txt") Then IN_Add_SP(True, True)
            Exit Sub
        End If
        Dim Rows As DataTable = Read_Other(TempSave_Djbh_Rq, YwDj_Type.Jh_zsd, TH_Flag)
        If Rows Is Nothing Then
            MsgBox("没有保存的记录！")
            Exit Sub
        End If
        ReDim Ret_Input_Val(Rows.Rows.Count - 1)
        For i As Integer = 0 To Rows.Rows.Count - 1
            Ret_Input_Val(i).spbh = OC_DbFiledVal_Ret_StrVal(Rows.Rows(i)("商品编号"))
            Ret_Input_Val(i).sl = OC_DbFiledVal_Ret_DecimalVal(Rows.Rows(i)("数量"))
            Ret_Input_Val(i).Dj = OC_DbFiledVal_Ret_DecimalVal(Rows.Rows(i)("单价"))
            Ret_Input_Val(i).Zk = OC_DbFiledVal_Ret_DecimalVal(Rows.Rows(i)("折扣"))
            Ret_Input_Val(i).Sou_Text = Ret_Input_Val(i).spbh
        Next
        批量增加行(False)
    End Sub
#End Region

End Class

Option Compare Text

Imports System.Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.MyVal

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

#Region "表格"
    ''' <summary>
    ''' Rebuilds the column list, a fresh DataTable and the grid binding every time it runs.
    ''' Clear_val calls it for each new or loaded document, so the rows of the previous table are
    ''' gone afterwards.
    ''' </summary>
    Private Sub Dgv_init()
        Dim Row_index As Integer = 0

        ' Each entry sets the column's name, its type and whether it shows by default, then steps
        ' Row_index. The order of the list is the column order passed to Dj_Dt_To_Dgv.
        DGVCOL_name(Row_index) = "序号" : DGVCOL_Type(Row_index) = GetType(Integer) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "商品编号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "条形码" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "商品名称" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "规格型号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "单位" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "数量" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "单价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "折扣" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "金额" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "备注" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "序列号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "提货数量" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "提货日期" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "当前仓库库存" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "类别" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "货架号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "产地" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "品牌" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "微商城分类" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        DGVCOL_name(Row_index) = "供应商" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : Row_index += 1
        ' From here on the columns are hidden by default. They stay in the table so code can read
        ' them, for example 成本单价, which the profit menu uses.
        DGVCOL_name(Row_index) = "总库存数" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "库存下限" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "零售价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "零售折扣" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "最低零售价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "会员价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "批发价1" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "批发价2" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "批发价3" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "促销价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "进货价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "最后进货价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "成本单价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "返点商品" : DGVCOL_Type(Row_index) = GetType(Boolean) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "返点率" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "代销商品" : DGVCOL_Type(Row_index) = GetType(Boolean) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "代销点数" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "积分商品" : DGVCOL_Type(Row_index) = GetType(Boolean) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "积分价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "特价商品" : DGVCOL_Type(Row_index) = GetType(Boolean) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "生产日期" : DGVCOL_Type(Row_index) = GetType(Date) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "保质期" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = False : Row_index += 1
        DGVCOL_name(Row_index) = "到期日期" : DGVCOL_Type(Row_index) = GetType(Date) : DGVCOL_DispFlag(Row_index) = False

        ' The last entry does not step Row_index, so the arrays are trimmed to the columns listed.
        ReDim Preserve DGVCOL_name(Row_index)
        ' The 44 entries leave Row_index at 43, so each array shrinks from 101 slots to 44. All
        ' three must be trimmed alike because the loop below reads them by the same index.
        ReDim Preserve DGVCOL_Type(Row_index)
        ReDim Preserve DGVCOL_DispFlag(Row_index)

        ' Add_row adds rows to Dt and then reads the grid's last row as the new one. That works
        ' only while the grid shows this table, so Dt and the grid must be replaced together here.
        Dt = New DataTable
        For I As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(I), DGVCOL_Type(I))
        Next
        ' The two getters hand over the form's own arrays, so whatever Dj_Dt_To_Dgv does to them
        ' is kept in DGVCOL_name and DGVCOL_DispFlag.
        Dj_Dt_To_Dgv(Class_Dgv, DGV, Dt, True, Me.Name & "." & DGV.Name, Get_DGVCOL_Name, Get_DGVCOL_DispFlag)
        DGV.ReadOnly = False
        ' With header sorting off, a click on a header cannot reorder the rows. The row-move
        ' commands and the 序号 renumbering go by grid order.
        For J As Integer = 0 To DGV.Columns.Count - 1
            DGV.Columns(J).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Only with the save button usable can the quantity, price, discount, remark and serial
        ' number be typed in the grid.
        If BtnSave.Enabled And BtnSave.Visible Then
            For J As Integer = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(J).Name
                    ' Every other column, 金额 included, is either computed by this form or taken
                    ' from the product query, so it stays read-only.
                    Case "数量", "单价", "折扣", "备注", "序列号"
                        DGV.Columns(J).ReadOnly = False
                    Case Else
                        DGV.Columns(J).ReadOnly = True
                End Select
            Next
        Else
            ' Lock_All hides the save button, so a locked document gets a wholly read-only grid.
            DGV.ReadOnly = True
        End If
        ' Check_Qx runs after the per-column read-only flags, so whatever Set_DGV_YgQx sets on the
        ' cost and stock columns is what stays.
        Check_Qx()
        ' Colouring comes last, after every read-only flag is final.
        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub

    ''' <summary>
    ''' Passes the cost columns and the stock columns to Set_DGV_YgQx. BtnDgvSet_Click calls this
    ''' again after the column menu, so the user's column choices cannot undo it.
    ''' </summary>
    Private Sub Check_Qx()
        Dim Edit_Col() As String = {"进货价", "最后进货价", "成本单价"}
        Dim YC_Col() As String = {"当前仓库库存", "总库存数"}
        MyProg.Mdl_公共子程序.Set_DGV_YgQx(DGV, Edit_Col, YC_Col)
    End Sub

    ''' <summary>
    ''' Keeps the totals in step with the grid. Row_Proc: 1 added, 2 deleted (the row is still in
    ''' the grid and is left out), 3 changed, 4 no rows, 5 recount. The amount owed is the total
    ''' less the amount received and the amount rounded off.
    ''' </summary>
    Public Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal)
        ' The totals are rebuilt by summing every line in the grid each time, so they match the
        ' grid whatever changed.
        Dim hjsl As Decimal = 0
        Dim hjje As Decimal = 0
        If Row_Proc <> MyVal.Con_Row_Proc_Mode.ClsAllRow Then
            ' A new or changed line has its 金额 passed through je_to_zero before the sum. That way
            ' the stored amount and the totals agree.
            If Row_Proc = MyVal.Con_Row_Proc_Mode.AddRow Or Row_Proc = MyVal.Con_Row_Proc_Mode.ChgRow Then dr.Cells("金额").Value = je_to_zero(OC_DbFiledVal_Ret_DecimalVal(dr.Cells("金额").Value))
            For Each r As DataGridViewRow In DGV.Rows
                ' In DelRow mode the line is still in DGV.Rows, so it is skipped by index. For
                ' example, lines with quantities 5, 3 and 2, with the second being deleted, total
                ' 7.
                If Row_Proc = MyVal.Con_Row_Proc_Mode.DelRow AndAlso r.Index = dr.Index Then Continue For
                hjsl += OC_DbFiledVal_Ret_DecimalVal(r.Cells("数量").Value)
                hjje += OC_DbFiledVal_Ret_DecimalVal(r.Cells("金额").Value)
            Next
        End If
        txthjsl.Text = hjsl.ToString(OC_format_Num)
        txthjje.Text = hjje.ToString(LOA_Str_dj_xsd)
        ' Only clearing all lines resets the received and rounded-off amounts to zero. Every other
        ' mode keeps what is in those boxes.
        If Row_Proc = MyVal.Con_Row_Proc_Mode.ClsAllRow Then
            txtysje.Text = 0.ToString(LOA_Str_dj_xsd)
            txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        End If
        ' Example: a total of 1000 with 300 received and 0.5 rounded off gives 699.5 owed.
        txtyszk.Text = (hjje - OC_DbFiledVal_Ret_DecimalVal(txtysje.Text) - OC_DbFiledVal_Ret_DecimalVal(txtqlje.Text)).ToString(LOA_Str_dj_xsd)
    End Sub

    ''' <summary>
    ''' Adds one product line. Check_Samp_Flag lets an already listed product be summed or replaced
    ''' as UC_input_key1's menu says; Last_Flag scrolls to the new line and refreshes the sales
    ''' history. An unknown product gives False.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Prompt_Flag As Boolean, ByVal Last_Flag As Boolean, ByVal Check_Samp_Flag As Boolean) As Boolean
        ' A missing product code is rejected before any query runs.
        If Add_Row_Field.spbh Is Nothing OrElse Add_Row_Field.spbh = "" Then Return False
        ' The quantity limit is checked before the database is touched, so a quantity over
        ' OC_Max_Val never reaches the table.
        If Add_Row_Field.sl > OC_Max_Val Then MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!") : Return False
        Dim dr As OleDbDataReader = Nothing
        Try
            ' The query is built for the wholesale type whatever Cur_Dj_Type is, with the
            ' warehouse selected in cmbck.
            CNmain.RunSql(Mdl_业务单据表格.filed_SP_Get_SQLSTR(YwDj_Type.Pf_zsd, Add_Row_Field.spbh, "=", cmbck.Text), dr)
            ' A Return inside the Try still runs the Finally block, so the reader is closed on
            ' this path and on the ones below.
            If Not dr.HasRows Then Return False
            ' The duplicate check runs only once the product is known to exist. Results 1, 2 and 4
            ' mean check_samp_sp already changed or skipped the existing line, and -2 means its
            ' dialog did not open; in these cases nothing is added. Results 0 and 3 fall through
            ' and add a new line.
            If Check_Samp_Flag Then
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2, 4, -2
                        Return True
                End Select
            End If
            ' Read moves to the first row the query returned, and only that row is used.
            dr.Read()
            Dim nr As DataRow = Dt.NewRow
            ' 序号 is the row count plus one, so a line added after three existing ones is numbered
            ' 4.
            Mdl_业务单据表格.filed_SP_DR_ADD(nr, dr, Dt.Rows.Count + 1, cmbck.Text)
            nr("数量") = Add_Row_Field.sl
            nr("单价") = Add_Row_Field.Dj
            nr("折扣") = Add_Row_Field.Zk
            ' The amount is quantity × price × discount, with the discount as a factor where 1
            ' means none. For example, 3 × 20 × 0.9 gives 54.
            nr("金额") = Add_Row_Field.sl * Add_Row_Field.Dj * Add_Row_Field.Zk
            ' Text fields that arrive as Nothing are stored as empty strings in the String
            ' columns.
            nr("备注") = IIf(Add_Row_Field.Bz Is Nothing, "", Add_Row_Field.Bz)
            nr("序列号") = IIf(Add_Row_Field.XLH Is Nothing, "", Add_Row_Field.XLH)
            nr("提货数量") = Add_Row_Field.thsl
            nr("提货日期") = IIf(Add_Row_Field.thrq Is Nothing, "", Add_Row_Field.thrq)
            Dt.Rows.Add(nr)
            ' The line Dt.Rows.Add just put in shows as the grid's last row, which is the row
            ' handed to JE_Row_Chg.
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.AddRow, DGV.Rows(DGV.Rows.Count - 1), 0, 0)
            ' IN_Add_SP passes Last_Flag only for its final record, so during a bulk add the grid
            ' scrolls and the history loads once.
            If Last_Flag Then
                DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号")
                Dgvxsjr_Load(Add_Row_Field.spbh, False)
            End If
            Sysrec_Add(Now, OC_Curr_Gh, "批发销售-录入商品-商品编号:" & Add_Row_Field.spbh & ",数量:" & Add_Row_Field.sl.ToString & ",单价:" & Add_Row_Field.Dj.ToString & ",折扣:" & Add_Row_Field.Zk.ToString)
            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Runs on every exit from the Try, including the early Returns and the Catch.
            If Not IsNothing(dr) Then dr.Close()
        End Try
    End Function

    '判断添加商品是否已存在于列表中，并且处理  0 不存在，1-数量累加，2-替换数量，3添加，4不处理
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        ' Starts at 0. A product not yet in the grid keeps 0, and so does a match when none of the
        ' menu options is checked; Add_row then adds a new line.
        Dim Proc_Flag As Integer = 0
        Dim I As Integer
        ' The scan runs from the bottom, so when a product is already listed more than once, the
        ' last of those lines is the one acted on.
        For I = DGV.Rows.Count - 1 To 0 Step -1
            ' Both sides are upper-cased, and Option Compare Text ignores case too, so codes that
            ' differ only in case count as the same product.
            If DGV.Rows(I).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper Then
                If UC_input_key1.进行提示并选择处理方式ToolStripMenuItem.Checked = True Then
                    ' The dialog is shown I + 1, the line's 1-based position in the grid, together
                    ' with its present quantity.
                    Dim frm As New frminput_samp_sp_proc(I + 1, DGV.Rows(I).Cells("数量").Value, Add_Row_Field.spbh, Add_Row_Field.sl, True)
                    ' A dialog that closed itself in New gives -2, which Add_row treats as handled
                    ' and adds nothing.
                    If frm Is Nothing OrElse frm.IsDisposed = True Then Return -2
                    ' OK sums, Yes replaces, Abort adds a new line and Cancel skips. Any other
                    ' result leaves Proc_Flag at 0, which also adds a line.
                    Select Case frm.ShowDialog
                        Case Windows.Forms.DialogResult.OK
                            Proc_Flag = 1
                        Case Windows.Forms.DialogResult.Yes
                            Proc_Flag = 2
                        Case Windows.Forms.DialogResult.Abort
                            Proc_Flag = 3
                        Case Windows.Forms.DialogResult.Cancel
                            Proc_Flag = 4
                    End Select
                    ' With chkAll ticked, the choice just made is passed to Set_SampSp_Proc_Mode.
                    If frm.chkAll.Checked = True Then UC_input_key1.Set_SampSp_Proc_Mode(Proc_Flag)
                    frm.Dispose()
                    Exit For
                ElseIf UC_input_key1.新增一行ToolStripMenuItem.Checked = True Then
                    Proc_Flag = 3
                    Exit For
                ElseIf UC_input_key1.用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Checked = True Then
                    Proc_Flag = 2
                    Exit For
                ElseIf UC_input_key1.数量累加在相同商品上ToolStripMenuItem.Checked = True Then
                    Proc_Flag = 1
                    Exit For
                ElseIf UC_input_key1.跳过相同的商品不添加商品ToolStripMenuItem.Checked = True Then
                    Proc_Flag = 4
                    Exit For
                End If
            End If
        Next
        If Proc_Flag = 1 Or Proc_Flag = 2 Then
            Dim Old_SL As Decimal = DGV.Rows(I).Cells("数量").Value
            Dim old_je As Decimal = DGV.Rows(I).Cells("金额").Value
            ' Example: 5 on the line with 3 entered becomes 8 when summed, or 3 when replaced.
            DGV.Rows(I).Cells("数量").Value = IIf(Proc_Flag = 1, Old_SL + Add_Row_Field.sl, Add_Row_Field.sl)
            ' The amount is recomputed with the line's own price and discount; the price and
            ' discount just entered are not used.
            DGV.Rows(I).Cells("金额").Value = DGV.Rows(I).Cells("数量").Value * DGV.Rows(I).Cells("单价").Value * DGV.Rows(I).Cells("折扣").Value
            Sysrec_Add(Now, OC_Curr_Gh, "批发销售-商品更改数量-编号:" & Add_Row_Field.spbh & ",原数量:" & Old_SL.ToString & ",新数量:" & DGV.Rows(I).Cells("数量").Value.ToString)
            ' ChgRow mode sends the changed line through the same je_to_zero step as a new line
            ' before the totals are summed.
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(I), Old_SL, old_je)
        End If
        Return Proc_Flag
    End Function

    ''' <summary>
    ''' Adds every imported record (MyInData's IN_ arrays) through Add_row: with Dj_Flag / Zk_Flag
    ''' the imported price and discount, otherwise the input's price and a discount of 1.
    ''' </summary>
    Public Function IN_Add_SP(ByVal Dj_Flag As Boolean, ByVal Zk_Flag As Boolean) As Boolean
        Dim Add_Row_Field As New _Ret_Input_Val
        ' IN_Rec_num is the last index, not a count, so the loop includes it.
        For i As Integer = 0 To IN_Rec_num
            Add_Row_Field.spbh = IN_spbh(i)
            Add_Row_Field.sl = IN_SL(i)
            Add_Row_Field.Zk = If(Zk_Flag, IN_ZK(i), 1D)
            ' The code is put in the input box before Get_Dj is called, so the input's price
            ' belongs to this product. The box is cleared after each record.
            Me.UC_input_key1.TxtSpbh.Text = IN_spbh(i)
            Add_Row_Field.Dj = If(Dj_Flag, IN_DJ(i), Me.UC_input_key1.Get_Dj())
            Add_Row_Field.Bz = ""
            ' The loop stops at the first record that cannot be added. Records added before it
            ' stay in the grid.
            If Add_row(Add_Row_Field, False, IIf(i = IN_Rec_num, True, False), True) = False Then Return False
            Me.UC_input_key1.TxtSpbh.Text = ""
        Next
        Return True
    End Function

    ''' <summary>Adds the order line FrmFrom_xls_albb_dd_in left in Ret_Input_Val_TempSave.</summary>
    Public Function Albb_DD_In() As Boolean
        ' Last_Flag True scrolls to the line and loads its history. Check_Samp_Flag False adds it
        ' as a new line even if the product is already listed.
        Return Add_row(Ret_Input_Val_TempSave, False, True, False)
    End Function

    Private Sub Del_Row()
        If DGV.Rows.Count = 0 Then Exit Sub
        ' The confirmation states how many of the chosen rows will go.
        Dim Rows As List(Of DataGridViewRow) = Dgv_Chosen_Rows(DGV)
        If Rows.Count = 0 Then Exit Sub
        If MessageBox.Show("您确认要删除选中的 " & Rows.Count & " 行记录吗？", "删除", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        For Each r As DataGridViewRow In Rows
            Sysrec_Add(Now, OC_Curr_Gh, "批发销售-删除行-商品编号:" & r.Cells("商品编号").Value.ToString & ",数量:" & r.Cells("数量").Value.ToString)
            DGV.Rows.Remove(r)
        Next
        ' Renumbering runs once, after every removal, so the remaining lines read 1, 2, 3 and so
        ' on again.
        Class_Dgv.OC_Dgv_XH_rewrite()
        ' An empty grid clears the totals and zeroes the received and rounded-off amounts.
        ' Otherwise the totals are recounted from the lines that remain, so no line needs
        ' skipping.
        JE_Row_Chg(IIf(DGV.Rows.Count = 0, MyVal.Con_Row_Proc_Mode.ClsAllRow, MyVal.Con_Row_Proc_Mode.RepComputYsYfZk), Nothing, 0, 0)
    End Sub

    Private Sub Dgv_Row_Move(ByVal Stp As Integer)
        ' Stp -1 moves the line up one place and +1 moves it down one; the two menu handlers pass
        ' these values.
        Dgv_Dt_Row_Move(DGV, Dt, Class_Dgv, Stp)
    End Sub
#End Region

#Region "单据"
    ''' <summary>
    ''' Saving is refused without a customer, without lines, without a warehouse or with a non
    ''' numeric amount; each refusal says why.
    ''' </summary>
    Private Function Check_Save() As Boolean
        ' The customer comes first, and focus goes to its box so the user can pick one straight
        ' away.
        If Uc_kh1.Check_kh_Exist() = False Then
            MsgBox("请选择客户！客户不存在，不能保存！")
            Uc_kh1.cmbkh.Focus()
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
        ' VB's Or evaluates both tests, and a non-numeric value in either box refuses the save.
        If IsNumeric(txtysje.Text) = False Or IsNumeric(txtqlje.Text) = False Then
            MsgBox("已收金额、去零金额要求录入数字！")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the document: as the dialog asks when Default_save_type is "", else silently as that
    ''' type (批发单 or 批发待审核单). After a save the window starts a new document; a silent save
    ''' closes the window. Returns the number saved, "" when nothing was saved.
    ''' </summary>
    Public Function Djsave_type(ByVal Default_save_type As String) As String
        ' A caller may have set the amount received in code (no LostFocus), so the amount owed is
        ' worked out again first.
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
        ' Save_dj with 保存 does the writing. An empty number means nothing was saved, and the
        ' window is then left exactly as it was.
        Dim Djbh As String = Save_dj("保存", Default_save_type)
        If Djbh = "" Then Return ""
        ' Clearing runs before a silent save closes the window. The close then finds an empty
        ' grid, and frmpf_FormClosing does not ask for confirmation.
        Clear_val(False)
        If Default_save_type <> "" Then Me.Close()
        Return Djbh
    End Function

    ''' <summary>
    ''' WeChat / Alipay collection of Je. It needs the shop's merchant number of that payment
    ''' (Class_ocean); without one the payment is refused and "" returned.
    ''' </summary>
    Private Function Pay(ByVal Je As Decimal, ByVal Bz As String) As String
        ' When 结算方式 is 微信 the WeChat Pay sub-merchant ID is used, and for any other method the
        ' Alipay setting.
        Dim Shh As String = IIf(cmbjsfs.Text = "微信", WxPayAPI.WxPayConfig.SUB_MCHID, ZFB_config.Config.sj_Zfbzh)
        ' No merchant number, or a nonzero Class_ocean.retval_is_lock, refuses the payment.
        If Shh = "" Or Class_ocean.retval_is_lock <> 0 Then
            MessageBox.Show("没有开通" & cmbjsfs.Text & "收款，或没有设置商户号，不能收款！")
            Return ""
        End If
        MessageBox.Show("连接" & cmbjsfs.Text & "支付服务失败，收款金额:" & Je.ToString(LOA_Str_dj_xsd))
        Return ""
    End Function

    ''' <summary>
    ''' Loads a saved document (批发单 or 批发待审核单 by DjType) into the window. Copy_Flag takes
    ''' its lines into a new document; otherwise the window shows that document and a save replaces
    ''' it.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String, ByVal DjType As String, ByVal Copy_Flag As Boolean) As Boolean
        ' Drafts (Pf_ydd) are read from the 待审核单 tables, and every other type from the 批发 tables.
        Dim Zb As String = IIf(DjType = YwDj_Type.Pf_ydd, "批发待审核单总表", "批发总表")
        Dim Mx As String = IIf(DjType = YwDj_Type.Pf_ydd, "批发待审核单明细表", "批发明细表")
        Try
            Dim T As DataTable = CNmain.RunSql_Para_Table("select * from [" & Zb & "] where 单据编号=?", Djbh)
            If T.Rows.Count = 0 Then
                MsgBox("单据不存在！单号:" & Djbh)
                Return False
            End If
            Dim H As DataRow = T.Rows(0)
            ' Clear_val runs before the stored values go in, so lines and totals start empty. It
            ' also issues a new number and serial numbers, which a copy keeps.
            Clear_val(False)
            ' Cur_Dj_Type is set before the flags, so Set_Text, which each flag setter runs,
            ' already sees the stored type. For a price-difference type its setter turns TH_Flag
            ' on, but the next line sets TH_Flag from 退货 again.
            Cur_Dj_Type = OC_DbFiledVal_Ret_StrVal(H("业务类型"))
            TH_Flag = (OC_DbFiledVal_Ret_StrVal(H("退货")) = "退货")
            ZF_Flag = (OC_DbFiledVal_Ret_StrVal(H("作废")) = YwDj_Zt.ZFDJ)
            Uc_kh1.SetBh(OC_DbFiledVal_Ret_StrVal(H("客户编号")))
            cmbck.Text = OC_DbFiledVal_Ret_StrVal(H("仓库"))
            cmbdjbz.Text = OC_DbFiledVal_Ret_StrVal(H("单据备注"))
            cmbywy.Text = OC_DbFiledVal_Ret_StrVal(H("业务员"))
            cmbjsfs.Text = OC_DbFiledVal_Ret_StrVal(H("结算方式"))
            cmbJgType.Text = OC_DbFiledVal_Ret_StrVal(H("价格类型"))
            cmbthjd.Text = OC_DbFiledVal_Ret_StrVal(H("提货进度"))
            ' Fh flips the sign for a return. On a return document a stored 5 shows as -5 and a
            ' stored -5 as 5, and the same holds for the amounts below.
            Dim Fh As Decimal = IIf(TH_Flag, -1, 1)
            ' Only the view of the stored document takes its number, dates, employee, store,
            ' machine and serial numbers. A copy keeps what Clear_val gave it.
            If Not Copy_Flag Then
                Sou_djbh = Djbh
                Sou_Dj_Type = DjType
                Txtdjbh.Text = Djbh
                DTPrq.Value = OC_DbFiledVal_Ret_DateVal(H("日期"))
                dtpskqx.Value = OC_DbFiledVal_Ret_DateVal(H("收款期限"))
                txtgh.Text = OC_DbFiledVal_Ret_StrVal(H("工号"))
                txtStoreName.Text = OC_DbFiledVal_Ret_StrVal(H("门店名称"))
                txtjqbh.Text = OC_DbFiledVal_Ret_StrVal(H("机器编号"))
                Txtkhlsh.Text = OC_DbFiledVal_Ret_IntegetVal(H("客户流水号")).ToString(OC_format_Lsh)
                txtdrlsh.Text = OC_DbFiledVal_Ret_IntegetVal(H("当日流水号")).ToString(OC_format_Lsh)
            End If
            ' Each stored line goes through Add_row like a typed one, so the product columns come
            ' from the product query for the chosen warehouse. Check_Samp_Flag False keeps
            ' repeated products as separate lines.
            For Each L As DataRow In CNmain.RunSql_Para_Table("select * from [" & Mx & "] where 单据编号=?", Djbh).Rows
                Dim F As New _Ret_Input_Val
                F.spbh = OC_DbFiledVal_Ret_StrVal(L("商品编号"))
                F.sl = OC_DbFiledVal_Ret_DecimalVal(L("数量")) * Fh
                F.Dj = OC_DbFiledVal_Ret_DecimalVal(L("单价"))
                F.Zk = OC_DbFiledVal_Ret_DecimalVal(L("折扣"))
                F.Bz = OC_DbFiledVal_Ret_StrVal(L("备注"))
                F.XLH = OC_DbFiledVal_Ret_StrVal(L("序列号"))
                F.thsl = OC_DbFiledVal_Ret_DecimalVal(L("提货数量"))
                F.thrq = OC_DbFiledVal_Ret_StrVal(L("提货日期"))
                ' Last_Flag is False, so no line is scrolled to and no sales history loads while
                ' loading.
                Add_row(F, False, False, False)
            Next
            ' The received and rounded-off amounts are set after the lines, and then the amount
            ' owed is recomputed from the new total. A copy keeps the zeros from Clear_val.
            If Not Copy_Flag Then
                txtysje.Text = (OC_DbFiledVal_Ret_DecimalVal(H("已收款")) * Fh).ToString(LOA_Str_dj_xsd)
                txtqlje.Text = (OC_DbFiledVal_Ret_DecimalVal(H("去零")) * Fh).ToString(LOA_Str_dj_xsd)
                JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
            End If
            ' A final document can no longer be changed here; a draft stays editable.
            If DjType <> YwDj_Type.Pf_ydd And Not Copy_Flag Then Set_Window_Work_State("查看")
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub lbdispic_text()
        ' The link text follows the picture list's visibility, so this must run after every change
        ' to it.
        If UC_ywdj_pic_list1.Visible Then
            lbdispic.Text = "点击隐藏单据图片 ▲"
        Else
            lbdispic.Text = "点击添加单据图片 ▼"
        End If
    End Sub

    Private Sub Fill_thjd(ByVal Cmb As ComboBox)
        Cmb.Items.Clear()
        ' The three pickup stages. Clear_val then selects 待提货 for a new document.
        Cmb.Items.AddRange(New String() {"待提货", "部分提货", "已提货"})
    End Sub

    ''' <summary>Fills the box with the employee numbers (工号) of one store, 所有 first with All_Flag.</summary>
    Private Sub Fill_Yggh_Only_StoreName(ByVal Cmb As ComboBox, ByVal StoreName As String, ByVal All_Flag As Boolean)
        Cmb.Items.Clear()
        If All_Flag Then Cmb.Items.Add("所有")
        ' Appending an empty string turns a Nothing store name into an empty string before it is
        ' passed as the parameter.
        For Each r As DataRow In CNmain.RunSql_Para_Table("select 工号 from 员工信息 where 门店名称=? order by 工号", StoreName & "").Rows
            Cmb.Items.Add(OC_DbFiledVal_Ret_StrVal(r("工号")))
        Next
    End Sub

    ''' <summary>Changes the discount of the selected lines (the current line when none is selected).</summary>
    Private Sub Chg_Zk()
        If DGV.Rows.Count = 0 Then Exit Sub
        ' Cancelling the input box returns an empty string, which leaves every line unchanged.
        Dim s As String = InputBox("请录入新的折扣(例如 0.9):", "调整折扣", "1")
        If s = "" Then Exit Sub
        ' OrElse keeps CDec away from non-numeric text. A discount of 0 is accepted and makes the
        ' chosen lines' amounts 0.
        If IsNumeric(s) = False OrElse CDec(s) < 0 Then
            MessageBox.Show("折扣要求录入大于等于0的数字！")
            Exit Sub
        End If
        Dim Rows As List(Of DataGridViewRow) = Dgv_Chosen_Rows(DGV)
        For Each r As DataGridViewRow In Rows
            r.Cells("折扣").Value = CDec(s)
            ' Example: quantity 4 at 25 with the new discount 0.8 gives an amount of 80.
            r.Cells("金额").Value = r.Cells("数量").Value * r.Cells("单价").Value * r.Cells("折扣").Value
            Sysrec_Add(Now, OC_Curr_Gh, "批发销售-更改折扣-编号:" & r.Cells("商品编号").Value.ToString & ",新折扣:" & s)
        Next
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
    End Sub

    Private Sub Chg_SL()
        Dim Fm As New Frminput_Chg_SL
        ' A dialog that closed itself in New is never shown.
        If Fm Is Nothing OrElse Fm.IsDisposed Then Exit Sub
        If Fm.ShowDialog <> DialogResult.OK Then Exit Sub
        Dim Rows As New List(Of DataGridViewRow)
        For Each r As DataGridViewRow In DGV.Rows
            ' OptRow_All takes every line; otherwise only the selected ones are taken. With none
            ' selected, the current line is used.
            If Fm.OptRow_All.Checked Or r.Selected Then Rows.Add(r)
        Next
        If Rows.Count = 0 AndAlso DGV.CurrentRow IsNot Nothing Then Rows.Add(DGV.CurrentRow)
        For Each r As DataGridViewRow In Rows
            Dim SL_New As Decimal = r.Cells("数量").Value
            ' With a line at 6 and 2 entered, OptSL_New gives 2, OptSL_Add 8 and OptSL_x 12. With
            ' none of them checked the quantity stays 6.
            If Fm.OptSL_New.Checked Then SL_New = CDec(Fm.TxtSL.Text)
            If Fm.OptSL_Add.Checked Then SL_New = CDec(Fm.TxtSL.Text) + r.Cells("数量").Value
            If Fm.OptSL_x.Checked Then SL_New = CDec(Fm.TxtSL.Text) * r.Cells("数量").Value
            ' The first result at or over OC_Max_Val stops the loop. Lines before it keep their
            ' change, and the recount below includes them.
            If SL_New >= OC_Max_Val Then
                MessageBox.Show("第 " & r.Index + 1 & " 行的数量过大，修改失败！")
                Exit For
            End If
            Sysrec_Add(Now, OC_Curr_Gh, "批发销售-更改数量-编号:" & r.Cells("商品编号").Value.ToString & ",原数量:" & r.Cells("数量").Value.ToString & ",新数量:" & SL_New.ToString)
            r.Cells("数量").Value = SL_New
            r.Cells("金额").Value = r.Cells("数量").Value * r.Cells("单价").Value * r.Cells("折扣").Value
        Next
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
    End Sub

    ''' <summary>Shows the sales history of a product (summed per customer, or the last 20 lines).</summary>
    Private Sub Dgvxsjr_Load(ByVal spbh As String, ByVal ReDisp_Flag As Boolean)
        ' Without ReDisp_Flag the same product is not queried twice in a row. The menu handlers
        ' pass True to force a reload.
        If ReDisp_Flag = False Then If Cur_Spbh = spbh Then Exit Sub
        Cur_Spbh = spbh
        ' Cur_Spbh is recorded even while the history is off, so turning it on reloads the product
        ' last chosen.
        If Cur_Spbh = "" Or 显示销售历史ToolStripMenuItem.Checked = False Then
            dgvxsjr.DataSource = Nothing
            Exit Sub
        End If
        Try
            Dim T As DataTable
            Dim Only_Kh As Boolean = 销售历史_只显示当前客户ToolStripMenuItem.Checked
            ' Parameters are positional, so they are added in placeholder order: the product, then
            ' the business type (detail query only), then the customer (when limited to it).
            Dim Paras As New List(Of Object) From {Cur_Spbh}
            If 销售历史_汇总ToolStripMenuItem.Checked = False Then Paras.Add(YwDj_Type.Pf_zsd)
            If Only_Kh Then Paras.Add(Uc_kh1.GetBh)
            If 销售历史_汇总ToolStripMenuItem.Checked Then
                T = CNmain.RunSql_Para_Table("select kh.客户,dj.单价 as 销售价,dj.数量 as 销售数,dj.日期 as 最后发生日期 from [wj批发单价] dj left join [客户信息] kh on dj.客户编号=kh.客户编号 where dj.商品编号=?" &
                                             IIf(Only_Kh, " and dj.客户编号=?", "") & " order by dj.客户编号", Paras.ToArray)
            Else
                ' The detail view takes the 20 newest wholesale lines of the product from 库存动态表,
                ' newest first.
                T = CNmain.RunSql_Para_Table("select top 20 日期,单位名称 as 客户,单价,数量,单据编号 from [库存动态表] where 商品编号=? and 业务=?" &
                                             IIf(Only_Kh, " and 单位编号=?", "") & " order by 日期 desc", Paras.ToArray)
            End If
            dgvxsjr.DataSource = T
            dgvxsjr.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch ex As Exception
            MsgBox("显示销售价格信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub From_File_In(ByVal FnType As String)
        Dim Sp As New Class_SP
        If FnType = "mdb" Then
            ' The Excel import is given the sample format that carries quantity, price and
            ' discount along with the product.
            Sp.从文件导入商品("mdb", True, "")
        Else
            Sp.从文件导入商品("Excel", True, Con_商品信息格式范例导入商品且填写单据数量单价折扣)
        End If
        ' With no Dj_Copyinfo there is nothing to add, and the grid is left alone.
        If Sp.Dj_Copyinfo Is Nothing Then Exit Sub
        ' Ret_Input_Val is sized to the imported count, and each record's code is also kept as
        ' Sou_Text before 批量增加行 adds them.
        ReDim Ret_Input_Val(Sp.Dj_Copyinfo.GetUpperBound(0))
        For i As Integer = 0 To Sp.Dj_Copyinfo.GetUpperBound(0)
            Ret_Input_Val(i).spbh = Sp.Dj_Copyinfo(i).spbh
            Ret_Input_Val(i).sl = Sp.Dj_Copyinfo(i).Sl
            Ret_Input_Val(i).Dj = Sp.Dj_Copyinfo(i).Dj
            Ret_Input_Val(i).Zk = Sp.Dj_Copyinfo(i).Zk
            Ret_Input_Val(i).Bz = Sp.Dj_Copyinfo(i).Bz
            Ret_Input_Val(i).Sou_Text = Sp.Dj_Copyinfo(i).spbh
        Next
        批量增加行(True)
    End Sub
#End Region

#Region "事件"
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' An empty type makes Djsave_type ask how to save.
        Djsave_type("")
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        If DGV.Rows.Count = 0 Then
            MessageBox.Show("没有记录可以打印！")
            Exit Sub
        End If
        ' A document that can still be saved prints with the draft type Pf_ydd, and a locked one
        ' with Pf_zsd.
        Prn_Dj(IIf(BtnSave.Enabled = True And BtnSave.Visible = True, YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd))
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
        ' Check_Qx runs again after the column menu, so the rights apply to whatever columns the
        ' user now shows.
        Show_Dgv_Menu(Me, DGV, DGVCOL_name, Get_DGVCOL_DispFlag)
        Check_Qx()
    End Sub

    ''' <summary>A typed quantity, price or discount must be a number; the line amount follows it.</summary>
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        ' Runs only while the grid is editable and the user has actually changed the cell.
        If DGV.ReadOnly Or DGV.IsCurrentCellDirty = False Then Exit Sub
        Dim colname As String = DGV.Columns(e.ColumnIndex).Name
        If colname <> "数量" And colname <> "单价" And colname <> "折扣" Then Exit Sub
        ' Dgv_Num_Input_Ok decides what happens to input that is not a valid number, and such
        ' input goes no further here.
        If Not Dgv_Num_Input_Ok(e) Then Exit Sub
        With DGV.Rows(e.RowIndex)
            Dim Old_SL As Decimal = .Cells("数量").Value
            Dim Old_Je As Decimal = .Cells("金额").Value
            Dim V As Decimal = CDec(e.FormattedValue.ToString)
            ' During validation the cell still holds its old value. The amount therefore uses the
            ' typed value for the edited column and the stored values for the other two. For
            ' example, 单价 changed from 10 to 12 with 数量 5 and 折扣 1 gives 60.
            .Cells("金额").Value = IIf(colname = "数量", V, .Cells("数量").Value) * IIf(colname = "单价", V, .Cells("单价").Value) * IIf(colname = "折扣", V, .Cells("折扣").Value)
            ' 数量 is written now so that JE_Row_Chg sums the new quantity. 单价 and 折扣 are committed
            ' by the grid after validation.
            If colname = "数量" Then .Cells("数量").Value = V
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(e.RowIndex), Old_SL, Old_Je)
        End With
    End Sub

    Private Sub DGV_Click(sender As Object, e As EventArgs) Handles DGV.Click
        If DGV.CurrentRow Is Nothing Then Exit Sub
        Dgvxsjr_Load(OC_DbFiledVal_Ret_StrVal(DGV.CurrentRow.Cells("商品编号").Value), False)
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Class_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub frmpf_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 picks a customer through KH.Select_Bh, but only while the customer control is
                ' enabled.
                If Uc_kh1.Enabled Then Uc_kh1.SetBh(KH.Select_Bh())
            Case Keys.F3
                If UC_input_key1.Visible Then UC_input_key1._btnselect()
            Case Keys.F1
                If UC_input_key1.Visible Then UC_input_key1.TxtSpbh.Focus()
            Case Keys.F4
                If Btncls.Visible Then Clear_val(True)
            Case Keys.F7
                If Btndelrow.Visible Then Del_Row()
            Case Keys.F5
                If btnFind_dj.Visible And btnFind_dj.Enabled Then btnFind_dj_Click(Me, Nothing)
            Case Keys.F10
                If btnupdj.Visible And btnupdj.Enabled Then btnupdj_Click(Me, Nothing)
            Case Keys.F11
                If btnnextdj.Visible And btnnextdj.Enabled Then btnnextdj_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub UC_input_key1_Event_LostRetspbh() Handles UC_input_key1.Event_LostRetspbh
        Dgvxsjr_Load(UC_input_key1.Already_Find_spbh, False)
    End Sub

    ''' <summary>A new customer refreshes the debt labels, the serial number and the payment deadline.</summary>
    Private Sub Uc_kh1_TabIndexChanged(sender As Object, e As EventArgs) Handles Uc_kh1.TabIndexChanged
        KH.Get_Sqqk(Uc_kh1.GetBh, Txtdjbh.Text, lbkh_qkxx, lbkh_qkxx2)
        UC_input_key1.Set_Dwbh = Uc_kh1.GetBh
        Txtkhlsh.Text = KH.Get_New_KhLsh(Uc_kh1.GetBh)
        Chg_dwmc(TempSave_Djbh_Rq, Uc_kh1.Getmc)
        ' The payment deadline is the document date plus the customer's 欠款期限 in days. For example,
        ' a document dated the 1st with 30 days gives the 31st.
        dtpskqx.Value = DTPrq.Value.AddDays(OC_DbFiledVal_Ret_DecimalVal(KH.KH_Read_Val(Uc_kh1.GetBh, "", "欠款期限")))
    End Sub

    Private Sub btnFind_dj_Click(sender As Object, e As EventArgs) Handles btnFind_dj.Click
        Dim frm As New frmpf_find
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.Show()
    End Sub

    Private Sub btndisp_xsjr_Click(sender As Object, e As EventArgs) Handles btndisp_xsjr.Click
        ContextMenuStrip_disp_history.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub btnupdj_Click(sender As Object, e As EventArgs) Handles btnupdj.Click
        ' Both buttons step through final wholesale documents, starting from the number shown.
        Look_dj_UpORDown(YwDj_Type.Pf_zsd, Txtdjbh.Text, "up")
    End Sub

    Private Sub btnnextdj_Click(sender As Object, e As EventArgs) Handles btnnextdj.Click
        Look_dj_UpORDown(YwDj_Type.Pf_zsd, Txtdjbh.Text, "down")
    End Sub

    Private Sub cmbck_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbck.SelectedIndexChanged
        ' Keeps UC_input_key1's warehouse in step with the box.
        UC_input_key1.Set_CKname(cmbck.Text)
    End Sub

    Private Sub lbdispic_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbdispic.LinkClicked
        UC_ywdj_pic_list1.Visible = Not UC_ywdj_pic_list1.Visible
        lbdispic_text()
    End Sub

    ''' <summary>
    ''' Leaving either box tidies both: numbers are reformatted, anything else becomes 0, and then
    ''' the amount owed is recomputed.
    ''' </summary>
    Private Sub txtqlje_LostFocus(sender As Object, e As EventArgs) Handles txtqlje.LostFocus, txtysje.LostFocus
        If IsNumeric(txtqlje.Text) Then txtqlje.Text = CDec(txtqlje.Text).ToString(LOA_Str_dj_xsd) Else txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        If IsNumeric(txtysje.Text) Then txtysje.Text = CDec(txtysje.Text).ToString(LOA_Str_dj_xsd) Else txtysje.Text = 0.ToString(LOA_Str_dj_xsd)
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
    End Sub

    Private Sub 上移ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 上移ToolStripMenuItem.Click
        Dgv_Row_Move(-1)
    End Sub

    Private Sub 下移ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 下移ToolStripMenuItem.Click
        Dgv_Row_Move(1)
    End Sub

    Private Sub 从Excel文件导入商品信息数量单价折扣_Click(sender As Object, e As EventArgs) Handles 从Excel文件导入商品信息数量单价折扣.Click
        From_File_In("Excel")
    End Sub

    Private Sub 从mdb文件导入商品与单据ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 从mdb文件导入商品与单据ToolStripMenuItem.Click
        From_File_In("mdb")
    End Sub

    Private Sub 复制商品与单据到mdb文件ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制商品与单据到mdb文件ToolStripMenuItem.Click
        Dim Sp As New Class_SP
        Dim Bh(0) As String
        Dim i As Integer = -1
        ' Each line's code, quantity, price, discount and remark go to Dj_Copyinfo, and its code
        ' also goes to Bh. i stays -1 for an empty grid.
        For Each rowx As DataGridViewRow In DGV.Rows
            i += 1
            ReDim Preserve Sp.Dj_Copyinfo(i)
            Sp.Dj_Copyinfo(i).spbh = rowx.Cells("商品编号").Value
            Sp.Dj_Copyinfo(i).Sl = rowx.Cells("数量").Value
            Sp.Dj_Copyinfo(i).Dj = rowx.Cells("单价").Value
            Sp.Dj_Copyinfo(i).Zk = rowx.Cells("折扣").Value
            Sp.Dj_Copyinfo(i).Bz = rowx.Cells("备注").Value.ToString
            ReDim Preserve Bh(i)
            Bh(i) = rowx.Cells("商品编号").Value
        Next
        If i = -1 Then
            MessageBox.Show("没有商品可以复制！")
        Else
            Sp.导出商品与单据到MDB(Bh, True)
        End If
    End Sub

    Private Sub 复制商品编号ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看商品ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 复制商品名称ToolStripMenuItem.Click
        Dim opt_type As String = ""
        ' The clicked item decides which action DGV_Mouse_Right takes. Any other sender passes an
        ' empty type.
        If sender Is 查看商品ToolStripMenuItem Then opt_type = "查看商品"
        If sender Is 复制商品编号ToolStripMenuItem Then opt_type = "复制商品编号"
        If sender Is 复制商品名称ToolStripMenuItem Then opt_type = "复制商品名称"
        If sender Is 复制条形码ToolStripMenuItem Then opt_type = "复制条形码"
        DGV_Mouse_Right(DGV, opt_type)
    End Sub

    Private Sub 导入阿里巴巴导出的订单文件Excel格式文件ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导入阿里巴巴导出的订单文件Excel格式文件ToolStripMenuItem.Click
        Dim frm As New FrmFrom_xls_albb_dd_in
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub 将当前记录保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 将当前记录保存ToolStripMenuItem.Click
        ' Only code, quantity, price and discount are written. Reading back restores just these.
        Temp_DJ_Save("批发单临时保存.txt", DGV, New String() {"商品编号", "数量", "单价", "折扣"})
    End Sub

    Private Sub 读回保存的记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 读回保存的记录ToolStripMenuItem.Click
        ' The first record's price and discount decide for all. Con_NotVal there means the file
        ' carried none, so the input's price and a discount of 1 are used instead.
        If Temp_DJ_read(YwDj_Type.Pf_zsd, "批发单临时保存.txt") Then IN_Add_SP(IN_DJ(0) <> Con_NotVal, IN_ZK(0) <> Con_NotVal)
    End Sub

    Private Sub 显示销售历史ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 显示销售历史ToolStripMenuItem.Click
        显示销售历史ToolStripMenuItem.Checked = Not 显示销售历史ToolStripMenuItem.Checked
        ' The check is toggled by hand. The history grid is then shown or hidden and reloaded with
        ' the product last chosen.
        dgvxsjr.Visible = 显示销售历史ToolStripMenuItem.Checked
        Dgvxsjr_Load(Cur_Spbh, True)
    End Sub

    Private Sub 销售历史_对象_Click(sender As Object, e As EventArgs) Handles 销售历史_所有客户ToolStripMenuItem.Click, 销售历史_只显示当前客户ToolStripMenuItem.Click
        销售历史_所有客户ToolStripMenuItem.Checked = (sender Is 销售历史_所有客户ToolStripMenuItem)
        销售历史_只显示当前客户ToolStripMenuItem.Checked = (sender Is 销售历史_只显示当前客户ToolStripMenuItem)
        ' The clicked item is checked and the other cleared, so the pair acts as a radio choice.
        ' The history reloads at once.
        Dgvxsjr_Load(Cur_Spbh, True)
    End Sub

    Private Sub 销售历史_方式_Click(sender As Object, e As EventArgs) Handles 销售历史_汇总ToolStripMenuItem.Click, 销售历史_明细ToolStripMenuItem.Click
        销售历史_汇总ToolStripMenuItem.Checked = (sender Is 销售历史_汇总ToolStripMenuItem)
        销售历史_明细ToolStripMenuItem.Checked = (sender Is 销售历史_明细ToolStripMenuItem)
        ' Same radio handling as the customer pair, here for summary or detail.
        Dgvxsjr_Load(Cur_Spbh, True)
    End Sub

    ''' <summary>Profit of the lines: amount less cost (成本单价 × 数量); needs the right to see purchase prices.</summary>
    Private Sub 查看单据利润ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看单据利润ToolStripMenuItem.Click
        ' Example: a line of 10 at a cost of 6 against an amount of 80 gives 60 cost and 20
        ' profit. Cmp_Mll receives the amount and the profit.
        If OC_Check_Ygqx("查看进货价", True, "") = False Then Exit Sub
        Dim je, cbje As Decimal
        For Each r As DataGridViewRow In DGV.Rows
            je += OC_DbFiledVal_Ret_DecimalVal(r.Cells("金额").Value)
            cbje += OC_DbFiledVal_Ret_DecimalVal(r.Cells("数量").Value) * OC_DbFiledVal_Ret_DecimalVal(r.Cells("成本单价").Value)
        Next
        MessageBox.Show("合计金额: " & je.ToString(LOA_Str_dj_xsd) & vbCrLf & "合计成本: " & cbje.ToString(LOA_Str_dj_xsd) & vbCrLf & "毛利: " & (je - cbje).ToString(LOA_Str_dj_xsd) & vbCrLf & "毛利率: " & Cmp_Mll(je, je - cbje).ToString, "单据利润")
    End Sub

    Private Sub 查看本单的结算记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看本单的结算记录ToolStripMenuItem.Click
        Look_Dj_Js_History(YwDj_Type.Pf_zsd, Txtdjbh.Text)
    End Sub

    Private Sub 调整数量ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Chg_SL()
    End Sub
#End Region

End Class

' Sets up and fills the item grid of the Frmjh form. Dgv_init turns parallel column arrays into a
' DataTable, binds it to DGV through Class_Dgv, decides which columns may be edited, and then
' hands off to Check_Qx, which applies the price-viewing permission to both the grid and the text
' boxes. Items arrive in one of two ways. One at a time, check_samp_sp looks for an earlier row
' with the same 商品编号 and may raise its quantity with Add_SL or overwrite it with Replae_SL. In
' bulk, IN_Add_SP walks the imported IN_ arrays and passes each record to Add_row. Both quantity
' paths recompute the row amount, write a log record and report the old values to JE_Row_Chg.
Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyInData.Mdl_导入数据

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    Private Sub Dgv_init()
        ' Row_index is the index of the current column, not a count. It starts at 0 and is
        ' advanced after every entry except the last, so after the final entry it holds the last
        ' index (51, for 52 columns).
        Dim Row_index As Integer = 0

        ' Each line fills one slot in four parallel arrays: column name, data type, display flag
        ' and sort text. The arrays must already be at least 52 long, or these assignments go out
        ' of range. The order here becomes the DataTable column order.
        DGVCOL_name(Row_index) = "序号" : DGVCOL_Type(Row_index) = GetType(Integer) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "商品编号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "条形码" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "商品名称" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "规格型号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "单位" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "数量" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "单价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "折扣" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "金额" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "备注" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "序列号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "存放货架号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "商品生产日期" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "商品保质期" : DGVCOL_Type(Row_index) = GetType(Integer) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "商品保质期单位" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "商品到期日期" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "当前仓库库存" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1

        DGVCOL_name(Row_index) = "类别" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "货架号" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "产地" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "品牌" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "微商城分类" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1

        DGVCOL_name(Row_index) = "供应商" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = True : DGVCOL_Sort(Row_index) = "" : Row_index += 1

        ' From here on every column has display flag False, so the 24 columns above are the only
        ' ones passed as shown. The rest still exist in Dt and carry values for each row.
        DGVCOL_name(Row_index) = "总库存数" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "库存下限" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "零售价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "零售折扣" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "最低零售价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "会员价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "批发价1" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "批发价2" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "批发价3" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "促销价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "进货价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "最后进货价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "成本单价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "返点商品" : DGVCOL_Type(Row_index) = GetType(Boolean) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "返点率" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "代销商品" : DGVCOL_Type(Row_index) = GetType(Boolean) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "代销点数" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "积分商品" : DGVCOL_Type(Row_index) = GetType(Boolean) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "积分价" : DGVCOL_Type(Row_index) = GetType(Decimal) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "特价商品" : DGVCOL_Type(Row_index) = GetType(Boolean) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "生产日期" : DGVCOL_Type(Row_index) = GetType(Date) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "保质期" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "到期日期" : DGVCOL_Type(Row_index) = GetType(Date) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "建档时间" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "最后变更时间" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "最后进货时间" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        DGVCOL_name(Row_index) = "商品简介" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = "" : Row_index += 1
        ' The last entry has no increment, so Row_index stays on index 51 for the ReDim below.
        DGVCOL_name(Row_index) = "图片路径" : DGVCOL_Type(Row_index) = GetType(String) : DGVCOL_DispFlag(Row_index) = False : DGVCOL_Sort(Row_index) = ""

        ' ReDim Preserve with Row_index as the upper bound trims each array to exactly the columns
        ' set above and keeps their contents, so the GetUpperBound loop below creates one
        ' DataTable column per entry.
        ReDim Preserve DGVCOL_name(Row_index)
        ReDim Preserve DGVCOL_Type(Row_index)
        ReDim Preserve DGVCOL_DispFlag(Row_index)

        ' A new DataTable replaces any previous Dt on each call, so running Dgv_init again starts
        ' from an empty table.
        Dt = New DataTable
        Dim I As Integer
        For I = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(I), DGVCOL_Type(I))
        Next
        ' Class_Dgv receives the grid, the table and a table name built from the form and grid
        ' names. OC_Dt_To_Dgv is called only after all of these properties are set.
        With Class_Dgv
            .T_Add_NO = True
            .T_Dgv = DGV
            .T_Dt = Dt
            .T_RowHeadersVisible = True
            .T_SQLreader = Nothing
            .T_Sumcol_hjcols = {}
            .T_Sumcol_Text = ""
            .T_table_Name = Me.Name & "." & DGV.Name
            .T_DGVCOL_name = Get_DGVCOL_Name
            .T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag
            .OC_Dt_To_Dgv()
        End With
        ' ReadOnly on the whole grid is cleared first so the per-column settings below take
        ' effect.
        DGV.ReadOnly = False
        Dim J As Integer
        ' Header sorting is turned off on every column, so clicking a header cannot reorder rows.
        ' check_samp_sp, Add_SL and Replae_SL address rows by their position index.
        For J = 0 To DGV.Columns.Count - 1
            DGV.Columns(J).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Editing needs BtnSave to be both enabled and visible; otherwise the whole grid is
        ' read-only. 金额 is not in the editable list, so only code such as Add_SL and Replae_SL
        ' changes it.
        If BtnSave.Enabled And BtnSave.Visible Then '有编辑权限
            For J = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(J).Name
                    Case "数量", "单价", "折扣", "备注", "存放货架号", "商品生产日期", "商品保质期", "商品保质期单位", "商品到期日期", "序列号"
                        DGV.Columns(J).ReadOnly = False
                    Case Else
                        DGV.Columns(J).ReadOnly = True
                End Select
            Next
        Else
            DGV.ReadOnly = True
        End If
        ' Check_Qx runs after the column ReadOnly flags are set, so what Set_DGV_YgQx does is
        ' applied on top of them rather than overwritten by them. The back-colour call comes last
        ' and sees the final state.
        Check_Qx()
        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub

    Private Sub Check_Qx()
        ' Edit_Col lists price and amount columns and YC_Col lists stock columns. Both lists go to
        ' Set_DGV_YgQx together with the grid, and the handling of those columns is done there.
        Dim Edit_Col() As String = {"单价", "金额", "进货价", "最后进货价", "成本单价"}
        Dim YC_Col() As String = {"当前仓库库存", "总库存数"}
        MyProg.Mdl_公共子程序.Set_DGV_YgQx(DGV, Edit_Col, YC_Col)

        ' Both branches set every affected control, so calling Check_Qx again after a permission
        ' change leaves the form fully in the new state. Without 查看进货价, the four text boxes and
        ' the two boxes inside UC_input_key1 show "*" for each character, and the two labels and
        ' Panrec are hidden.
        If OC_Check_Ygqx("查看进货价", False, "") = False Then
            Me.txthjje.PasswordChar = "*"
            Me.txtyfje.PasswordChar = "*"
            Me.txtqlje.PasswordChar = "*"
            Me.txtyfzk.PasswordChar = "*"
            Me.lbgys_qkxx.Visible = False
            Me.lbgys_qkxx2.Visible = False

            Me.UC_input_key1.txtzk.PasswordChar = "*"
            Me.UC_input_key1.txtdj.PasswordChar = "*"

            Me.Panrec.Visible = False
        Else
            Me.txthjje.PasswordChar = ""
            Me.txtyfje.PasswordChar = ""
            Me.txtqlje.PasswordChar = ""
            Me.txtyfzk.PasswordChar = ""
            Me.lbgys_qkxx.Visible = True
            Me.lbgys_qkxx2.Visible = True

            Me.UC_input_key1.txtzk.PasswordChar = ""
            Me.UC_input_key1.txtdj.PasswordChar = ""
            Me.Panrec.Visible = True
        End If
    End Sub

    '判断添加商品是否已存在于列表中，并且处理
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        '0 不存在，1-数量累加，2-替换数量，3添加，4不处理
        Dim Proc_Flag As Integer = 0
        Dim I As Integer
        ' Rows are scanned from the bottom, so the most recently added duplicate is the one
        ' handled. For example, with the same code at rows 1 and 3, row 3 is chosen and the dialog
        ' shows it as row 4 (I + 1).
        For I = DGV.Rows.Count - 1 To 0 Step -1
            ' The code comparison ignores case, so "ab01" matches "AB01". Every row's 商品编号 cell
            ' must hold a value, since ToString on Nothing throws.
            If DGV.Rows(I).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper Then '存在相同商品
                ' The menu items are tested in order and the first checked one wins. If a
                ' duplicate is found but none is checked, the loop goes on to older rows and the
                ' result stays 0.
                If UC_input_key1.进行提示并选择处理方式ToolStripMenuItem.Checked = True Then
                    Dim frm As New frminput_samp_sp_proc(I + 1, DGV.Rows(I).Cells("数量").Value, Add_Row_Field.spbh, Add_Row_Field.sl, True)
                    If frm Is Nothing OrElse frm.IsDisposed = True Then Return -2
                    ' Any dialog result not listed here leaves Proc_Flag at 0, the same value as
                    ' when no duplicate exists.
                    Select Case frm.ShowDialog    '1-数量累加，2-替换数量，3添加，4不处理
                        Case Windows.Forms.DialogResult.OK '数量累加
                            Proc_Flag = 1
                        Case Windows.Forms.DialogResult.Yes '替换数量
                            Proc_Flag = 2
                        Case Windows.Forms.DialogResult.Abort '新增一行
                            Proc_Flag = 3
                        Case Windows.Forms.DialogResult.Cancel '不处理此行
                            Proc_Flag = 4
                    End Select
                    ' When chkAll is ticked, the chosen flag is passed to
                    ' UC_input_key1.Set_SampSp_Proc_Mode, reading the checkbox before frm is
                    ' disposed.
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

        ' Only flags 1 and 2 change the grid here. For 3 and 4 nothing is done in this function,
        ' and the caller acts on the returned value.
        Select Case Proc_Flag
            Case Is = 3 '添加
            Case Is = 1 '数量累加
                Add_SL(I, Add_Row_Field.sl)
            Case Is = 2 '替换数量
                Replae_SL(I, Add_Row_Field.sl)
        End Select
        Return Proc_Flag
    End Function
    '替换原数量
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal)
        ' The old quantity and amount are read before any cell is written, because JE_Row_Chg
        ' receives them afterwards together with the updated row.
        Dim Old_SL As Decimal = DGV.Rows(r).Cells("数量").Value
        Dim old_je As Decimal = DGV.Rows(r).Cells("金额").Value
        DGV.Rows(r).Cells("数量").Value = New_SL
        ' The amount is quantity × unit price × discount, with the discount used as a factor. For
        ' example, a new quantity of 5 at price 10 and discount 0.9 gives 45.
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value

        ' Sysrec_Add records the current time, OC_Curr_Gh, the item code, the name, and the old
        ' and new quantities before JE_Row_Chg is called.
        Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "采购进货-商品更改数量-编号:" & DGV.Rows(r).Cells("商品编号").Value.ToString & ",品名:" & DGV.Rows(r).Cells("商品名称").Value.ToString & ",原数量:" & Old_SL.ToString & ",新数量:" & New_SL.ToString)
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(r), Old_SL, old_je)
    End Sub
    '数量累加
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        Dim Old_SL As Decimal = DGV.Rows(r).Cells("数量").Value
        Dim old_je As Decimal = DGV.Rows(r).Cells("金额").Value
        ' For example, a row with quantity 3 that receives 2 becomes 5; with price 10 and discount
        ' 0.9, the amount recomputed below becomes 45.
        DGV.Rows(r).Cells("数量").Value = DGV.Rows(r).Cells("数量").Value + Add_SL
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value
        ' The logged new quantity is computed as Old_SL + Add_SL rather than read back from the
        ' cell. Both give the same value here.
        Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "采购进货-商品更改数量-编号:" & DGV.Rows(r).Cells("商品编号").Value.ToString & ",品名:" & DGV.Rows(r).Cells("商品名称").Value.ToString & ",原数量:" & Old_SL.ToString & ",新数量:" & (Old_SL + Add_SL).ToString)
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(r), Old_SL, old_je)
    End Sub
    ''' <summary>
    ''' Dj_Flag chooses whether each price comes from IN_DJ or from UC_input_key1.Get_Dj. Zk_Flag
    ''' chooses whether the discount comes from IN_ZK or is fixed at 1, meaning no reduction. The
    ''' function returns False as soon as Add_row fails, and records already added stay in the grid.
    ''' </summary>
    Public Function IN_Add_SP(ByVal Dj_Flag As Boolean, ByVal Zk_Flag As Boolean) As Boolean
        Dim Add_Row_Field As New _Ret_Input_Val

        ' IN_Rec_num is the last index, not a count, so IN_Rec_num = 2 adds three records. With -1
        ' the loop is skipped and True is returned.
        For i As Integer = 0 To IN_Rec_num
            Add_Row_Field.spbh = IN_spbh(i)
            Add_Row_Field.sl = IN_SL(i)
            If Zk_Flag = True Then
                Add_Row_Field.Zk = IN_ZK(i)
            Else
                Add_Row_Field.Zk = 1
            End If
            ' The item code is placed in the input box before Get_Dj is called and cleared after
            ' each Add_row, so during each pass the input control holds the code of the record
            ' being added.
            Me.UC_input_key1.TxtSpbh.Text = IN_spbh(i)
            If Dj_Flag = True Then
                Add_Row_Field.Dj = IN_DJ(i)
            Else
                Add_Row_Field.Dj = Me.UC_input_key1.Get_Dj()
            End If
            Add_Row_Field.Hjh = Sp.Get_Sp_Hjh(IN_spbh(i), OC_Curr_StoreName)
            Add_Row_Field.Bz = ""
            Dim bzq_Dw As String = "", hjh As String = ""
            Dim bzq As Integer
            Dim Scrq As Date
            Dim dqrq As Date

            ' Shelf life, its unit, and the production and expiry dates are read for the current
            ' store, OC_Curr_StoreName.
            Sp.Get_Sp_Bzq_rq_Hjh(IN_spbh(i), bzq, bzq_Dw, Scrq, dqrq, hjh, OC_Curr_StoreName)
            Add_Row_Field.Bzq = bzq
            Add_Row_Field.BzqDw = bzq_Dw
            Add_Row_Field.Scrq = Scrq
            Add_Row_Field.Dqrq = dqrq

            ' A shelf life of zero or less blanks both dates, so such items do not carry the dates
            ' returned by the lookup.
            If Add_Row_Field.Bzq <= 0 Then
                Add_Row_Field.Scrq = ""
                Add_Row_Field.Dqrq = ""
            End If

            ' The third argument is True only for the final record (i = IN_Rec_num), for example
            ' the third of three; earlier records pass False.
            If Add_row(Add_Row_Field, False, IIf(i = IN_Rec_num, True, False), True) = False Then Return False
            Me.UC_input_key1.TxtSpbh.Text = ""
        Next
        Return True
    End Function
End Class

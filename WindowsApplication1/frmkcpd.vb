Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyDJBH

''' <summary>
''' 库存盘点单: the counted quantity of each product line becomes its new stock in the chosen
''' warehouse. Saving writes the 盘点单 (Class_SP.PDD_ADD), sets the stock and adds the gain or
''' loss (盈亏) to 库存动态表.
''' </summary>
Public Class frmkcpd
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBmain As New Label
    Friend WithEvents Pan_btn As New Panel
    Friend WithEvents BtnSave As New Button
    Friend WithEvents Btncls As New Button
    Friend WithEvents Btndelrow As New Button
    Friend WithEvents BtnPrn As New Button
    Friend WithEvents Btnclose As New Button
    Friend WithEvents Pan_head As New Panel
    Friend WithEvents Txtdjbh As New TextBox
    Friend WithEvents DTPrq As New DateTimePicker
    Friend WithEvents cmbck As New ComboBox
    Friend WithEvents cmbdjbz As New ComboBox
    Friend WithEvents txthjsl As New TextBox
    Friend WithEvents txthjje As New TextBox
    Friend WithEvents txthjykje As New TextBox
    Friend WithEvents UC_input_key1 As New UC_input_key
    Friend WithEvents DGV As New DataGridView

    ''' <summary>
    ''' Number of a document brought in from the mini program; Save_dj deletes it there through
    ''' Wxxcx.MDL_wxxcx.deldj after a successful save, and "" means there is nothing to delete.
    ''' </summary>
    Public wxxcx_in_djbh As String = ""
    Private _Zf_Flag As Boolean
    ''' <summary>
    ''' Table behind DGV. Dgv_init replaces it with a new empty one, and Add_row and Del_Row change
    ''' the grid only through it, so its row order must match the grid's.
    ''' </summary>
    Private Dt As New DataTable
    ''' <summary>
    ''' Binds Dt to DGV in Dgv_init and renumbers 序号 after Del_Row.
    ''' </summary>
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Reads product name, stock and cost, and does every database write of Save_dj; its Kcdtb
    ''' member is reused as the buffer for each ledger row.
    ''' </summary>
    Private Sp As New Class_SP

    Sub New(ByVal Check_Qx_Flag As Boolean)
        InitializeComponent()
        ' Without 库存盘点_查看单据 the form closes at once.
        If Check_Qx_Flag AndAlso Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存盘点_查看单据", True, "") Then Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.Text = "库存盘点单"
        Me.Size = New Size(900, 600)
        Me.KeyPreview = True

        Pan_btn.Dock = DockStyle.Top : Pan_btn.Height = 40 : Pan_btn.BackColor = Color.Silver
        LBmain.Text = "库存盘点单" : LBmain.Font = New Font(LBmain.Font.FontFamily, 14, FontStyle.Bold)
        LBmain.SetBounds(8, 8, 220, 26)
        Dim X As Integer = 240
        For Each B As Button In {BtnSave, Btncls, Btndelrow, BtnPrn, Btnclose}
            B.SetBounds(X, 6, 80, 28) : X += 86
            Pan_btn.Controls.Add(B)
        Next
        BtnSave.Text = "保存" : Btncls.Text = "清空(F4)" : Btndelrow.Text = "删除行(F7)" : BtnPrn.Text = "打印" : Btnclose.Text = "关闭"
        Pan_btn.Controls.Add(LBmain)

        Pan_head.Dock = DockStyle.Top : Pan_head.Height = 66
        Add_Field("单据编号:", Txtdjbh, 8, 8, 150)
        Add_Field("盘点日期:", DTPrq, 250, 8, 150)
        Add_Field("盘点仓库:", cmbck, 490, 8, 150)
        Add_Field("单据备注:", cmbdjbz, 8, 36, 392)
        Add_Field("合计数量:", txthjsl, 490, 36, 60)
        Add_Field("盈亏金额:", txthjykje, 620, 36, 60)
        Add_Field("合计金额:", txthjje, 750, 36, 60)
        Txtdjbh.ReadOnly = True : txthjsl.ReadOnly = True : txthjje.ReadOnly = True : txthjykje.ReadOnly = True
        DTPrq.Format = DateTimePickerFormat.Custom : DTPrq.CustomFormat = "yyyy-MM-dd HH:mm:ss"

        UC_input_key1.Dock = DockStyle.Top
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False

        Me.Controls.Add(DGV)
        Me.Controls.Add(UC_input_key1)
        Me.Controls.Add(Pan_head)
        Me.Controls.Add(Pan_btn)
    End Sub

    ''' <summary>
    ''' Puts the caption at (L, T+4) and the control 66 px to its right, W wide and 22 high, in
    ''' Pan_head; the 4 px drop lines the label's text up with the control.
    ''' </summary>
    Private Sub Add_Field(ByVal Caption As String, ByVal C As Control, ByVal L As Integer, ByVal T As Integer, ByVal W As Integer)
        Dim Lb As New Label With {.Text = Caption, .AutoSize = True}
        Lb.Location = New Point(L, T + 4)
        C.SetBounds(L + 66, T, W, 22)
        Pan_head.Controls.Add(Lb)
        Pan_head.Controls.Add(C)
    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Prompt_Flag False: a new form starts empty without asking.
        Clear_val(False)
        UC_input_key1.Set_Windows_state(YwDj_Type.Pd_zsd)
        UC_input_key1.Set_DGV_name(Me.Name & ".盘点")
        ' Tells the input control the warehouse that Clear_val filled in; cmbck_TextChanged keeps
        ' it current afterwards.
        UC_input_key1.Set_CKname(cmbck.Text)
    End Sub

    Public Property ZF_Flag() As Boolean
        Get
            Return _Zf_Flag
        End Get
        Set(ByVal value As Boolean)
            _Zf_Flag = value
            ' The caption shows 【已作废】 only while the flag is set, and Prn_Dj prints 作废 from the
            ' same flag.
            LBmain.Text = IIf(_Zf_Flag, "库存盘点单【已作废】", "库存盘点单")
            Me.Text = LBmain.Text
        End Set
    End Property

    ''' <summary>
    ''' "查看" locks the form; "新增" needs the right to save a final stocktake and closes the form
    ''' (returning False) without it.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String, Optional ByVal Check_Qx_Flag As Boolean = True) As Boolean
        ' Runs for every state: without the right to change the document date, the date stays at
        ' the time Clear_val set.
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then
            DTPrq.Enabled = False
        End If
        Select Case _Work_State_str
            Case "查看"
                Lock_All()
            Case "新增"
                ' Check_Qx_Flag False skips this check; any state other than 查看 and 新增 changes
                ' nothing here.
                If Check_Qx_Flag AndAlso Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存盘点_存为正式单", False, "") Then
                    MsgBox("权限不够:您没有【库存盘点_存为正式单】的权限！")
                    Me.Close()
                    Return False
                End If
        End Select
        Return True
    End Function

    Private Sub Lock_All()
        BtnSave.Visible = False
        Btncls.Visible = False
        Btndelrow.Visible = False
        UC_input_key1.Visible = False
        cmbck.Enabled = False
        DTPrq.Enabled = False
        cmbdjbz.Enabled = False
        DGV.ReadOnly = True
    End Sub

    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        ' Asks only when something was entered; No leaves the grid and header untouched.
        If Prompt_Flag AndAlso DGV.Rows.Count > 0 Then
            If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        End If
        Dgv_init()
        ' The number shown here is only a preview: Save_dj fetches one again inside its
        ' transaction and writes that one back to Txtdjbh after the commit.
        Txtdjbh.Text = Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Pd_zsd, False, True)
        Mdl_填充.Fill_Ywdjbz(cmbdjbz)
        Mdl_填充.Fill_Ck(cmbck, YwDj_Type.Pd_zsd, False, True, True)
        DTPrq.Value = Now
        cmbdjbz.Text = ""
        ' Dgv_init emptied the grid, so this resets the three totals to zero.
        Sum_Hj()
    End Sub

    Private Sub Dgv_init()
        Dt = New DataTable
        Dt.Columns.Add("序号", GetType(Integer))
        Dt.Columns.Add("商品编号", GetType(String))
        Dt.Columns.Add("商品名称", GetType(String))
        Dt.Columns.Add("规格型号", GetType(String))
        Dt.Columns.Add("单位", GetType(String))
        Dt.Columns.Add("盘点前数量", GetType(Decimal))
        Dt.Columns.Add("盘点数量", GetType(Decimal))
        Dt.Columns.Add("盈亏数量", GetType(Decimal))
        Dt.Columns.Add("成本单价", GetType(Decimal))
        Dt.Columns.Add("盘点金额", GetType(Decimal))
        Dt.Columns.Add("盈亏金额", GetType(Decimal))
        Dt.Columns.Add("备注", GetType(String))
        ' Binds the new table to the grid; every row later added to Dt shows up as a grid row.
        Dj_Dt_To_Dgv(Class_Dgv, DGV, Dt, False, Me.Name & "." & DGV.Name, Nothing, Nothing)
        DGV.ReadOnly = False
        ' Turning sorting off keeps grid order equal to Dt order, which Add_row and Del_Row depend
        ' on; only the count and the remark can be typed in, everything else is computed or looked
        ' up.
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
            Col.ReadOnly = Not (Col.Name = "盘点数量" Or Col.Name = "备注")
        Next
        Set_DGV_YgQx(DGV, {"成本单价", "盘点金额", "盈亏金额"}, {"盘点前数量", "盈亏数量"})
    End Sub

    ''' <summary>
    ''' Adds one counted product; a product already listed gets the quantity added to its line.
    ''' An unknown product gives False.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val) As Boolean
        ' An empty product number counts as a failure, so 批量增加行 reports it.
        If Add_Row_Field.spbh Is Nothing OrElse Add_Row_Field.spbh = "" Then Return False
        For Each R As DataGridViewRow In DGV.Rows
            ' Case is ignored, so a lower-case entry adds to an upper-case line; a repeat scan
            ' adds its count, e.g. 5 counted and then 3 more gives 8.
            If R.Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper Then
                R.Cells("盘点数量").Value = OC_DbFiledVal_Ret_DecimalVal(R.Cells("盘点数量").Value) + Add_Row_Field.sl
                Row_Cmp(R)
                Return True
            End If
        Next
        Dim Spmc As String = "", Ggxh As String = "", Dw As String = ""
        ' An unknown product returns False before anything is added to Dt.
        If Not Sp.Get_Sp_mc_ggxh_dw(Add_Row_Field.spbh, Spmc, Ggxh, Dw) Then Return False
        Dim Nr As DataRow = Dt.NewRow
        Nr("序号") = Dt.Rows.Count + 1
        Nr("商品编号") = Add_Row_Field.spbh
        Nr("商品名称") = Spmc
        Nr("规格型号") = Ggxh
        Nr("单位") = Dw
        ' Book stock at the moment of entry; Save_dj reads it again, so stock that moves before
        ' the save is still counted right.
        Nr("盘点前数量") = Sp.Get_SP_KCSL(Add_Row_Field.spbh, cmbck.Text)
        Nr("盘点数量") = Add_Row_Field.sl
        Nr("成本单价") = Sp.Get_Sp_CBDj(Add_Row_Field.spbh)
        Nr("备注") = IIf(Add_Row_Field.Bz Is Nothing, "", Add_Row_Field.Bz)
        ' Row_Cmp below takes the grid's last row as this new line, which holds while the grid
        ' shows Dt's rows in order.
        Dt.Rows.Add(Nr)
        Row_Cmp(DGV.Rows(DGV.Rows.Count - 1))
        ' Only new lines are logged; a count added to an existing line is not.
        Sysrec_Add(Now, OC_Curr_Gh, "库存盘点-录入商品-商品编号:" & Add_Row_Field.spbh & ",盘点数量:" & Add_Row_Field.sl.ToString)
        Return True
    End Function

    ''' <summary>Works out a line's gain or loss from its counted and its book quantity, then the totals.</summary>
    Private Sub Row_Cmp(ByVal R As DataGridViewRow)
        Dim Sl As Decimal = OC_DbFiledVal_Ret_DecimalVal(R.Cells("盘点数量").Value)
        Dim Pdqsl As Decimal = OC_DbFiledVal_Ret_DecimalVal(R.Cells("盘点前数量").Value)
        Dim Cbdj As Decimal = OC_DbFiledVal_Ret_DecimalVal(R.Cells("成本单价").Value)
        ' With 盘点前数量 10, 盘点数量 7 and 成本单价 5: 盈亏数量 is -3, 盘点金额 35 and 盈亏金额 -15; a loss comes out
        ' negative and a gain positive.
        R.Cells("盈亏数量").Value = Sl - Pdqsl
        R.Cells("盘点金额").Value = Sl * Cbdj
        R.Cells("盈亏金额").Value = (Sl - Pdqsl) * Cbdj
        ' Totals are rebuilt from all rows each time, so callers need not keep them up to date.
        Sum_Hj()
    End Sub

    Private Sub Sum_Hj()
        Dim Hjsl, Hjje, Hjykje As Decimal
        ' Blank cells count as 0 through OC_DbFiledVal_Ret_DecimalVal; the quantity uses the
        ' number format, the amounts LOA_Str_dj_xsd.
        For Each R As DataGridViewRow In DGV.Rows
            Hjsl += OC_DbFiledVal_Ret_DecimalVal(R.Cells("盘点数量").Value)
            Hjje += OC_DbFiledVal_Ret_DecimalVal(R.Cells("盘点金额").Value)
            Hjykje += OC_DbFiledVal_Ret_DecimalVal(R.Cells("盈亏金额").Value)
        Next
        txthjsl.Text = Hjsl.ToString(OC_format_Num)
        txthjje.Text = Hjje.ToString(LOA_Str_dj_xsd)
        txthjykje.Text = Hjykje.ToString(LOA_Str_dj_xsd)
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        ' Only a changed count needs recalculation; 备注 is the only other editable column.
        If DGV.Columns(e.ColumnIndex).Name = "盘点数量" Then Row_Cmp(DGV.Rows(e.RowIndex))
    End Sub

    ''' <summary>
    ''' Adds every entry of Ret_Input_Val as a line; with Prompt_Flag the products that could not
    ''' be added are reported.
    ''' </summary>
    Sub 批量增加行(ByVal Prompt_Flag As Boolean)
        Dim i As Integer
        ' Starts a fresh error list for this batch; each failed entry is recorded with its 1-based
        ' position, e.g. the third entry as 3.
        InData_Err_Init()
        For i = 0 To Ret_Input_Val.GetUpperBound(0)
            If Add_row(Ret_Input_Val(i)) = False Then InData_Err_AddRec(Ret_Input_Val(i).Sou_Text, i + 1)
        Next
        ' Scrolls to the last line so the newest entry is in view.
        If DGV.Rows.Count > 0 Then DGV.FirstDisplayedScrollingRowIndex = DGV.Rows.Count - 1
        If Prompt_Flag Then InData_Err_Disp_Report(Ret_Input_Val.GetUpperBound(0), "")
    End Sub

    Private Sub UC_input_key1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles UC_input_key1.KeyDown
        ' A key press with both the input box and the first pending entry empty adds nothing.
        If UC_input_key1.TxtSpbh.Text = "" AndAlso Ret_Input_Val(0).spbh = "" Then Exit Sub
        批量增加行(False)
    End Sub

    ''' <summary>
    ''' A batch started by mouse reports its failures; one started by a key press does not.
    ''' </summary>
    Private Sub UC_input_key1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles UC_input_key1.MouseClick
        批量增加行(True)
    End Sub

    Private Sub cmbck_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbck.TextChanged
        ' Only the input control follows the warehouse; the book quantities of lines already
        ' listed stay as read, and Save_dj re-reads them for the warehouse selected at save time.
        UC_input_key1.Set_CKname(cmbck.Text)
    End Sub

    ''' <summary>
    ''' Creates and saves, without asking, a stocktake of one product in warehouse CK that sets its
    ''' stock to NewSL. Returns the new document number, or "" when it was not saved.
    ''' </summary>
    Public Function Cread_New_dj_ToChgSL(ByVal CK As String, ByVal Spbh As String, ByVal NewSL As Decimal) As String
        ' Empties the grid without asking, so whatever the form held is dropped.
        Dgv_init()
        cmbck.Text = CK
        cmbdjbz.Text = "更改库存数量"
        ' Overwrites the shared input buffer with this single entry.
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = Spbh
        Ret_Input_Val(0).sl = NewSL
        Ret_Input_Val(0).Bz = ""
        ' For stock 12 and NewSL 10 the line is counted 10 with 盈亏数量 -2, and saving sets the stock
        ' to 10.
        If Not Add_row(Ret_Input_Val(0)) Then
            MsgBox("商品编号:【" & Spbh & "】不存在！")
            Return ""
        End If
        ' Prompt_Flag False: no success message and no print question, though failure messages
        ' still appear.
        Dim Djbh As String = Save_dj(False)
        ' A saved document leaves the grid empty, so disposing the form asks nothing.
        If Djbh <> "" Then Dgv_init()
        Return Djbh
    End Function

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        ' A successful save resets the form for the next stocktake; a failure keeps the lines for
        ' another try.
        If Save_dj(True) <> "" Then Clear_val(False)
    End Sub

    ''' <summary>
    ''' Saves the document in one transaction: the book quantity of each line is read again, the
    ''' line goes to 盘点单, the stock becomes the counted quantity and the gain or loss is written
    ''' to 库存动态表. Returns the document number, or "" when nothing was saved.
    ''' </summary>
    Private Function Save_dj(ByVal Prompt_Flag As Boolean) As String
        ' Commits a count still being edited so its value is saved and counted.
        DGV.EndEdit()
        If DGV.Rows.Count = 0 Then
            MessageBox.Show("请先在表格中添加商品!")
            Return ""
        End If
        If cmbck.Text = "" Then
            MessageBox.Show("请选择盘点仓库!")
            Return ""
        End If
        ' Check_JZ_Date decides whether the chosen date may still be booked; False stops before
        ' any transaction.
        If Not Check_JZ_Date(DTPrq.Value) Then Return ""

        ' The day comes from the picker and the time from the clock at save time.
        Dim Rq As Date = CDate(DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time))
        Dim PDD(DGV.Rows.Count - 1) As MyDJ.Mdl_金额_收款单_付款单._DJStruct_PDD
        ' Set right after BeginTransaction and cleared only after Commit, so every Return "" and
        ' every exception inside the Try before the commit leaves it True and Finally rolls back.
        Dim Tran_State As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Try
            CNmain.BeginTransaction()
            Tran_State = True
            Dim Djbh As String = Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Pd_zsd, True, True)
            If Djbh = "" Then Return ""
            For i As Integer = 0 To DGV.Rows.Count - 1
                Dim R As DataGridViewRow = DGV.Rows(i)
                ' Book quantity is re-read inside the transaction for the warehouse chosen now;
                ' Row_Cmp then updates the line's gain, its amounts and the totals on screen.
                R.Cells("盘点前数量").Value = Sp.Get_SP_KCSL(R.Cells("商品编号").Value.ToString, cmbck.Text)
                Row_Cmp(R)
                PDD(i).djbh = Djbh
                PDD(i).Djzt = YwDj_Zt.YXDJ
                PDD(i).Rq = Rq
                PDD(i).Ck = cmbck.Text
                PDD(i).PD_MODE = "盘点"
                PDD(i).Gh = OC_Curr_Gh
                PDD(i).StoreName = OC_Curr_StoreName
                PDD(i).Jqbh = OC_Curr_jqbh
                PDD(i).DjBz = cmbdjbz.Text
                PDD(i).Spbh = R.Cells("商品编号").Value.ToString
                PDD(i).Cbdj = OC_DbFiledVal_Ret_DecimalVal(R.Cells("成本单价").Value)
                PDD(i).sl = OC_DbFiledVal_Ret_DecimalVal(R.Cells("盘点数量").Value)
                ' Amounts are recomputed from the unit cost rather than read from the grid, e.g.
                ' cost 5, count 7, book 10 give je 35, Pdqje 50, Yksl -3, Ykje -15.
                PDD(i).je = PDD(i).Cbdj * PDD(i).sl
                PDD(i).Pdqsl = OC_DbFiledVal_Ret_DecimalVal(R.Cells("盘点前数量").Value)
                PDD(i).Pdqje = PDD(i).Cbdj * PDD(i).Pdqsl
                PDD(i).Yksl = PDD(i).sl - PDD(i).Pdqsl
                PDD(i).Ykje = PDD(i).Cbdj * PDD(i).Yksl
                PDD(i).bz = OC_DbFiledVal_Ret_StrVal(R.Cells("备注").Value)
            Next
            ' Totals need every line, so they are summed in this pass and copied into every line
            ' in the next pass before any line is written.
            Dim Hj As MyDJ.Mdl_金额_收款单_付款单._DJStruct_PDD = Nothing
            For Each Line As MyDJ.Mdl_金额_收款单_付款单._DJStruct_PDD In PDD
                Hj.Hjsl += Line.sl : Hj.Hjje += Line.je
                Hj.HjPdqsl += Line.Pdqsl : Hj.HjPdqje += Line.Pdqje
                Hj.HjYksl += Line.Yksl : Hj.HjYkje += Line.Ykje
            Next
            For i As Integer = 0 To PDD.GetUpperBound(0)
                PDD(i).Hjsl = Hj.Hjsl : PDD(i).Hjje = Hj.Hjje
                PDD(i).HjPdqsl = Hj.HjPdqsl : PDD(i).HjPdqje = Hj.HjPdqje
                PDD(i).HjYksl = Hj.HjYksl : PDD(i).HjYkje = Hj.HjYkje
                If Not Sp.PDD_ADD(PDD(i), YwDj_Type.Pd_zsd) Then Return ""
                ' The stock becomes the counted quantity; the ledger row carries the change.
                If Not Sp.SPKC_Chg(PDD(i).Spbh, PDD(i).Ck, PDD(i).sl) Then Return ""
                ' Sp.Kcdtb is shared between lines; every field is set again on each pass so
                ' nothing carries over from the previous line.
                Sp.Kcdtb.djbh = Djbh
                Sp.Kcdtb.dwbh = ""
                Sp.Kcdtb.dwmc = ""
                Sp.Kcdtb.rq = Rq
                Sp.Kcdtb.ywlx = YwDj_Type.Pd_zsd
                Sp.Kcdtb.ck = PDD(i).Ck
                Sp.Kcdtb.spbh = PDD(i).Spbh
                ' The ledger row records only the change, e.g. -3 units and -15, not the counted
                ' quantity.
                Sp.Kcdtb.sl = PDD(i).Yksl
                Sp.Kcdtb.dj = PDD(i).Cbdj
                Sp.Kcdtb.je = PDD(i).Ykje
                Sp.Kcdtb.cbdj = PDD(i).Cbdj
                Sp.Kcdtb.cbje = PDD(i).Ykje
                Sp.Kcdtb.gh = PDD(i).Gh
                Sp.Kcdtb.ywy = ""
                Sp.Kcdtb.fdl = 0
                Sp.Kcdtb.fdje = 0
                Sp.Kcdtb.StoreName = PDD(i).StoreName
                Sp.Kcdtb.Jqbh = PDD(i).Jqbh
                If Not Sp.kcdtb_add(Sp.Kcdtb) Then Return ""
            Next
            ' Written inside the transaction, so a failed history entry undoes the whole save.
            If Not Dj_Operation_History_Add(YwDj_Type.Pd_zsd, Djbh, "保存单据", "") Then Return ""
            CNmain.Commit()
            Tran_State = False
            ' Shows the number actually taken and the stored date with its time.
            Txtdjbh.Text = Djbh
            DTPrq.Value = Rq
            ' Deleted only after the commit, so a failed save leaves the mini program document in
            ' place.
            If wxxcx_in_djbh <> "" Then Wxxcx.MDL_wxxcx.deldj(wxxcx_in_djbh)
            Sysrec_Add(Now, OC_Curr_Gh, "库存盘点-单据保存-正式单-单号:" & Djbh & ",仓库:" & cmbck.Text)
            Me.Cursor = Cursors.Default
            ' With Prompt_Flag False, as from Cread_New_dj_ToChgSL, the save is silent.
            If Prompt_Flag Then
                MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Djbh)
                If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Prn_Dj(YwDj_Type.Pd_zsd, "", False, "")
            End If
            Return Djbh
        Catch ex As Exception
            ' An exception before the commit leaves Tran_State True, so Finally rolls back after
            ' this message.
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            Me.Cursor = Cursors.Default
            If Tran_State Then CNmain.Rollback()
        End Try
    End Function

    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim dt_HZ As DataTable = Nothing
        ' dt_HZ goes in as Nothing and comes back as the header table the fields below are added
        ' to.
        Dim myds As DataSet = Dj_Prn_DataSet(DGV, dt_HZ)
        Dt_Add_ColAndVal_Str(dt_HZ, "业务类型", Djtype)
        ' Values come from the form as shown, so printing before saving prints the previewed
        ' number.
        Dt_Add_ColAndVal_Str(dt_HZ, "单据编号", Txtdjbh.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "制单工号", OC_Curr_Gh)
        Dt_Add_ColAndVal_Str(dt_HZ, "门店名称", OC_Curr_StoreName)
        Dt_Add_ColAndVal_Str(dt_HZ, "机器编号", OC_Curr_jqbh)
        Dt_Add_ColAndVal_Str(dt_HZ, "是否作废", IIf(Not ZF_Flag, "", "作废"))
        Dt_Add_ColAndVal_Str(dt_HZ, "制单日期", DTPrq.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(dt_HZ, "制单日期时间", DTPrq.Value.ToString(OC_format_DateTime))
        Dt_Add_ColAndVal_Str(dt_HZ, "仓库", cmbck.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "单据备注", cmbdjbz.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "合计数量", txthjsl.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "合计金额", txthjje.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "合计盈亏金额", txthjykje.Text)
        ' The print count shown is the stored count plus one, for the print being made now.
        Dt_Add_ColAndVal_Str(dt_HZ, "打印次数", Ywdj_Prn_Flag_read(YwDj_Type.Pd_zsd, Txtdjbh.Text) + 1)
        Dj_Prn_Report(myds, DGV, LOC_Str_PrnFile_pd, Djtype, YwDj_Type.Pd_zsd, Txtdjbh.Text, _PrinterName, _Edit_Flag, _FrxFilename)
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrn.Click
        ' An empty grid is not printed.
        If DGV.Rows.Count = 0 Then
            MessageBox.Show("请先在表格中添加商品!")
            Exit Sub
        End If
        Prn_Dj(YwDj_Type.Pd_zsd, "", False, "")
    End Sub

    Private Sub Btncls_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btncls.Click
        Clear_val(True)
    End Sub

    Private Sub Del_Row()
        If DGV.CurrentRow Is Nothing Then Exit Sub
        ' Removes from Dt by grid index, relying on the grid showing Dt's rows in order; 序号 is
        ' then renumbered so it runs 1, 2, 3 again.
        Dt.Rows.RemoveAt(DGV.CurrentRow.Index)
        Class_Dgv.OC_Dgv_XH_rewrite()
        Sum_Hj()
    End Sub

    Private Sub Btndelrow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btndelrow.Click
        Del_Row()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub frmkcpd_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see these keys first; F4 and F7 act only while their buttons
        ' are visible, so a form locked by Lock_All ignores them.
        Select Case e.KeyCode
            Case Keys.F1
                If UC_input_key1.Visible Then UC_input_key1.TxtSpbh.Focus()
            Case Keys.F4
                If Btncls.Visible Then Clear_val(True)
            Case Keys.F7
                If Btndelrow.Visible Then Del_Row()
        End Select
    End Sub

    Private Sub frmkcpd_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Asks only when prompting is enabled, the form is editable and lines remain; after a save
        ' the grid is empty, so the form closes without a question.
        If Close_Window_Prompt_Flag AndAlso BtnSave.Visible AndAlso DGV.Rows.Count > 0 Then
            If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Logged whenever the close goes ahead, but not when the user cancels it.
        Sysrec_Add(Now, OC_Curr_Gh, "库存盘点-关闭")
    End Sub
End Class

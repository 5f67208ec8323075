' Records a member spending points, optionally exchanging up to four items, and prints the
' resulting slip. When the card field loses focus, Get_Hyxx shows the name and available points,
' and cmp_jfhgds fills the points to use as the sum of quantity times each item's points label,
' which Disp_Spinfo keeps current. btnok_Click runs Check_Save_conditon first, because it fills
' the shared IN_Rec_num, IN_spbh and IN_SL item lists that the save step then reads. It then
' passes the points as a negative amount to HY.Jf_Add_Dec. After a successful save the inputs lock
' until btnnew_Click calls clear_val, and Prn_Dj builds a DataSet for a FastReport slip.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyInData

Public Class frmhyxx_jf_use
    Private HY As New Class_hy
    Private SP As New Class_SP
    ''' <summary>
    ''' When True, a successful save ends with DialogResult.OK and closes the form; otherwise the
    ''' locked form stays open for printing.
    ''' </summary>
    Private Just_close_Flag As Boolean = False
    ''' <summary>
    ''' If the permission check fails, Close is called and the sub returns before the flag is
    ''' stored, so Just_close_Flag keeps its default False.
    ''' </summary>
    Public Sub New(ByVal Just_close_Flag As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("管理会员积分", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

        Me.Just_close_Flag = Just_close_Flag
    End Sub
    ''' <summary>
    ''' clear_val re-enables DTPrq, so the date-permission check has to come after it or the lock
    ''' would be undone.
    ''' </summary>
    Private Sub frmhyxx_jf_add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clear_val()
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then
            DTPrq.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The name, available-points and points-to-use boxes are blanked first, so every False return
    ''' leaves them empty. An empty card number returns False with no message.
    ''' </summary>
    Public Function Get_Hyxx() As Boolean
        Try
            TxTxm.Text = ""
            txtkyjf.Text = ""
            txtjf.Text = ""
            If txthykh.Text = "" Then
                Return False
            End If
            If Not HY.is_Exist_hykh(txthykh.Text) Then
                MessageBox.Show("会员卡号不存在，请检查！")
                Return False
            End If
            If HY.Is_Stop_Flag(txthykh.Text) Then
                MessageBox.Show("当前会员已被停用，不可以使用！")
                Return False
            End If
            TxTxm.Text = HY.HY_Read_xm(txthykh.Text)
            Dim jf As Decimal = HY.HY_Read_jf_kyuse(txthykh.Text)
            ' Con_NotVal is the sentinel HY_Read_jf_kyuse is compared against; on it the method
            ' returns False with the boxes still blank.
            If jf = MyVal.Mdl_全局常量.Con_NotVal Then Return False
            txtkyjf.Text = jf.ToString(OC_format_Num)
            ' The points box becomes read-only only when LOA_int_hy_use_jf_not_edit is 1; any
            ' other value leaves it editable.
            txtjf.ReadOnly = IIf(LOA_int_hy_use_jf_not_edit = 1, True, False)
            Return True
        Catch ex As Exception
            MessageBox.Show("读取会员信息有误！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the form to its fresh-entry state: every input is enabled, printing is disabled and
    ''' each item row is reset. It does not clear the card number; btnnew_Click does that itself.
    ''' </summary>
    Private Sub clear_val()
        TxTxm.Text = ""
        txtkyjf.Text = ""
        txtjf.Text = ""
        Fill_Ywdjbz(Me.cmbbz)
        DTPrq.Value = Now
        Fill_Ck(Me.cmbck, Mdl_全局变量.YwDj_Type.Lsd, False, True, True)

        Me.BtnSelect_hykh.Enabled = True
        Me.txthykh.Enabled = True
        Me.txtjf.Enabled = True
        Me.DTPrq.Enabled = True
        Me.cmbbz.Enabled = True
        Me.cmbck.Enabled = True
        Me.cmbbz.Text = ""
        Me.txtspbh1.Enabled = True
        Me.BtnSelect_sp1.Enabled = True
        Me.txtSL1.Enabled = True
        Me.txtspbh2.Enabled = True
        Me.BtnSelect_sp2.Enabled = True
        Me.txtSL2.Enabled = True
        Me.txtspbh3.Enabled = True
        Me.BtnSelect_sp3.Enabled = True
        Me.txtSL3.Enabled = True
        Me.txtspbh4.Enabled = True
        Me.BtnSelect_sp4.Enabled = True
        Me.txtSL4.Enabled = True

        Me.btnok.Enabled = True
        Me.btnprn.Enabled = False

        Me.cmbbz.Text = ""
        Me.txtspbh1.Text = ""
        ' Quantities default to "1", so picking an item contributes its full per-item points to
        ' cmp_jfhgds without further typing.
        Me.txtSL1.Text = "1"
        Me.lbspinfo1.Text = ""
        Me.lbjfhgds1.Text = ""
        Me.txtspbh2.Text = ""
        Me.txtSL2.Text = "1"
        Me.lbspinfo2.Text = ""
        Me.lbjfhgds2.Text = ""
        Me.txtspbh3.Text = ""
        Me.txtSL3.Text = "1"
        Me.lbspinfo3.Text = ""
        Me.lbjfhgds3.Text = ""
        Me.txtspbh4.Text = ""
        Me.txtSL4.Text = "1"
        Me.lbspinfo4.Text = ""
        Me.lbjfhgds4.Text = ""
        Me.txtjf.Text = ""

    End Sub
    ''' <summary>
    ''' Cancel tells a caller using ShowDialog that nothing was saved by this button.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the posting date, validates, then optionally records the item exchange, and only then
    ''' deducts the points. Any failed step leaves the points untouched.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click


        Try
            ' Disabled while saving to block a second click. The Finally block re-enables it on
            ' every path out of the Try, including the Exit Sub ones.
            Me.btnok.Enabled = False

            If Not Check_JZ_Date(Me.DTPrq.Value) Then
                Exit Sub
            End If

            If Not Check_Save_conditon() Then Exit Sub

            Dim SongPin_lsdh As String = ""
            ' IN_Rec_num was just set by Check_Save_conditon. -1 means no item rows, so no
            ' exchange document is created.
            If IN_Rec_num <> -1 Then
                Dim OBJ_frmqt As New frmqt(True)
                SongPin_lsdh = OBJ_frmqt.Hyxx_jf_Use(Me.cmbck.Text, Me.txthykh.Text, 2)
                ' An empty number from frmqt.Hyxx_jf_Use aborts the save before any points are
                ' deducted.
                If SongPin_lsdh = "" Then
                    Exit Sub
                End If
            End If

            ' Check_Save_conditon has already confirmed this text is numeric and positive.
            ' Negating it makes the call a deduction, e.g. "150" is posted as -150.
            Dim jf As Decimal = CDec(Me.txtjf.Text)
            ' The remark is the chosen note, plus a suffix with the exchange document number when
            ' items were recorded.
            If HY.Jf_Add_Dec(Me.txthykh.Text, jf * -1, Me.DTPrq.Value, Class_hy.Jf_Add_Dec_Ywlx.UseJf, Me.cmbbz.Text & IIf(SongPin_lsdh <> "", ",赠送商品，零售单号:" & SongPin_lsdh, ""), True) = False Then
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("保存出错！" & vbCrLf & ex.Message)
            Exit Sub
        Finally
            Me.btnok.Enabled = True
        End Try

        ' Reached only when the Try finished without an Exit Sub. The inputs are locked so the
        ' saved entry can't be edited and re-saved; btnnew_Click unlocks them.
        Me.BtnSelect_hykh.Enabled = False
        Me.txthykh.Enabled = False
        Me.txtjf.Enabled = False
        Me.DTPrq.Enabled = False
        Me.cmbbz.Enabled = False
        Me.txtspbh1.Enabled = False
        Me.BtnSelect_sp1.Enabled = False
        Me.txtSL1.Enabled = False
        Me.txtspbh2.Enabled = False
        Me.BtnSelect_sp2.Enabled = False
        Me.txtSL2.Enabled = False
        Me.txtspbh3.Enabled = False
        Me.BtnSelect_sp3.Enabled = False
        Me.txtSL3.Enabled = False
        Me.txtspbh4.Enabled = False
        Me.BtnSelect_sp4.Enabled = False
        Me.txtSL4.Enabled = False
        Me.cmbck.Enabled = False

        ' Disabled again here because the Finally block above has just re-enabled it.
        Me.btnok.Enabled = False
        Me.btnprn.Enabled = True
        If MsgBox("保存操作完成,您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Prn_Dj(1, False, "", False)
        End If
        If Me.Just_close_Flag = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Validation order: points, then item rows, then warehouse, then card status, then per-member
    ''' item restrictions, then the final store check. The first failure shows its message and
    ''' returns False.
    ''' </summary>
    Private Function Check_Save_conditon() As Boolean
        Dim HkJf As Decimal = 0
        ' If the available-points box isn't numeric, HkJf stays 0 and any positive amount fails
        ' the next check.
        If IsNumeric(Me.txtkyjf.Text) Then HkJf = Me.txtkyjf.Text
        Dim UseJf As Decimal = 0
        If IsNumeric(Me.txtjf.Text) Then
            UseJf = Me.txtjf.Text
            If UseJf <= 0 Then
                MessageBox.Show("使用的积分数要求大于零！")
                Return False
            End If
            ' E.g. with 200 available, 250 is rejected and 200 passes; 0 or a negative value was
            ' already rejected above.
            If UseJf > HkJf Then
                MessageBox.Show("使用的积分不能超出【当前可用积分】！")
                Return False
            End If
        Else
            MessageBox.Show("请录入要使用的积分数，要求是数值！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        ' Rebuilds the shared item lists from scratch. Each non-empty code row is validated and
        ' appended, growing the arrays by one with ReDim Preserve. E.g. if rows 1 and 3 are
        ' filled, IN_Rec_num ends at 1, with row 1 at index 0 and row 3 at index 1.
        IN_Rec_num = -1

        If Me.txtspbh1.Text <> "" Then
            ' A failure on a later row returns with the lists holding only the rows added so far.
            ' btnok_Click stops in that case, so they are not used.
            If Check_SP(Me.txtspbh1.Text, Me.txtSL1.Text) = False Then Return False
            IN_Rec_num = IN_Rec_num + 1
            ReDim Preserve IN_spbh(IN_Rec_num)
            ReDim Preserve IN_SL(IN_Rec_num)
            IN_spbh(IN_Rec_num) = Me.txtspbh1.Text
            IN_SL(IN_Rec_num) = CDec(Me.txtSL1.Text)
        End If
        If Me.txtspbh2.Text <> "" Then
            If Check_SP(Me.txtspbh2.Text, Me.txtSL2.Text) = False Then Return False
            IN_Rec_num = IN_Rec_num + 1
            ReDim Preserve IN_spbh(IN_Rec_num)
            ReDim Preserve IN_SL(IN_Rec_num)
            IN_spbh(IN_Rec_num) = Me.txtspbh2.Text
            IN_SL(IN_Rec_num) = CDec(Me.txtSL2.Text)
        End If
        If Me.txtspbh3.Text <> "" Then
            If Check_SP(Me.txtspbh3.Text, Me.txtSL3.Text) = False Then Return False
            IN_Rec_num = IN_Rec_num + 1
            ReDim Preserve IN_spbh(IN_Rec_num)
            ReDim Preserve IN_SL(IN_Rec_num)
            IN_spbh(IN_Rec_num) = Me.txtspbh3.Text
            IN_SL(IN_Rec_num) = CDec(Me.txtSL3.Text)
        End If
        If Me.txtspbh4.Text <> "" Then
            If Check_SP(Me.txtspbh4.Text, Me.txtSL4.Text) = False Then Return False
            IN_Rec_num = IN_Rec_num + 1
            ReDim Preserve IN_spbh(IN_Rec_num)
            ReDim Preserve IN_SL(IN_Rec_num)
            IN_spbh(IN_Rec_num) = Me.txtspbh4.Text
            IN_SL(IN_Rec_num) = CDec(Me.txtSL4.Text)
        End If
        ' A warehouse is required only when at least one item row was collected.
        If IN_Rec_num <> -1 Then
            If Me.cmbck.Text = "" Then
                MessageBox.Show("请先选择一个出货仓库!")
                Return False
            End If
        End If

        If Not HY.is_Exist_hykh(Me.txthykh.Text) Then
            MessageBox.Show("会员卡号:" & Me.txthykh.Text & " 不存在,请重新录入卡号！")
            Return False
        End If
        If HY.Is_Stop_Flag(Me.txthykh.Text) = True Then
            MessageBox.Show("当前会员已被停用，不可以使用！")
            Return False
        End If
        ' The per-item restriction check runs only when HY.Is_Xgsp_Flag is True for this card, and
        ' only for rows that have a code.
        If HY.Is_Xgsp_Flag(Me.txthykh.Text) Then
            If Me.txtspbh1.Text <> "" Then
                If HY.Check_Xgsp_spbh(Me.txthykh.Text, Me.txtspbh1.Text) = False Then
                    MessageBox.Show("当前会员设置了限购条件，此商品:" & Me.txtspbh1.Text & " 不可兑换！")
                    Return False
                End If
            End If
            If Me.txtspbh2.Text <> "" Then
                If HY.Check_Xgsp_spbh(Me.txthykh.Text, Me.txtspbh2.Text) = False Then
                    MessageBox.Show("当前会员设置了限购条件，此商品:" & Me.txtspbh2.Text & " 不可兑换！")
                    Return False
                End If
            End If
            If Me.txtspbh3.Text <> "" Then
                If HY.Check_Xgsp_spbh(Me.txthykh.Text, Me.txtspbh3.Text) = False Then
                    MessageBox.Show("当前会员设置了限购条件，此商品:" & Me.txtspbh3.Text & " 不可兑换！")
                    Return False
                End If
            End If
            If Me.txtspbh4.Text <> "" Then
                If HY.Check_Xgsp_spbh(Me.txthykh.Text, Me.txtspbh4.Text) = False Then
                    MessageBox.Show("当前会员设置了限购条件，此商品:" & Me.txtspbh4.Text & " 不可兑换！")
                    Return False
                End If
            End If
        End If
        ' This check shows no message of its own before returning False.
        If HY.HY_check_sotrename_allow_use(Me.txthykh.Text, True) = False Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Rejects a non-numeric quantity, a quantity above OC_Max_Val, or an unknown code. It also
    ''' returns False without a message of its own when SP_Read_Stop_state returns True. The local
    ''' SP hides the form's SP field.
    ''' </summary>
    Private Function Check_SP(ByVal spbh As String, ByVal StrSL As String) As Boolean
        If IsNumeric(StrSL) = False Then
            MessageBox.Show("数量:" & StrSL & " 录入的不是数字,请检查！")
            Return False
        End If
        Dim sl As Decimal = CDec(StrSL)
        If sl > MyVal.Mdl_全局常量.OC_Max_Val Then
            MessageBox.Show("数量录入值过大，请检查！")
            Return False
        End If

        Dim SP As New Class_SP
        If SP.is_Exist_Spbh(spbh) = False Then
            MessageBox.Show("商品:" & spbh & " 不存在,请检查！")
            Return False
        End If
        If SP.SP_Read_Stop_state(spbh, True) = True Then Return False
        Return True
    End Function

    ''' <summary>
    ''' One handler serves all four item picker buttons. It matches the sender's Name to find which
    ''' code box to fill.
    ''' </summary>
    Private Sub BtnSelect_sp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp1.Click, BtnSelect_sp2.Click, BtnSelect_sp3.Click, BtnSelect_sp4.Click
        Dim OBJ_frmDoc_Find As New frmDoc_Find
        If OBJ_frmDoc_Find Is Nothing OrElse OBJ_frmDoc_Find.IsDisposed = True Then
            Exit Sub
        End If
        OBJ_frmDoc_Find.Set_Window_Work_State("单选")
        Dim CuTextbox As TextBox = Nothing
        Select Case CType(sender, System.Windows.Forms.Button).Name
            Case BtnSelect_sp1.Name
                CuTextbox = txtspbh1
            Case BtnSelect_sp2.Name
                CuTextbox = txtspbh2
            Case BtnSelect_sp3.Name
                CuTextbox = txtspbh3
            Case BtnSelect_sp4.Name
                CuTextbox = txtspbh4
        End Select
        If CuTextbox.Text <> "" Then
            ' Any text already typed becomes a partial-match filter. Single quotes are doubled so
            ' the text stays inside the SQL string literal.
            OBJ_frmDoc_Find.Set_Window_Findsql("新商品信息.[商品编号] like '%" & CuTextbox.Text.Replace("'", "''") & "%'", False)
        End If
        OBJ_frmDoc_Find.WindowState = Windows.Forms.FormWindowState.Normal
        If OBJ_frmDoc_Find.ShowDialog = Windows.Forms.DialogResult.OK Then
            CuTextbox.Text = OBJ_frmDoc_Find.Select_SP_2(0)
        End If
        OBJ_frmDoc_Find.Dispose()
        ' Runs even when the picker was cancelled, so the labels and points total are refreshed
        ' for whatever code remains.
        Disp_Spinfo(CuTextbox)
    End Sub

    Private Sub txtjf_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtjf.KeyDown, txthykh.KeyDown, txtspbh1.KeyDown, txtSL1.KeyDown, txtspbh2.KeyDown, txtSL2.KeyDown, txtspbh3.KeyDown, txtSL3.KeyDown, txtspbh4.KeyDown, txtSL4.KeyDown, cmbbz.KeyDown, DTPrq.KeyDown, cmbck.KeyDown
        ' Enter moves focus forward through tab stops, including nested controls, and wraps after
        ' the last one. This in turn fires the LostFocus and Validated handlers that refresh
        ' member and item data.
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(DirectCast(sender, Control), True, True, True, True)
    End Sub

    Private Sub BtnSelect_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hykh.Click
        ' The returned value replaces the card text. Focus is moved back to the box so that
        ' leaving it later fires txthykh_LostFocus.
        Me.txthykh.Text = HY.Get_Simp_Hykh(Me.txthykh.Text, "综合查询")
        Me.txthykh.Focus()
    End Sub

    ''' <summary>
    ''' cmp_jfhgds runs even when Get_Hyxx returns False, refilling the points box that Get_Hyxx
    ''' just blanked.
    ''' </summary>
    Private Sub txthykh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthykh.LostFocus
        Get_Hyxx()
        cmp_jfhgds()
    End Sub

    ''' <summary>
    ''' When _Edit_Flag is True, the given frx file is loaded and then either printed once as a test
    ''' page or opened in the designer. Otherwise the configured slip file in the startup folder is
    ''' printed PrnCopies times.
    ''' </summary>
    Public Sub Prn_Dj(ByVal PrnCopies As Integer, ByVal _Edit_Flag As Boolean, ByVal _FrxFilename As String, ByVal Prn_Test_Page_Flag As Boolean)
        Try
            Dim dt As New DataTable
            dt.Columns.Add("商品编号", GetType(String))
            dt.Columns.Add("条形码", GetType(String))
            dt.Columns.Add("商品名称", GetType(String))
            dt.Columns.Add("规格型号", GetType(String))
            dt.Columns.Add("类别", GetType(String))
            dt.Columns.Add("单位", GetType(String))
            dt.Columns.Add("换购数量", GetType(String))
            dt.Columns.Add("产地", GetType(String))
            dt.Columns.Add("货架号", GetType(String))
            dt.Columns.Add("品牌", GetType(String))
            dt.Columns.Add("商品简介", GetType(String))
            dt.Columns.Add("零售价", GetType(String))
            dt.Columns.Add("会员价", GetType(String))
            dt.Columns.Add("保质期", GetType(String))
            dt.Columns.Add("生产日期", GetType(String))
            dt.Columns.Add("到期日期", GetType(String))

            ' Num ends as the index of the last collected row, -1 when none. A row is skipped when
            ' its quantity isn't numeric, so the printed rows can differ from the saved ones.
            Dim Num As Integer = -1
            Dim Array_Spbh(4) As String
            Dim Array_mxsl(4) As Decimal
            If Me.txtspbh1.Text <> "" And IsNumeric(Me.txtSL1.Text) Then
                Num = Num + 1
                Array_Spbh(Num) = Me.txtspbh1.Text
                Array_mxsl(Num) = CDec(Me.txtSL1.Text)
            End If
            If Me.txtspbh2.Text <> "" And IsNumeric(Me.txtSL2.Text) Then
                Num = Num + 1
                Array_Spbh(Num) = Me.txtspbh2.Text
                Array_mxsl(Num) = CDec(Me.txtSL2.Text)
            End If
            If Me.txtspbh3.Text <> "" And IsNumeric(Me.txtSL3.Text) Then
                Num = Num + 1
                Array_Spbh(Num) = Me.txtspbh3.Text
                Array_mxsl(Num) = CDec(Me.txtSL3.Text)
            End If
            If Me.txtspbh4.Text <> "" And IsNumeric(Me.txtSL4.Text) Then
                Num = Num + 1
                Array_Spbh(Num) = Me.txtspbh4.Text
                Array_mxsl(Num) = CDec(Me.txtSL4.Text)
            End If
            Dim SP As New Class_SP
            ' With Num at -1 the loop runs zero times and the detail table has no rows.
            For i As Integer = 0 To Num
                SP.SP_Read(Array_Spbh(i), False)
                Dim dr As DataRow = dt.NewRow
                dr("商品编号") = SP.Spxx.Spbh
                dr("条形码") = SP.Spxx.Txm
                dr("商品名称") = SP.Spxx.Spmc
                dr("规格型号") = SP.Spxx.Ggxh
                dr("类别") = SP.Spxx.Lb
                dr("单位") = SP.Spxx.Dw
                dr("换购数量") = Array_mxsl(i)
                dr("产地") = SP.Spxx.Cd
                dr("货架号") = SP.Spxx.Hjh
                dr("品牌") = SP.Spxx.Pp
                dr("商品简介") = SP.Spxx.SPjj
                dr("零售价") = SP.Spxx.Lsj.ToString(LOA_Str_dj_xsd)
                dr("会员价") = SP.Spxx.Hyj.ToString(LOA_Str_dj_xsd)
                dr("保质期") = SP.Spxx.Bzq_day.ToString & SP.Spxx.Bzq_Dw
                dr("生产日期") = SP.Spxx.Scrq.ToString(OC_format_Date)
                dr("到期日期") = SP.Spxx.Dqrq.ToString(OC_format_Date)
                dt.Rows.Add(dr)
            Next
            ' RegisterData exposes each table to the report under the TableName set here.
            Dim ds As New DataSet
            Dim DTCompany As New DataTable
            DTCompany.TableName = "公司信息"
            ds.Tables.Add(DTCompany)
            Dim DTSum As New DataTable
            DTSum.TableName = "单据汇总"
            ds.Tables.Add(DTSum)
            Fastreport_Prn.Mdl_prn.Prn_Fill_Gsxx(DTCompany)
            dt.TableName = "明细记录"
            ds.Tables.Add(dt)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "当前可用积分", Me.txtkyjf.Text)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "本次使用积分", Me.txtjf.Text)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "会员卡号", Me.txthykh.Text)
            ' Member details are read fresh at print time rather than taken from the form's boxes.
            Dim Hy_Info As New Class_hy
            Hy_Info.HY_Read(Me.txthykh.Text, True)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "会员姓名", Hy_Info.Hyxx.Xm)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "会员类别", Hy_Info.Hyxx.Lb)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "剩余积分", Hy_Info.Hyxx.Jfds.ToString(OC_format_Num))
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "卡内余额", Hy_Info.Hyxx.Knye.ToString(LOA_Str_dj_xsd))
            ' RMB_DX turns the card balance into the written-amount form placed alongside the
            ' numeric one.
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "卡内余额_大写", RMB_DX(Hy_Info.Hyxx.Knye))
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "时间", Me.DTPrq.Value.ToString(OC_format_DateTime))
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTSum, "单据备注", Me.cmbbz.Text)


            Dim Report As New FastReport.Report
            Report.RegisterData(ds)
            Report.PrintSettings.ShowDialog = False
            If _Edit_Flag = True Then
                Report.Load(_FrxFilename)
                If Prn_Test_Page_Flag Then
                    Report.PrintSettings.ShowDialog = False
                    Report.Print()
                Else
                    Report.Design()
                End If
            Else
                Report.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_JFUse)
                ' Check_And_Update_Lsd_PrinterName may change or clear the configured name, so it
                ' is tested again before it is assigned. With no name, the report keeps its own
                ' printer setting.
                If LOC_Str_prn_lsd_printername <> "" Then
                    Check_And_Update_Lsd_PrinterName()
                    If LOC_Str_prn_lsd_printername <> "" Then Report.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                End If
                Report.PrintSettings.ShowDialog = False
                Report.PrintSettings.Copies = PrnCopies
                Report.Print()
            End If

            ' Releases the report after printing or design, including the test-page path.
            Report.Dispose()
            Report = Nothing
        Catch ex As Exception
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike Load, this also clears the card number. It reapplies the same date permission after
    ''' clear_val re-enabled the date picker.
    ''' </summary>
    Private Sub btnnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnew.Click
        txthykh.Text = ""
        clear_val()
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then
            DTPrq.Enabled = False
        End If
        ' Focus is attempted only when the form is visible and the card box is enabled.
        If Me.Visible = True And txthykh.Enabled = True Then
            txthykh.Focus()
        End If
    End Sub

    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click
        Prn_Dj(1, False, "", False)
    End Sub

    ''' <summary>
    ''' One handler serves all four item code boxes.
    ''' </summary>
    Private Sub txtspbh1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtspbh1.LostFocus, txtspbh2.LostFocus, txtspbh3.LostFocus, txtspbh4.LostFocus
        Disp_Spinfo(CType(sender, TextBox))
    End Sub
    ''' <summary>
    ''' An unknown code shows a message and clears the box, leaving the name empty and the points 0.
    ''' That blanks the info label and zeroes the matching points label. An empty code gives the
    ''' same result with no message.
    ''' </summary>
    Public Sub Disp_Spinfo(ByVal CurTextbox As TextBox)
        Try
            Dim spxinxi As String = ""
            Dim spbh As String
            spbh = CurTextbox.Text
            Dim mc As String = ""
            Dim ggxh As String = ""
            Dim dw As String = ""
            Dim lsj As Decimal = 0
            Dim jfhgds As Decimal = 0
            If spbh <> "" Then
                If SP.is_Exist_Spbh(spbh) = False Then
                    MessageBox.Show("商品编号:" & spbh & " 不存在，请检查！")
                    CurTextbox.Text = ""
                Else
                    SP.Get_Sp_mc_ggxh_dw(spbh, mc, ggxh, dw)
                    lsj = SP.Get_Sp_Dj(spbh, "零售价")
                    jfhgds = SP.Get_Sp_jfhgds(spbh)
                End If
            Else

            End If
            If mc = "" Then
                spxinxi = ""
            Else
                ' Info text is name, spec, unit and retail price joined by the 、 separator; it is
                ' shown only when a name was found.
                spxinxi = mc & "、" & ggxh & "、" & dw & "、" & lsj.ToString(LOA_Str_dj_xsd)
            End If
            Dim CurLabel As New Label
            Select Case CurTextbox.Name
                Case txtspbh1.Name
                    CurLabel = lbspinfo1
                    ' The points per item are written with format "0", so fractions are rounded
                    ' away, e.g. 12.4 shows as "12". cmp_jfhgds then reads this rounded label.
                    lbjfhgds1.Text = jfhgds.ToString("0")
                Case txtspbh2.Name
                    CurLabel = lbspinfo2
                    lbjfhgds2.Text = jfhgds.ToString("0")
                Case txtspbh3.Name
                    CurLabel = lbspinfo3
                    lbjfhgds3.Text = jfhgds.ToString("0")
                Case txtspbh4.Name
                    CurLabel = lbspinfo4
                    lbjfhgds4.Text = jfhgds.ToString("0")
            End Select
            CurLabel.Text = spxinxi

            ' Recalculated here so a changed, cleared or rejected code updates the points total at
            ' once.
            cmp_jfhgds()
        Catch ex As Exception
            MessageBox.Show("显示商品信息失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' All four quantity boxes share this handler. The total is recalculated only after a quantity
    ''' edit passes validation.
    ''' </summary>
    Private Sub txtSL1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSL1.Validated, txtSL2.Validated, txtSL3.Validated, txtSL4.Validated
        cmp_jfhgds()
    End Sub

    ''' <summary>
    ''' Sums quantity times the points label for all four rows and overwrites the points box,
    ''' replacing any amount typed by hand. E.g. quantity 2 with label "30" and quantity 1 with
    ''' label "50" gives 110, shown as "110".
    ''' </summary>
    Private Sub cmp_jfhgds()
        Dim jfhgds As Decimal = 0
        jfhgds = jfhgds + OC_DbFiledVal_Ret_DecimalVal(txtSL1.Text) * OC_DbFiledVal_Ret_DecimalVal(lbjfhgds1.Text)
        jfhgds = jfhgds + OC_DbFiledVal_Ret_DecimalVal(txtSL2.Text) * OC_DbFiledVal_Ret_DecimalVal(lbjfhgds2.Text)
        jfhgds = jfhgds + OC_DbFiledVal_Ret_DecimalVal(txtSL3.Text) * OC_DbFiledVal_Ret_DecimalVal(lbjfhgds3.Text)
        jfhgds = jfhgds + OC_DbFiledVal_Ret_DecimalVal(txtSL4.Text) * OC_DbFiledVal_Ret_DecimalVal(lbjfhgds4.Text)
        Me.txtjf.Text = jfhgds.ToString("0")
    End Sub
End Class

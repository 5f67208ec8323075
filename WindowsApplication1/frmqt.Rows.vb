' Manages the rows of a retail sales grid and the totals shown beside it. Imported and scanned
' items become grid rows through Add_row: it reads the item record, checks stock, fills a new
' DataRow in Dt and rebinds DGV. Every row that is added, changed or deleted then passes through
' JE_Row_Chg, which adjusts the running totals in the total text boxes and then rebuilds them by
' walking the whole grid. Get_Ls_DjANDZk picks the lowest effective price from list, promotion and
' member pricing, held at a minimum retail price. Chg_Sale_Mode switches between sale and return
' mode only while the grid is empty, keeping TH_Flag and the two option buttons in step.
Option Compare Text
Option Explicit On

Imports System.Data.OleDb
Imports WindowsApplication1.BLL
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyInput
Imports WindowsApplication1.MyDB
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDevice
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyHD
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyCx

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds every imported record from index 0 through IN_Rec_num inclusive as grid rows, all or
    ''' nothing: a stock failure in the first loop returns False before any row is added.
    ''' </summary>
    Public Function HD_Add_SP() As Boolean

        For I_num = 0 To MyInData.Mdl_导入数据.IN_Rec_num
            If Check_Sp_KCSL_Simp(MyInData.Mdl_导入数据.IN_spbh(I_num), MyInData.Mdl_导入数据.IN_SL(I_num)) = False Then
                Return False
            End If
        Next
        Dim I As Integer
        I = Me.DGV.Rows.Count

        Dim Add_ver As New _Ret_Input_Val
        With Add_ver
            For I_num = 0 To MyInData.Mdl_导入数据.IN_Rec_num '先循环装载所有的导入的商品
                .spbh = MyInData.Mdl_导入数据.IN_spbh(I_num)
                .sl = MyInData.Mdl_导入数据.IN_SL(I_num)
                .Dj = MyInData.Mdl_导入数据.IN_DJ(I_num)
                .Zk = MyInData.Mdl_导入数据.IN_ZK(I_num)
                .HDname = CStr(MyInData.Mdl_导入数据.IN_HDname(I_num))
                .HDtype = CStr(MyInData.Mdl_导入数据.IN_HDtype(I_num))
                ' Stock was already checked for every record above, so Add_row is told to skip
                ' that check, and no sound is played per row.
                If Add_row(Add_ver, "=", False, False) = False Then '加入失败
                    ' Walks backward so RemoveAt never shifts an index still to be visited; each
                    ' row is first taken out of the totals through DelRow, then removed.
                    For J = DGV.Rows.Count - 1 To I Step -1 '将刚写入的所有行都清空
                        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.DelRow, DGV.Rows(J), CDec(DGV.Rows(J).Cells("数量").Value), CDec(DGV.Rows(J).Cells("金额").Value))
                        DGV.Rows.RemoveAt(J)
                    Next
                    Return False
                End If
            Next

            Return True


        End With


    End Function


    ''' <summary>
    ''' Returns False with no row added if spbh is Nothing, the quantity exceeds OC_Max_Val, no
    ''' record matches in warehouse cmbck.Text, or the stock check fails. Otherwise it appends one
    ''' row and updates totals through AddRow, then through RepComputYsYfZk. wsc_Flag True
    ''' suppresses the customer display, the picture and the activity check. Exceptions show a
    ''' message and return False.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Find_Mode As String, Optional ByVal PlaySound_Flag As Boolean = False _
                             , Optional ByVal Check_FKC_Flag As Boolean = True, Optional ByVal wsc_Flag As Boolean = False) As Boolean

        If Add_Row_Field.spbh Is Nothing Then Return False '商品编号空，退出
        If Add_Row_Field.sl > MyVal.OC_Max_Val Then MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!") : Return False


        ' The Finally block restores the cursor on every exit path, including the early returns.
        Me.Cursor = Cursors.WaitCursor

        Dim SP As New Class_SP
        Dim dr As OleDbDataReader = Nothing
        Try
            CNmain.RunSql(Mdl_业务单据表格.filed_SP_Get_SQLSTR(Mdl_全局变量.YwDj_Type.Lsd, Add_Row_Field.spbh, "=", cmbck.Text), dr)
            If Not dr.HasRows Then
                If Not IsNothing(dr) Then dr.Close()
                Me.Cursor = Cursors.Default
                Return False
            End If

            If Check_FKC_Flag Then
                If Check_Sp_KCSL_Simp(Add_Row_Field.spbh, Add_Row_Field.sl) = False Then
                    Return False
                End If
            End If

            ' When check_samp_sp returns 1 no row is appended, yet the later steps still run:
            ' last-row selection, sound, activity check, total recompute and the log.
            Dim check_samp_sp_Flag As Integer = check_samp_sp(Add_Row_Field)

            If check_samp_sp_Flag = 1 Then
                '有其他商品
            Else
                ' Only the first matching record is used.
                dr.Read() '只取1行

                Dim dtt_nr As DataRow = Dt.NewRow    '创建新行

                ' Sequence number is one more than the current row count, e.g. 3 rows give the new
                ' row 4.
                Mdl_业务单据表格.filed_SP_DR_ADD(dtt_nr, dr, Dt.Rows.Count + 1, cmbck.Text) '增加字段数据

                ' Stock label shows the fetched warehouse stock formatted with OC_format_Num and
                ' followed by the unit.
                lbkcsl.Text = CDec(dtt_nr.Item("当前仓库库存")).ToString(Mdl_全局变量.OC_format_Num) & dtt_nr("单位")
                dtt_nr.Item("数量") = Add_Row_Field.sl
                dtt_nr.Item("单价") = Add_Row_Field.Dj
                dtt_nr.Item("折扣") = Add_Row_Field.Zk
                ' Amount is quantity × price × discount, e.g. 2 × 10 × 0.9 = 18; JE_Row_Chg later
                ' passes it through je_to_zero.
                dtt_nr.Item("金额") = Add_Row_Field.sl * Add_Row_Field.Dj * Add_Row_Field.Zk
                '活动领取
                If IsNothing(Add_Row_Field.HDname) Or IsNothing(Add_Row_Field.HDtype) Then
                    ' If either activity field is Nothing both are blanked, so a row never carries
                    ' only one of them.
                    dtt_nr.Item("活动名称") = ""
                    dtt_nr.Item("活动类型") = ""
                Else
                    dtt_nr.Item("活动名称") = Add_Row_Field.HDname
                    dtt_nr.Item("活动类型") = Add_Row_Field.HDtype
                End If

                Dt.Rows.Add(dtt_nr)
                DGV.DataSource = Dt
                ' The last grid row is treated as the new one, with zero old quantity and amount
                ' because nothing is being replaced.
                JE_Row_Chg(MyVal.Con_Row_Proc_Mode.AddRow, DGV.Rows(DGV.Rows.Count - 1), 0, 0)
                Class_Dgv.DgvRow_Row_Set_Color(DGV.Rows(DGV.Rows.Count - 1), "数量") '根据属性设置行颜色
                If wsc_Flag = False Then

                    ' txthjje has already been refreshed by the JE_Row_Chg call above, so the
                    ' display shows the total including this row.
                    Pd_Disp("商品", dtt_nr.Item("商品名称"), CDec(dtt_nr.Item("单价")), CDec(txthjje.Text))

                End If
                If wsc_Flag = False Then
                    Disppic(DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号").Value)
                End If
            End If
            If DGV.RowCount > 0 Then
                DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)
            End If
            If PlaySound_Flag = True Then PlaySound_Fn(MyVal.Con_SoundType.Input_Sp_Success)
            If wsc_Flag = False Then Check_HD(Me, "")
            ' Full recompute without a target row, after the activity check may have changed rows.
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
            If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                ' Logs the last grid row, which in the check_samp_sp = 1 branch is the last
                ' existing row rather than a new one.
                Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "前台零售-录入商品-商品编号:" & DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号").Value.ToString & ",数量:" & DGV.Rows(DGV.Rows.Count - 1).Cells("数量").Value.ToString & ",单价:" & DGV.Rows(DGV.Rows.Count - 1).Cells("单价").Value.ToString & ",折扣:" & DGV.Rows(DGV.Rows.Count - 1).Cells("折扣").Value.ToString & ",金额:" & DGV.Rows(DGV.Rows.Count - 1).Cells("金额").Value.ToString)
            End If

            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(dr) Then dr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Does nothing if the requested mode is already active. Return mode needs the "零售退货"
    ''' permission or an OK from the frmenter dialog. Errors are swallowed, and focus always returns
    ''' to txtbhtm.
    ''' </summary>
    Private Sub Chg_Sale_Mode(ByVal SaleMode_TH_Flag As Boolean) '改变销售模式函数（销售或退货）
        Dim SaleMode_xs_Flag As Boolean = True
        Try
            If SaleMode_TH_Flag = TH_Flag Then Exit Sub
            If SaleMode_TH_Flag = True Then
                If OC_Check_Ygqx("零售退货", False) = False Then
                    Dim Test_Frm As New frmenter("零售退货")
                    If Test_Frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        ' SaleMode_xs_Flag is always True, so the ElseIf means TH_Flag is True;
                        ' the option buttons are set back so the visible choice matches the
                        ' unchanged mode.
                        If TH_Flag = False Then
                            optxs.Checked = True
                            TH_Flag = False
                        ElseIf TH_Flag = SaleMode_xs_Flag Then
                            optth.Checked = True
                            TH_Flag = True
                        End If
                        Exit Sub
                    End If
                End If
            End If

            ' Mode cannot change once rows exist; the buttons are reset the same way as on a
            ' refused permission.
            If DGV.Rows.Count > 0 Then
                MsgBox("当前已经录入了交易商品,不可以变更。请先完成交成 或是 取消交易")
                If TH_Flag = False Then
                    optxs.Checked = True
                    TH_Flag = False
                ElseIf TH_Flag = SaleMode_xs_Flag Then
                    optth.Checked = True
                    TH_Flag = True
                End If
                Exit Sub
            End If
            ' The mode is committed only after both the permission check and the empty-grid check
            ' pass.
            TH_Flag = SaleMode_TH_Flag
            If TH_Flag = False Then
                If optxs.Checked = False Then
                    optxs.Checked = True
                End If
            ElseIf TH_Flag = SaleMode_xs_Flag Then
                If optth.Checked = False Then
                    optth.Checked = True
                End If
            End If
            If LOA_Int_Qtls_Sysrec_ALL = 1 Then Sysrec_Add(Now, OC_Curr_Gh, "前台零售-业务模式=‘" & IIf(TH_Flag = True, "退货", "销售"))
        Catch ex As Exception

        Finally
            txtbhtm.Focus()
        End Try


    End Sub

    ''' <summary>
    ''' Both option buttons route through Chg_Sale_Mode, which keeps TH_Flag and the buttons
    ''' consistent.
    ''' </summary>
    Private Sub optth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optth.Click
        Chg_Sale_Mode(True)
    End Sub

    Private Sub optxs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optxs.Click
        Chg_Sale_Mode(False)
    End Sub

    ''' <summary>
    ''' Results come back through Ret_DJ and Ret_ZK. A candidate price/discount pair replaces the
    ''' current pair when its product is less than or equal, so on a tie the later source
    ''' (promotion, then member) wins. If an exception occurs before the list price is assigned, the
    ''' caller's values stay unchanged.
    ''' </summary>
    Private Sub Get_Ls_DjANDZk(ByVal spbh As String, ByVal SL As Decimal, ByRef Ret_DJ As Decimal, ByRef Ret_ZK As Decimal, ByVal QTLS_chgdj As Integer)
        '返回零售的单价和折扣
        '根据设置的优先级，选择零售最低值

        Dim cx_dj As Decimal = -1
        Dim cx_Zk As Decimal = -1
        Dim hy_dj As Decimal = -1
        Dim hy_Zk As Decimal = -1
        Dim LSDJ As Decimal = -1
        Dim LSZKJ As Decimal = -1
        Dim Ret_DJ_Zuidi As Decimal = -1
        Dim ZGZKJ_JE As Decimal = -1
        Dim tmp_dj As Decimal = -1
        Dim tmp_Zk As Decimal = -1
        Dim hyjb As String = ""
        Try

            SP.SP_Read_LsjAndLszk(spbh, OC_Curr_StoreName, LSDJ, LSZKJ, ZGZKJ_JE, hyjb, hy_dj)
            ' Read with CDec, so a non-numeric value raises an exception that is caught below.
            Ret_DJ_Zuidi = CDec(SP.SP_Read_Val(spbh, "最低零售价"))

            Dim jyzk As Decimal = 1
            If IsNumeric(txtjyzk.Text) Then jyzk = CDec(txtjyzk.Text)
            ' E.g. list discount 0.95 with transaction discount 0.9 becomes 0.9; a non-numeric
            ' txtjyzk counts as 1.
            If LSZKJ > jyzk Then
                LSZKJ = jyzk '强制折扣不能超过 【交易折扣的价格】
            End If


            Ret_DJ = LSDJ
            Ret_ZK = LSZKJ

            If CX_get_sp_djAndZk(spbh, OC_Curr_StoreName, Me.lbhykh.Text, SL, tmp_dj, tmp_Zk) = True Then
                '促销判断
                cx_dj = (tmp_dj)
                cx_Zk = (tmp_Zk)
                ' Compares effective prices, e.g. list 100 × 0.9 = 90 against promotion 85 × 1 =
                ' 85, so the promotion pair is taken.
                If (cx_dj * cx_Zk <= Ret_DJ * Ret_ZK) Then
                    Ret_DJ = cx_dj
                    Ret_ZK = cx_Zk
                End If
            End If

            If hy.Get_Sp_Hy_DjAndZk(spbh, cmbck.Text, lbhykh.Text, tmp_dj, tmp_Zk) = True Then
                '会员类
                hy_dj = (tmp_dj)
                hy_Zk = (tmp_Zk)
                If (hy_dj * hy_Zk <= Ret_DJ * Ret_ZK) Then
                    Ret_DJ = hy_dj
                    Ret_ZK = hy_Zk
                End If
            End If

            ' Raises the discount so that the effective price equals the minimum, e.g. price 100,
            ' discount 0.7, minimum 80 gives discount 0.8. A zero price cannot be divided, so the
            ' price becomes the minimum with discount 1.
            If Ret_DJ * Ret_ZK < (Ret_DJ_Zuidi) Then
                If Ret_DJ = 0 Then
                    Ret_DJ = Ret_DJ_Zuidi
                    Ret_ZK = 1
                Else
                    Ret_ZK = Ret_DJ_Zuidi / Ret_DJ
                End If


            End If

            ' When price editing is enabled, non-numeric input, a typed price below the minimum,
            ' or one over OC_Max_Val each exit and keep the computed price.
            If QTLS_chgdj = 1 Then '前台零售单价可更改

                Dim dj As String = ""
                dj = InputBox("请录入【" & spbh & "】新的单价:", "更改单价", Ret_DJ.ToString(LOA_Str_dj_xsd))
                If IsNumeric(dj) = False Then Exit Sub
                Dim OC_dj As Decimal = CDec(dj)

                ' The typed unit price times the kept Ret_ZK is compared with the minimum, and
                ' Ret_ZK is kept as computed.
                If (OC_dj * Ret_ZK < Ret_DJ_Zuidi) Then
                    MessageBox.Show("您录入的单价低于设置的最低零售价，更改失败！")
                    Exit Sub
                End If

                If OC_dj > MyVal.OC_Max_Val Then
                    MessageBox.Show("录入的单价值太大了")
                    Exit Sub
                End If
                ' Only the price is replaced; the discount from the steps above stays.
                Ret_DJ = OC_dj


            End If

        Catch ex As Exception

            ' Outputs keep whatever values they held when the failure happened.
            MessageBox.Show("计算销售单价、折扣失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sums the "数量" cells of every row whose "商品编号" equals Spbh. Under Option Compare Text the
    ''' match ignores case. The console lines record the start and end times.
    ''' </summary>
    Private Function Get_Sp_Dgv_hjSL(ByVal Spbh As String) As Decimal
        Console.WriteLine("Get_Sp_Dgv_hjSL_s:" & Now.ToString & "," & Now.Millisecond)
        Dim Ret_SL As Decimal = 0
        For Each r As DataGridViewRow In DGV.Rows
            If r.Cells("商品编号").Value.ToString = Spbh Then
                Ret_SL = (Ret_SL) + (r.Cells("数量").Value)
            End If
        Next
        Console.WriteLine("Get_Sp_Dgv_hjSL_e:" & Now.ToString & "," & Now.Millisecond)
        Return Ret_SL
    End Function

    ''' <summary>
    ''' First adjusts txthjje_sou and txthjsl incrementally for the given mode, using Sousl and
    ''' Souje as the old row values. It then rescans every row and overwrites the totals. In DelRow
    ''' mode the row is still in the grid, so the rescan skips it by index.
    ''' </summary>
    Public Sub JE_Row_Chg(ByVal Row_Proc As Integer _
                              , ByVal dr As DataGridViewRow _
                              , ByVal Sousl As Decimal _
                              , ByVal Souje As Decimal)
        '行方法
        'Sousl 原行总数量
        'Souje 原行总金额
        'Row_Proc 1 增加 2 删除 3 更改 4 无商品 5 重算合计
        'dr 新行信息

        Class_Dgv.DgvRow_Row_Set_Color(dr, "数量") '根据属性设置行颜色

        Dim Row_hjSL, Row_sl As Decimal '联合行总数量
        Row_hjSL = 0 : Row_sl = 0


        Dim Un_je As Decimal = 0
        Dim UN_sl As Decimal = 0
        Dim tmp_fdl As Decimal = 0 '返点率
        Dim tmp_dxdl As Decimal = 0 '代销点数

        ' Non-numeric total boxes count as 0.
        If IsNumeric(txthjje_sou.Text) Then Un_je = CDec(txthjje_sou.Text)
        If IsNumeric(txthjsl.Text) Then UN_sl = CDec(txthjsl.Text)

        Select Case Row_Proc
            Case MyVal.Con_Row_Proc_Mode.AddRow '增加
                ' The amount cell is normalized by je_to_zero before it is added, so the grid and
                ' the total agree.
                dr.Cells("金额").Value = je_to_zero(CDec(dr.Cells("金额").FormattedValue))
                Row_hjSL = CDec(dr.Cells("金额").FormattedValue)
                Row_sl = CDec(dr.Cells("数量").FormattedValue)
                txthjje_sou.Text = (Un_je + Row_hjSL).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (UN_sl + Row_sl).ToString(OC_format_Num)

            Case MyVal.Con_Row_Proc_Mode.ChgRow '修改
                dr.Cells("金额").Value = je_to_zero(CDec(dr.Cells("金额").FormattedValue))
                Row_hjSL = CDec(dr.Cells("金额").FormattedValue)
                Row_sl = CDec(dr.Cells("数量").FormattedValue)
                ' Change mode replaces the old row value, e.g. total 50, old row 20, new row 30
                ' gives 60.
                txthjje_sou.Text = (Un_je - Souje + Row_hjSL).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (UN_sl - Sousl + Row_sl).ToString(OC_format_Num)
            Case MyVal.Con_Row_Proc_Mode.DelRow '删除
                dr.Cells("金额").Value = je_to_zero(CDec(dr.Cells("金额").FormattedValue))
                Row_hjSL = CDec(dr.Cells("金额").FormattedValue)
                Row_sl = CDec(dr.Cells("数量").FormattedValue)
                txthjje_sou.Text = (Un_je - Row_hjSL).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (UN_sl - Row_sl).ToString(OC_format_Num)
            Case MyVal.Con_Row_Proc_Mode.ClsAllRow '无商品
                txthjje.Text = "0"
                txthjje_sou.Text = 0.ToString(LOA_Str_dj_xsd)
                txthjsl.Text = 0.ToString(OC_format_Num)
                txthjspzl.Text = "0"
                txthjLsjje.Text = "0"
                txthjyhje.Text = "0"
            Case MyVal.Con_Row_Proc_Mode.RepComputYsYfZk '重算合计得到行号


        End Select

        '将金额转换为交易折扣后的金额
        txthjje.Text = qtjelj_je_xs(CDec(txthjje_sou.Text))

        Dim Ls_ys As Decimal = 0
        ' Ls_ys comes from the incremental total, before the rescan below; txthjyhje uses it.
        If IsNumeric(txthjje.Text) Then Ls_ys = CDec(txthjje.Text)


        '先计算所有的总数量，不一样的总行数
        Dim TotalSl As Decimal = 0   '已登记商品种类数
        Dim hjsl As Decimal = 0     '商品件数
        Dim hjsl_ls As Decimal = 0   '零售金额
        Dim hjsl_fdje As Decimal = 0  '返点金额
        Dim hjsl_dxje As Decimal = 0  '代销金额
        Dim hjsl_fdsphjje As Decimal = 0  '返点商品的金额合计
        Dim hjsl_je As Decimal = 0  '金额
        ' Array upper bound is Rows.Count, used from index 1 to hold distinct item numbers;
        ' TotalSl counts them, e.g. items A, B, A give 2.
        Dim dgvHead(DGV.Rows.Count) As String
        For Each s1 As DataGridViewRow In DGV.Rows
            Dim dg_Sl, dg_lsj, dg_je As Decimal
            Dim IsExit_Flag As Boolean


            ' AndAlso keeps dr.Index from being read in modes that pass Nothing as dr.
            If (Row_Proc = MyVal.Con_Row_Proc_Mode.DelRow) AndAlso (s1.Index = dr.Index) Then '删除时候跳过要删除的行
                GoTo Line_Exit
            End If

            dg_Sl = (s1.Cells("数量").FormattedValue)
            dg_je = (s1.Cells("金额").FormattedValue)
            dg_lsj = (s1.Cells("零售价").FormattedValue)
            hjsl_je = CDec(hjsl_je + (s1.Cells("金额").FormattedValue))

            ' Rebate rate and rebate item total count only for rows flagged as rebate items; other
            ' rows use rate 0.
            If s1.Cells("返点商品").Value = True Then '是返点商品
                tmp_fdl = CDec(s1.Cells("返点率").Value)
                hjsl_fdsphjje = hjsl_fdsphjje + dg_je

            Else
                tmp_fdl = 0
            End If
            If s1.Cells("代销商品").Value = True Then '是代销商品
                tmp_dxdl = CDec(s1.Cells("代销点数").Value)

            Else
                tmp_dxdl = 0
            End If


            hjsl = hjsl + dg_Sl


            ' List value uses quantity × 零售价, so the discount shown is list total minus discounted
            ' total, e.g. 120 − 108 = 12.
            hjsl_ls = hjsl_ls + dg_Sl * dg_lsj
            hjsl_fdje = hjsl_fdje + dg_je * tmp_fdl
            hjsl_dxje = hjsl_dxje + dg_je * tmp_dxdl

            IsExit_Flag = False
            'dgvHead不能有相同的商品信息
            For j As Integer = 1 To CInt(TotalSl)
                If dgvHead(j) = s1.Cells("商品编号").Value.ToString Then
                    IsExit_Flag = True
                    Exit For
                End If
            Next
            If IsExit_Flag = False Then '不重复增加数据
                TotalSl = CDec(TotalSl + 1)
                dgvHead(CInt(TotalSl)) = s1.Cells("商品编号").Value.ToString
            End If
Line_Exit:
        Next

        ' The rescanned sum replaces the incremental result, so the final totals reflect the grid
        ' contents.
        txthjje_sou.Text = hjsl_je
        txthjje.Text = qtjelj_je_xs(CDec(txthjje_sou.Text))

        txthjLsjje.Text = (hjsl_ls).ToString(LOA_Str_dj_xsd)

        txthjfdje.Text = (hjsl_fdje).ToString(LOA_Str_dj_xsd)
        txthjfdsphjje.Text = (hjsl_fdsphjje).ToString(LOA_Str_dj_xsd)

        txthjspzl.Text = TotalSl.ToString(OC_format_Num)

        txthjyhje.Text = (hjsl_ls - Ls_ys).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
        txthjdxje.Text = (hjsl_dxje).ToString(Mdl_全局变量.LOA_Str_dj_xsd)

        txthjsl.Text = hjsl.ToString(OC_format_Num)

        Set_Color_Style(True)

        disp_pic2()

    End Sub

    ''' <summary>
    ''' Cancelling needs the "零售_取消交易" permission or an OK from the dialog. Confirmation is asked
    ''' only when rows exist; then Clear_Val resets the form and the action is logged.
    ''' </summary>
    Private Sub btnqxjy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnqxjy.Click, mnuqxjy.Click
        If OC_Check_Ygqx("零售_取消交易", False) = False Then
            Dim Test_Frm As New frmenter("零售_取消交易")
            If Test_Frm.ShowDialog <> Windows.Forms.DialogResult.OK Then

                txtbhtm.Focus()
                Exit Sub
            End If
        End If
        If DGV.Rows.Count > 0 Then
            If MessageBox.Show("您确认要取消当前录入的内容吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                txtbhtm.Focus()
                Exit Sub
            End If
        End If

        Clear_Val()

        If LOA_Int_Qtls_Sysrec_ALL = 1 Then Sysrec_Add(Now, OC_Curr_Gh, "前台零售-取消交易")

        txtbhtm.Focus()
    End Sub
    Private Sub BtnJs_cash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJs_Cash.Click
        Try
            ' Disabled while checkout runs so a second click cannot start it again; re-enabled in
            ' Finally even on error.
            BtnJs_Cash.Enabled = False
            Start_JS()
        Catch ex As Exception

        Finally
            BtnJs_Cash.Enabled = True
        End Try
    End Sub

    Private Sub MnuJs_Cash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuJs_Cash.Click
        Try
            ' Same guard for the menu entry.
            MnuJs_Cash.Enabled = False
            Start_JS()
        Catch ex As Exception

        Finally
            MnuJs_Cash.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Runs a retail checkout through JYWC; any exception is shown as a settlement failure.
    ''' </summary>
    Private Sub Start_JS()
        Try

            Call JYWC(MyVal.Con_QTJS_Type.LsJs, "", "")

            ' Skipped when JYWC throws; the error is shown instead.
            txtbhtm.Focus()
        Catch ex As Exception
            MessageBox.Show("结算失败！" & vbCrLf & ex.Message)
        End Try


    End Sub

    Private Sub oem_赠品活动弹窗及相关报表_gspzsp_prompt()
        ' The feature is skipped entirely when its setting is 0.
        If LOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表 = 0 Then Exit Sub

        Dim tmpHDname As String = ""
        Try
            ' The activity name returned by the helper goes into cmbdjbz; on an exception cmbdjbz
            ' keeps its previous text.
            tmpHDname = MyHD.Mdl_零售活动.oem_赠品活动弹窗及相关报表_CheckHD_ZB_gspzsp_prompt(Me)
            cmbdjbz.Text = tmpHDname
        Catch ex As Exception

        End Try

    End Sub
End Class

' Turns a product code typed into TxtSpbh into one or more entry rows for a business document. The
' code is resolved by a price-code lookup for three wholesale document types, by a search dialog,
' or by offering to create a new product. For a single match, the quantity, price, discount,
' shelf-life, location and note fields are filled in, and focus moves through the visible fields
' until Btnok_Click is reached. For several matches, rows are built straight into the shared
' Ret_Input_Val array. Already_Find_spbh must be set before spbh_Get_Val runs, because that method
' copies it back into the text box.
Option Compare Text

Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised by Disp_spxx when the code is empty and after a found product is shown. It is not
    ''' raised when the product is missing or when the lookup returns no name, spec or unit.
    ''' </summary>
    Public Event Event_LostRetspbh As Event_LostRetspbhEventHandler

    ''' <summary>
    ''' Builds the info label beside the code box. After the empty check, the lookups read
    ''' TxtSpbh.Text. For example, with name Pen, spec Blue, unit box and stock 5, the label reads
    ''' "Pen，Blue,5box", with the number formatted by OC_format_Num.
    ''' </summary>
    Private Sub Disp_spxx(ByVal spbh As String)
        Dim Find_Spmc As String, Find_spgg As String, Find_spdw As String
        Dim Curr_Kcsl As Decimal

        ' An empty argument clears the label but still raises the event, so listeners are told
        ' that the code was cleared.
        If spbh = "" Then
            lbspxx.Text = ""
            RaiseEvent Event_LostRetspbh() '触发事件
            Exit Sub
        End If
        lbspxx.Text = ""
        Find_Spmc = ""
        Find_spgg = ""
        Find_spdw = ""
        If TxtSpbh.Text = "" Then
            lbspxx.Text = ""
            Exit Sub
        End If
        ' A False lookup shows "not found" text and does not raise the event.
        If SP.Get_Sp_mc_ggxh_dw(TxtSpbh.Text, Find_Spmc, Find_spgg, Find_spdw) = False Then
            lbspxx.Text = "商品不存在！"
            Exit Sub
        Else
            If Find_Spmc = "" And Find_spgg = "" And Find_spdw = "" Then Exit Sub
            ' Only users with the stock-viewing right see the stock count. Other users see the
            ' unit prefixed with *** in place of the number.
            If OC_Check_Ygqx("查看商品库存", False, "") = True Then
                Curr_Kcsl = SP.Get_SP_KCSL(TxtSpbh.Text, CkName)
                lbspxx.Text = Find_Spmc & IIf(Find_spgg <> "", "，" & Find_spgg, "") & "," & Curr_Kcsl.ToString(OC_format_Num) & Find_spdw
            Else
                lbspxx.Text = Find_Spmc & IIf(Find_spgg <> "", "，" & Find_spgg, "") & IIf(Find_spdw <> "", "，***" & Find_spdw, "")
            End If
            RaiseEvent Event_LostRetspbh() '触发事件
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box resets its background and refreshes the info label from whatever text is
    ''' left in it.
    ''' </summary>
    Private Sub TxtSpbh_LostFocus(sender As Object, e As System.EventArgs) Handles TxtSpbh.LostFocus
        sender.BackColor = Color.White
        Disp_spxx(TxtSpbh.Text)
    End Sub

    Private Sub TxtSpbh_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtSpbh.KeyDown
        ' Enter and Down arrow act alike. An empty box ends input with a single empty entry and a
        ' False flag. Otherwise a "like" search starts.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            If TxtSpbh.Text = "" Then
                ReDim Ret_Input_Val(0)
                Ret_Input_Val(0).spbh = ""
                End_in_OnMouseClickput_OnKeyDown(False)
            Else
                Spbh_key13_proc("like")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resolution order is: the price-code lookup first; then the multi-select product search. A
    ''' Nothing result exits quietly. A "无选择" result means nothing matched and jumps to label 101.
    ''' Any other result goes to Select_Ret_mult_sp.
    ''' </summary>
    Private Sub Spbh_key13_proc(ByVal Find_Mode As String)
        Dim Find_Sp() As String
        Dim Open_Form As frmdoc_yw_newadd
        Already_Find_spbh = ""
        If TxtSpbh.Text = "" Then
            Exit Sub
        End If
        If TMC_Proc() Then Exit Sub
        Find_Sp = Select_Simp_sp("多选", TxtSpbh.Text, CkName, "", False, Find_Mode)

        If IsNothing(Find_Sp) Then
            Exit Sub
        Else
            If Find_Sp(0) = "无选择" Then GoTo 101
            Select_Ret_mult_sp(Find_Sp)
            Exit Sub
        End If
101:

        ' Adding a product is offered only if the user has the add-product right and the current
        ' DjType appears in LOC_Str_Ywdj_Input_NoFind_NewAdd. Otherwise a prompt dialog says the
        ' code was not found and focus returns to the box.
        If OC_Check_Ygqx("增加商品", False, "") = True And
                    LOC_Str_Ywdj_Input_NoFind_NewAdd.Contains(DjType) Then
            If MessageBox.Show("商品不存在，是否要添加新商品？", "添加商品", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                TxtSpbh.Text = ""
                lbspxx.Text = "商品不存在！"
                TxtSpbh.Focus()
                Exit Sub
            Else
                ' A setting of 0 opens the full product-add window for the typed code and puts the
                ' code back in the box. Any other value falls through to the quick
                ' frmdoc_yw_newadd dialog below.
                If LOC_Int_Doc_Yw_NewAdd_Simp = 0 Then
                    Dim Find_Spbh As String = TxtSpbh.Text
                    TxtSpbh.Text = ""

                    Dim AddSp As New Class_SP
                    Dim frm As FrmDOC = AddSp.OPEN_window_SP_Add(False, Find_Spbh, True)
                    frm.Focus()
                    TxtSpbh.Text = Find_Spbh
                    Exit Sub
                Else
                    ReDim Find_Sp(0)
                    Find_Sp(0) = TxtSpbh.Text
                End If
            End If
        Else
            Dim frm As New frmprompt_nosp
            frm.lbtext.Text = "查不到该商品，请检查编码输入是否有误!"
            frm.ShowDialog()
            TxtSpbh.Focus()
            Exit Sub
        End If

        ' The dialog is given the visibility of the price, discount and note panels. It is
        ' expected to leave its result in Ret_Input_Val(0). The form is disposed explicitly
        ' because a form shown with ShowDialog is not disposed when it closes.
        Open_Form = New frmdoc_yw_newadd(DjType, Dwbh, TxtSpbh.Text, CkName, Pandj.Visible, PanZk.Visible, Panbz.Visible)
        Dim Dlg_Ret As Windows.Forms.DialogResult = Open_Form.ShowDialog
        Open_Form.Dispose()
        If Dlg_Ret <> Windows.Forms.DialogResult.OK Then
            Exit Sub '放弃了
        Else
            ' Even after OK, an empty code in the returned row counts as cancelled. Otherwise the
            ' returned values fill the fields and are submitted at once.
            If Ret_Input_Val(0).spbh = "" Then Exit Sub '放弃

            TxtSpbh.Text = Ret_Input_Val(0).spbh
            Txtsl.Text = Ret_Input_Val(0).sl.ToString
            txtdj.Text = Ret_Input_Val(0).Dj.ToString(LOA_Str_dj_xsd)
            txtzk.Text = Ret_Input_Val(0).Zk.ToString(OC_format_ZK_Xsd)
            txtbz.Text = Ret_Input_Val(0).Bz.ToString

            Btnok_Click(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the code was resolved here. A True result means the entry has already
    ''' been completed and the caller must stop.
    ''' </summary>
    Private Function TMC_Proc() As Boolean
        ' Applies only to the Pf_zsd, pf_cjtzd and Pf_ydd document types. All other types return
        ' False, so the normal search runs.
        If DjType = YwDj_Type.Pf_zsd Or DjType = YwDj_Type.pf_cjtzd Or DjType = YwDj_Type.Pf_ydd Then
            Dim Spbh As String
            Dim Dj As Decimal
            Dim zk As Decimal
            Dim Sl As Decimal
            Dim Bzq As Decimal
            Spbh = "" : Dj = 0 : zk = 0 : Sl = 0 : Bzq = 1

            Spbh = "" : Dj = 0 : zk = 0 : Sl = 0
            ' Looks up the typed text for the current store, using the "批发价1" price level. On
            ' success, the code, price, quantity and discount come back through the arguments.
            If Select_TMC(TxtSpbh.Text, OC_Curr_StoreName,
                          "批发价1",
                          Spbh, Dj, Sl, zk, Bzq) Then
                TxtSpbh.Text = Spbh
                Ret_Input_Val(0).spbh = Spbh
                ' Con_NotVal marks "no price given", and the unit price from Get_Dj is used in its
                ' place. The discount is always set to 1 here.
                Ret_Input_Val(0).Dj = IIf(Dj = Con_NotVal, Get_Dj(), Dj)
                Ret_Input_Val(0).sl = Sl
                Ret_Input_Val(0).Zk = 1
                Ret_Input_Val(0).Sou_Text = ""
                ' The row is written to Ret_Input_Val before the box is cleared.
                ' End_in_OnMouseClickput_OnKeyDown(True) then completes the entry without the
                ' field-by-field flow.
                TxtSpbh.Text = ""
                TxtSpbh.Focus()
                End_in_OnMouseClickput_OnKeyDown(True)
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Fills the detail fields for the product in Already_Find_spbh and moves focus to the first
    ''' field still needing input. If no field needs input, it submits.
    ''' </summary>
    Private Sub spbh_Get_Val()
        TxtSpbh.Text = Already_Find_spbh

        Dim Th_sl As Decimal

        ' Return quantity is shown only when Th_Flag is set. It comes from the customer for
        ' wholesale types and from the supplier for purchase types. Other types show 0.
        If Th_Flag AndAlso TxtSpbh.Text <> "" Then
            Select Case DjType
                Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                    Th_sl = SP.Get_kh_ThSl(TxtSpbh.Text, Dwbh)
                Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                    Th_sl = SP.Get_Gys_ThSL(TxtSpbh.Text, Dwbh)
            End Select
            ' lbthsl keeps the raw number, and Txtsl_KeyDown parses it back with CDec. The display
            ' label carries the formatted text.
            lbthsl.Text = Th_sl.ToString
            lbthsl_DispText.Text = "当前可退数量:" & Th_sl.ToString(OC_format_Num)
            Panthsl.Visible = True
        End If

        ' The default tick keeps the user's last price across entries. Without it, the product's
        ' price from Get_Dj is loaded.
        If Pandj.Visible = True Then
            If ChkDefault_dj.Checked = False Then
                Dim dj As Decimal
                dj = Get_Dj()
                txtdj.Text = dj.ToString(LOA_Str_dj_xsd)
            End If
        End If

        Dim Bzq As Integer
        Dim Bzq_dw As String, Hjh As String
        Dim Dqrq As DateTime, Scrq As DateTime

        Bzq_dw = "" : Hjh = ""
        SP.Get_Sp_Bzq_rq_Hjh(TxtSpbh.Text, Bzq, Bzq_dw, Scrq, Dqrq, Hjh, OC_Curr_StoreName)

        ' Set_Th_Flag always hides the date panel. For Jh_zsd with Loc_int_input_rq = 2, the panel
        ' shows only if the product has a nonzero shelf life. In the other cases its visibility is
        ' left unchanged, and the height is recalculated only when visibility was set here.
        If Set_Th_Flag = True Then
            PanRq.Visible = False
            Set_Windows_Heigh()
        Else
            If Loc_int_input_rq = 2 And DjType = YwDj_Type.Jh_zsd Then
                If Bzq <> 0 Then
                    PanRq.Visible = True
                Else
                    PanRq.Visible = False
                End If
                Set_Windows_Heigh()
            End If
        End If

        ' When the date panel is visible, each default tick keeps the previous entry's value. When
        ' it is hidden, the product's values are always written, so hidden fields still carry its
        ' data.
        If PanRq.Visible = True Then
            If ChkDefault_bzq.Checked = False Then
                Txtbzq.Text = Bzq.ToString
                CmbBzq_dw.Text = Bzq_dw
            End If
            If ChkDefault_scrq.Checked = False Then
                DTPscrq.Value = Scrq
            End If
            If ChkDefault_dqrq.Checked = False Then
                DTPdqrq.Value = Dqrq
            End If
        Else
            Txtbzq.Text = Bzq.ToString
            CmbBzq_dw.Text = Bzq_dw
            DTPscrq.Value = Scrq
            DTPdqrq.Value = Dqrq
        End If

        If Panhjh.Visible = True Then
            If ChkDefault_hjh.Checked = False Then cmbhjh.Text = Hjh
        Else
            cmbhjh.Text = Hjh
        End If
        ' Without the default tick, the discount is reset to 1 for each new product.
        If ChkDefault_zk.Checked = False Then
            txtzk.Text = 1.ToString(OC_format_ZK_Xsd)
        End If
        ' When the quantity is not kept by default, focus always stops at the quantity box. For
        ' the two stocktake types, the box is prefilled with the current stock of this warehouse.
        If ChkDefault_sl.Checked = False Then
            Select Case DjType
                Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd
                    Txtsl.Text = SP.Get_SP_KCSL(TxtSpbh.Text, CkName)
                Case Else

            End Select
            Txtsl.Focus()
            Exit Sub
        End If
        ' Focus chain: price, discount, shelf life, production date, expiry date, location, note,
        ' serial number. The first visible field not held by a default tick receives focus. If
        ' none qualifies, the entry is submitted.
        If Pandj.Visible = True And txtdj.Enabled = True Then
            If ChkDefault_dj.Checked = False Then
                txtdj.Focus()
                Exit Sub
            End If
        End If
        If PanZk.Visible = True And ChkDefault_zk.Checked = False Then
            If txtzk.Enabled = True Then
                txtzk.Focus()
                Exit Sub
            End If
        End If
        If PanRq.Visible = True Then
            If ChkDefault_bzq.Checked = False Then
                Txtbzq.Focus()
                Exit Sub
            End If
            If ChkDefault_scrq.Checked = False Then
                DTPscrq.Focus()
                Exit Sub
            End If
            If ChkDefault_dqrq.Checked = False Then
                DTPdqrq.Focus()
                Exit Sub
            End If
        End If
        If Panhjh.Visible = True And ChkDefault_hjh.Checked = False Then
            cmbhjh.Focus()
            Exit Sub
        End If
        If Panbz.Visible = True And ChkDefault_bz.Checked = False Then
            txtbz.Focus()
            Exit Sub
        End If
        If PanXLH.Visible = True Then
            TxtXLH.Focus()
            Exit Sub
        End If

        Dim evn As New System.EventArgs
        Btnok_Click(Btnok, evn)
    End Sub
    ''' <summary>
    ''' Enter and Down from quantity follow the same chain as spbh_Get_Val, without the quantity
    ''' step. Up returns to the code box.
    ''' </summary>
    Private Sub Txtsl_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Txtsl.KeyDown
        Dim Th_sl As Decimal
        Dim sl As Decimal

        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            If Th_Flag = True Then
                Try
                    ' Parse failures in either number fall back to 0 instead of raising an error.
                    Th_sl = CDec(lbthsl.Text)
                Catch ex As Exception
                    Th_sl = 0
                End Try
                Try
                    sl = CDec(Txtsl.Text)
                Catch ex As Exception
                    sl = 0
                End Try
            End If

            If Pandj.Visible = True And ChkDefault_dj.Checked = False And txtdj.Enabled = True Then
                txtdj.Focus()
                Exit Sub
            End If
            If PanZk.Visible = True And ChkDefault_zk.Checked = False And txtzk.Enabled = True Then
                txtzk.Focus()
                Exit Sub
            End If

            If PanRq.Visible = True Then
                If ChkDefault_bzq.Checked = False Then
                    Txtbzq.Focus()
                    Exit Sub
                End If
                If ChkDefault_scrq.Checked = False Then
                    DTPscrq.Focus()
                    Exit Sub
                End If
                If ChkDefault_dqrq.Checked = False Then
                    DTPdqrq.Focus()
                    Exit Sub
                End If
            End If
            If Panhjh.Visible = True And ChkDefault_hjh.Checked = False Then
                cmbhjh.Focus()
                Exit Sub
            End If
            If Panbz.Visible = True And ChkDefault_bz.Checked = False Then
                txtbz.Focus()
                Exit Sub
            End If
            If PanXLH.Visible = True Then
                TxtXLH.Focus()
                Exit Sub
            End If

            ' With auto-enter set to 1, the last step submits directly. Otherwise focus moves to
            ' the OK button, so the user confirms with another key press.
            If LOC_int_uc_input_key_autoenter = 1 Then
                Btnok_Click(Me, Nothing)
                Exit Sub
            Else
                Btnok.Focus()
                Exit Sub
            End If

        ElseIf e.KeyCode = Keys.Up Then '回到上行
            TxtSpbh.Focus()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' F3 anywhere on the control opens the same finder as the search button.
    ''' </summary>
    Private Sub my_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Not IsNothing(e) AndAlso e.KeyCode = Keys.F3 Then
            Call _btnselect()
        End If
    End Sub
    Private Sub BtnSelect_spbh_Click(sender As Object, e As System.EventArgs) Handles BtnSelect_spbh.Click
        Call _btnselect()
    End Sub
    ''' <summary>
    ''' Public, so host forms can open the multi-select finder. On OK, the chosen codes go to
    ''' Select_Ret_mult_sp, and the form is disposed whatever the result.
    ''' </summary>
    Public Sub _btnselect()
        Dim frt As New frmDoc_Find
        frt.Set_Window_Work_State("多选")
        frt.WindowState = FormWindowState.Normal
        If frt.ShowDialog = Windows.Forms.DialogResult.OK Then
            Select_Ret_mult_sp(frt.Select_SP_2)
        End If
        frt.Dispose()
    End Sub
    ''' <summary>
    ''' A single code (upper bound 0) goes through the normal detail flow. After that, focus is set
    ''' again on the first visible of quantity, price, discount or OK. Several codes are added at
    ''' once with one shared quantity.
    ''' </summary>
    Private Sub Select_Ret_mult_sp(ByVal Ret_spbh() As String)
        Dim Dj() As Decimal, SL() As Decimal, Zk() As Decimal
        Dim USER_INPUT As String = ""
        Dim USER_INPUT_NUM As Decimal = 0
        If Ret_spbh.GetUpperBound(0) = 0 Then
            TxtSpbh.Text = Ret_spbh(0)
            If TxtSpbh.Visible = True And TxtSpbh.Enabled Then
                TxtSpbh.Focus()
            End If
            Already_Find_spbh = Ret_spbh(0)
            Call spbh_Get_Val()
            Call Disp_spxx(Already_Find_spbh)
            If Txtsl.Visible = True Then
                Txtsl.Focus()
                Exit Sub
            ElseIf txtdj.Visible = True Then
                txtdj.Focus()
                Exit Sub
            ElseIf txtzk.Visible = True Then
                txtzk.Focus()
                Exit Sub
            Else
                Btnok.Focus()
                Exit Sub
            End If
        End If
        ' The quantity prompt depends on the document type. The two LSHD types use 1 without
        ' asking. A cancelled InputBox returns an empty string, which fails IsNumeric and adds
        ' nothing.
        Select Case DjType
            Case YwDj_Type.Pd_zsd
                USER_INPUT = InputBox("录入盘点数:", "录入盘点数量")
            Case YwDj_Type.Bs_zsd
                USER_INPUT = InputBox("录入报损数:", "录入报损数量")
            Case YwDj_Type.By_zsd
                USER_INPUT = InputBox("录入报溢数:", "录入报溢数量")
            Case YwDj_Type.Db_zsd
                USER_INPUT = InputBox("录入调拨数:", "录入调拨数量")
            Case YwDj_Type.Zc_zsd
                USER_INPUT = InputBox("录入转仓数:", "录入转仓数量")
            Case LSHD.DPZK, LSHD.RXSPZH
                USER_INPUT = "1"
            Case Else
                USER_INPUT = InputBox("录入数量:", "录入数量")
        End Select

        If Not IsNumeric(USER_INPUT) Then Exit Sub
        ' One answer fills every row. For example, 3 codes and the answer "2" give SL = {2, 2, 2}.
        ReDim SL(Ret_spbh.GetUpperBound(0)) '重新定义
        For i As Integer = 0 To Ret_spbh.GetUpperBound(0)
            SL(i) = CDec(USER_INPUT)
        Next
        ' These arrays stay zero-filled. They are passed with False flags, so Mult_Sp_RetInputVal
        ' ignores them and derives the price and discount itself.
        ReDim Dj(Ret_spbh.GetUpperBound(0))
        ReDim Zk(Ret_spbh.GetUpperBound(0))

        Mult_Sp_RetInputVal(Ret_spbh, SL, False, Dj, False, Zk)
        ' After the batch is handed over with a True flag, Ret_Input_Val is reset to a single
        ' empty row, so later reads do not see the batch.
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
        Call End_in_OnMouseClickput_OnKeyDown(True)
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = ""
    End Sub
    ''' <summary>
    ''' Builds one Ret_Input_Val row per code. For each code, it puts the code into TxtSpbh and
    ''' calls Get_Input_Val, then copies the result from Ret_Input_Val_TempSave. Panels without a
    ''' default tick are hidden during the loop, and their visibility is restored afterwards.
    ''' </summary>
    Private Sub Mult_Sp_RetInputVal(ByVal Ret_spbh() As String, ByVal Ret_SL() As Decimal,
                                    ByVal Have_Dj_Flag As Boolean, ByVal Ret_dj() As Decimal,
                                    ByVal Have_zk_Flag As Boolean, ByVal Ret_zk() As Decimal)
        ' The original visibility is saved first, because the line after the loop puts each panel
        ' back exactly as it was.
        Dim Default_dj As Boolean = Pandj.Visible, Flg_chkdefault_dj As Boolean = ChkDefault_dj.Checked
        Dim Default_bzq As Boolean = PanRq.Visible, Flg_chkdefault_bzq As Boolean = ChkDefault_bzq.Checked
        Dim Default_hjh As Boolean = Panhjh.Visible, Flg_chkdefault_hjh As Boolean = ChkDefault_hjh.Checked
        Dim Default_bz As Boolean = Panbz.Visible, Flg_chkdefault_bz As Boolean = ChkDefault_bz.Checked

        If Flg_chkdefault_dj = False Then Pandj.Visible = False
        If Flg_chkdefault_bzq = False Then PanRq.Visible = False
        If Flg_chkdefault_hjh = False Then Panhjh.Visible = False
        If Flg_chkdefault_bz = False Then Panbz.Visible = False

        ReDim Ret_Input_Val(Ret_spbh.GetUpperBound(0))

        For i As Integer = 0 To Ret_spbh.GetUpperBound(0)
            TxtSpbh.Text = Ret_spbh(i)
            ' When Get_Input_Val returns False, only Sou_Text is copied. The other fields keep the
            ' defaults left by ReDim.
            If Get_Input_Val() Then
                Ret_Input_Val(i).spbh = Ret_Input_Val_TempSave.spbh
                Ret_Input_Val(i).sl = Ret_SL(i)
                ' An explicit price wins unless it equals Con_NotVal. Without the flag, the price
                ' is always taken from Get_Dj.
                If Have_Dj_Flag Then
                    If Ret_dj(i) = Con_NotVal Then
                        Ret_Input_Val(i).Dj = Get_Dj()
                    Else
                        Ret_Input_Val(i).Dj = Ret_dj(i)
                    End If
                Else
                    Ret_Input_Val(i).Dj = Get_Dj()
                End If
                If Have_zk_Flag Then
                    ' An explicit discount wins unless it is Con_NotVal. Otherwise a ticked,
                    ' visible discount field is used and clamped to between 0 and
                    ' LOA_Sng_Zk_Max_Val, so "-0.5" becomes 0. Non-numeric text leaves the
                    ' discount as ReDim set it, and in all other cases it is 1.
                    Ret_Input_Val(i).Zk = If(Ret_zk(i) = Con_NotVal, Ret_Input_Val_TempSave.Zk, Ret_zk(i))
                Else
                    If ChkDefault_zk.Checked = True And PanZk.Visible = True Then
                        If IsNumeric(txtzk.Text) Then
                            Ret_Input_Val(i).Zk = CDec(txtzk.Text)
                            If Ret_Input_Val(i).Zk < 0 Then Ret_Input_Val(i).Zk = 0
                            If Ret_Input_Val(i).Zk > LOA_Sng_Zk_Max_Val Then Ret_Input_Val(i).Zk = LOA_Sng_Zk_Max_Val
                        End If
                    Else
                        Ret_Input_Val(i).Zk = 1
                    End If
                End If

                Ret_Input_Val(i).Bzq = Ret_Input_Val_TempSave.Bzq
                Ret_Input_Val(i).BzqDw = Ret_Input_Val_TempSave.BzqDw
                Ret_Input_Val(i).Scrq = Ret_Input_Val_TempSave.Scrq
                Ret_Input_Val(i).Dqrq = Ret_Input_Val_TempSave.Dqrq
                Ret_Input_Val(i).Hjh = Ret_Input_Val_TempSave.Hjh
                Ret_Input_Val(i).Bz = Ret_Input_Val_TempSave.Bz
                Ret_Input_Val(i).XLH = Ret_Input_Val_TempSave.XLH
                Ret_Input_Val(i).Sou_Text = Ret_Input_Val_TempSave.Sou_Text
            Else
                Ret_Input_Val(i).Sou_Text = Ret_Input_Val_TempSave.Sou_Text
            End If
        Next

        ' Unticking the quantity default makes the next single entry stop at the quantity box
        ' again.
        Pandj.Visible = Default_dj : PanRq.Visible = Default_bzq : Panhjh.Visible = Default_hjh : Panbz.Visible = Default_bz
        ChkDefault_sl.Checked = False
    End Sub
End Class

' Holds the retail front-end form's menu, button and timer handlers: points redemption, gift
' items, member dialogs, offline-sale menus, row splitting and the black colour style. Most
' handlers open a dialog and then return focus to the code entry box txtbhtm, so scanning can
' resume at once. Gift marking and row splitting both change grid rows and then call JE_Row_Chg
' with the row's earlier quantity and amount. Timer_GD_disp_Tick rebuilds the window title, and
' the offline settings menu also calls it directly. The two private properties share one status
' label. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

#Region " 积分换购_会员积分使用 "
    ''' <summary>
    ''' Opens the points-redemption form without blocking and pre-fills it from the current sale.
    ''' The form is shown before its fields are filled. Any exception in these steps is caught and
    ''' reported with its message, and the form stays open with whatever was already filled.
    ''' </summary>
    Private Sub BtnUseHyJf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUseHyJf.Click, MnuUseHyJf.Click

        Try

            Dim Frm_Hy_jf_use As New frmhyxx_jf_use(False)
            ' Exits without a message if the form was disposed while it was being constructed.
            If Frm_Hy_jf_use Is Nothing OrElse Frm_Hy_jf_use.IsDisposed Then
                Exit Sub
            End If
            Frm_Hy_jf_use.Show()
            ' Only when a member card is shown on this sale: the card number is copied, the member
            ' is looked up with Get_Hyxx, and the cursor goes to the points box.
            If lbhykh.Text <> "" Then
                Frm_Hy_jf_use.txthykh.Text = lbhykh.Text
                Frm_Hy_jf_use.Get_Hyxx()
                Frm_Hy_jf_use.txtjf.Focus()
            End If
            If DGV.Rows.Count > 0 Then
                For I As Integer = 0 To DGV.Rows.Count - 1
                    ' The form has four fixed item slots, so only grid rows 0–3 are copied. For
                    ' example, a six-row sale fills slots 1–4 from rows 0–3 and ignores rows 4 and
                    ' 5.
                    If I >= 4 Then Exit For
                    Select Case I
                        Case 0
                            Frm_Hy_jf_use.txtspbh1.Text = DGV.Rows(I).Cells("商品编号").Value.ToString
                            Frm_Hy_jf_use.txtSL1.Text = DGV.Rows(I).Cells("数量").Value.ToString
                            Frm_Hy_jf_use.Disp_Spinfo(Frm_Hy_jf_use.txtspbh1)
                        Case 1
                            Frm_Hy_jf_use.txtspbh2.Text = DGV.Rows(I).Cells("商品编号").Value.ToString
                            Frm_Hy_jf_use.txtSL2.Text = DGV.Rows(I).Cells("数量").Value.ToString
                            Frm_Hy_jf_use.Disp_Spinfo(Frm_Hy_jf_use.txtspbh2)
                        Case 2
                            Frm_Hy_jf_use.txtspbh3.Text = DGV.Rows(I).Cells("商品编号").Value.ToString
                            Frm_Hy_jf_use.txtSL3.Text = DGV.Rows(I).Cells("数量").Value.ToString
                            Frm_Hy_jf_use.Disp_Spinfo(Frm_Hy_jf_use.txtspbh3)
                        Case 3
                            Frm_Hy_jf_use.txtspbh4.Text = DGV.Rows(I).Cells("商品编号").Value.ToString
                            Frm_Hy_jf_use.txtSL4.Text = DGV.Rows(I).Cells("数量").Value.ToString
                            Frm_Hy_jf_use.Disp_Spinfo(Frm_Hy_jf_use.txtspbh4)
                    End Select
                Next

            End If

        Catch ex As Exception
            MessageBox.Show("积分换购操作失败！" & vbCrLf & ex.Message)
        End Try

    End Sub

#End Region
    Private Sub BtnHy_Lsqk_Js_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHy_Lsqk_Js.Click, MnuHy_Lsqk_Js.Click
        ' Passes the current member card text, which may be empty, to the modal form. frmqt_Shown
        ' disables this button and menu while in offline state.
        Dim Frm As New Frmqt_Hy_Lsqk_Js(Me.lbhykh.Text)
        Frm.ShowDialog()
        txtbhtm.Focus()
    End Sub

#Region " Windows 文本显示 "
    Private Sub Timer_time_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_time.Tick
        ' Each tick resets the main label to the stored window text.
        Me.lbmain.Text = Loc_Str_QTLS_Window_Text
    End Sub
#End Region

#Region "  挂单数量提示 "
    Private Sub Timer_GD_disp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_GD_disp.Tick
        ' Gets the held-slip count for the current store name and machine number.
        Dim lnc As Long = MyQTLS.Mdl_QTLS.Read_Jygq_RecNum(OC_Curr_StoreName, OC_Curr_jqbh)
        ' The title is rebuilt from scratch on each tick: window text, five spaces, the current
        ' time, five spaces, then the offline or online label.
        Me.Text = Loc_Str_QTLS_Window_Text & Space(5) & (Now.ToString("yyyy-MM-dd HH:mm:ss")) & Space(5) & IIf(OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = True, "断网销售", "连机销售")
        ' The held-slip part is added only for a positive count. For example, 3 held slips append
        ' "挂单:3笔".
        If lnc > 0 Then
            Me.Text = Me.Text & Space(5) & "挂单:" & lnc.ToString & "笔"
        End If
    End Sub
#End Region

#Region " 帮助 "
    Private Sub MnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp.Click
        Show_Help("前台零售")
    End Sub
#End Region

#Region " 断网销售下载 "
    Private Sub MnuOfflineSale_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOfflineSale_Down.Click
        ' frmqt_Shown shows this menu only when offline sale is configured for use.
        OffLineSale.Mdl_断网销售.Down_Info(True, True)
    End Sub

#End Region

#Region "  断网销售上传 "
    Private Sub MnuOfflineSale_Upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOfflineSale_Upload.Click
        ' frmqt_Shown shows this menu only when offline sale is configured for use and the offline
        ' state is active.
        OffLineSale.Mdl_断网销售.Upload_Data(False, True)
    End Sub
#End Region
    Private Sub Timer_OfflineSale_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_OfflineSale.Tick

    End Sub
#Region "查退货"
    Private Sub BtnTh_SOu_Djbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTh_SOu_Djbh.Click, MNUTh_SOu_Djbh.Click
        ' Limits the document-number lookup to retail slips, and shows the details of the chosen
        ' slip in a modal form only when the lookup returns OK.
        Dim Frm As New frmselect_djbh
        Frm.Set_DjType = YwDj_Type.Lsd
        If Frm.ShowDialog = DialogResult.OK Then
            Dim Djfrm As New Frmqt_dj_info
            Djfrm.Load_Dj(Frm.Txtdjbh.Text)
            Djfrm.ShowDialog()
        End If
        ' Runs even if the lookup was cancelled. It clears TH_Flag whenever the return option is
        ' disabled, so the flag is not left set while that option is off.
        If optth.Enabled = False Then TH_Flag = False
        txtbhtm.Focus()
    End Sub
#End Region

    Private Sub MnuSoft_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSoft_Update.Click
        Dim Frm As New FrmSet_SoftUpdate
        Frm.ShowDialog()
    End Sub
    Private Sub MnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAbout.Click
        Dim Frm As New frmabout
        Frm.ShowDialog()
        txtbhtm.Focus()
    End Sub
#Region " 系统记录 "
    ''' <summary>
    ''' frmqt_Shown makes this menu visible only in offline state.
    ''' </summary>
    Private Sub MnuSys_Rec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSys_Rec.Click
        Dim FrmReport As New frmreport_sysrec
        If FrmReport Is Nothing OrElse FrmReport.IsDisposed Then
            Exit Sub
        End If
        FrmReport.ShowDialog()
        txtbhtm.Focus()
    End Sub
#End Region

#Region " 打印设置 "
    Private Sub MnuPrnSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPrnSet.Click
        Dim Frm As New frmset_prn
        If Frm Is Nothing OrElse Frm.IsDisposed Then
            Exit Sub
        End If
        Frm.ShowDialog()
        txtbhtm.Focus()
    End Sub

#End Region

#Region " 公司信息设置 "

    Private Sub mnuset_gsxx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuset_gsxx.Click
        Dim frms As New FrmSet_gsxx(1)
        If frms Is Nothing OrElse frms.IsDisposed Then Exit Sub
        frms.ShowDialog()

    End Sub

#End Region

#Region "赠送商品"
    Private Sub BtnZsSp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZsSp.Click, MnuZsSp.Click
        ' The gift logic is in ZsSp_Row; focus goes back to the entry box afterwards.
        ZsSp_Row()
        txtbhtm.Focus()
    End Sub
    ''' <summary>
    ''' Turns sale rows into free gifts. Each changed row has its price and amount set to zero and
    ''' is tagged with the gift activity, and the change is recorded as an exception entry against
    ''' the current slip number.
    ''' </summary>
    Private Sub ZsSp_Row()
        ' If the staff member lacks the gift permission, frmenter asks for authorisation. Any
        ' result other than OK cancels the whole action.
        If OC_Check_Ygqx("零售_赠送商品", False, "") = False Then
            Dim frm As New frmenter("零售_赠送商品")
            If frm.ShowDialog <> DialogResult.OK Then Exit Sub
        End If
        If MessageBox.Show("您确认要赠送商品吗？" & vbCrLf & "注:已参加活动的商品不可以赠送！", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        Dim Zssp_flag As Boolean
        Zssp_flag = False

        ' Walks the selected rows from last to first. Only rows with an empty activity type
        ' qualify, so rows already in a promotion or already gifted are skipped.
        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Selected = True Then
                If DGV.Rows(i).Cells("活动类型").Value.ToString = "" Then
                    Dim OC_Dj As Decimal
                    Dim OC_dj_Disc As Decimal
                    Dim OC_Dj_Dj_sl As Decimal
                    Dim OC_Dj_Dj_JE As Decimal
                    ' Saves the original values before zeroing them: price and discount go to the
                    ' exception record, and quantity and amount are passed to JE_Row_Chg as the
                    ' row's earlier values.
                    OC_Dj = DGV.Rows(i).Cells("单价").Value
                    OC_dj_Disc = DGV.Rows(i).Cells("折扣").Value
                    OC_Dj_Dj_sl = DGV.Rows(i).Cells("数量").Value
                    OC_Dj_Dj_JE = DGV.Rows(i).Cells("金额").Value
                    DGV.Rows(i).Cells("单价").Value = 0
                    DGV.Rows(i).Cells("金额").Value = 0
                    DGV.Rows(i).Cells("活动名称").Value = "赠送商品"
                    DGV.Rows(i).Cells("活动类型").Value = "赠送商品"

                    ' Logs the item code with its old price and discount and its new ones. The new
                    ' price read here is already 0.
                    abort_dj.Mdl_异常结算单据.insert(YwDj_Type.Lsd, txtdjbh.Text, DGV.Rows(i).Cells("商品编号").Value, _
                                           OC_Dj, _
                                           OC_dj_Disc, _
                                           DGV.Rows(i).Cells("单价").Value, _
                                           DGV.Rows(i).Cells("折扣").Value, "赠送商品")
                    ' The system log entry is written only when the all-records setting equals 1.
                    If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-赠送商品-商品编号:" & DGV.Rows(i).Cells("商品编号").Value.ToString)
                    End If

                    JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(i), OC_Dj_Dj_sl, OC_Dj_Dj_JE)
                    Zssp_flag = True
                End If
            End If
        Next
        ' If no selected row qualified, the current row is tried instead. If the current row
        ' already has an activity type, nothing changes and the "no item selected" message is
        ' shown.
        If Zssp_flag = False Then
            If DGV.CurrentRow IsNot Nothing Then
                If DGV.CurrentRow.Cells("活动类型").Value.ToString = "" Then
                    ' In this branch the log entry is written before the row is changed, which is
                    ' the reverse of the order in the loop above.
                    If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-赠送商品-商品编号:" & DGV.CurrentRow.Cells("商品编号").Value.ToString)
                    End If
                    Dim OC_Dj As Decimal
                    Dim OC_dj_Disc As Decimal
                    Dim OC_Dj_Dj_sl As Decimal
                    Dim OC_Dj_Dj_JE As Decimal
                    OC_Dj = DGV.CurrentRow.Cells("单价").Value
                    OC_dj_Disc = DGV.CurrentRow.Cells("折扣").Value
                    OC_Dj_Dj_sl = DGV.CurrentRow.Cells("数量").Value
                    OC_Dj_Dj_JE = DGV.CurrentRow.Cells("金额").Value
                    DGV.CurrentRow.Cells("单价").Value = 0
                    DGV.CurrentRow.Cells("金额").Value = 0
                    DGV.CurrentRow.Cells("活动名称").Value = "赠送商品"
                    DGV.CurrentRow.Cells("活动类型").Value = "赠送商品"
                    abort_dj.Mdl_异常结算单据.insert(YwDj_Type.Lsd, txtdjbh.Text, DGV.CurrentRow.Cells("商品编号").Value, OC_Dj, OC_dj_Disc, DGV.CurrentRow.Cells("单价").Value, DGV.CurrentRow.Cells("折扣").Value, "赠送商品")
                    JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.CurrentRow, OC_Dj_Dj_sl, OC_Dj_Dj_JE)
                    Zssp_flag = True
                End If
            End If
        End If
        ' After any change, the row sequence numbers are rewritten and the customer display shows
        ' the total from txthjje.
        If Zssp_flag = True Then
            Class_Dgv.OC_Dgv_XH_rewrite()
            MyDevice.Mdl_硬件接口.Pd_Disp("总计", "", 0.0, txthjje.Text, 0)
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品！")
        End If
    End Sub

    ''' <summary>
    ''' Focuses the entry box only when it is both enabled and visible. Handlers that can run while
    ''' the box is hidden call this instead of Focus directly.
    ''' </summary>
    Private Sub TxtBhTm_SetFocus()
        If txtbhtm.Enabled = True And txtbhtm.Visible = True Then
            txtbhtm.Focus()
        End If
    End Sub
#End Region

#Region " 商品图片 "
    ''' <summary>
    ''' Keeps a single floating picture window. If Check_WinForm_Open finds one open by name,
    ''' nothing new is created. A new window stays on top and loads the picture of the item code
    ''' held in PicDoc.Tag, if there is one.
    ''' </summary>
    Private Sub PicDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDoc.Click
        Dim frm As frmpic = Check_WinForm_Open(frmpic.Name)
        If IsNothing(frm) Then
            frm = New frmpic
            frm.TopMost = True
            frm.Show()
            If OC_DbFiledVal_Ret_StrVal(PicDoc.Tag) <> "" Then
                SP.SP_Read_Pic(OC_DbFiledVal_Ret_StrVal(PicDoc.Tag), frm.PicDoc)
            End If
            ' Places the window 20 px from the bottom-right corner of the primary screen's working
            ' area. For example, a 1920×1040 area and a 400×300 window give location (1500, 720).
            Dim x = Screen.PrimaryScreen.WorkingArea.Width - frm.Width - 20
            Dim y = Screen.PrimaryScreen.WorkingArea.Height - frm.Height - 20
            frm.Location = New Point(x, y)
        End If
        TxtBhTm_SetFocus()
    End Sub

    ''' <summary>
    ''' Does nothing when the picture setting is 0. Otherwise it loads the item's picture into the
    ''' inline box and stores the item code in Tag. The click handler and an already-open floating
    ''' window both reload the picture from that code.
    ''' </summary>
    Private Sub Disppic(ByVal spbh As String)
        If LOC_Int_QTLS_disppic = 0 Then Exit Sub
        SP.SP_Read_Pic(spbh, PicDoc)
        PicDoc.Tag = spbh
        Dim frm As frmpic = Check_WinForm_Open(frmpic.Name)
        If Not IsNothing(frm) Then
            If OC_DbFiledVal_Ret_StrVal(PicDoc.Tag) <> "" Then
                SP.SP_Read_Pic(OC_DbFiledVal_Ret_StrVal(PicDoc.Tag), frm.PicDoc)
            End If
        End If
    End Sub
#End Region

    Private Sub FlowLayoutPanel_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlowLayoutPanel_Btn.Click
        ' Clicks on the button panel send focus back to the entry box.
        TxtBhTm_SetFocus()
    End Sub

    Private Sub txthjje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthjje.GotFocus
        ' Focus landing on the total box is sent straight back to the entry box, so the total box
        ' never keeps it.
        TxtBhTm_SetFocus()
    End Sub

    Private Sub txtsl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsl.KeyDown
        Select Case e.KeyCode
            ' Up or Enter in the quantity box returns the cursor to the entry box.
            Case Keys.Up, Keys.Return
                txtbhtm.Focus()
        End Select
    End Sub

#Region " 设置断网销售 "
    Private Sub MnuSet_Offlinesale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSet_Offlinesale.Click
        Dim Frm As New FrmSet_OffLineSale
        ' Makes the settings dialog resizable before it is shown.
        Frm.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Frm.ShowDialog()
        Timer_GD_disp_Tick(Me, Nothing) ' the title shows the state the settings left at once
    End Sub
#End Region
    ''' <summary>
    ''' Shares lbUp_Dj_info_And_Jygq with Str_Jygq_Num. The label shows "info,count"; for example,
    ''' info "A" and an empty count give "A,". When both parts are empty, the lone comma is cleared.
    ''' The label is then right-aligned 30 px from the form's right edge, using its new width.
    ''' </summary>
    Private Property Str_Up_Dj_Info() As String
        Get
            Return _Str_Up_Dj_Info
        End Get
        Set(ByVal Value As String)
            _Str_Up_Dj_Info = Value
            lbUp_Dj_info_And_Jygq.Text = _Str_Up_Dj_Info & "," & _Str_Jygq_Num
            If lbUp_Dj_info_And_Jygq.Text = "," Then lbUp_Dj_info_And_Jygq.Text = ""
            lbUp_Dj_info_And_Jygq.Left = Me.Width - lbUp_Dj_info_And_Jygq.Width - 30

        End Set
    End Property

    ''' <summary>
    ''' Writes to the same label as Str_Up_Dj_Info with the same rules, and also reapplies the
    ''' black-and-white window style.
    ''' </summary>
    Private Property Str_Jygq_Num() As String
        Get
            Return _Str_Jygq_Num
        End Get
        Set(ByVal Value As String)
            _Str_Jygq_Num = Value
            lbUp_Dj_info_And_Jygq.Text = _Str_Up_Dj_Info & "," & _Str_Jygq_Num
            If lbUp_Dj_info_And_Jygq.Text = "," Then lbUp_Dj_info_And_Jygq.Text = ""
            lbUp_Dj_info_And_Jygq.Left = Me.Width - lbUp_Dj_info_And_Jygq.Width - 30
            Set_Window_Black_White(Me)
        End Set
    End Property
#Region " 更改会员密码 "
    Private Sub BtnHy_Chg_pass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHy_Chg_pass.Click, MnuHy_Chg_Pass.Click
        ' When the permission check fails, nothing further happens here. Otherwise the member card
        ' is read through a dialog, and that card number is passed to the new-password form.
        If OC_Check_Ygqx("更改会员密码", True, "") = False Then

        Else
            Dim Frm_hyxx_GetHykh As New frmhyxx_GetHykh(True, "消费", False, False)
            If Frm_hyxx_GetHykh.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            Dim Str_hykh_Local As String = ""
            Str_hykh_Local = Frm_hyxx_GetHykh.txthykh.Text
            Dim frm_chg_pass As New frmhyxx_Input_New_Pass(Str_hykh_Local)
            frm_chg_pass.ShowDialog()
        End If
    End Sub
#End Region

#Region " 会员充值 "
    Private Sub BtnHy_CZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHy_CZ.Click, MnuHy_CZ.Click
        ' When permission is granted, the recharge form opens with the current sale's member card
        ' already filled in.
        If OC_Check_Ygqx("会员充值", True, "") = False Then

        Else
            Dim FrmCz As New frmhyxx_hycz(True)
            If FrmCz Is Nothing OrElse FrmCz.IsDisposed Then
                Exit Sub
            End If
            FrmCz.txthykh.Text = lbhykh.Text
            FrmCz.txthykh.Focus()
            FrmCz.ShowDialog()
        End If
    End Sub
#End Region
#Region " 拆分行 DGV_Row_SPLIT "
    ''' <summary>
    ''' Splits one sale row in two. The original row keeps NewRow_SPSL as its quantity and a copy
    ''' gets the rest. Each amount is recomputed as price × quantity × discount and passed through
    ''' je_to_zero. For example, quantity 5 split at 2 with price 10 and discount 1 gives rows of
    ''' 2→20 and 3→30 before je_to_zero.
    ''' </summary>
    Public Function DGV_Row_SPLIT(ByVal DgvRowNum As Integer, ByVal NewRow_SPSL As Decimal) As Boolean
        Try
            ' Saves the whole row's quantity and amount before the split. Both JE_Row_Chg calls
            ' below receive these same earlier values.
            Dim OldSL As Decimal = CDec(DGV.Rows(DgvRowNum).Cells("数量").Value)
            Dim OldJE As Decimal = CDec(DGV.Rows(DgvRowNum).Cells("金额").Value)

            ' DgvRowNum is used both as a grid index and as a Dt index, so the grid must show Dt's
            ' rows in the same order.
            Dim NewRow As DataRow = Dt.NewRow()
            For i As Integer = 0 To Dt.Columns.Count - 1
                NewRow(i) = Dt.Rows(DgvRowNum)(i)
            Next
            Dt.Rows(DgvRowNum)("数量") = NewRow_SPSL
            Dt.Rows(DgvRowNum)("金额") = je_to_zero(Dt.Rows(DgvRowNum)("单价") * Dt.Rows(DgvRowNum)("数量") * Dt.Rows(DgvRowNum)("折扣"))

            NewRow("数量") -= NewRow_SPSL
            NewRow("金额") = je_to_zero(NewRow("单价") * NewRow("数量") * NewRow("折扣"))


            Dt.Rows.Add(NewRow)
            ' Rebinding makes the copy appear as the last grid row, which the second JE_Row_Chg
            ' call reads by index.
            DGV.DataSource = Dt
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(DgvRowNum), OldSL, OldJE)
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.Rows(DGV.Rows.Count - 1), OldSL, OldJE)
            DGV_Row_SPLIT = True
        Catch ex As Exception
            ' On failure, the message shows a 1-based row number and the function returns False.
            MessageBox.Show("表格行:" & (DgvRowNum + 1).ToString & " 拆分失败！" & vbCrLf & ex.Message)
            DGV_Row_SPLIT = False
            Exit Function
        End Try
    End Function
#End Region

#Region " 颜色风格转化 Set_Color_Style(ByVal Only_Dgv_Flag As Boolean) "
    Public Sub Set_Color_Style(ByVal Only_Dgv_Flag As Boolean)
        ' Row headers are hidden every time. Everything after the setting check runs only when the
        ' black colour setting is not 0.
        DGV.RowHeadersVisible = False
        If LOC_Int_QtLS_Color_Black = 0 Then
            Exit Sub
        End If
        Set_Window_Black_White(Me)
        ' When the flag is False, only the window-wide style is applied. When it is True, the grid
        ' is also set to white on black with a red grid and inverted selection colours.
        If Only_Dgv_Flag = True Then
            DGV.BackgroundColor = Color.Black
            DGV.GridColor = Color.Red
            DGV.DefaultCellStyle.ForeColor = Color.White
            DGV.DefaultCellStyle.BackColor = Color.Black
            DGV.DefaultCellStyle.SelectionForeColor = Color.Black
            DGV.DefaultCellStyle.SelectionBackColor = Color.White
            ' Column header colours take effect only after the grid's header visual styles are
            ' turned off.
            DGV.EnableHeadersVisualStyles = False

            For Each DgvHeader As DataGridViewColumn In DGV.Columns
                DgvHeader.DefaultCellStyle.ForeColor = Color.White
                DgvHeader.DefaultCellStyle.BackColor = Color.Black
                DGV.Columns(DgvHeader.Index).HeaderCell.Style.ForeColor = Color.White
                DGV.Columns(DgvHeader.Index).HeaderCell.Style.BackColor = Color.Black
            Next
            ' Each existing row is styled separately, as well as the defaults.
            For Each dgvrow As DataGridViewRow In DGV.Rows
                dgvrow.DefaultCellStyle.ForeColor = Color.White
                dgvrow.DefaultCellStyle.BackColor = Color.Black
            Next
        Else
        End If
    End Sub
#End Region

    Private Sub frmqt_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Places btnwmsp 10 px to the right of the left input panel.
            btnwmsp.Location = New Point(Paninput_left.Location.X + Paninput_left.Width + 10, Paninput_left.Location.Y + 2)
            LS_BtnAndMenu_Load()
            Clear_Val(True)
            ' Sets the top panel height to 2 plus the heights of the visible headers. For example,
            ' a visible 30 px header 2 with header 3 hidden gives 32.
            pantop.Height = 2 + IIf(PanHeader2.Visible = True, PanHeader2.Height, 0) + IIf(PanHeader3.Visible = True, PanHeader3.Height, 0)
            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-进入")
            If OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use = 1 Then
                MnuOfflineSale_Down.Visible = True
                MnuOfflineSale_Upload.Visible = OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            Else
                MnuOfflineSale_Down.Visible = False
                MnuOfflineSale_Upload.Visible = False
            End If
            ' The offline timer runs only in offline state. Its interval is the configured minutes
            ' × 60000 ms; for example, 5 minutes gives 300000.
            Timer_OfflineSale.Enabled = OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            Timer_OfflineSale.Interval = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep_Time * 60000
            ' Member history and add-member actions are disabled in offline state. System records
            ' and software update are shown only in offline state.
            BtnHy_Lsqk_Js.Enabled = Not OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            MnuHy_Lsqk_Js.Enabled = Not OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            BtnAddHy.Enabled = Not OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            MnuAddHy.Enabled = Not OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag

            MnuSys_Rec.Visible = OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            MnuSoft_Update.Visible = OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            If LOA_Int_XLH_Use = 0 Then
                BtnXLH_Input.Enabled = False
                MnuXLH_Input.Enabled = False
            End If
            If Check_Is_TouchScreen_LS_Windows() Then
                Find_maxLb()
            End If
            Screen2.MdlScreen2.Disp_Screen2(Me, False)
            PicDoc.Visible = IIf(LOC_Int_QTLS_disppic = 1, True, False)
            ' Header 4 is shown when at least one of the remark, salesperson or warehouse panels
            ' is visible.
            If PanBz.Visible Or PanYwy.Visible Or PanCk.Visible Then
                PanHeader4.Visible = True
            Else
                PanHeader4.Visible = False
            End If

            ' With reservations switched off, their buttons and menus are hidden and YD_Close is
            ' called.
            If LOA_Int_Qtls_YD = 0 Then
                btnyd_find.Visible = False
                btnyd_input.Visible = False
                YD_Close()
                Mnuyd_find.Visible = False
                Mnuyd_input.Visible = False
            End If

            ' A preset member card, if one was supplied, is applied once the form is shown.
            If zzsy_in_hykh <> "" Then
                zzsy_input_hykh(zzsy_in_hykh)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' This call sits outside the Try block, so the window style is applied even if an earlier
        ' step failed. It passes False, so the grid itself is not restyled here.
        Set_Color_Style(False)
    End Sub


    Private Sub frmqt_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Restyles the grid only while the black setting is on and the entry box is not yet black.
        ' Once the box is black, later activations do no work.
        If txtbhtm.BackColor <> Color.Black And LOC_Int_QtLS_Color_Black = 1 Then
            Set_Color_Style(True)
        End If
    End Sub

    Private Sub chkdefault_sl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdefault_sl.CheckedChanged
        ' Ignores the change while the form is hidden, for example when the checkbox is set during
        ' loading.
        If Me.Visible = False Then
            Exit Sub
        End If
        ' Checking the box asks for a default quantity, starting from the current one. OK formats
        ' the value with OC_format_Num. Cancel leaves the box checked and the quantity unchanged.
        ' Unchecking resets the quantity to "1".
        If chkdefault_sl.Checked = True Then
            Dim Default_Val As Decimal = 1
            Dim SL As String = ""
            Dim Frm As New frmqt_chg_sl
            Frm.Lbzl.Text = "默认数量:"
            Frm.Text = "默认数量"
            Frm.txtsl.Text = txtsl.Text
            If Frm.ShowDialog = DialogResult.OK Then
                ' The entry is stored as a Decimal, so a fractional quantity such as a weight
                ' is kept. For example, 2.6 stays 2.6.
                Default_Val = CDec(Frm.txtsl.Text)
                txtsl.Text = Default_Val.ToString(OC_format_Num)
            Else
                Exit Sub
            End If
        Else
            txtsl.Text = "1"
        End If
        txtbhtm.Focus()
    End Sub

End Class

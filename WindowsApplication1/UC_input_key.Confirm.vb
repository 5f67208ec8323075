' Handles the confirm stage of a product-entry control. Get_Dj picks an automatic unit price from
' the checked price-method menu item and the document type in DjType. Get_Input_Val checks the
' typed product, quantity, price, discount, shelf-life, shelf-location, remark and serial fields
' and writes them into Ret_Input_Val_TempSave. Btnok_Click then copies that record into a
' one-element Ret_Input_Val and raises the base KeyDown event to signal completion. The KeyDown
' handlers move focus forward or back, skipping hidden panels and fields whose "default" box is
' checked. Option Compare Text makes every string comparison in this file, including Select Case
' on strings, ignore case.
Option Compare Text

Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl

#Region "内部模块函数"

#Region "函数，获取应该自动带入的单价"
    ''' <summary>
    ''' Returns 0 for any DjType not listed below. It only masks txtdj for cost prices and does not
    ''' change the text box's value.
    ''' </summary>
    Function Get_Dj() As Decimal
        '单价提取逻辑，1 按定价方式，2按价格顺序，3按单据默认
        '1 优先级 相关业务单中定价方式定义为客户信息表时，如销售单，则优先取客户档案中设定的定价
        '2 按单价控件中的设定取对应单价 
        '3 如果业务单中有记忆的单价，则取记忆的单价

        Dim Kh_Dj_Type As String = ""
        ' Each later If overwrites the earlier ones, so if several items were checked the last one
        ' in this order wins. For example, with both 会员价 and 促销价 checked, Kh_Dj_Type ends as
        ' "促销价".
        If 会员价ToolStripMenuItem.Checked Then Kh_Dj_Type = "会员价"
        If 进货价ToolStripMenuItem.Checked Then Kh_Dj_Type = "进货价"
        If 最后进货价ToolStripMenuItem.Checked Then Kh_Dj_Type = "最后进货价"
        If 零售价ToolStripMenuItem.Checked Then Kh_Dj_Type = "零售价"
        If 批发价1ToolStripMenuItem.Checked Then Kh_Dj_Type = "批发价1"
        If 批发价2ToolStripMenuItem.Checked Then Kh_Dj_Type = "批发价2"
        If 批发价3ToolStripMenuItem.Checked Then Kh_Dj_Type = "批发价3"
        If 促销价ToolStripMenuItem.Checked Then Kh_Dj_Type = "促销价"
        If 按客户信息中设定的定价方式ToolStripMenuItem.Checked Then Kh_Dj_Type = "按客户信息中设定的定价方式"

        ' This is the default result for document types that no Case matches.
        Get_Dj = 0
        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                '批发单
                If Kh_Dj_Type = "按客户信息中设定的定价方式" Then
                    '按客户信息中设定的单价 
                    If Dj_Val_Yxjy = "是" Then
                        '此客户优先取供应链定价表中的价格
                        If Dj_Val_type <> "" Then
                            ' Dwbh, Dj_Val_Yxjy and Dj_Val_type are class fields that hold the
                            ' current partner and that customer's pricing settings.
                            Get_Dj = SP.Get_kh_dj(TxtSpbh.Text, Dwbh, Dj_Val_type)
                        Else
                            '客户没有指定定价方式，默认取批发价1
                            Get_Dj = SP.Get_kh_dj(TxtSpbh.Text, Dwbh, "批发价1")
                        End If

                        ' A customer price of 0 counts as not found, so control falls through to
                        ' the product-level price below.
                        If Get_Dj <> 0 Then
                            Return Get_Dj
                        End If
                    End If

                    ' Here the product price is looked up with the customer's own pricing type
                    ' Dj_Val_type, not with the menu choice.
                    Get_Dj = SP.Get_Sp_Dj(TxtSpbh.Text, Dj_Val_type)
                Else
                    Get_Dj = SP.Get_Sp_Dj(TxtSpbh.Text, Kh_Dj_Type)
                End If

                ' For the two cost-price methods, the price is shown as "*" unless the employee
                ' has the "查看进货价" permission. Every other method clears the mask.
                If Kh_Dj_Type = "进货价" Or Kh_Dj_Type = "最后进货价" Then
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") Then
                        txtdj.PasswordChar = "*"
                    Else
                        txtdj.PasswordChar = ""
                    End If
                Else
                    txtdj.PasswordChar = ""
                End If
            ' Promotion documents and the LSHD types take the product price for the menu choice
            ' directly.
            Case YwDj_Type.Cxd, LSHD.KBXS, LSHD.DPZK
                Get_Dj = SP.Get_Sp_Dj(TxtSpbh.Text, Kh_Dj_Type)
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                ' On purchase documents the price is masked whenever the cost-price permission is
                ' missing, whatever method is chosen.
                If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") Then
                    txtdj.PasswordChar = "*"
                End If

                '进货单
                If 优先使用记忆的上次进货单价ToolStripMenuItem.Checked Then
                    '优先取进货单记忆的上次进货价
                    Get_Dj = SP.Get_Gys_dj(TxtSpbh.Text, Dwbh, Kh_Dj_Type)
                    '如果供应商的单价为0或没查到，则下面取商品档案中的单价
                    If Get_Dj <> 0 Then
                        ' A non-zero remembered supplier price is returned at once. A zero or
                        ' missing one falls back to the product price on the next step.
                        Return Get_Dj
                    End If
                End If
                Get_Dj = SP.Get_Sp_Dj(TxtSpbh.Text, Kh_Dj_Type)
        End Select

    End Function
#End Region

#Region "函数 获取本次录入的可用退货数量"
    ''' <summary>
    ''' Returns 0 unless the control is in return mode (Th_Flag). Document types other than the two
    ''' string cases also give 0.
    ''' </summary>
    Private Function Get_Th_SL(ByVal Spbh As String) As Decimal
        '获取录入单录入可用的退货数量
        If Th_Flag = False Then
            Return 0
        End If

        Select Case DjType
            Case "批发单"
                ' The lookup uses the text in TxtSpbh and the current partner Dwbh.
                Return SP.Get_kh_ThSl(TxtSpbh.Text, Dwbh)
            Case "进货单"
                Return SP.Get_Gys_ThSL(TxtSpbh.Text, Dwbh)
            Case Else
                Return 0
        End Select
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Also bound to Button1, and called directly with Nothing from the key handlers when
    ''' auto-confirm is on. If validation fails, Ret_Input_Val is left as it was.
    ''' </summary>
    Private Sub Btnok_Click(sender As Object, e As EventArgs) Handles Btnok.Click, Button1.Click
        '录入完毕，将录入的信息返回给父窗体 Ret_Input_Val

        If Get_Input_Val() <> True Then
            Exit Sub
        End If

        ' ReDim without Preserve rebuilds the array with one element, so the parent only ever sees
        ' the latest entry.
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = Ret_Input_Val_TempSave.spbh
        Ret_Input_Val(0).sl = Ret_Input_Val_TempSave.sl
        Ret_Input_Val(0).Dj = Ret_Input_Val_TempSave.Dj
        Ret_Input_Val(0).Zk = Ret_Input_Val_TempSave.Zk
        Ret_Input_Val(0).Bzq = Ret_Input_Val_TempSave.Bzq
        Ret_Input_Val(0).BzqDw = Ret_Input_Val_TempSave.BzqDw
        Ret_Input_Val(0).Scrq = Ret_Input_Val_TempSave.Scrq
        Ret_Input_Val(0).Dqrq = Ret_Input_Val_TempSave.Dqrq
        Ret_Input_Val(0).Hjh = Ret_Input_Val_TempSave.Hjh
        Ret_Input_Val(0).Bz = Ret_Input_Val_TempSave.Bz
        Ret_Input_Val(0).XLH = Ret_Input_Val_TempSave.XLH
        Ret_Input_Val(0).Sou_Text = Ret_Input_Val_TempSave.Sou_Text


        ' Clearing the code box and focusing it readies the control for the next product before
        ' completion is signalled.
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
        '把输入窗口的焦点交给父窗体
        '关闭窗体
        End_in_OnMouseClickput_OnKeyDown(True)
    End Sub

#Region "函数 检查控件录入的信息是否合法 "
    ''' <summary>
    ''' Fills Ret_Input_Val_TempSave one field at a time and returns False at the first failed
    ''' check. Fields written before that point stay written.
    ''' </summary>
    Private Function Get_Input_Val() As Boolean
        Dim Get_Bzq As Integer, Get_Hjh As String, Get_Scrq As Date, Get_Dqrq As Date, Err_Jhd_Jhj As String, Get_BzqDw As String

        ' Already_Find_spbh is shared class state that other methods in the class also set.
        Already_Find_spbh = TxtSpbh.Text
        If Already_Find_spbh = "" Then
            Hide_LBthsl()
            TxtSpbh.Focus()
            MsgBox("请先录入正确的商品！")
            Return False
        End If

        ' The raw typed text is stored before the existence check, so it is kept even when the
        ' product is rejected.
        Ret_Input_Val_TempSave.Sou_Text = Already_Find_spbh

        Dim newSp As New Class_SP
        ' The product code must exist. On failure the shared code is cleared so no stale product
        ' carries over.
        If newSp.is_Exist_Spbh(Already_Find_spbh) = False Then
            MessageBox.Show("您录入的编号 " & Already_Find_spbh & " 不存在，请检查！", "找不到商品", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Already_Find_spbh = ""
            TxtSpbh.Focus()
            Return False
        End If

        Ret_Input_Val_TempSave.spbh = Already_Find_spbh

        ' Non-numeric text becomes 0. For example, "abc" or an empty box gives sl = 0.
        If IsNumeric(Txtsl.Text) Then
            Ret_Input_Val_TempSave.sl = Txtsl.Text
        Else
            Ret_Input_Val_TempSave.sl = 0
        End If

        If Th_Flag Then
            ' lbthsl holds the returnable quantity. Hide_LBthsl sets it to "0", so in return mode
            ' entering 5 gives 5 > 0 and triggers the prompt.
            If Ret_Input_Val_TempSave.sl > CDec(lbthsl.Text) Then
                '提示是否超出可退货数量
                Select Case DjType
                    Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                        '批发单
                        If Loc_int_input_SlUpThSL_Prompt_pfd = 1 Then
                            If MsgBox("您录入的退货数超出了商品的可退货数，是否要继续？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                Txtsl.Focus()
                                Return False
                            End If
                        End If
                    Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                        '进货单
                        If Loc_int_input_SlUpThSL_Prompt_jhd = 1 Then
                            ' Gets a text list of suppliers this product was bought from, shown in
                            ' the prompt. An empty result is replaced by a message.
                            Err_Jhd_Jhj = SP.Get_SpJh_ALLGys_Mc_Jhj_SL_Text(Already_Find_spbh)
                            If Err_Jhd_Jhj = "" Then
                                Err_Jhd_Jhj = "此商品没有采购记录！"
                            End If
                            ' DefaultButton2 makes "No" the default here, so pressing Enter on the
                            ' purchase-return prompt cancels the entry.
                            If MsgBox("您录入的退货数超出了商品的可退货数，是否要继续？" & IIf(Err_Jhd_Jhj <> "", vbCrLf + vbCrLf + "进货过的供应商(名称，单价，累计数量）:" + vbCrLf + Err_Jhd_Jhj, ""), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                                Txtsl.Focus()
                                Return False
                            End If
                        End If

                End Select

            End If

        End If

        ' A hidden price panel or non-numeric text gives a price of 0.
        If Pandj.Visible = True Then
            If IsNumeric(txtdj.Text) Then
                Ret_Input_Val_TempSave.Dj = txtdj.Text
            Else
                Ret_Input_Val_TempSave.Dj = 0
            End If
        Else
            Ret_Input_Val_TempSave.Dj = 0
        End If

        ' A hidden panel or non-numeric text gives a discount of 1, not 0.
        If PanZk.Visible = True Then
            If IsNumeric(txtzk.Text) Then
                Ret_Input_Val_TempSave.Zk = txtzk.Text
            Else
                Ret_Input_Val_TempSave.Zk = 1
            End If
        Else
            Ret_Input_Val_TempSave.Zk = 1
        End If

        ' Have_BzRq_Hjh_Flag decides whether shelf-life, date and location data are carried at all
        ' for this document.
        If Have_BzRq_Hjh_Flag Then
            If PanRq.Visible = True Then
                If IsNumeric(Txtbzq.Text) Then
                    Ret_Input_Val_TempSave.Bzq = Txtbzq.Text
                Else
                    Ret_Input_Val_TempSave.Bzq = 0
                End If

                Ret_Input_Val_TempSave.BzqDw = CmbBzq_dw.Text
                ' Both dates are formatted with OC_format_Date before they are stored.
                Ret_Input_Val_TempSave.Scrq = DTPscrq.Value.ToString(OC_format_Date)
                Ret_Input_Val_TempSave.Dqrq = DTPdqrq.Value.ToString(OC_format_Date)


            Else
                Get_BzqDw = ""
                Get_Hjh = ""
                ' When the date panel is hidden, the values filled into these locals come from the
                ' product record for the current store.
                SP.Get_Sp_Bzq_rq_Hjh(TxtSpbh.Text, Get_Bzq, Get_BzqDw, Get_Scrq, Get_Dqrq, Get_Hjh, OC_Curr_StoreName)
                Ret_Input_Val_TempSave.Bzq = Get_Bzq
                Ret_Input_Val_TempSave.BzqDw = Get_BzqDw
                Ret_Input_Val_TempSave.Scrq = Get_Scrq
                Ret_Input_Val_TempSave.Dqrq = Get_Dqrq
            End If
            ' A shelf life of 0 or less blanks both dates. For example, Bzq = 0 stores "" for Scrq
            ' and Dqrq even if dates were picked.
            If Ret_Input_Val_TempSave.Bzq <= 0 Then
                Ret_Input_Val_TempSave.Scrq = ""
                Ret_Input_Val_TempSave.Dqrq = ""
            End If
        Else
            '不含保质期、货架号相关信息，也即进货退货的时候，不碰这些信息
            Ret_Input_Val_TempSave.Bzq = 0
            ' Without shelf-life data the unit is still set to "天" so the field is never empty.
            Ret_Input_Val_TempSave.BzqDw = "天"
            Ret_Input_Val_TempSave.Scrq = ""
            Ret_Input_Val_TempSave.Dqrq = ""
        End If

        If Have_BzRq_Hjh_Flag Then
            '不同的单据，是否有保质期、货架号的相关信息
            If Panhjh.Visible = True Then
                Ret_Input_Val_TempSave.Hjh = cmbhjh.Text
            Else
                ' A hidden location panel takes the product's stored location for the current
                ' store.
                Ret_Input_Val_TempSave.Hjh = SP.Get_Sp_Hjh(Ret_Input_Val_TempSave.spbh, OC_Curr_StoreName)
            End If
        Else
            Ret_Input_Val_TempSave.Hjh = ""
        End If

        If Panbz.Visible = True Then
            Ret_Input_Val_TempSave.Bz = txtbz.Text
        Else
            Ret_Input_Val_TempSave.Bz = ""
        End If

        If PanXLH.Visible = True Then
            Ret_Input_Val_TempSave.XLH = TxtXLH.Text
        Else
            Ret_Input_Val_TempSave.XLH = ""
        End If

        Return True
    End Function
#End Region
    '供其它控件点击录入按钮时调用，关闭输入窗口，并清除录入的变量
    Private Sub End_in_OnMouseClickput_OnKeyDown_NoFocus()
        ' Raises the base KeyDown event with a Nothing argument, so any handler of that event
        ' receives e = Nothing. The entry fields are not cleared.
        Dim e As System.Windows.Forms.KeyEventArgs = Nothing
        MyBase.OnKeyDown(e)
    End Sub

    Private Sub End_in_OnMouseClickput_OnKeyDown(Clear_Flag As Boolean)
        ' Same signal as the method above. With Clear_Flag True it also runs ReInput_Clear_Val
        ' after the event is raised.
        Dim e As System.Windows.Forms.KeyEventArgs = Nothing
        MyBase.OnKeyDown(e)
        If Clear_Flag = True Then
            ReInput_Clear_Val()
        End If
    End Sub

    Private Sub End_in_OnMouseClick()
        ' Raises the base MouseClick event with a Nothing argument.
        Dim e As System.Windows.Forms.MouseEventArgs = Nothing
        MyBase.OnMouseClick(e)
    End Sub

#Region "隐藏可退货数量信息"
    Private Sub Hide_LBthsl()
        '如果此商品是不能退货商品，则隐藏可退货数量信息

        lbthsl_DispText.Text = ""
        ' Setting the label to "0" keeps the later CDec(lbthsl.Text) in Get_Input_Val from failing
        ' on empty text.
        lbthsl.Text = "0"
        Panthsl.Visible = False

    End Sub
#End Region

    ''' <summary>
    ''' An empty code is ignored. Otherwise the code is placed in the box and looked up through
    ''' Spbh_key13_proc("="), as if typed and confirmed.
    ''' </summary>
    Private Sub Select_Dgv_Sp_Simp(ByVal Spbh As String)
        '供标签控件调用，查找商品信息
        If Spbh = "" Then
            Exit Sub
        End If

        TxtSpbh.Text = Spbh
        Already_Find_spbh = TxtSpbh.Text
        Spbh_key13_proc("=")

    End Sub

    Private Sub btnSet_sp_find_Click(sender As Object, e As EventArgs) Handles btnSet_sp_find.Click, Button2.Click
        ' Opens the settings menu at the current mouse position.
        ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 商品录入时的筛选设置ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品录入时的筛选设置ToolStripMenuItem.Click
        Dim frmset_sp_find As FrmSet_sp_find

        frmset_sp_find = New FrmSet_sp_find

        If frmset_sp_find Is Nothing OrElse frmset_sp_find.IsDisposed Then
            Exit Sub
        End If

        ' The settings form is shown modally and disposed when it closes, then focus goes back to
        ' the product code box.
        frmset_sp_find.ShowDialog()
        frmset_sp_find.Dispose()
        TxtSpbh.Focus()
    End Sub

    ''' <summary>
    ''' Enter or Down moves forward in the order discount, shelf life, production date, expiry date,
    ''' location, remark, serial, then OK. Fields that are hidden, or whose default box is checked,
    ''' are skipped. Up goes back to quantity.
    ''' </summary>
    Private Sub txtdj_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdj.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If PanZk.Visible And ChkDefault_zk.Checked = False And txtzk.Enabled Then
                txtzk.Focus()
            ElseIf PanRq.Visible Then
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
                If Panhjh.Visible And ChkDefault_hjh.Checked = False Then
                    cmbhjh.Focus()
                ElseIf Panbz.Visible And ChkDefault_bz.Checked = False Then
                    txtbz.Focus()
                ElseIf PanXLH.Visible Then
                    TxtXLH.Focus()
                ElseIf LOC_int_uc_input_key_autoenter = 1 Then
                    ' When LOC_int_uc_input_key_autoenter is 1 and no later field needs input, the
                    ' entry is confirmed at once instead of only focusing OK.
                    Btnok_Click(Me, Nothing)
                Else
                    Btnok.Focus()
                End If

            ElseIf Panhjh.Visible And ChkDefault_hjh.Checked = False Then
                cmbhjh.Focus()
            ElseIf Panbz.Visible And ChkDefault_bz.Checked = False Then
                txtbz.Focus()
            ElseIf PanXLH.Visible Then
                TxtXLH.Focus()
            ElseIf LOC_int_uc_input_key_autoenter = 1 Then
                Btnok_Click(Me, Nothing)
            Else
                Btnok.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            Txtsl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same forward chain as the price box, starting at shelf life. Each date field that is not
    ''' defaulted stops the chain there.
    ''' </summary>
    Private Sub txtzk_KeyDown(sender As Object, e As KeyEventArgs) Handles txtzk.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If PanRq.Visible Then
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

            If Panhjh.Visible And ChkDefault_hjh.Checked = False Then
                cmbhjh.Focus()
            ElseIf Panbz.Visible And ChkDefault_bz.Checked = False Then
                txtbz.Focus()
            ElseIf PanXLH.Visible Then
                TxtXLH.Focus()
            ElseIf LOC_int_uc_input_key_autoenter = 1 Then
                Btnok_Click(Me, Nothing)
            Else
                Btnok.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            ' Up returns to the price box only if it is visible and enabled, otherwise to
            ' quantity.
            If Pandj.Visible And txtdj.Enabled Then
                txtdj.Focus()
            Else
                Txtsl.Focus()
            End If
        End If

    End Sub

    Private Sub Txtbzq_KeyDown(sender As Object, e As KeyEventArgs) Handles Txtbzq.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' From shelf life, Enter or Down always goes to the shelf-life unit box.
            CmbBzq_dw.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            If PanZk.Visible And txtzk.Enabled Then
                txtzk.Focus()
            ElseIf Pandj.Visible And txtdj.Enabled Then
                txtdj.Focus()
            Else
                Txtsl.Focus()
            End If
        End If

    End Sub

    Private Sub CmbBzq_dw_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbBzq_dw.KeyDown
        ' Only Enter is handled here. Unlike the price and discount boxes, this chain ends on the
        ' OK button without auto-confirming.
        If e.KeyCode = Keys.Enter Then
            If ChkDefault_scrq.Checked = False Then
                DTPscrq.Focus()
            ElseIf ChkDefault_dqrq.Checked = False Then
                DTPdqrq.Focus()
            ElseIf Panhjh.Visible And ChkDefault_hjh.Checked = False Then
                cmbhjh.Focus()
            ElseIf Panbz.Visible And ChkDefault_bz.Checked = False Then
                txtbz.Focus()
            ElseIf PanXLH.Visible Then
                TxtXLH.Focus()
            Else
                Btnok.Focus()
            End If
        End If

    End Sub

    Private Sub DTPscrq_KeyDown(sender As Object, e As KeyEventArgs) Handles DTPscrq.KeyDown
        ' Enter continues from production date to expiry date, unless that date is defaulted.
        If e.KeyCode = Keys.Enter Then
            If ChkDefault_dqrq.Checked = False Then
                DTPdqrq.Focus()
            ElseIf Panhjh.Visible And ChkDefault_hjh.Checked = False Then
                cmbhjh.Focus()
            ElseIf Panbz.Visible And ChkDefault_bz.Checked = False Then
                txtbz.Focus()
            ElseIf PanXLH.Visible Then
                TxtXLH.Focus()
            Else
                Btnok.Focus()
            End If
        End If
    End Sub

    Private Sub DTPdqrq_KeyDown(sender As Object, e As KeyEventArgs) Handles DTPdqrq.KeyDown
        ' Enter continues the chain after the expiry date.
        If e.KeyCode = Keys.Enter Then
            If Panhjh.Visible And ChkDefault_hjh.Checked = False Then
                cmbhjh.Focus()
            ElseIf Panbz.Visible And ChkDefault_bz.Checked = False Then
                txtbz.Focus()
            ElseIf PanXLH.Visible Then
                TxtXLH.Focus()
            Else
                Btnok.Focus()
            End If
        End If
    End Sub

    Private Sub cmbhjh_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbhjh.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Panbz.Visible And ChkDefault_bz.Checked = False Then
                txtbz.Focus()
            ElseIf PanXLH.Visible Then
                TxtXLH.Focus()
            Else
                Btnok.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            ' Up goes to the expiry date whenever the date panel is visible, whether or not that
            ' date is defaulted.
            If PanRq.Visible Then
                DTPdqrq.Focus()
            ElseIf PanZk.Visible And txtzk.Enabled Then
                txtzk.Focus()
            ElseIf Pandj.Visible And txtdj.Enabled Then
                txtdj.Focus()
            Else
                Txtsl.Focus()
            End If
        End If
    End Sub

    Private Sub txtbz_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbz.KeyDown
        ' After the remark comes the serial box if visible, otherwise the OK button.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If PanXLH.Visible Then
                TxtXLH.Focus()
            Else
                Btnok.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            If Panhjh.Visible Then
                cmbhjh.Focus()
            ElseIf PanRq.Visible Then
                DTPdqrq.Focus()
            ElseIf PanZk.Visible And txtzk.Enabled Then
                txtzk.Focus()
            ElseIf Pandj.Visible And txtdj.Enabled Then
                txtdj.Focus()
            Else
                Txtsl.Focus()
            End If
        End If
    End Sub

    Private Sub txtxlh_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtXLH.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Btnok.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            ' Up walks back through the nearest visible panel: remark, location, expiry date,
            ' discount, price, then quantity.
            If Panbz.Visible Then
                txtbz.Focus()
            ElseIf Panhjh.Visible Then
                cmbhjh.Focus()
            ElseIf PanRq.Visible Then
                DTPdqrq.Focus()
            ElseIf PanZk.Visible And txtzk.Enabled Then
                txtzk.Focus()
            ElseIf Pandj.Visible And txtdj.Enabled Then
                txtdj.Focus()
            Else
                Txtsl.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all ten price menu items. The "remember last purchase price" item toggles
    ''' on its own. Every other item clears the rest and checks only itself.
    ''' </summary>
    Private Sub 零售价ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 零售价ToolStripMenuItem.Click, 批发价1ToolStripMenuItem.Click, 批发价2ToolStripMenuItem.Click, 批发价3ToolStripMenuItem.Click, 进货价ToolStripMenuItem.Click, 最后进货价ToolStripMenuItem.Click, 会员价ToolStripMenuItem.Click, 促销价ToolStripMenuItem.Click, 按客户信息中设定的定价方式ToolStripMenuItem.Click, 优先使用记忆的上次进货单价ToolStripMenuItem.Click
        Dim LocalMenuItem As ToolStripMenuItem

        LocalMenuItem = sender

        '更新保存记住的选择
        If LocalMenuItem.Name.ToUpper = "优先使用记忆的上次进货单价ToolStripMenuItem".ToUpper Then
            LocalMenuItem.Checked = Not LocalMenuItem.Checked
        Else
            MenuDj_Cancel_Select()
            LocalMenuItem.Checked = True
        End If

        ' The price is recomputed at once with the new choice and formatted with LOA_Str_dj_xsd.
        txtdj.Text = Get_Dj().ToString(LOA_Str_dj_xsd)


        ' The choice is saved per document type. The LSHD types are not saved here.
        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                ' The item's display Text is what gets saved, not its Name.
                Loc_str_input_dj_pfd = LocalMenuItem.Text
                write_gsxx_simp_para("单据录入商品_批发单_单价取值", Loc_str_input_dj_pfd)
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                If LocalMenuItem.Name.ToUpper = "优先使用记忆的上次进货单价ToolStripMenuItem".ToUpper Then
                    ' The remember option is saved as 1 or 0.
                    Loc_int_input_dj_jhd_YXJY = IIf(LocalMenuItem.Checked = True, 1, 0)
                    write_gsxx_simp_para("单据录入商品_进货单_单价取值_优先取记忆价", Loc_int_input_dj_jhd_YXJY)
                Else
                    Loc_str_input_dj_jhd = LocalMenuItem.Text
                    write_gsxx_simp_para("单据录入商品_进货单_单价取值", Loc_str_input_dj_jhd)
                End If
            Case YwDj_Type.Cxd
                Loc_str_input_dj_cxd = LocalMenuItem.Text
                write_gsxx_simp_para("单据录入商品_促销单_单价取值", Loc_str_input_dj_cxd)
        End Select

        Set_Windows_Heigh()
    End Sub

    ''' <summary>
    ''' Clears the nine exclusive price methods. The "remember" item is left as it is, so it keeps
    ''' its own state.
    ''' </summary>
    Private Sub MenuDj_Cancel_Select()
        零售价ToolStripMenuItem.Checked = False
        会员价ToolStripMenuItem.Checked = False
        进货价ToolStripMenuItem.Checked = False
        最后进货价ToolStripMenuItem.Checked = False
        批发价1ToolStripMenuItem.Checked = False
        批发价2ToolStripMenuItem.Checked = False
        批发价3ToolStripMenuItem.Checked = False
        促销价ToolStripMenuItem.Checked = False
        按客户信息中设定的定价方式ToolStripMenuItem.Checked = False
    End Sub


End Class

' Maps keystrokes on the retail form to configurable shortcut actions. The KeyPress handler turns
' a Ctrl+letter control character or one of a few symbol keys into a key label such as "Ctrl + C"
' or "空格". Proc_ShortCutKeys finds that label in LS_ShortCutKeys, takes the action name at the
' same index of LS_ShortCutKeys_Name, and runs the matching form operation, usually through the
' same Click handler as its button and menu item. The two arrays are shared, index-aligned state:
' a key and its action sit at the same position in both. Option Compare Text makes the string
' equality tests and Select Case matching below ignore case.
Option Compare Text

Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDoc
Imports WindowsApplication1.MyOUser
Imports WindowsApplication1.MYUSER
Imports WindowsApplication1.MyHyxx.Mdl_相关函数_会员
Imports WindowsApplication1.MysubPrgm

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

#Region "快捷键实现操作"
    '添加快捷键响应事件
    Private Sub frmqt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Control.ModifierKeys is read live because KeyPressEventArgs carries no modifier state,
        ' and the equality test matches Alt alone, so Alt+Shift does not enter this branch. The
        ' Ctrl test below is a separate If, so with Alt held execution also reaches that test's
        ' Else and the symbol keys are still examined.
        If Control.ModifierKeys = Keys.Alt Then
            ' Only the first byte of the encoded character is inspected; only byte value 1
            ' produces a response, and every other value falls to the empty Case Else.
            Dim KeyBoardValue() As Byte = System.Text.Encoding.Default.GetBytes(e.KeyChar)
            Select Case KeyBoardValue(0)
                Case 1
                    MessageBox.Show("Alt + A")
                Case Else
            End Select
        End If
        ' With Ctrl alone held, Windows Forms delivers a letter as its control character: Ctrl+A
        ' arrives as code 1 through Ctrl+Z as 26, and since these are ASCII the encoded byte
        ' equals the code. Example: Ctrl+C gives KeyChar 3, byte 3, and the label "Ctrl + C". Ctrl
        ' combined with Shift or Alt does not equal Keys.Control and goes to the Else branch
        ' instead.
        If Control.ModifierKeys = Keys.Control Then
            Dim KeyBoardValue() As Byte = System.Text.Encoding.Default.GetBytes(e.KeyChar)
            Select Case KeyBoardValue(0)
                Case 1
                    Call Proc_ShortCutKeys("Ctrl + A")
                Case 2
                    Call Proc_ShortCutKeys("Ctrl + B")
                Case 3
                    Call Proc_ShortCutKeys("Ctrl + C")
                Case 4
                    Call Proc_ShortCutKeys("Ctrl + D")
                Case 5
                    Call Proc_ShortCutKeys("Ctrl + E")
                Case 6
                    Call Proc_ShortCutKeys("Ctrl + F")
                Case 7
                    Call Proc_ShortCutKeys("Ctrl + G")
                Case 8
                    Call Proc_ShortCutKeys("Ctrl + H")
                Case 9
                    Call Proc_ShortCutKeys("Ctrl + I")
                Case 10
                    Call Proc_ShortCutKeys("Ctrl + J")
                Case 11
                    Call Proc_ShortCutKeys("Ctrl + K")
                Case 12
                    Call Proc_ShortCutKeys("Ctrl + L")
                Case 13
                    Call Proc_ShortCutKeys("Ctrl + M")
                Case 14
                    Call Proc_ShortCutKeys("Ctrl + N")
                Case 15
                    Call Proc_ShortCutKeys("Ctrl + O")
                Case 16
                    Call Proc_ShortCutKeys("Ctrl + P")
                Case 17
                    Call Proc_ShortCutKeys("Ctrl + Q")
                Case 18
                    Call Proc_ShortCutKeys("Ctrl + R")
                Case 19
                    Call Proc_ShortCutKeys("Ctrl + S")
                Case 20
                    Call Proc_ShortCutKeys("Ctrl + T")
                Case 21
                    Call Proc_ShortCutKeys("Ctrl + U")
                Case 22
                    Call Proc_ShortCutKeys("Ctrl + V")
                Case 23
                    Call Proc_ShortCutKeys("Ctrl + W")
                Case 24
                    Call Proc_ShortCutKeys("Ctrl + X")
                Case 25
                    Call Proc_ShortCutKeys("Ctrl + Y")
                Case 26
                    Call Proc_ShortCutKeys("Ctrl + Z")
                Case Else
            End Select
        Else

            ' Reached with no modifier, with Alt alone, or with Ctrl plus another modifier. Each
            ' symbol key is passed to Proc_ShortCutKeys whether or not it is bound; an unbound key
            ' matches nothing there, so only normal typing takes place.
            Select Case e.KeyChar
                Case "+"
                    If Check_ShortCutKyes_Use("+") = True Then
                        ' Marking the event handled stops the character from also being typed into
                        ' the focused input when the key is bound to an action; an unbound key
                        ' still types normally.
                        e.Handled = True '屏蔽快捷键
                    End If
                    Call Proc_ShortCutKeys("+")
                Case "/"
                    If Check_ShortCutKyes_Use("/") = True Then
                        e.Handled = True '屏蔽快捷键
                    End If
                    Call Proc_ShortCutKeys("/")
                Case "*"
                    If Check_ShortCutKyes_Use("*") = True Then
                        e.Handled = True
                    End If
                    Call Proc_ShortCutKeys("*")
                Case "-"
                    If Check_ShortCutKyes_Use("-") = True Then
                        e.Handled = True
                    End If
                    Call Proc_ShortCutKeys("-")
                Case "="
                    If Check_ShortCutKyes_Use("=") = True Then
                        e.Handled = True
                    End If
                    Call Proc_ShortCutKeys("=")
                Case "\"
                    If Check_ShortCutKyes_Use("\") = True Then
                        e.Handled = True
                    End If
                    Call Proc_ShortCutKeys("\")
                Case " "
                    ' The space bar is stored in the shortcut list under the label "空格", not as a
                    ' literal space, so both the check and the dispatch use that label.
                    If Check_ShortCutKyes_Use("空格") = True Then
                        e.Handled = True
                    End If
                    Call Proc_ShortCutKeys("空格")
                Case Else
            End Select
        End If
    End Sub

    '检查用户是否设置过快捷键
    Private Function Check_ShortCutKyes_Use(ByVal PressKey As String) As Boolean
        'PressKey 是传入的要搜索的关键值
        '当传入的快捷键可以在快捷列表中找到时返回 True
        '否则 返回False
        For i = 0 To LS_ShortCutKeys_Name.GetUpperBound(0)
            ' The loop bound comes from LS_ShortCutKeys_Name but the key text is read from
            ' LS_ShortCutKeys, so the arrays must be index-aligned and LS_ShortCutKeys must have
            ' at least as many elements, or an IndexOutOfRangeException results. Calling ToUpper
            ' also requires every entry to be non-Nothing.
            If LS_ShortCutKeys(i).ToUpper = PressKey.ToUpper Then
                Return True
            End If
        Next
        ' Reached when no entry matches, including when the name array is empty and the loop runs
        ' zero times (upper bound -1).
        Return False
    End Function

    '处理快捷键
    Private Sub Proc_ShortCutKeys(ByVal PressKey As String)
        ' The loop does not stop at the first match: if one key label is bound to several actions,
        ' each runs in list order. Any Exit Sub inside the Select ends the whole procedure, so a
        ' disabled action also skips every later binding of the same key.
        For i = 0 To LS_ShortCutKeys_Name.GetUpperBound(0)
            Dim sss As String
            If LS_ShortCutKeys(i).ToUpper = PressKey.ToUpper Then
                ' sss is the action name stored at the same index as the matching key.
                sss = LS_ShortCutKeys_Name(i)
                ' Action names must match these Case strings apart from case; a name with no
                ' matching Case is silently ignored.
                Select Case sss
                    Case "业务模式【销售】"
                        ' Chg_Sale_Mode takes False for sale mode and True for return mode; the
                        ' shortcut is refused while the matching option control is disabled.
                        If optxs.Enabled = False Then Exit Sub
                        Call Chg_Sale_Mode(False)
                    Case "业务模式【退货】"
                        If optth.Enabled = False Then Exit Sub
                        Call Chg_Sale_Mode(True)
                    Case "选择业务员"
                        If cmbywy.Visible = True Then
                            ' Gets the choice list for OC_Curr_StoreName; Nothing means there is
                            ' nothing to offer, so the combo is left unchanged. Otherwise the text
                            ' returned by Selct_btn_info_RetMC replaces the combo text.
                            Dim SelectedGH() As String = Get_all_StoreName_Look_yg_arr(OC_Curr_StoreName, False)
                            If SelectedGH Is Nothing Then Exit Sub
                            cmbywy.Text = Selct_btn_info_RetMC(SelectedGH, "选择业务员", "")
                        End If
                    Case "选择出货仓库"
                        If cmbck.Visible = True Then
                            ' FrmSelect_Info is opened with a category and the current combo text;
                            ' only on OK is its cmblb text copied back, so cancelling leaves the
                            ' combo unchanged. The remark action below follows the same pattern.
                            Dim xzck As New FrmSelect_Info("仓库", cmbck.Text, Nothing)
                            If xzck.ShowDialog = Windows.Forms.DialogResult.OK Then
                                cmbck.Text = xzck.cmblb.Text
                            End If
                        End If
                    Case "录入单据备注"
                        If cmbdjbz.Visible = True Then
                            Dim xzbz As New FrmSelect_Info("备注", cmbdjbz.Text, Nothing)
                            If xzbz.ShowDialog = Windows.Forms.DialogResult.OK Then
                                cmbdjbz.Text = xzbz.cmblb.Text
                            End If
                        End If
                    Case "光标跳转到【编号/条码】框"
                        ' Moves focus only; nothing is typed or cleared in the box.
                        txtbhtm.Focus()
                    Case "改变数量的默认状态"
                        ' Toggles rather than sets, so pressing the key twice restores the
                        ' original state; the receipt-print toggle below behaves the same way.
                        chkdefault_sl.Checked = Not chkdefault_sl.Checked
                    Case "改变打印小票状态"
                        chkprn.Checked = Not chkprn.Checked
                    Case "商品查询"
                        ' The pattern used by most actions: the operation runs only when both its
                        ' button and its menu item are enabled, and if either is disabled the
                        ' whole procedure exits. Handlers are called directly with Me and a
                        ' Nothing EventArgs, so any handler reached this way must not rely on e.
                        If btndoc_find.Enabled = False Or MnuDoc_Find.Enabled = False Then
                            Exit Sub
                        End If
                        btndoc_find_Click(Me, Nothing)
                    Case "会员消费"
                        If btnhyk.Enabled = False Or MnuHyk.Enabled = False Then Exit Sub
                        btnhyk_Click(Me, Nothing)
                    Case "查看活动"
                        If BtnSelectHD.Enabled = False Or MnuSelectHd.Enabled = False Then
                            Exit Sub
                        End If
                        BtnSelectHD_Click(Me, Nothing)
                    Case "更改数量"
                        If btnchgSL.Enabled = False Or MnuChgSL.Enabled = False Then Exit Sub
                        btnchgSL_Click(Me, Nothing)
                    Case "单品打折"
                        If btndpzk.Enabled = False Or mnudpzk.Enabled = False Then Exit Sub
                        btndpzk_Click(Me, Nothing)
                    Case "整单打折"
                        If btnjyzk.Enabled = False Or mnujyzk.Enabled = False Then Exit Sub
                        btnjyzk_Click(Me, Nothing)

                    Case "删除商品"
                        If btndel.Enabled = False Or mnudel.Enabled = False Then Exit Sub
                        btndel_Click(Me, Nothing)
                    Case "赠送商品"
                        If BtnZsSp.Enabled = False Or MnuZsSp.Enabled = False Then
                            Exit Sub
                        End If
                        BtnZsSp_Click(Me, Nothing)
                    Case "取消交易"
                        If btnqxjy.Enabled = False Or mnuqxjy.Enabled = False Then Exit Sub
                        btnqxjy_Click(Me, Nothing)
                    Case "按单退货"
                        If BtnTh_SOu_Djbh.Enabled = False Or MNUTh_SOu_Djbh.Enabled = False Then
                            Exit Sub
                        End If
                        BtnTh_SOu_Djbh_Click(Me, Nothing)
                    Case "修改整单金额"
                        If BtnChg_ZD_Je.Enabled = False Or MnuChg_ZD_Je.Enabled = False Then
                            Exit Sub
                        End If
                        BtnChg_ZD_Je_Click(Me, Nothing)
                    Case "合计抹零"
                        If btnhjje_del_xsd.Enabled = False Or Mnuhjje_del_xsd.Enabled = False Then
                            Exit Sub
                        End If
                        btnhjje_del_xsd_Click(Me, Nothing)
                    Case "交易结算"
                        ' Settlement carries no enabled check here, so any guarding must happen
                        ' inside BtnJs_cash_Click; the calculator, settings, function list, exit
                        ' and member-detail actions below are dispatched the same unguarded way.
                        BtnJs_cash_Click(Me, Nothing)
                    Case "出金"
                        If BtnCj.Enabled = False Or MnuCj.Enabled = False Then Exit Sub
                        btncj_Click(Me, Nothing)
                    Case "入金"
                        If BtnRj.Enabled = False Or MnuRj.Enabled = False Then Exit Sub
                        btnrj_Click(Me, Nothing)
                    Case "挂单"
                        If btnjygq.Enabled = False Or MnuJygq.Enabled = False Then Exit Sub
                        btnjygq_Click(Me, Nothing)
                    Case "取单"
                        If btnjytc.Enabled = False Or Mnujytc.Enabled = False Then Exit Sub
                        btnjytc_Click(Me, Nothing)
                    Case "打开钱箱"
                        If btnOpenCash.Enabled = False Or MnuOpenCash.Enabled = False Then
                            Exit Sub
                        End If
                        btnopencash_Click(Me, Nothing)
                    Case "重复打印小票"
                        If BtnRe_Prn.Enabled = False Or MnuRe_Prn.Enabled = False Then Exit Sub
                        BtnRe_Prn_Click(Me, Nothing)
                    Case "更换操作员"
                        If BtnChg_Gh.Enabled = False Or MnuChg_GH.Enabled = False Then Exit Sub
                        BtnChg_Gh_Click(Me, Nothing)
                    Case "锁住屏幕"
                        If btnLock_Screen.Enabled = False Or MnuLock_Screen.Enabled = False Then
                            Exit Sub
                        End If
                        btnlock_screen_Click(Me, Nothing)
                    Case "计算器"
                        btncomputer_Click(Me, Nothing)
                    Case "新增会员"
                        If BtnAddHy.Enabled = False Or MnuAddHy.Enabled = False Then Exit Sub
                        BtnAddHy_Click(Me, Nothing)
                    Case "导入商品清单"
                        If BtnIn_Sp.Enabled = False Or MnuIn_SP.Enabled = False Then Exit Sub
                        BtnIn_Sp_Click(Me, Nothing)
                    Case "查询零售记录"
                        If BtnLsjr_Find.Enabled = False Or MnuLsjr_Find.Enabled = False Then
                            Exit Sub
                        End If
                        BtnLsjr_FInd_Click(Me, Nothing)
                    Case "查询出入金记录"
                        If BtnCrjjr_Find.Enabled = False Or MnuCrjjr_Find.Enabled = False Then
                            Exit Sub
                        End If
                        BtnCrjjr_Find_Click(Me, Nothing)
                    Case "交班报表"
                        If BtnJbbb.Enabled = False Or MnuJbbb.Enabled = False Then Exit Sub
                        BtnJbbb_Click(Me, Nothing)
                    Case "设置外接设备"
                        BtnSet_Wjsb_Click(Me, Nothing)
                    Case "设置零售参数"
                        BtnSet_Para_Click(Me, Nothing)
                    Case "表格设置"
                        BtnSet_Table_Click(Me, Nothing)
                    Case "功能列表"
                        btnother_Click(Me, Nothing)
                    Case "退出零售"
                        btnexit_Click(Me, Nothing)
                    Case "积分换购"
                        If BtnUseHyJf.Enabled = False Or MnuUseHyJf.Enabled = False Then Exit Sub
                        BtnUseHyJf_Click(Me, Nothing)

                    Case "查看会员详情"
                        ' A label click handler is invoked like the button handlers, again with Me
                        ' as sender and Nothing as the event arguments.
                        lbhy_info_click(Me, Nothing)
                    Case "会员欠款结算"
                        If BtnHy_Lsqk_Js.Enabled = False Or MnuHy_Lsqk_Js.Enabled = False Then
                            Exit Sub
                        End If
                        BtnHy_Lsqk_Js_Click(Me, Nothing)
                    Case "录入序列号"
                        If BtnXLH_Input.Enabled = False Or MnuXLH_Input.Enabled = False Then Exit Sub
                        btnXLH_Input_Click(Me, Nothing)
                    Case "会员充值"
                        If BtnHy_CZ.Enabled = False Or MnuHy_CZ.Enabled = False Then Exit Sub
                        BtnHy_CZ_Click(Me, Nothing)
                    Case "更改会员密码"
                        If BtnHy_Chg_pass.Enabled = False Or MnuHy_Chg_Pass.Enabled = False Then
                            Exit Sub
                        End If
                        BtnHy_Chg_pass_Click(Me, Nothing)
                    Case "新增商品"
                        If Btnaddsp.Enabled = False Or MnuAddsp.Enabled = False Then Exit Sub
                        Btnaddsp_Click(Me, Nothing)
                    Case "预订信息填写"
                        If btnyd_input.Enabled = False Or Mnuyd_input.Enabled = False Then
                            Exit Sub
                        End If
                        btnyd_input_Click(Me, Nothing)
                    Case "预订信息查询"
                        If btnyd_find.Enabled = False Or Mnuyd_find.Enabled = False Then Exit Sub
                        btnyd_find_Click(Me, Nothing)
                    Case "无码商品"
                        If btnwmsp.Enabled = False Or btnwmsp.Enabled = False Then Exit Sub
                        btnwmsp_Click(Me, Nothing)
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' One handler serves both the button and the menu item, and the shortcut dispatcher calls it
    ''' directly as well.
    ''' </summary>
    Private Sub BtnIn_Sp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnIn_Sp.Click, MnuIn_SP.Click
        ' Control.MousePosition is in screen coordinates, which ContextMenuStrip.Show(x, y)
        ' expects, so the import menu opens at the current pointer position, wherever the pointer
        ' is, rather than next to the button, including when reached by a shortcut key.
        ContextMenuStrip_In_Sp.Show(Control.MousePosition.X, Control.MousePosition.Y)
    End Sub

#End Region
End Class

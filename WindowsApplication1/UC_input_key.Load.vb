' Sets up a product-entry user control for one document type. Set_Windows_state stores the type,
' shows or hides the input panels (serial number, price, discount, dates, shelf number, remark),
' and ticks context-menu items from module-level settings before it calls Set_Windows_Heigh. The
' Load handler resets the one-row result buffer, may hide the date panel, and focuses the product
' code box. ReInput_Clear_Val clears the control between entries but keeps any field whose default
' checkbox is ticked. Option Compare Text makes every string comparison here, including the
' price-tag Select Case blocks, ignore letter case.
Option Compare Text
Option Explicit On
Imports WindowsApplication1.Mdl_全局变量

Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl

#Region "初始化控件"
    ''' <summary>
    ''' Runs in two passes: the first Select Case decides only the serial-number UI, and the second
    ''' sets the layout, title and menu state for each document type. A DjType that matches none of
    ''' the second block's cases keeps the designer's panel state and the earlier value of
    ''' Have_BzRq_Hjh_Flag.
    ''' </summary>
    Public Sub Set_Windows_state(ByVal _DjType As String)

        ' Both Select Case blocks below read the class field, not the parameter, so the field must
        ' be set first.
        DjType = _DjType

#Region "初始化菜单:1定价 ,2录入的时候要录入序列号 ,3退货的时候选择单头的单号,4是否忽略售价不同(统一按商品设置的的售价),5是否可以录入负数,6版本判断,7菜单可视性,折扣可用性 "

        进行提示并选择处理方式ToolStripMenuItem.Checked = True

        ' The comparison gives the checked state, so any value other than 1 leaves auto-enter
        ' unchecked.
        autoenterToolStripMenuItem.Checked = LOC_int_uc_input_key_autoenter = 1

        ' Serial-number entry is possible only for wholesale and purchase documents, and only when
        ' the global serial feature is on.
        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.Jh_zsd
                ' When the feature value is 0, the panel and both serial menu entries are hidden,
                ' whatever the per-user input setting says.
                If LOA_Int_XLH_Use = 0 Then
                    PanXLH.Visible = False
                    Line序列号ToolStripMenuItem.Visible = False
                    序列号ToolStripMenuItem.Visible = False
                Else
                    ' Only the value 1 shows the serial panel. Any other value hides it and ticks
                    ' the "not entered" option.
                    If Loc_int_input_XLH = 1 Then
                        PanXLH.Visible = True
                        序列号要求录入ToolStripMenuItem.Checked = True
                        序列号不录入ToolStripMenuItem.Checked = False
                    Else
                        PanXLH.Visible = False
                        序列号要求录入ToolStripMenuItem.Checked = False
                        序列号不录入ToolStripMenuItem.Checked = True
                    End If
                End If
            ' All other document types never show serial entry, even if the feature is enabled.
            Case Else
                PanXLH.Visible = False
                Line序列号ToolStripMenuItem.Visible = False
                序列号ToolStripMenuItem.Visible = False
        End Select

        ' Later assignments in a branch override earlier ones, so the visibility of a menu item is
        ' decided by its last assignment within the matching case.
        Select Case DjType
            ' The check (核对) mode cuts the form down to product code and quantity. It hides the
            ' price, discount, date, shelf, remark and row panels and almost every menu group.
            Case YwDj_Type.Dj_hd
                PanZk.Visible = False
                Me.Text = "录入核对商品:"
                lbslname.Text = "核对数量:"
                Line单价取值ToolStripMenuItem.Visible = False
                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                退货数量超过可退数ToolStripMenuItem.Visible = False
                Line商品备注ToolStripMenuItem.Visible = True
                商品备注ToolStripMenuItem.Visible = True


                ' The discount default checkbox is hidden, and the remark default checkbox takes
                ' its position, which closes the gap it would leave.
                ChkDefault_zk.Visible = False
                ChkDefault_bz.Location = ChkDefault_zk.Location

                商品备注不录入ToolStripMenuItem.Checked = True

                新增一行ToolStripMenuItem.Visible = False
                录入相同商品的处理方式ToolStripMenuItem.Visible = False
                导入ToolStripMenuItem.Visible = False
                添加新商品档案ToolStripMenuItem.Visible = False
                查看商品ToolStripMenuItem.Visible = False
                商品录入时的筛选设置ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False
                PanRq.Visible = False
                Panrow2.Visible = False
                Pandj.Visible = False
                PanZk.Visible = False
                单价取值ToolStripMenuItem.Visible = False
                折扣ToolStripMenuItem.Visible = False
                保质期生产日期到期日期ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                退货数量超过可退数ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False
                序列号ToolStripMenuItem.Visible = False
                Line序列号ToolStripMenuItem.Visible = False
                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                Line存放的货架号ToolStripMenuItem.Visible = False
                Line折扣ToolStripMenuItem.Visible = False

                Line单价取值ToolStripMenuItem.Visible = False
            ' Stock-type documents (count, transfer, loss, overflow, allocation) carry no price,
            ' discount, dates, shelf number or remark. Have_BzRq_Hjh_Flag is cleared, and the
            ' nested Select only sets the title and quantity label.
            Case YwDj_Type.Pd_zsd, YwDj_Type.Zc_zsd, YwDj_Type.Bs_zsd, YwDj_Type.By_zsd, YwDj_Type.Db_zsd
                Have_BzRq_Hjh_Flag = False
                Pandj.Visible = False
                PanZk.Visible = False
                PanRq.Visible = False
                Panhjh.Visible = False
                Panbz.Visible = False
                Select Case DjType
                    Case YwDj_Type.Pd_zsd
                        Me.Text = "录入盘点商品"
                        lbslname.Text = "盘点数量:"
                    Case YwDj_Type.Zc_zsd
                        Me.Text = "录入转仓商品"
                        lbslname.Text = "转仓数量:"
                    Case YwDj_Type.Bs_zsd
                        Me.Text = "录入报损商品"
                        lbslname.Text = "报损数量:"
                    Case YwDj_Type.By_zsd
                        Me.Text = "录入报溢商品"
                        lbslname.Text = "报溢数量:"
                    Case YwDj_Type.Db_zsd
                        Me.Text = "录入调拨商品"
                        lbslname.Text = "调拨数量:"
                End Select
                Line折扣ToolStripMenuItem.Visible = False
                折扣ToolStripMenuItem.Visible = False
                Line单价取值ToolStripMenuItem.Visible = False
                单价取值ToolStripMenuItem.Visible = False
                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                Line保质期生产日期到期日期ToolStripMenuItem.Visible = False
                保质期生产日期到期日期ToolStripMenuItem.Visible = False
                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                退货数量超过可退数ToolStripMenuItem.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False
                ' Only the stock-count document also loses the "add a row" menu item. The other
                ' stock documents keep it.
                If DjType = YwDj_Type.Pd_zsd Then
                    新增一行ToolStripMenuItem.Visible = False
                End If
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' In wholesale entry, Th_Flag switches the quantity label between return quantity and
            ' sales quantity. Discount, remark and the return-over-limit prompt each follow their
            ' own wholesale setting.
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                Have_BzRq_Hjh_Flag = False
                PanRq.Visible = False
                Panhjh.Visible = False
                Me.Text = "录入批销商品"
                If Th_Flag = True Then
                    lbslname.Text = "退货数量:"
                Else
                    lbslname.Text = "批销数量:"
                End If
                ' A value of 0 hides the discount panel, and any non-zero value shows it.
                If Loc_int_input_zk_pfd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If

                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                Line保质期生产日期到期日期ToolStripMenuItem.Visible = False
                保质期生产日期到期日期ToolStripMenuItem.Visible = False

                ' Only the value 1 ticks "prompt". Every other value ticks "no prompt".
                If Loc_int_input_SlUpThSL_Prompt_pfd = 1 Then
                    退货数量超过可退数提醒ToolStripMenuItem.Checked = True
                    退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Else
                    退货数量超过可退数提醒ToolStripMenuItem.Checked = False
                    退货数量超过可退数不提醒ToolStripMenuItem.Checked = True
                End If

                ' Only 1 shows the remark panel. For example, a stored 2 hides it and ticks "not
                ' entered".
                If Loc_int_input_bz_pfd = 1 Then
                    Panbz.Visible = True
                    商品备注要求录入ToolStripMenuItem.Checked = True
                    商品备注不录入ToolStripMenuItem.Checked = False
                Else
                    Panbz.Visible = False
                    商品备注要求录入ToolStripMenuItem.Checked = False
                    商品备注不录入ToolStripMenuItem.Checked = True
                End If

                ' The kept wholesale price source (单据录入商品_批发单_单价取值, written by the price menu) is
                ' checked, as the purchase and promotion branches do with theirs.
                MenuDj_Cancel_Select()
                ' OfType skips separators and other non-menu items. The match ignores case, every
                ' item whose text matches is ticked, and if none matches, nothing is ticked,
                ' because this branch has no fallback.
                For Each Price_Item As ToolStripMenuItem In 单价取值ToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)
                    If Price_Item.Text = Loc_str_input_dj_pfd Then Price_Item.Checked = True
                Next

                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' This Select Case also tests DjType against LSHD members, for plain retail-style
            ' entry. The branch reuses the wholesale discount setting and always fixes the price
            ' source to the retail price.
            Case LSHD.KBXS, LSHD.GDZHXS
                Have_BzRq_Hjh_Flag = False
                PanRq.Visible = False
                Panhjh.Visible = False
                Me.Text = "录入商品"
                lbslname.Text = "数量:"
                ' This reads the wholesale (_pfd) discount setting, since the branch has no
                ' discount setting of its own.
                If Loc_int_input_zk_pfd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If

                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                Line保质期生产日期到期日期ToolStripMenuItem.Visible = False
                保质期生产日期到期日期ToolStripMenuItem.Visible = False


                退货数量超过可退数提醒ToolStripMenuItem.Visible = False
                退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Panbz.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False

                新增一行ToolStripMenuItem.Visible = False
                ' The selection is cleared first, so the retail price ends up as the only price
                ' item this branch ticks.
                MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False
            ' Single-item discount entry always shows the discount panel. It hides the quantity
            ' label and box, then narrows the product panel to fit the controls that remain.
            Case LSHD.DPZK
                Have_BzRq_Hjh_Flag = False
                PanRq.Visible = False
                Panhjh.Visible = False
                Me.Text = "录入打折商品"
                lbslname.Text = "数量:"
                PanZk.Visible = True
                折扣ToolStripMenuItem.Visible = False
                lbslname.Visible = False
                Txtsl.Visible = False
                ' The new width is the select button's right edge plus a 30-pixel margin. For
                ' example, Left 200 and Width 24 give 254.
                Pansp.Width = BtnSelect_spbh.Left + BtnSelect_spbh.Width + 30
                单价取值ToolStripMenuItem.Visible = True

                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                Line保质期生产日期到期日期ToolStripMenuItem.Visible = False
                保质期生产日期到期日期ToolStripMenuItem.Visible = False


                退货数量超过可退数提醒ToolStripMenuItem.Visible = False
                退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Panbz.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False

                新增一行ToolStripMenuItem.Visible = False
                MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False
            ' This mode hides both the discount and price panels and narrows the product panel in
            ' the same way. The remark is forced to "not entered" through the menu ticks.
            Case LSHD.RXSPZH
                Have_BzRq_Hjh_Flag = False
                PanRq.Visible = False
                Panhjh.Visible = False
                Me.Text = "录入打折商品"
                lbslname.Text = "数量:"
                PanZk.Visible = False
                Pandj.Visible = False
                折扣ToolStripMenuItem.Visible = False
                lbslname.Visible = False
                Txtsl.Visible = False
                Pansp.Width = BtnSelect_spbh.Left + BtnSelect_spbh.Width + 30
                单价取值ToolStripMenuItem.Visible = False
                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                Line保质期生产日期到期日期ToolStripMenuItem.Visible = False
                保质期生产日期到期日期ToolStripMenuItem.Visible = False

                退货数量超过可退数提醒ToolStripMenuItem.Visible = False
                退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Panbz.Visible = False
                商品备注要求录入ToolStripMenuItem.Checked = False
                商品备注不录入ToolStripMenuItem.Checked = True

                新增一行ToolStripMenuItem.Visible = False
                MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False
            ' Promotion entry takes its discount and remark visibility from the promotion (_cxd)
            ' settings and hides the customer-pricing option.
            Case YwDj_Type.Cxd
                Have_BzRq_Hjh_Flag = False
                PanRq.Visible = False
                Panhjh.Visible = False
                Me.Text = "录入促销商品"
                lbslname.Text = "促销数量:"
                If Loc_int_input_zk_cxd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If


                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                Line保质期生产日期到期日期ToolStripMenuItem.Visible = False
                保质期生产日期到期日期ToolStripMenuItem.Visible = False


                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                退货数量超过可退数ToolStripMenuItem.Visible = False
                按客户信息中设定的定价方式ToolStripMenuItem.Visible = False

                If Loc_int_input_bz_cxd = 1 Then
                    Panbz.Visible = True
                    商品备注要求录入ToolStripMenuItem.Checked = True
                    商品备注不录入ToolStripMenuItem.Checked = False
                Else
                    Panbz.Visible = False
                    商品备注要求录入ToolStripMenuItem.Checked = False
                    商品备注不录入ToolStripMenuItem.Checked = True
                End If
                ' An empty saved tag stays "", so it falls to Case Else. A never-saved setting
                ' therefore selects the promotion price.
                Dim Price_tag As String = ""
                If Loc_str_input_dj_cxd <> "" Then Price_tag = Loc_str_input_dj_cxd
                MenuDj_Cancel_Select()
                ' The tag is matched without regard to case, and any unrecognised text, including
                ' "", ticks the promotion price.
                Select Case Price_tag
                    Case "会员价"
                        会员价ToolStripMenuItem.Checked = True
                    Case "进货价"
                        进货价ToolStripMenuItem.Checked = True
                    Case "最后进货价"
                        最后进货价ToolStripMenuItem.Checked = True
                    Case "零售价"
                        零售价ToolStripMenuItem.Checked = True
                    Case "批发价1"
                        批发价1ToolStripMenuItem.Checked = True
                    Case "批发价2"
                        批发价2ToolStripMenuItem.Checked = True
                    Case "批发价3"
                        批发价3ToolStripMenuItem.Checked = True
                    Case "促销价"
                        促销价ToolStripMenuItem.Checked = True
                    Case Else
                        促销价ToolStripMenuItem.Checked = True
                End Select
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' Purchase entry is the only branch that sets Have_BzRq_Hjh_Flag to True. Shelf-number
            ' and date panels can appear only here, each driven by its own setting.
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                Have_BzRq_Hjh_Flag = True
                Me.Text = "录入进货商品"
                If Th_Flag = True Then
                    lbslname.Text = "退货数量:"
                Else
                    lbslname.Text = "进货数量:"
                End If
                按客户信息中设定的定价方式ToolStripMenuItem.Visible = False
                Dim Price_tag As String = ""
                If Loc_str_input_dj_jhd <> "" Then Price_tag = Loc_str_input_dj_jhd
                MenuDj_Cancel_Select()

                Select Case Price_tag
                    Case "会员价"
                        会员价ToolStripMenuItem.Checked = True
                    Case "进货价"
                        进货价ToolStripMenuItem.Checked = True
                    Case "最后进货价"
                        最后进货价ToolStripMenuItem.Checked = True
                    Case "零售价"
                        零售价ToolStripMenuItem.Checked = True
                    Case "批发价1"
                        批发价1ToolStripMenuItem.Checked = True
                    Case "批发价2"
                        批发价2ToolStripMenuItem.Checked = True
                    Case "批发价3"
                        批发价3ToolStripMenuItem.Checked = True
                    Case "促销价"
                        促销价ToolStripMenuItem.Checked = True
                    ' An empty or unknown saved tag defaults to the purchase price. For example,
                    ' "" ticks 进货价.
                    Case Else
                        进货价ToolStripMenuItem.Checked = True
                End Select

                If Loc_int_input_zk_jhd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If

                ' A value of 0 hides the shelf-number panel, and any other value shows it.
                If Loc_int_input_hjh = 0 Then
                    Panhjh.Visible = False
                    货架号不录入ToolStripMenuItem.Checked = True
                    货架号要求录入ToolStripMenuItem.Checked = False
                Else
                    Panhjh.Visible = True
                    货架号不录入ToolStripMenuItem.Checked = False
                    货架号要求录入ToolStripMenuItem.Checked = True
                End If
                ' Date mode 0 hides the panel. Mode 1 ticks "all products", and any other value
                ' (for example 2) ticks "only when shelf life is not 0". The panel is still made
                ' visible here in that case, but my_Load hides it for mode 2.
                If Loc_int_input_rq = 0 Then
                    PanRq.Visible = False
                    日期不录入ToolStripMenuItem.Checked = True
                    日期所有商品都录入ToolStripMenuItem.Checked = False
                    日期只有商品的保质期不为0的才显示录入ToolStripMenuItem.Checked = False
                Else
                    PanRq.Visible = True
                    If Loc_int_input_rq = 1 Then
                        日期不录入ToolStripMenuItem.Checked = False
                        日期所有商品都录入ToolStripMenuItem.Checked = True
                        日期只有商品的保质期不为0的才显示录入ToolStripMenuItem.Checked = False
                    Else
                        日期不录入ToolStripMenuItem.Checked = False
                        日期所有商品都录入ToolStripMenuItem.Checked = False
                        日期只有商品的保质期不为0的才显示录入ToolStripMenuItem.Checked = True
                    End If
                End If

                ' The purchase branch reads the same wholesale (_pfd) return-prompt setting as the
                ' wholesale branch.
                If Loc_int_input_SlUpThSL_Prompt_pfd = 1 Then
                    退货数量超过可退数提醒ToolStripMenuItem.Checked = True
                    退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Else
                    退货数量超过可退数提醒ToolStripMenuItem.Checked = False
                    退货数量超过可退数不提醒ToolStripMenuItem.Checked = True
                End If

                ' Only the value 1 shows the remark panel, for purchase documents as in the other
                ' branches.
                If Loc_int_input_bz_jhd = 1 Then
                    Panbz.Visible = True
                    商品备注要求录入ToolStripMenuItem.Checked = True
                    商品备注不录入ToolStripMenuItem.Checked = False
                Else
                    Panbz.Visible = False
                    商品备注要求录入ToolStripMenuItem.Checked = False
                    商品备注不录入ToolStripMenuItem.Checked = True
                End If
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Checked = Loc_int_input_dj_jhd_YXJY = 1
        End Select

#End Region


        ' This call comes after every visibility change, so it sees the final set of visible
        ' panels.
        Set_Windows_Heigh()

    End Sub


    ''' <summary>
    ''' The Load handler runs once, when the control is first loaded, and leaves the control empty
    ''' with the cursor in the product code box.
    ''' </summary>
    Private Sub my_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Clear_val()
        ' In date mode 2 the date panel is hidden at load. If Set_Windows_state ran earlier and
        ' made it visible, this line overrides that.
        If Loc_int_input_rq = 2 Then Me.PanRq.Visible = False
        ' The height is recomputed after the possible date-panel change, so the layout matches the
        ' panels that stay visible.
        Set_Windows_Heigh()
        Me.TxtSpbh.Focus()
    End Sub


    ''' <summary>
    ''' Rebuilds the shelf-number list from scratch and skips empty entries. VB treats Nothing as ""
    ''' here, so Nothing entries are skipped too. An empty array (upper bound -1) leaves the list
    ''' empty, and a Nothing array throws on GetUpperBound.
    ''' </summary>
    Public Sub Hjh_Fill(ByVal Hjh() As String)
        Me.cmbhjh.Items.Clear()
        Dim I As Integer
        For I = 0 To Hjh.GetUpperBound(0)
            If Hjh(I) <> "" Then
                Me.cmbhjh.Items.Add(Hjh(I))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only stores the name in the class field. This setter has no other effect here.
    ''' </summary>
    Public Sub Set_DGV_name(ByVal _Dgv_Name As String)
        Dgv_Name = _Dgv_Name
    End Sub

    ''' <summary>
    ''' Only stores the warehouse name in the class field.
    ''' </summary>
    Public Sub Set_CKname(ByVal _CkName As String)
        CkName = _CkName
    End Sub

    ''' <summary>
    ''' ReDim without Preserve drops every earlier result and leaves exactly one blank element. Its
    ''' product code, quantity and source text are reset before the product code box is cleared and
    ''' Hide_LBthsl is called.
    ''' </summary>
    Private Sub Clear_val()
        ReDim Ret_Input_Val(0)

        Ret_Input_Val(0).spbh = ""
        Ret_Input_Val(0).sl = 0
        Ret_Input_Val(0).Sou_Text = ""

        TxtSpbh.Text = ""
        Hide_LBthsl()
    End Sub
    ''' <summary>
    ''' Used between entries. A field whose ChkDefault box is ticked keeps its last value, so
    ''' repeated entries can reuse the quantity, price, discount and other fields.
    ''' </summary>
    Public Sub ReInput_Clear_Val()
        Clear_val()
        If Not ChkDefault_sl.Checked Then Txtsl.Text = ""
        If Not ChkDefault_dj.Checked Then txtdj.Text = ""
        ' The discount resets to 1 (no discount), formatted with the discount format. For example,
        ' a "0.00" format would show "1.00".
        If Not ChkDefault_zk.Checked Then txtzk.Text = 1.ToString(OC_format_ZK_Xsd)
        ' In a single-line If, both colon-separated statements depend on the condition, so the
        ' shelf life and its unit (天) reset together.
        If Not ChkDefault_bzq.Checked Then Txtbzq.Text = "0" : CmbBzq_dw.Text = "天"
        ' Now() includes the time of day, so the reset dates carry the current clock time.
        If Not ChkDefault_scrq.Checked Then DTPscrq.Value = Now()
        If Not ChkDefault_dqrq.Checked Then DTPdqrq.Value = Now()
        If Not ChkDefault_hjh.Checked Then cmbhjh.Text = ""
        If Not ChkDefault_bz.Checked Then txtbz.Text = ""
        ' The serial number has no default checkbox and is cleared after every entry.
        TxtXLH.Text = ""
        Me.TxtSpbh.Focus()
    End Sub

    ''' <summary>
    ''' sender is typed as Object, so BackColor is set by late binding. Nothing in this code
    ''' restores the colour when focus leaves.
    ''' </summary>
    Private Sub TxtSpbh_GotFocus(sender As Object, e As System.EventArgs) Handles TxtSpbh.GotFocus
        sender.BackColor = Color.AliceBlue
    End Sub
    
#End Region

End Class

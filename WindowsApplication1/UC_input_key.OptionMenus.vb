' Option Compare Text makes every caption test below, such as loc_menu.Text = "要求录入", compare
' strings case-insensitively. The code drives the option menus of a product-entry control. Each
' group of menu items acts like radio buttons: clearing the group, checking the clicked item,
' showing or hiding its panel, storing the choice in a Mdl_全局变量 global and writing it through
' write_gsxx_simp_para. Every handler except the return-prompt one then calls Set_Windows_Heigh,
' so the control's height follows which panels are visible. The code also keeps the shelf-life box
' and the production and expiry date pickers in step, reads a customer's default price settings,
' and sends each import source's shared arrays into Mult_Sp_RetInputVal.
Option Compare Text

Imports System.Data.OleDb
Imports System.Text
Imports WindowsApplication1.MyVal

Partial Public Class UC_input_key
    Inherits UserControl


#Region "菜单事件定义"

    ''' <summary>
    ''' One handler serves both discount items, and the clicked item's caption decides the setting,
    ''' so changing a caption changes behaviour. Only wholesale, promotion and purchase document
    ''' types save the choice; for any other DjType, only the panel and the check mark change.
    ''' </summary>
    Private Sub 折扣ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 折扣要求录入ToolStripMenuItem.Click, 折扣不录入ToolStripMenuItem.Click
        Dim loc_menu As ToolStripMenuItem

        ' Clearing both items first keeps exactly one checked; without it both could stay checked
        ' after switching.
        MenuZk_Cancel_Select()

        ' sender is assigned to a ToolStripMenuItem variable, so this works only for menu-item
        ' senders, which all the Handles entries are.
        loc_menu = sender
        loc_menu.Checked = True
        If loc_menu.Text = "要求录入" Then
            PanZk.Visible = True
        Else
            PanZk.Visible = False
        End If

        ' The two wholesale types share one stored value: 1 when the caption is "要求录入", otherwise
        ' 0.
        If DjType = Mdl_全局变量.YwDj_Type.Pf_zsd Or DjType = Mdl_全局变量.YwDj_Type.pf_cjtzd Then
            Mdl_全局变量.Loc_int_input_zk_pfd = IIf(loc_menu.Text = "要求录入", 1, 0)  '商品录入时,录入折扣; 1:要求录入,0器他值为不录入
            Mdl_读系统表.write_gsxx_simp_para("单据录入商品_批发单_录入折扣", Mdl_全局变量.Loc_int_input_zk_pfd.ToString)
        End If

        If DjType = Mdl_全局变量.YwDj_Type.Cxd Then
            Mdl_全局变量.Loc_int_input_zk_cxd = IIf(loc_menu.Text = "要求录入", 1, 0)  '商品录入时,录入折扣; 1:要求录入,0器他值为不录入
            Mdl_读系统表.write_gsxx_simp_para("单据录入商品_促销单_录入折扣", Mdl_全局变量.Loc_int_input_zk_cxd.ToString)
        End If

        If DjType = Mdl_全局变量.YwDj_Type.Jh_zsd Or DjType = Mdl_全局变量.YwDj_Type.Jh_cjtzd Then
            Mdl_全局变量.Loc_int_input_zk_jhd = IIf(loc_menu.Text = "要求录入", 1, 0)  '商品录入时,录入折扣; 1:要求录入,0器他值为不录入
            Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_录入折扣", Mdl_全局变量.Loc_int_input_zk_jhd.ToString)
        End If

        ' The resize must come after the visibility change, because Set_Windows_Heigh sums the
        ' heights of the panels that are visible at that moment.
        Set_Windows_Heigh()
    End Sub
    
    Private Sub MenuZk_Cancel_Select()
        折扣要求录入ToolStripMenuItem.Checked = False
        折扣不录入ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' "要求录入" also forces Panrow2 visible, but "不录入" hides only Panhjh. Set_Windows_Heigh then
    ''' decides whether the shared second row stays visible.
    ''' </summary>
    Private Sub 货架号ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 货架号要求录入ToolStripMenuItem.Click, 货架号不录入ToolStripMenuItem.Click
        Dim loc_menu As ToolStripMenuItem

        Menuhjh_Cancel_Select()

        loc_menu = sender
        loc_menu.Checked = True
        If loc_menu.Text = "要求录入" Then
            Panrow2.Visible = True
            Panhjh.Visible = True
        Else
            Panhjh.Visible = False
        End If
        ' Unlike the discount setting, the shelf-number setting is a single value for all document
        ' types.
        Mdl_全局变量.Loc_int_input_hjh = IIf(loc_menu.Text = "要求录入", 1, 0)  '商品录入时,录入货架号; 1:要求录入,0器他值为不录入
        Mdl_读系统表.write_gsxx_simp_para("单据录入商品_录入货架号", Mdl_全局变量.Loc_int_input_hjh.ToString)

        Set_Windows_Heigh()
    End Sub
    Private Sub Menuhjh_Cancel_Select()
        货架号要求录入ToolStripMenuItem.Checked = False
        货架号不录入ToolStripMenuItem.Checked = False
    End Sub
    ''' <summary>
    ''' Only a prompt flag changes here, so no panel is toggled and no resize is done. Any DjType
    ''' that is not wholesale, the promotion type included, writes the purchase-side setting.
    ''' </summary>
    Private Sub 退货数量超过可退数ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退货数量超过可退数提醒ToolStripMenuItem.Click, 退货数量超过可退数不提醒ToolStripMenuItem.Click
        Dim loc_menu As ToolStripMenuItem

        MenuTHSL_Cancel_Select()

        loc_menu = sender
        loc_menu.Checked = True

        If DjType = Mdl_全局变量.YwDj_Type.Pf_zsd Or DjType = Mdl_全局变量.YwDj_Type.pf_cjtzd Then
            Mdl_全局变量.Loc_int_input_SlUpThSL_Prompt_pfd = IIf(loc_menu.Text = "提醒", 1, 0)  '商品录入时,录入退货数量超过可退数提醒; 1:提醒,0其他值为不录入
            Mdl_读系统表.write_gsxx_simp_para("单据录入商品_批发单_退货数超过可退数", Mdl_全局变量.Loc_int_input_SlUpThSL_Prompt_pfd.ToString)
        Else
            Mdl_全局变量.Loc_int_input_SlUpThSL_Prompt_jhd = IIf(loc_menu.Text = "提醒", 1, 0)  '商品录入时,录入退货数量超过可退数提醒; 1:提醒,0其他值为不录入
            Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_退货数超过可退数", Mdl_全局变量.Loc_int_input_SlUpThSL_Prompt_jhd.ToString)
        End If
    End Sub
    Private Sub MenuTHSL_Cancel_Select()
        退货数量超过可退数提醒ToolStripMenuItem.Checked = False
        退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Like the shelf-number handler, this forces Panrow2 visible on "要求录入". The stored value is
    ''' chosen per document type, and types outside the three cases are not saved.
    ''' </summary>
    Private Sub 商品备注ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 商品备注要求录入ToolStripMenuItem.Click, 商品备注不录入ToolStripMenuItem.Click
        Dim loc_menu As ToolStripMenuItem

        Menu_bz_Select()

        loc_menu = sender
        loc_menu.Checked = True
        If loc_menu.Text = "要求录入" Then
            Panrow2.Visible = True
            Panbz.Visible = True
        Else
            Panbz.Visible = False
        End If

        Select Case DjType
            Case Mdl_全局变量.YwDj_Type.Pf_zsd, Mdl_全局变量.YwDj_Type.pf_cjtzd
                Mdl_全局变量.Loc_int_input_bz_pfd = IIf(loc_menu.Text = "要求录入", 1, 0)  '商品录入时,录入备注; 1:要求录入,0其他值为不要求
                Mdl_读系统表.write_gsxx_simp_para("单据录入商品_批发单_录入备注", Mdl_全局变量.Loc_int_input_bz_pfd.ToString)
            Case Mdl_全局变量.YwDj_Type.Jh_zsd, Mdl_全局变量.YwDj_Type.Jh_cjtzd
                Mdl_全局变量.Loc_int_input_bz_jhd = IIf(loc_menu.Text = "要求录入", 1, 0)  '商品录入时,录入备注; 1:要求录入,0其他值为不要求
                Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_录入备注", Mdl_全局变量.Loc_int_input_bz_jhd.ToString)
            Case Mdl_全局变量.YwDj_Type.Cxd
                Mdl_全局变量.Loc_int_input_bz_cxd = IIf(loc_menu.Text = "要求录入", 1, 0)  '商品录入时,录入备注; 1:要求录入,0其他值为不要求
                Mdl_读系统表.write_gsxx_simp_para("单据录入商品_促销单_录入备注", Mdl_全局变量.Loc_int_input_bz_cxd.ToString)
        End Select

        Set_Windows_Heigh()
    End Sub

    Private Sub Menu_bz_Select()
        商品备注要求录入ToolStripMenuItem.Checked = False
        商品备注不录入ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' PanXLH toggles for every document type, but only Pf_zsd and Jh_zsd save the serial-number
    ''' setting, and they share one key.
    ''' </summary>
    Private Sub 序列号ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 序列号要求录入ToolStripMenuItem.Click, 序列号不录入ToolStripMenuItem.Click
        Dim loc_menu As ToolStripMenuItem

        Menu_XLH_Select()

        loc_menu = sender
        loc_menu.Checked = True
        If loc_menu.Text = "要求录入" Then
            PanXLH.Visible = True
        Else
            PanXLH.Visible = False
        End If

        Select Case DjType
            Case Mdl_全局变量.YwDj_Type.Pf_zsd, Mdl_全局变量.YwDj_Type.Jh_zsd
                Mdl_全局变量.Loc_int_input_XLH = IIf(loc_menu.Text = "要求录入", 1, 0)  '商品录入时,录入序列号; 1:要求录入,0其他值为不要求
                Mdl_读系统表.write_gsxx_simp_para("单据录入商品_录入序列号", Mdl_全局变量.Loc_int_input_XLH.ToString)
        End Select

        Set_Windows_Heigh()

    End Sub

    Private Sub Menu_XLH_Select()
        序列号要求录入ToolStripMenuItem.Checked = False
        序列号不录入ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Nothing is stored or written here; the chosen duplicate-product mode exists only as which of
    ''' the five items is checked.
    ''' </summary>
    Private Sub 相同商品的处理ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 进行提示并选择处理方式ToolStripMenuItem.Click, 新增一行ToolStripMenuItem.Click, 数量累加在相同商品上ToolStripMenuItem.Click, 用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Click, 跳过相同的商品不添加商品ToolStripMenuItem.Click
        Dim loc_menu As ToolStripMenuItem

        Menu_SampSp_Select()

        loc_menu = sender
        loc_menu.Checked = True

        Set_Windows_Heigh()
    End Sub

    ''' <summary>
    ''' Maps a numeric mode to a menu item by calling the click handler directly, so checking and
    ''' resizing happen as if the user had clicked. The codes are 1 add to quantity, 2 overwrite
    ''' quantity, 3 new row, 4 skip, and 6 prompt. Any other value, for example 5, leaves the
    ''' current checks unchanged.
    ''' </summary>
    Public Sub Set_SampSp_Proc_Mode(ByVal M As Integer)
        Select Case (M)
            Case 3
                相同商品的处理ToolStripMenuItem1_Click(新增一行ToolStripMenuItem, New EventArgs())
            Case 1
                相同商品的处理ToolStripMenuItem1_Click(数量累加在相同商品上ToolStripMenuItem, New EventArgs())
            Case 2
                相同商品的处理ToolStripMenuItem1_Click(用新录入的数量覆盖相同商品的数量ToolStripMenuItem, New EventArgs())
            Case 6
                相同商品的处理ToolStripMenuItem1_Click(进行提示并选择处理方式ToolStripMenuItem, New EventArgs())
            Case 4
                相同商品的处理ToolStripMenuItem1_Click(跳过相同的商品不添加商品ToolStripMenuItem, New EventArgs())
        End Select
    End Sub
    Private Sub Menu_SampSp_Select()
        进行提示并选择处理方式ToolStripMenuItem.Checked = False
        新增一行ToolStripMenuItem.Checked = False
        数量累加在相同商品上ToolStripMenuItem.Checked = False
        用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Checked = False
        跳过相同的商品不添加商品ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' The date setting has three states: 0 none, 1 all products, and 2 only products with non-zero
    ''' shelf life. Case Else catches the third item by its caption matching neither of the other
    ''' two. In state 2 the panel is hidden here rather than shown.
    ''' </summary>
    Private Sub 日期ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 日期所有商品都录入ToolStripMenuItem.Click, 日期只有商品的保质期不为0的才显示录入ToolStripMenuItem.Click, 日期不录入ToolStripMenuItem.Click
        Dim loc_menu As ToolStripMenuItem

        Menurq_Cancel_Select()

        loc_menu = sender
        loc_menu.Checked = True
        Select Case loc_menu.Text
            Case "不录入"
                Mdl_全局变量.Loc_int_input_rq = 0
                PanRq.Visible = False
            Case "所有商品都录入"
                Mdl_全局变量.Loc_int_input_rq = 1
                PanRq.Visible = True
            Case Else
                Mdl_全局变量.Loc_int_input_rq = 2
                PanRq.Visible = False
        End Select
        Mdl_读系统表.write_gsxx_simp_para("单据录入商品_录入日期", Mdl_全局变量.Loc_int_input_rq.ToString)

        Set_Windows_Heigh()
    End Sub
    Private Sub Menurq_Cancel_Select()
        日期不录入ToolStripMenuItem.Checked = False
        日期所有商品都录入ToolStripMenuItem.Checked = False
        日期只有商品的保质期不为0的才显示录入ToolStripMenuItem.Checked = False
    End Sub

#End Region

    ''' <summary>
    ''' Both ByRef outputs get their defaults before anything else, so a Nothing customer number, a
    ''' missing customer row or blank columns all yield "批发价1" and "是". The function returns True in
    ''' those cases and False only after an exception has been reported. An empty string is not
    ''' Nothing and still runs the query.
    ''' </summary>
    Private Function Get_kh_DefaultDjType(ByVal Khbh As String, ByRef DefaultDjType As String, ByRef JyDj As String) As Boolean
        Dim CNR As OleDbDataReader

        DefaultDjType = "批发价1"
        JyDj = "是"

        If IsNothing(Khbh) = True Then
            Get_kh_DefaultDjType = True
            Exit Function
        End If

        CNR = Nothing

        Try
            SqlStr = New StringBuilder
            ' Doubling single quotes keeps the customer number inside the SQL literal; for
            ' example, A'1 becomes 'A''1'.
            SqlStr.Append("select [单价取值],[优先使用记忆的单价] from [客户信息] where [客户编号]='").Append(Khbh.Replace("'", "''")).Append("'")

            ' RunSql fills CNR by reference, and only the first matching row is read.
            CNmain.RunSql(SqlStr.ToString, CNR)
            If CNR.HasRows = True Then
                CNR.Read()

                DefaultDjType = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(CNR("单价取值"))
                ' A blank or null column value, as returned by OC_DbFiledVal_Ret_StrVal, falls
                ' back to the same default set at the top.
                If DefaultDjType = "" Then
                    DefaultDjType = "批发价1"
                End If

                JyDj = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(CNR("优先使用记忆的单价"))
                If JyDj = "" Then
                    JyDj = "是"
                End If

            End If

            Get_kh_DefaultDjType = True
        Catch ex As Exception
            MsgBox("读取客户默认单价取值时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return (False)
        Finally
            ' CNR was set to Nothing before the Try, so this check also holds when RunSql throws
            ' before assigning a reader.
            If IsNothing(CNR) = False Then
                CNR.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Rejects non-numeric and negative shelf life with a message, returning focus to the box, and
    ''' otherwise rewrites the text in normal integer form. The string-to-Integer conversion rounds,
    ''' so " 12.6 " becomes "13".
    ''' </summary>
    Private Sub Txtbzq_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtbzq.Validated
        Dim loc_txt As System.Windows.Forms.TextBox
        Dim loc_bzq As Integer

        '保质期不能小于0。
        loc_txt = sender
        ' A blank box counts as 0, as the LostFocus handler that follows makes it.
        If loc_txt.Text.Trim = "" Then loc_txt.Text = "0"

        Try
            loc_bzq = loc_txt.Text
        Catch ex As Exception
            MsgBox("保质期录入有误，请检查！", MsgBoxStyle.Critical)
            loc_txt.Focus()
            Exit Sub
        End Try

        If loc_bzq < 0 Then
            MsgBox("保质期有误，请检查！" & vbCrLf & vbCrLf & "保质期:要求不能小于0，", MsgBoxStyle.Critical)
            loc_txt.Focus()
            Exit Sub
        End If

        loc_txt.Text = loc_bzq.ToString
    End Sub


    ''' <summary>
    ''' Get returns the box value, or 0 when it does not parse. Set writes the value and recomputes
    ''' expiry from the production date: months when the unit is "月", days for any other unit text.
    ''' For example, 30 with a non-month unit adds 30 calendar days.
    ''' </summary>
    Private Property Spdqrq_from_Bzq() As Integer
        Get
            Try
                Spdqrq_from_Bzq = CInt(Txtbzq.Text)
            Catch ex As Exception
                Spdqrq_from_Bzq = 0
            End Try

        End Get
        Set(ByVal value As Integer)
            ' The integer is written into the text box through implicit conversion to its string
            ' form.
            Txtbzq.Text = value
            Select Case CmbBzq_dw.Text
                Case "月"
                    DTPdqrq.Value = DateAdd(DateInterval.Month, value, DTPscrq.Value)
                Case Else
                    DTPdqrq.Value = DateAdd(DateInterval.Day, value, DTPscrq.Value)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Get parses the production picker's text back into a DateTime. Set stores the production date
    ''' first, so the expiry calculation below reads the new value; an unparsable shelf life counts
    ''' as 0, giving an expiry equal to the production date.
    ''' </summary>
    Private Property Spdqrq_from_Scrq() As DateTime '直接返回dtp_scrq.text
        Get
            Spdqrq_from_Scrq = DTPscrq.Text
        End Get
        Set(ByVal value As DateTime) '由生产日期和保质期计算效期日期."
            Dim loc_int_bzq As Integer

            Try
                loc_int_bzq = CInt(Txtbzq.Text)
            Catch ex As Exception
                loc_int_bzq = 0
            End Try

            DTPscrq.Value = value

            Select Case CmbBzq_dw.Text
                Case "月"
                    DTPdqrq.Value = DateAdd(DateInterval.Month, loc_int_bzq, DTPscrq.Value)
                Case Else
                    DTPdqrq.Value = DateAdd(DateInterval.Day, loc_int_bzq, DTPscrq.Value)
            End Select

        End Set
    End Property
    ''' <summary>
    ''' This is the inverse of Spdqrq_from_Scrq: it negates the shelf life and subtracts it from the
    ''' expiry date. Month steps do not always reverse, because DateAdd clamps to the last day of a
    ''' shorter month, so a date on the 31st moved forward one month and back again can land on a
    ''' different day.
    ''' </summary>
    Private Property Spscrq_from_Dqrq() As DateTime
        Get
            Spscrq_from_Dqrq = DTPdqrq.Text
        End Get
        Set(ByVal value As DateTime) '由效期日期和保质期计算生产日期."
            Dim loc_int_bzq As Integer

            Try
                loc_int_bzq = CInt(Txtbzq.Text)
            Catch ex As Exception
                loc_int_bzq = 0
            End Try

            ' Negating lets the same DateAdd calls count backwards; for example, 6 "月" moves the
            ' production date 6 months before expiry.
            loc_int_bzq = loc_int_bzq * -1

            DTPdqrq.Value = value

            Select Case CmbBzq_dw.Text
                Case "月"
                    DTPscrq.Value = DateAdd(DateInterval.Month, loc_int_bzq, DTPdqrq.Value)
                Case Else
                    DTPscrq.Value = DateAdd(DateInterval.Day, loc_int_bzq, DTPdqrq.Value)
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Normalises the box to an integer, or "0" when it does not parse, and then pushes it through
    ''' the Spdqrq_from_Bzq setter so the expiry date follows the new shelf life.
    ''' </summary>
    Private Sub Txtbzq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtbzq.LostFocus
        Try
            Txtbzq.Text = CInt(Txtbzq.Text)
        Catch ex As Exception
            Txtbzq.Text = "0"
        End Try

        Spdqrq_from_Bzq = CInt(Txtbzq.Text)
    End Sub

    ''' <summary>
    ''' Changing the unit runs the same recalculation, so switching to or from "月" updates expiry
    ''' immediately.
    ''' </summary>
    Private Sub cmbbzq_dw_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBzq_dw.LostFocus
        Try
            Txtbzq.Text = CInt(Txtbzq.Text)
        Catch ex As Exception
            Txtbzq.Text = "0"
        End Try

        Spdqrq_from_Bzq = CInt(Txtbzq.Text)
    End Sub

    ''' <summary>
    ''' Editing the production date moves the expiry date, while editing the expiry date moves the
    ''' production date, so whichever picker last lost focus decides the pair.
    ''' </summary>
    Private Sub dtpscrq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPscrq.LostFocus
        Spdqrq_from_Scrq = DTPscrq.Value
    End Sub
    Private Sub dtpdqrq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPdqrq.LostFocus
        Spscrq_from_Dqrq = DTPdqrq.Value
    End Sub

    ''' <summary>
    ''' The height is row one plus the product-info row, plus Panrow2 when any of Panbz, Panhjh or
    ''' PanXLH is visible, plus PanRq when it is visible. For example, heights of 30, 40, 30 and 30
    ''' with remarks shown and dates hidden give 100.
    ''' </summary>
    Private Sub Set_Windows_Heigh()
        Dim loc_winheigh As Decimal
        Dim loc_bl_Panrow2 As Boolean

        If PanRq.Visible = False Then
            Me.Height = Panrow1.Height + Panrowspxx.Height + Panrow2.Height
        End If

        loc_bl_Panrow2 = False
        If Panbz.Visible = True Or Panhjh.Visible = True Or PanXLH.Visible = True Then
            loc_bl_Panrow2 = True
        End If
        ' This overrides the Panrow2 = True set by the remark and shelf-number handlers whenever
        ' none of its three panels remains visible.
        Panrow2.Visible = loc_bl_Panrow2

        loc_winheigh = Panrow1.Height + Panrowspxx.Height
        If Panrow2.Visible = True Then
            loc_winheigh = loc_winheigh + Panrow2.Height
        End If
        If PanRq.Visible = True Then
            loc_winheigh = loc_winheigh + PanRq.Height
        End If
        Me.Height = CInt(loc_winheigh)
        ' The auto-add caption names discount when that field is visible and enabled, otherwise
        ' price, and quantity when neither is.
        If PanZk.Visible = True And txtzk.Enabled = True Then
            autoenterToolStripMenuItem.Text = "折扣输入,回车,自动增加商品（无需点击增加按钮）"
        ElseIf Pandj.Visible = True And txtdj.Enabled = True Then
            autoenterToolStripMenuItem.Text = "单价输入,回车,自动增加商品（无需点击增加按钮）"
        Else
            autoenterToolStripMenuItem.Text = "数量输入,回车,自动增加商品（无需点击增加按钮）"
        End If
    End Sub

#Region "响应列头的右击菜单事件"
    Private Sub 添加新商品档案ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加新商品档案ToolStripMenuItem.Click
        SP.OPEN_window_SP_Add(False, "", False)
    End Sub
#End Region

#Region "从文本中导入数据"
    Private Sub 从txt文件导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从txt文件导入ToolStripMenuItem.Click
        Read_txt_In(DjType, "")
    End Sub
    ''' <summary>
    ''' This is public so other code can pass a file name, while the menu passes "".
    ''' InData_From_Txtfile fills the shared IN_ arrays in Mdl_导入数据, and a False result adds
    ''' nothing.
    ''' </summary>
    Public Sub Read_txt_In(DjType As String, ReadFileName As String)
        If MyInData.Mdl_导入数据.InData_From_Txtfile(DjType, ReadFileName) = False Then
            Exit Sub
        End If
        ' Only element 0 is tested: if it equals Con_NotVal, the whole price or discount column
        ' counts as absent and Mult_Sp_RetInputVal is told not to use it. This relies on the
        ' arrays holding at least one element.
        Mult_Sp_RetInputVal(MyInData.Mdl_导入数据.IN_spbh, MyInData.Mdl_导入数据.IN_SL, IIf(MyInData.Mdl_导入数据.IN_DJ(0) = Mdl_全局常量.Con_NotVal, False, True),
                        MyInData.Mdl_导入数据.IN_DJ, IIf(MyInData.Mdl_导入数据.IN_ZK(0) = Mdl_全局常量.Con_NotVal, False, True), MyInData.Mdl_导入数据.IN_ZK)
        ' After a batch import, the product-code box is cleared and focused for the next manual
        ' entry, and End_in_OnMouseClick runs the same finishing step used after entry.
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
        End_in_OnMouseClick()
    End Sub
#End Region

#Region "从Excel文件导入"
    Private Sub 从Excel文件导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从Excel文件导入ToolStripMenuItem.Click
        ' This follows the same sequence as the text import, but the Excel reader takes only the
        ' document type.
        If MyInData.Mdl_导入数据.InData_From_Xlsfile(DjType) = False Then
            Exit Sub
        End If
        Mult_Sp_RetInputVal(MyInData.Mdl_导入数据.IN_spbh, MyInData.Mdl_导入数据.IN_SL, IIf(MyInData.Mdl_导入数据.IN_DJ(0) = Mdl_全局常量.Con_NotVal, False, True),
                        MyInData.Mdl_导入数据.IN_DJ, IIf(MyInData.Mdl_导入数据.IN_ZK(0) = Mdl_全局常量.Con_NotVal, False, True), MyInData.Mdl_导入数据.IN_ZK)
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
        End_in_OnMouseClick()
    End Sub
#End Region

#Region "按条件筛选导入商品"
    Private Sub 按条件筛选导入商品ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 按条件筛选导入商品ToolStripMenuItem.Click
        ' The filtered selection also receives CkName, and otherwise ends exactly like the file
        ' imports.
        If MyInData.Mdl_导入数据.InData_From_SelectDoc(DjType, CkName) = False Then
            Exit Sub
        End If
        Mult_Sp_RetInputVal(MyInData.Mdl_导入数据.IN_spbh, MyInData.Mdl_导入数据.IN_SL, IIf(MyInData.Mdl_导入数据.IN_DJ(0) = Mdl_全局常量.Con_NotVal, False, True),
                        MyInData.Mdl_导入数据.IN_DJ, IIf(MyInData.Mdl_导入数据.IN_ZK(0) = Mdl_全局常量.Con_NotVal, False, True), MyInData.Mdl_导入数据.IN_ZK)
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
        End_in_OnMouseClick()
    End Sub
#End Region

#Region "从进批发单导入数据"
    Private Sub 从进货单导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从进货单导入ToolStripMenuItem.Click
        ' Reads the lines of an existing Jh_zsd document, whatever the current DjType is.
        If MyInData.Mdl_导入数据.InData_From_Djbh(Mdl_全局变量.YwDj_Type.Jh_zsd) = False Then
            Exit Sub
        End If

        Mult_Sp_RetInputVal(MyInData.Mdl_导入数据.IN_spbh, MyInData.Mdl_导入数据.IN_SL, IIf(MyInData.Mdl_导入数据.IN_DJ(0) = Mdl_全局常量.Con_NotVal, False, True),
                        MyInData.Mdl_导入数据.IN_DJ, IIf(MyInData.Mdl_导入数据.IN_ZK(0) = Mdl_全局常量.Con_NotVal, False, True), MyInData.Mdl_导入数据.IN_ZK)
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
        End_in_OnMouseClick()
    End Sub

    Private Sub 从批发单导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从批发单导入ToolStripMenuItem.Click
        ' This is the same as the purchase-document import, but the source lines come from an
        ' existing Pf_zsd document.
        If MyInData.Mdl_导入数据.InData_From_Djbh(Mdl_全局变量.YwDj_Type.Pf_zsd) = False Then
            Exit Sub
        End If

        Mult_Sp_RetInputVal(MyInData.Mdl_导入数据.IN_spbh, MyInData.Mdl_导入数据.IN_SL, IIf(MyInData.Mdl_导入数据.IN_DJ(0) = Mdl_全局常量.Con_NotVal, False, True),
                        MyInData.Mdl_导入数据.IN_DJ, IIf(MyInData.Mdl_导入数据.IN_ZK(0) = Mdl_全局常量.Con_NotVal, False, True), MyInData.Mdl_导入数据.IN_ZK)
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
        End_in_OnMouseClick()
    End Sub
#End Region

End Class

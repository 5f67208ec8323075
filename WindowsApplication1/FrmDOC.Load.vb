' Drives a product-record form: it fills the form's lists, resets or loads a product into its
' controls, applies the user's permissions and remembers the window size between sessions. Load
' fills the lists, hides tab pages for switched-off features, resets every field through Clear_Val
' and Load_Spdefault, then masks prices through Check_Qx. Shown runs next: it loads the product in
' _Sou_Spbh through Load_Spxx and restores the saved size. FormClosing writes the size back, so
' the two LOC_Int_doc_windows_size values are shared by both ends. Option Compare Text makes every
' string comparison in the file case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A minimized form is skipped so its tiny bounds are never saved; a maximized form is stored
    ''' as -1 for both values, and any other size is raised to at least 840 by 620, so a 700 by 500
    ''' window is saved as 840 and 620.
    ''' </summary>
    Private Sub FrmDOC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '将当前窗体的大小写入系统表,在载入窗体时读取
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The values held before closing, so that a system-table parameter is only rewritten when
        ' its value actually changed.
        Dim Old_windows_width As Integer
        Dim Old_windows_High As Integer
        Old_windows_width = LOC_Int_doc_windows_size_width
        Old_windows_High = LOC_Int_doc_windows_size_height

        With Me
            ' -1 is the marker that FrmDOC_Shown turns back into a maximized window.
            If Me.WindowState = FormWindowState.Maximized Then
                LOC_Int_doc_windows_size_width = -1
                LOC_Int_doc_windows_size_height = -1
            Else
                LOC_Int_doc_windows_size_width = Me.Width
                If LOC_Int_doc_windows_size_width < 840 Then LOC_Int_doc_windows_size_width = 840
                LOC_Int_doc_windows_size_height = Me.Height
                If LOC_Int_doc_windows_size_height < 620 Then LOC_Int_doc_windows_size_height = 620
            End If
            ' Width and height are compared and written separately, so resizing only one edge
            ' touches only one parameter.
            If Not (Old_windows_width = LOC_Int_doc_windows_size_width) Then
                Mdl_读系统表.write_gsxx_simp_para("商品档案窗口尺寸_宽", CType(LOC_Int_doc_windows_size_width, String))
            End If
            If Not (Old_windows_High = LOC_Int_doc_windows_size_height) Then
                Mdl_读系统表.write_gsxx_simp_para("商品档案窗口尺寸_高", CType(LOC_Int_doc_windows_size_height, String))
            End If
        End With

    End Sub

#Region "窗体按键"
    ''' <summary>
    ''' Each function key runs its action only while the target control is enabled and visible; the
    ''' handlers are called with Nothing as their event arguments, so they must not read e.
    ''' </summary>
    Private Sub FrmDOC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If TxtSpbh.Enabled = True And TxtSpbh.Visible = True Then TxtSpbh.Focus()
            Case Keys.F2
                If BtnSelect_spbh.Enabled = True And BtnSelect_spbh.Visible = True Then Call BtnSelect_spbh_Click(Me, Nothing)
            Case Keys.F3
                If Btntxm.Enabled = True And Btntxm.Visible = True Then Call Btntxm_Click(Me, Nothing)
            Case Keys.F4
                If BtnLb_GEt.Visible = True And BtnLb_GEt.Enabled = True Then Call BtnLb_GEt_Click(Me, Nothing)
            Case Keys.F7
                ' F7 and F6 are gated on the menu item's Enabled state alone, so they still fire
                ' while the menu is hidden.
                If Me.F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Enabled = True Then F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem_Click(Me, Nothing)
            Case Keys.F6
                If Me.F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Enabled = True Then F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem_Click(Me, Nothing)
            Case Keys.F8
                If Me.获取最新商品编码依据自动创建规则F8ToolStripMenuItem.Enabled = True Then 获取最新商品编码依据自动创建规则F8ToolStripMenuItem_Click(Me, Nothing)
            Case Keys.F10
                ' F10 moves focus to the grid only while it is visible.
                If Me.DGVfzb.Visible = True Then Me.DGVfzb.Focus()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Runs before Shown, so every list here is filled and the defaults are in place before any
    ''' product is loaded into the controls.
    ''' </summary>
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A value of 0 means the feature is off; the tab stays in place, but its controls are
        ' hidden behind a message.
        If LOA_Int_FDJG_Use = 0 Then TabPage_hide(TabPage_fdjgb, "请先在【系统设置】-【零售业务】窗口开启此项功能！")
        If LOA_Int_XLH_Use = 0 Then TabPage_hide(TabPage_XLH, "请先在【系统设置】-【其它业务】窗口开启此项功能！")

        CmbLb.fill_data("商品", True)
        cmbqtsx1.fill_data("其它属性1", True)
        Mdl_填充.Fill_Dw(CmbDw)
        Mdl_填充.Fill_Cd(Cmbcd)
        Mdl_填充.Fill_Pp(cmbpp)
        Cmbhjh.Items.Clear()
        Uc_Gys1.Fill_Val(True, Cmbcd)

        ' The combo box is emptied, moved into the grid's own control collection and hidden.
        Me.cmbStoreName_hjh.Items.Clear()
        Me.DGVStoreNamejg.Controls.Add(Me.cmbStoreName_hjh)
        Me.cmbStoreName_hjh.Visible = False

        ' Check_Qx runs after Clear_Val, which calls the grid loaders, because Check_Qx only
        ' touches the 单价 column of grids whose DataSource is already set.
        Clear_Val(True)
        Check_Qx()
        ' Either dimension at or below 800 by 600 is enough to maximize; FrmDOC_Shown may still
        ' apply a saved size afterwards.
        If My.Computer.Screen.Bounds.Height <= 600 Or My.Computer.Screen.Bounds.Width <= 800 Then
            Me.WindowState = FormWindowState.Maximized
        End If

        ' 0 checks the full-entry menu item and any other value checks the simple one, so exactly
        ' one of the two is checked.
        If LOC_Int_Doc_Yw_NewAdd_Simp = 0 Then
            mnudoc_yw_newadd_all.Checked = True
            mnudoc_yw_newadd_simp.Checked = False
        Else
            mnudoc_yw_newadd_all.Checked = False
            mnudoc_yw_newadd_simp.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Runs after Load. A saved width of -1 maximizes, 0 keeps the designer size, and any other
    ''' value is clamped and applied.
    ''' </summary>
    Private Sub FrmDOC_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not (_Sou_Spbh = "") Then
            TxtSpbh.Text = _Sou_Spbh
            ' Load_Spxx receives the stored clear flag, which decides whether an unknown code is
            ' kept in the code box.
            Load_Spxx(_Sou_Spbh, _Clear_Val_Flag)
            Call Cur_skip()
        End If
        ' Any exception while resizing is caught and discarded, which leaves the form at whatever
        ' size it had reached.
        Try
            Select Case LOC_Int_doc_windows_size_width
                Case -1
                    Me.WindowState = FormWindowState.Maximized
                Case 0
                Case Else
                    ' The clamped values are written back into the shared fields, so FormClosing
                    ' compares against them and only saves a real change.
                    If LOC_Int_doc_windows_size_width < 840 Then LOC_Int_doc_windows_size_width = 840
                    If LOC_Int_doc_windows_size_height < 620 Then LOC_Int_doc_windows_size_height = 620
                    Dim Old_windows_width As Integer
                    Dim Old_windows_High As Integer
                    Old_windows_width = Me.Width
                    Old_windows_High = Me.Height

                    Me.Size = New System.Drawing.Size(LOC_Int_doc_windows_size_width, _
                                                LOC_Int_doc_windows_size_height)

                    Dim new_windows_width As Integer
                    Dim new_windows_High As Integer
                    new_windows_width = Me.Width
                    new_windows_High = Me.Height

                    ' Half of the growth is taken off the position so the window stays centred:
                    ' growing from 800 to 1000 wide moves Left by 100. "/" gives a Double that is
                    ' rounded on assignment, so an odd difference like 101 gives 50.5, which
                    ' rounds to the even 50.
                    Me.Left = Me.Left - (new_windows_width - Old_windows_width) / 2
                    Me.Top = Me.Top - (new_windows_High - Old_windows_High) / 2
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Masks prices and hides tabs using OC_Check_Ygqx. The purchase-price boxes use '*' as their
    ''' PasswordChar, which changes only the display and not the Text. Note that the three 禁看批发价
    ''' checks are reversed: True means the wholesale price is hidden.
    ''' </summary>
    Private Sub Check_Qx()
        If OC_Check_Ygqx("查看进货价") = False Then
            Txtjhj.PasswordChar = "*"
            Txtcbj.PasswordChar = "*"
            txtzhjhj.PasswordChar = "*"
            ' Columns can only be looked up once the grid is bound, so unbound grids are skipped
            ' and keep their 单价 column untouched.
            If Not IsNothing(DGVgysjg.DataSource) Then '供应商价格不显示进货价
                DGVgysjg.Columns("单价").Visible = False
            End If
            If Not IsNothing(dgvhistory_jh.DataSource) Then '供应商进货单价不显示进货价
                dgvhistory_jh.Columns("单价").Visible = False
            End If
        Else
            Txtjhj.PasswordChar = ""
            Txtcbj.PasswordChar = ""
            txtzhjhj.PasswordChar = ""
            If Not IsNothing(DGVgysjg.DataSource) Then
                DGVgysjg.Columns("单价").Visible = True
            End If
            If Not IsNothing(dgvhistory_jh.DataSource) Then
                dgvhistory_jh.Columns("单价").Visible = True
            End If
        End If
        '禁看批发价
        If OC_Check_Ygqx("禁看批发价1") = True Then
            Txtpfj1.PasswordChar = "*"
        Else
            Txtpfj1.PasswordChar = ""
        End If
        If OC_Check_Ygqx("禁看批发价2") = True Then
            Txtpfj2.PasswordChar = "*"
        Else
            Txtpfj2.PasswordChar = ""
        End If
        If OC_Check_Ygqx("禁看批发价3") = True Then
            Txtpfj3.PasswordChar = "*"
        Else
            Txtpfj3.PasswordChar = ""
        End If
        '查看库存
        If OC_Check_Ygqx("查看商品库存") = False Then
            TabPage_hide(TabPage_kc, "权限不够，不能查看！")
        End If
        If OC_Check_Ygqx("查看客户") = False Then
            TabPage_hide(TabPage_khjg, "权限不够，不能查看！")
            TabPage_hide(TabPage_history_xs, "权限不够，不能查看！")
        End If
        ' The supplier tabs need both permissions; losing either one hides both tabs.
        If OC_Check_Ygqx("查看供应商") = False Or OC_Check_Ygqx("查看进货价") = False Then
            TabPage_hide(TabPage_gysjg, "权限不够，不能查看！")
            TabPage_hide(TabPage_history_jh, "权限不够，不能查看！")
        End If
    End Sub

    ''' <summary>
    ''' Hides all four action buttons and then shows only those that the work state and the user's
    ''' permissions allow. An unknown state leaves all four hidden.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        BtnAdd.Visible = False
        BtnChg.Visible = False
        BtnDel.Visible = False
        BtnCls.Visible = False
        ' A flag of 1 shows Lbqc_kc in place of the stock-change, purchase and wholesale buttons.
        If LOA_Int_qcjz_flag = 1 Then
            Lbqc_kc.Visible = True
            BtnChg_kc.Visible = False
            btncgjh.Visible = False
            btnpfxs.Visible = False
        Else
            Lbqc_kc.Visible = False
            BtnChg_kc.Visible = True
            btncgjh.Visible = True
            btnpfxs.Visible = True
        End If
        ' The state is stored before the permission check, so it stays set even when the form
        ' closes below.
        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "增加商品"
                ' When the main permission is missing the form is closed and False is returned, so
                ' callers must check the result before showing the form. The optional permission
                ' checks then reveal the extra buttons.
                If OC_Check_Ygqx("增加商品", True) = False Then Me.Close() : Return False
                If OC_Check_Ygqx("更改商品") = True Then BtnChg.Visible = True
                If OC_Check_Ygqx("删除商品") = True Then BtnDel.Visible = True
                BtnAdd.Visible = True : BtnAdd.BringToFront()
                BtnCls.Visible = True
                PanLeft.Visible = True
                bh_Add_1_ToolStripMenuItem.Visible = True
                Save_xx_ToolStripMenuItem.Visible = True
                Call pandgvfzcxb_Set_Display(True)
            Case "更改商品"
                If OC_Check_Ygqx("更改商品", True) = False Then Me.Close() : Return False
                If OC_Check_Ygqx("删除商品") = True Then BtnDel.Visible = True
                If OC_Check_Ygqx("增加商品") = True Then BtnAdd.Visible = True
                BtnChg.Visible = True
                BtnCls.Visible = True
                BtnSelect_spbh.Visible = True
                Call pandgvfzcxb_Set_Display(True)
            Case "删除商品"
                If OC_Check_Ygqx("删除商品", True) = False Then Me.Close() : Return False
                BtnDel.Visible = True
                Call pandgvfzcxb_Set_Display(True)
            Case Else
                Call pandgvfzcxb_Set_Display(True)
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Resets the form to an empty record. With a flag of True the stored defaults are read first.
    ''' </summary>
    Private Sub Clear_Val(ByVal Load_Defautl_Val_Flag As Boolean)
        LbSou_Spbh.Text = ""
        Load_Spdefault(Load_Defautl_Val_Flag)
        ' "1=0" is a condition that no row satisfies, so the grid is left empty.
        Call Disp_DGVFZB("", "1=0") '清除辅助表

        ' The default category is only applied when Check_CMB_samp_strval finds it among CmbLb's
        ' entries, so a stale saved value cannot put unknown text in the box.
        If Not (Loc_Str_Default_SPLB = "") Then
            If Check_CMB_samp_strval(CmbLb, Loc_Str_Default_SPLB) = True Then
                CmbLb.Text = Loc_Str_Default_SPLB
            End If
        End If


        ' The image limit is set before init, so the reset list uses the current limit.
        UC_imglist1.Max_pic_num = Class_ocean.retval_maximgnum
        UC_imglist1.init("", "商品")

        Me.TxtSpbh.Focus()
    End Sub

    ''' <summary>
    ''' SP_Init resets SpDefault; only when the flag is True are the stored defaults read over it.
    ''' The values are then copied into the controls: prices use LOA_Str_dj_xsd, rates use
    ''' OC_format_ZK_Xsd and cost uses OC_CBJ_Xsd.
    ''' </summary>
    Sub Load_Spdefault(ByVal Load_Defautl_Val_Flag As Boolean)
        Me.Cursor = Cursors.WaitCursor
        Try
            SP.SP_Init(SP.SpDefault)
            If Load_Defautl_Val_Flag = True Then Call SP.SP_Read_Deafult()

            LbSou_Spbh.Text = SP.SpDefault.Spbh
            TxtSpbh.Text = SP.SpDefault.Spbh
            Txtspmc.Text = SP.SpDefault.Spmc
            TxtTxm.Text = SP.SpDefault.Txm

            CmbLb.Text = SP.SpDefault.Lb

            TxtGgxh.Text = SP.SpDefault.Ggxh
            CmbDw.Text = SP.SpDefault.Dw
            Txtlsj.Text = SP.SpDefault.Lsj.ToString(LOA_Str_dj_xsd)
            Txthyj.Text = SP.SpDefault.Hyj.ToString(LOA_Str_dj_xsd)
            Txtpfj1.Text = SP.SpDefault.Pfj1.ToString(LOA_Str_dj_xsd)
            Txtpfj2.Text = SP.SpDefault.Pfj2.ToString(LOA_Str_dj_xsd)
            Txtpfj3.Text = SP.SpDefault.Pfj3.ToString(LOA_Str_dj_xsd)
            Txtjhj.Text = SP.SpDefault.Jhj.ToString(LOA_Str_dj_xsd)
            Txtcxj.Text = SP.SpDefault.Cxj.ToString(LOA_Str_dj_xsd)
            Txtjfj.Text = SP.SpDefault.Jfj.ToString(LOA_Str_dj_xsd)
            txtjfhgds.Text = SP.SpDefault.Jfhgds.ToString("0")
            Txtlszk.Text = SP.SpDefault.Lszk.ToString(OC_format_ZK_Xsd)
            ' The member discount is set to a fixed "1.0000" rather than taken from SpDefault.
            txthyzk.Text = "1.0000"

            txtzdlsj.Text = SP.SpDefault.Zdlsj.ToString(LOA_Str_dj_xsd)
            Txtfdl.Text = SP.SpDefault.Fdl.ToString(OC_format_ZK_Xsd)
            txtdxds.Text = SP.SpDefault.Dxds.ToString(OC_format_ZK_Xsd)

            Chkcxsp_flag.Checked = SP.SpDefault.Cxsp_Flag
            Chkjfsp_flag.Checked = SP.SpDefault.Jfsp_Flag
            Chkstop_flag.Checked = SP.SpDefault.Stop_Flag
            Chkfdsp_flag.Checked = SP.SpDefault.Fdsp_Flag
            ChkDxsp_Flag.Checked = SP.SpDefault.Dxsp_Flag
            Chktjsp_flag.Checked = SP.SpDefault.Tjsp_Flag
            Cmbcd.Text = SP.SpDefault.Cd
            cmbqtsx1.Text = SP.SpDefault.Qtsx1
            ' The supplier control is cleared by code here, whereas Load_Spxx sets it by name from
            ' Qtsx2.
            Uc_Gys1.SetBh("")
            cmbpp.Text = SP.SpDefault.Pp
            Cmbhjh.Text = SP.SpDefault.Hjh

            Txtbzq.Text = SP.SpDefault.Bzq_day
            CmbBzq_dw.Text = SP.SpDefault.Bzq_Dw
            DTPscrq.Value = SP.SpDefault.Scrq
            DTPdqrq.Value = SP.SpDefault.Dqrq
            TxtXzsl.Text = SP.SpDefault.Xzsl

            TxtKczxspbh.Text = SP.SpDefault.Kczxspbh
            Txtkcxx.Text = SP.SpDefault.KcXx
            Txtkcsx.Text = SP.SpDefault.KcSx

            Txtcbj.Text = SP.SpDefault.Cbj.ToString(OC_CBJ_Xsd)
            txtzhjhj.Text = SP.SpDefault.Zhjhj.ToString()
            txtZhjhsj.Text = SP.SpDefault.Zhjhsj.ToString()
            txtZhsalesj.Text = SP.SpDefault.Zhsalesj.ToString()
            txttotalsalesl.Text = SP.SpDefault.TotalSaleSL
            txttotaljhsl.Text = SP.SpDefault.TotalJhSL

            UC_imglist1.init("", "商品")
            Txtspjj.Text = SP.SpDefault.SPjj
            ChkXgsp_Flag.Checked = SP.SpDefault.Xgsp_Flag
            chkCzsp_flag.Checked = SP.SpDefault.Czsp_Flag
            Txtxgsl.Text = SP.SpDefault.Xgsl
            ' Passing "" reloads each grid with no product; unlike Load_Spxx, the two history
            ' grids are not reloaded.
            Load_Spxx_dgvkhjg("")
            Load_Spxx_dgvkcsl("")
            Load_Spxx_DGVStoreNamejg("")
            Load_Spxx_dgvgysjg("")
            Load_Spxx_dgvhylbzk("")
            Load_Spxx_XLH("")


        Catch ex As Exception
            ' On failure a message is shown and the remaining fields keep whatever was already
            ' copied; Finally still restores the cursor after Exit Sub.
            MsgBox("填写默认值失败！" & vbCrLf & vbCrLf & ex.Message, _
                MsgBoxStyle.Critical)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Hides every control already on the page, then adds a red, bold, centred message label. The
    ''' label is added after the loop, so it stays visible. Any layout error is ignored, which
    ''' leaves the label at its default layout.
    ''' </summary>
    Private Sub TabPage_hide(ByVal Tpage As TabPage, ByVal DispText As String)
        For Each ct As Control In Tpage.Controls
            ct.Visible = False
        Next
        Dim Label_temp As New Label()
        Label_temp.Text = DispText
        Tpage.Controls.Add(Label_temp)
        Try
            Label_temp.Font = New Font("宋体", 15, FontStyle.Bold)
            ' Centres the label vertically: a 400-high page and a 23-high label give 188.5, which
            ' rounds to 188.
            Label_temp.Top = (Tpage.Height - Label_temp.Height) / 2
            Label_temp.Width = Tpage.Width
            Label_temp.TextAlign = ContentAlignment.MiddleCenter
            Label_temp.ForeColor = Color.Red
            Label_temp.BringToFront()
            Label_temp.Refresh()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The body is empty, so every call with either flag leaves the form unchanged.
    ''' </summary>
    Private Sub pandgvfzcxb_Set_Display(ByVal Disp_Flag As Boolean)
    End Sub

    ''' <summary>
    ''' Reads the product into SP.Spxx when a code is given, then copies it into the controls and
    ''' reloads every grid and image for it. Returns True only when SP.Spxx holds a product code
    ''' afterwards.
    ''' </summary>
    Function Load_Spxx(ByVal Spbh As String, ByVal Clear_Val_Flag As Boolean) As Boolean
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (Spbh = "") Then SP.SP_Read(Spbh, False)
            CmbLb.fill_data("商品", True)

            ' With an empty code nothing is read, so SP.Spxx keeps the product already loaded and
            ' copying proceeds from it, unless no product is held.
            If Clear_Val_Flag = False Then '如果为复制新增

                If SP.Spxx.Spbh = "" Then Me.Cursor = Cursors.Default : Return False
            End If
            ' A clearing load with no code stops before touching any control.
            If Clear_Val_Flag = True And Spbh = "" Then Me.Cursor = Cursors.Default : Return False

            ' Every field is overwritten from SP.Spxx, so a failed read shows whatever SP_Read
            ' left behind.
            LbSou_Spbh.Text = SP.Spxx.Spbh
            TxtSpbh.Text = SP.Spxx.Spbh
            Txtspmc.Text = SP.Spxx.Spmc
            TxtTxm.Text = SP.Spxx.Txm

            CmbLb.Text = SP.Spxx.Lb

            TxtGgxh.Text = SP.Spxx.Ggxh
            CmbDw.Text = SP.Spxx.Dw
            Txtlsj.Text = SP.Spxx.Lsj.ToString(LOA_Str_dj_xsd)
            Txthyj.Text = SP.Spxx.Hyj.ToString(LOA_Str_dj_xsd)
            Txtpfj1.Text = SP.Spxx.Pfj1.ToString(LOA_Str_dj_xsd)
            Txtpfj2.Text = SP.Spxx.Pfj2.ToString(LOA_Str_dj_xsd)
            Txtpfj3.Text = SP.Spxx.Pfj3.ToString(LOA_Str_dj_xsd)
            Txtjhj.Text = SP.Spxx.Jhj.ToString(LOA_Str_dj_xsd)
            Txtcxj.Text = SP.Spxx.Cxj.ToString(LOA_Str_dj_xsd)
            Txtjfj.Text = SP.Spxx.Jfj.ToString(LOA_Str_dj_xsd)
            txtjfhgds.Text = SP.Spxx.Jfhgds.ToString("0")
            Txtlszk.Text = SP.Spxx.Lszk.ToString(OC_format_ZK_Xsd)
            txthyzk.Text = SP.Spxx.Hyzk.ToString(OC_format_ZK_Xsd)
            txtzdlsj.Text = SP.Spxx.Zdlsj.ToString(LOA_Str_dj_xsd)
            Txtfdl.Text = SP.Spxx.Fdl.ToString(OC_format_ZK_Xsd)
            txtdxds.Text = SP.Spxx.Dxds.ToString(OC_format_ZK_Xsd)

            Chkcxsp_flag.Checked = SP.Spxx.Cxsp_Flag
            Chkjfsp_flag.Checked = SP.Spxx.Jfsp_Flag
            Chkstop_flag.Checked = SP.Spxx.Stop_Flag
            Chkfdsp_flag.Checked = SP.Spxx.Fdsp_Flag
            ChkDxsp_Flag.Checked = SP.Spxx.Dxsp_Flag
            Chktjsp_flag.Checked = SP.Spxx.Tjsp_Flag

            Cmbcd.Text = SP.Spxx.Cd
            cmbqtsx1.Text = SP.Spxx.Qtsx1
            Uc_Gys1.SetMc(SP.Spxx.Qtsx2)

            cmbpp.Text = SP.Spxx.Pp
            Cmbhjh.Text = SP.Spxx.Hjh

            Txtbzq.Text = SP.Spxx.Bzq_day
            CmbBzq_dw.Text = SP.Spxx.Bzq_Dw
            DTPscrq.Value = SP.Spxx.Scrq
            DTPdqrq.Value = SP.Spxx.Dqrq
            TxtXzsl.Text = SP.Spxx.Xzsl.ToString(OC_format_Num)

            TxtKczxspbh.Text = SP.Spxx.Kczxspbh
            Txtkcxx.Text = SP.Spxx.KcXx.ToString(OC_format_Num)
            Txtkcsx.Text = SP.Spxx.KcSx.ToString(OC_format_Num)

            Txtcbj.Text = SP.Spxx.Cbj.ToString(OC_CBJ_Xsd)
            txtzhjhj.Text = SP.Spxx.Zhjhj.ToString(LOA_Str_dj_xsd)
            txtZhjhsj.Text = SP.Spxx.Zhjhsj.ToString()
            txtZhsalesj.Text = SP.Spxx.Zhsalesj.ToString()
            txttotalsalesl.Text = SP.Spxx.TotalSaleSL.ToString(OC_format_Num)
            txttotaljhsl.Text = SP.Spxx.TotalJhSL.ToString(OC_format_Num)

            Txtspjj.Text = SP.Spxx.SPjj
            ChkXgsp_Flag.Checked = SP.Spxx.Xgsp_Flag
            chkCzsp_flag.Checked = SP.Spxx.Czsp_Flag


            Txtxgsl.Text = SP.Spxx.Xgsl.ToString(OC_format_Num)

            ' The grids use the Spbh argument rather than SP.Spxx.Spbh, so on a copy with an empty
            ' argument they load as if there were no product.
            Load_Spxx_dgvkhjg(Spbh)
            Load_Spxx_dgvkcsl(Spbh)
            Load_Spxx_DGVStoreNamejg(Spbh)
            Load_Spxx_dgvgysjg(Spbh)
            Load_Spxx_dgvhylbzk(Spbh)
            Load_Spxx_XLH(Spbh)
            Load_Spxx_dgvhistory_jh(Spbh)
            Load_Spxx_dgvhistory_pf(Spbh)

            UC_imglist1.init(SP.Spxx.Spbh.ToString, "商品")
            ' The selected tab is remembered and restored around the picture display, so loading a
            ' product does not change which tab the user is on.
            Dim cur_tabpage As TabPage
            cur_tabpage = TabSP.SelectedTab
            If UC_imglist1.DGV.Rows.Count > 0 Then

                TabPage_pic.Show()

                UC_imglist1.dgv_disp_pic(-1)

            End If
            TabSP.SelectedTab = cur_tabpage
            ' When the lookup found nothing, the typed code is put back in the box, since the copy
            ' from SP.Spxx above emptied it.
            If Clear_Val_Flag = True And SP.Spxx.Spbh = "" Then TxtSpbh.Text = Spbh
            If SP.Spxx.Spbh = "" Then Return False Else Return True
        Catch ex As Exception
            MsgBox("读取商品信息失败！" & vbCrLf & vbCrLf & ex.Message, _
                MsgBoxStyle.Critical)
            ' Errors show a message and report False; Finally restores the cursor on every path,
            ' including the early returns above.
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

End Class

' Drives the purchase-receipt entry window: the constructor stores the document type, and the
' Cur_Dj_Type, TH_Flag and ZF_Flag setters each call Set_Text to relabel the form for a normal,
' return, price-difference or voided document. On load, hidden cell editors are placed inside the
' grid, the form is reset through Clear_val, and the purchase-history menu choices are restored.
' Set_Window_Work_State and Lock_All then restrict editing by work state and employee permission.
' On closing, the form deletes its temporary saves, writes the menu choices back to the system
' table and logs the close.
Option Compare Text
Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    Private YwDjTable As New Class_Ywdj_Table

    ''' <summary>
    ''' Key for this window's temporary saves, formatted as 17 digits running from year to
    ''' milliseconds; Frmjh_FormClosing passes it to Del_ALL to remove them.
    ''' </summary>
    Private TempSave_Djbh_Rq As String = Now.ToString("yyyyMMddHHmmssfff") '临时单据中本窗口记录的生成日期

    ''' <summary>
    ''' These three editors start hidden and are added to DGV's own controls in my_Load, so they are
    ''' positioned over grid cells rather than on the form.
    ''' </summary>
    Private WithEvents CmbHjh As New ComboBox
    Private WithEvents CmbBzqDw As New ComboBox
    Private WithEvents MaskTxt_Scrq_Dqrq As New MaskedTextBox
    Public Sou_djbh As String = "" '所参照的日期的单据编号
    Public Sou_Dj_Type As String = ""   '所参照的日期的单据类型

    ''' <summary>
    ''' Four parallel arrays indexed 0 to 100 (101 slots) describe the grid columns; the read-only
    ''' properties below hand out the arrays themselves, so callers can change their contents.
    ''' </summary>
    Private DGVCOL_name(100) As String
    Private DGVCOL_Type(100) As Type
    Private DGVCOL_DispFlag(100) As Boolean
    Private DGVCOL_Sort(100) As String

    Private GYS As New Class_GYS


    Private Class_Dgv As New Class_SQLRD_DT_DGV

    Private SqlStr As New Text.StringBuilder

    Private Dt As New DataTable

    Private Sp As New Class_SP

    Private Item_Type As String = "商品"

    Public wxxcx_in_djbh As String = ""
    Private Cur_Spbh As String = ""

    Sub New(ByVal Dj_Typ As String, ByVal Check_Qx_Flag As Boolean)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        '如果要检查权限,则检查,如果没有权限,则直接退出
        If Check_Qx_Flag Then
            ' Without the view permission the constructor returns early, so Cur_Dj_Type is never
            ' assigned and Set_Text is not run from here.
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购进货_查看单据", True, "") Then
                Me.Close()
                Exit Sub
            End If
        End If

        Cur_Dj_Type = Dj_Typ

    End Sub

    Public Property Cur_Dj_Type() As String
        Get
            Return _Cur_Dj_Type
        End Get
        Set(ByVal value As String)
            _Cur_Dj_Type = value
            ' A price-difference document is always treated as a return. Setting TH_Flag already
            ' calls Set_Text, so Set_Text runs twice. Other types leave TH_Flag as it was rather
            ' than clearing it.
            If _Cur_Dj_Type = YwDj_Type.Jh_cjtzd Then TH_Flag = True
            Set_Text()
        End Set
    End Property


    Public ReadOnly Property Get_DGVCOL_Name As String()
        Get
            Return DGVCOL_name
        End Get
    End Property

    Public ReadOnly Property Get_DGVCOL_DispFlag As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get
    End Property

    ''' <summary>
    ''' The confirmation only appears when Close_Window_Prompt_Flag is set, Save is both enabled and
    ''' visible, and the grid has rows; answering No cancels the close before any cleanup.
    ''' </summary>
    Private Sub Frmjh_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Close_Window_Prompt_Flag Then
            If BtnSave.Enabled And BtnSave.Visible Then '保存按钮可用并且可见,则视为正在录入单据的状态
                If DGV.Rows.Count > 0 Then
                    If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If


        MyTempSave.Mdl_临时文件.Del_ALL(TempSave_Djbh_Rq)


        ' Maps each menu check to the stored form: 1/0, "当前供应商"/"所有" and "汇总"/"明细". my_Load reads
        ' these values back when the window is next opened.
        Loc_int_input_jhjg_jhd = IIf(显示进货历史ToolStripMenuItem.Checked, 1, 0)
        Loc_Str_input_jhjg_jhd_disp_object = IIf(进货历史_只显示当前供应商ToolStripMenuItem.Checked, "当前供应商", "所有")
        Loc_Str_input_jhjg_jhd_disp_mode = IIf(进货历史_汇总ToolStripMenuItem.Checked, "汇总", "明细")

        Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_显示进货价格信息", Loc_int_input_jhjg_jhd.ToString)
        Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_显示进货价格_对象", Loc_Str_input_jhjg_jhd_disp_object.ToString)
        Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_显示进货价格_方式", Loc_Str_input_jhjg_jhd_disp_mode.ToString)


        MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "采购进货-关闭")
    End Sub


    ''' <summary>
    ''' Each shortcut acts only while its target control is visible, and some also require it to be
    ''' enabled, so Lock_All, which hides those controls, also disables the matching keys.
    ''' </summary>
    Private Sub Frmjh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.F2
                If Uc_Gys1.Enabled Then Uc_Gys1.cmbgys.SetBh(GYS.Select_Bh())
            Case Keys.F3
                If UC_input_key1.Visible Then UC_input_key1._btnselect()
            Case Keys.F1
                If UC_input_key1.Visible Then UC_input_key1.TxtSpbh.Focus()
            Case Keys.F4
                If Btncls.Visible Then Clear_val(True)
            Case Keys.F7
                If Btndelrow.Visible Then Del_Row()
            Case Keys.F5
                If btnFind_dj.Visible And btnFind_dj.Enabled Then btnFind_dj_Click(Me, Nothing)
            Case Keys.F10
                If btnupdj.Visible And btnupdj.Enabled Then btnupdj_Click(Me, Nothing)
            Case Keys.F11
                If btnnextdj.Visible And btnnextdj.Enabled Then btnnextdj_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load



        Mdl_填充.SysVal_read("供应商") '导入供应商相关系统表,因为要改供应商名称,所以要在这
        ' Clear_val fills cmbck and the supplier control, and the UC_input_key1 setup below reads
        ' both, so this call must come first.
        Me.Clear_val(False)

        DGV.Controls.Add(MaskTxt_Scrq_Dqrq)
        DGV.Controls.Add(CmbHjh)
        DGV.Controls.Add(CmbBzqDw)


        CmbHjh.Items.Clear()
        CmbBzqDw.Items.Clear()
        CmbBzqDw.Items.Add("月")
        CmbBzqDw.Items.Add("天")

        ' The mask accepts eight digits laid out as year, month and day. Overwrite mode below
        ' makes typing replace the preset digits instead of pushing them along.
        MaskTxt_Scrq_Dqrq.Mask = "0000年00月00日"
        MaskTxt_Scrq_Dqrq.Text = Date.Today.ToString(OC_format_Date)
        MaskTxt_Scrq_Dqrq.InsertKeyMode = InsertKeyMode.Overwrite
        MaskTxt_Scrq_Dqrq.Visible = False
        CmbHjh.Visible = False
        CmbBzqDw.Visible = False

        UC_input_key1.cmbhjh.Items.Clear()

        UC_input_key1.Set_Th_Flag = TH_Flag '设置是否为退货
        UC_input_key1.Set_Windows_state(YwDj_Type.Jh_zsd)
        UC_input_key1.Set_Dwbh = Uc_Gys1.GetBh()
        ' The grid name passed here is the form name followed by ".进货".
        UC_input_key1.Set_DGV_name(Me.Name & ".进货")
        UC_input_key1.Set_CKname(cmbck.Text)

        Mdl_填充.Fill_JgType(cmbJgType)
        cmbJgType.Text = LOA_Str_JgType_Jh

        显示进货历史ToolStripMenuItem.Checked = IIf(Loc_int_input_jhjg_jhd = 1, 1, 0)
        ' Any stored value other than "当前供应商" falls to the else branch, so an unexpected value
        ' selects all suppliers. The same pattern applies to the mode at 172, where anything but
        ' "汇总" means detail.
        If Loc_Str_input_jhjg_jhd_disp_object = "当前供应商" Then
            进货历史_只显示当前供应商ToolStripMenuItem.Checked = True
            进货历史_所有供应商ToolStripMenuItem.Checked = False
        Else
            进货历史_只显示当前供应商ToolStripMenuItem.Checked = False
            进货历史_所有供应商ToolStripMenuItem.Checked = True
        End If
        If Loc_Str_input_jhjg_jhd_disp_mode = "汇总" Then
            进货历史_汇总ToolStripMenuItem.Checked = True
            进货历史_明细ToolStripMenuItem.Checked = False
        Else
            进货历史_汇总ToolStripMenuItem.Checked = False
            进货历史_明细ToolStripMenuItem.Checked = True
        End If

    End Sub

    Public Property ZF_Flag() As Boolean
        Get
            Return _Zf_Flag
        End Get
        Set(ByVal value As Boolean)
            _Zf_Flag = value
            Set_Text()
        End Set
    End Property

    Public Property TH_Flag() As Boolean
        Get
            Return _Th_Flag
        End Get
        Set(ByVal value As Boolean)
            _Th_Flag = value
            Set_Text()
        End Set
    End Property


    ''' <summary>
    ''' Rebuilds captions and colours from _Cur_Dj_Type, _Th_Flag and _Zf_Flag. For example, a
    ''' return that has not been voided gets a red button panel, "出货仓库:" and the title "采购进货_退货单".
    ''' </summary>
    Private Sub Set_Text()

        lbcjtzd.Visible = False

        ' The price-difference branch leaves lbfkrq and LBmain.ForeColor unchanged, so they keep
        ' whatever a previous call set.
        If _Cur_Dj_Type = YwDj_Type.Jh_cjtzd Then
            lbcjtzd.Visible = True
            Pan_btn.BackColor = Color.DarkViolet
            Lbck.Text = "退款仓库:"
            lbyfje.Text = "已收金额:"
            lbyfzk.Text = "应收金额:"
            If Not _Zf_Flag Then
                LBmain.Text = "差价调整单"
            Else
                LBmain.Text = "差价调整单【已作废】"
            End If
        Else
            UC_input_key1.Set_Th_Flag = TH_Flag '设置是否为退货
            If Not _Th_Flag Then
                Pan_btn.BackColor = Color.Silver
                Lbck.Text = "存放仓库:"
                lbfkrq.Text = "付款日期:"
                lbyfje.Text = "已付金额:"
                lbyfzk.Text = "应付金额:"
            Else
                Pan_btn.BackColor = Color.Red
                Lbck.Text = "出货仓库:"
                lbfkrq.Text = "收款日期:"
                lbyfje.Text = "已收金额:"
                lbyfzk.Text = "应收金额:"
            End If
            If Not _Zf_Flag Then
                LBmain.ForeColor = Color.Black
            Else
                LBmain.ForeColor = Color.LightCoral
            End If
            If Not _Th_Flag Then
                If Not _Zf_Flag Then
                    LBmain.Text = "采购进货单"
                Else
                    LBmain.Text = "采购进货单【已作废】"
                End If
            Else
                If Not _Zf_Flag Then
                    LBmain.Text = "采购进货_退货单"
                Else
                    LBmain.Text = "采购进货_退货单【已作废】"
                End If
            End If
        End If
        ' The window caption always mirrors the main title label, including the voided suffix.
        Me.Text = LBmain.Text

    End Sub


    ''' <summary>
    ''' Returns False only for "新增" when neither save permission is held, after closing the form.
    ''' Any other state string returns True without locking anything.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String, Optional ByVal Check_Qx_Flag As Boolean = True) As Boolean

        '调整单日期不允许随意修改
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then
            ' This date lock is applied before the state is examined, so it holds for every work
            ' state.
            DTPrq.Enabled = False
        End If

#Region "设置权限"
        Select Case _Work_State_str
            Case "查看"
                Me.Lock_All()
            Case "新增"
                ' Either permission alone is enough to allow a new document.
                If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购进货_存为待审核单", False, "") And Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购进货_存为正式单", False, "") Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！")
                    Me.Close()
                    Return False
                End If
            Case "更改待审核单"
                If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购进货_待审核单_更改", False, "") Then
                    Me.Lock_All()
                End If
        End Select
#End Region

        Return True

    End Function


    ''' <summary>
    ''' Hides or disables every input path. Note that DGV.ReadOnly only covers the grid itself, so
    ''' the menu items are hidden separately.
    ''' </summary>
    Private Sub Lock_All()
        BtnSave.Visible = False
        Uc_Gys1.LockAll()
        Btncls.Visible = False
        Btndelrow.Visible = False
        UC_input_key1.Visible = False
        cmbJgType.Enabled = False
        cmbck.Enabled = False
        DTPrq.Enabled = False
        dtpfkqx.Enabled = False
        cmbjsfs.Enabled = False
        txtyfje.Enabled = False
        txtqlje.Enabled = False
        cmbdjbz.Enabled = False
        DGV.ReadOnly = True
        调整折扣ToolStripMenuItem.Visible = False
        调整数量ToolStripMenuItem.Visible = False
        相同商品进行合并ToolStripMenuItem.Visible = False
        ToolStripMenuItem1.Visible = False
        将当前记录保存ToolStripMenuItem.Visible = False
        读回保存的记录ToolStripMenuItem.Visible = False
        ToolStripMenuItem2.Visible = False
        从mdb文件导入商品与单据ToolStripMenuItem.Visible = False

        ' The attachment picture list stays editable with the remark-change permission by setting
        ' Work_db_flag; otherwise it is disabled and its label hidden.
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购进货_正式单_修改备注", False, "") Then
            lbdispic.Visible = False
            UC_ywdj_pic_list1.disable()
        Else
            UC_ywdj_pic_list1.Work_db_flag = True
        End If

    End Sub

    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)

        If Prompt_Flag Then
            ' The prompt is skipped when the grid has no data source or no rows, so an empty form
            ' is cleared without asking.
            If Not IsNothing(DGV.DataSource) Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        Uc_Gys1.Fill_Val(True, UC_input_key1.TxtSpbh)
        Uc_Gys1.cmbgys.Text = ""
        Dgv_init()
        Sou_djbh = ""
        Sou_Dj_Type = ""
        ' A new document number is always requested for the receipt type Jh_zsd, whatever
        ' Cur_Dj_Type is.
        Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Jh_zsd, False, True)
        Txtgyslsh.Text = ""
        Mdl_填充.Fill_Ywdjbz(cmbdjbz)
        Mdl_填充.Fill_Ck(cmbck, YwDj_Type.Jh_zsd, False, True, True)
        Mdl_填充.Fill_JSFS(cmbjsfs, YwDj_Type.Jh_zsd, False)
        DTPrq.Value = Now
        dtpfkqx.Value = Now
        cmbdjbz.Text = ""
        JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ClsAllRow, Nothing, 0, 0)
        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh
        lbgys_qkxx.Text = ""
        lbgys_qkxx.Tag = ""
        lbgys_qkxx2.Text = ""
        lbgys_qkxx2.Tag = ""
        txtjqbh.Text = OC_Curr_jqbh
        Uc_Gys1.Focus()
        ' The supplier serial is derived from the supplier code at this moment, after the supplier
        ' text was blanked above.
        Txtgyslsh.Text = GYS.Get_New_GysLsh(Uc_Gys1.GetBh())

        ' Depends on DTPrq having been set to Now earlier in this method, so this line must stay
        ' after that assignment.
        txtdrlsh.Text = GYS.Get_New_jhdrLsh(DTPrq.Value)

        UC_ywdj_pic_list1.cls()

        Me.lbdispic_text()

        ' Fills the two debt labels that were blanked above, using the current supplier and the
        ' new document number.
        GYS.Get_Sqqk(Uc_Gys1.GetBh(), Txtdjbh.Text, lbgys_qkxx, lbgys_qkxx2) '更新情况


    End Sub


    Private Sub dgvjhjr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvjhjr.DoubleClick

        ' If the history grid has no "单据编号" column, the double-click does nothing and shows no
        ' message.
        If Not MyProg.Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgvjhjr, "单据编号") Then Exit Sub

        If IsNothing(dgvjhjr.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If

        Dim Loc_Djbh As String = dgvjhjr.CurrentRow.Cells.Item("单据编号").Value.ToString

        ' Opens the selected history record as a receipt document, identified by its number.
        Look_YWDJ(YwDj_Type.Jh_zsd, Loc_Djbh, False, False)

    End Sub

    Private Sub DGVjhjr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvjhjr.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip_jhjr.Show(Control.MousePosition.X, Control.MousePosition.Y)
        End If
    End Sub

    Private Sub focusmove_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        txtqlje.KeyDown, _
        txtyfje.KeyDown, _
        dtpfkqx.KeyDown, _
        cmbdjbz.KeyDown, _
        cmbjsfs.KeyDown, _
        cmbck.KeyDown, _
        DTPrq.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next tab-stop control, searching nested containers and wrapping
            ' at the end.
            Me.SelectNextControl(sender, True, True, True, True)


            If TypeOf sender Is ComboBox Then
                Dim combo As ComboBox
                combo = CType(sender, ComboBox)
                Dim _name As String = combo.Name.ToUpper

            End If

            ' txtqlje is the last field in this chain, so Enter there jumps to Save when Save is
            ' usable.
            If TypeOf sender Is TextBox Then
                Dim txt As TextBox
                txt = CType(sender, TextBox)
                Dim _name As String = txt.Name.ToUpper
                ' The name is uppercased, but Option Compare Text makes this Select Case
                ' comparison case-insensitive, so it still matches txtqlje.Name.
                Select Case _name
                    Case txtqlje.Name
                        If BtnSave.Enabled And BtnSave.Visible Then BtnSave.Focus()
                End Select
            End If

        End If
    End Sub




End Class

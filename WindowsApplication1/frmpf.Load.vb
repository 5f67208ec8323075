' Drives the sales-document entry window: the constructor checks view permission and stores the
' document type, and Load resets every field through Clear_val, configures the item-input control
' and restores the sales-history menu checks. FormClosing does the reverse, writing those checks
' back to settings and deleting temporary saves. ZF_Flag and TH_Flag both call Set_Text, so
' titles, labels and colours follow whichever flag changes. Set_Window_Work_State then chooses
' editable or locked mode, using Lock_All for read-only cases. Option Compare Text makes every =
' string comparison here case-insensitive.
Option Compare Text
Imports System.Text
Imports System.Data.SqlClient
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJBH
Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

    '有关销售价格信息的字段

    Private YwDjTable As New Class_Ywdj_Table

    ''' <summary>
    ''' Key passed to MyTempSave.Del_ALL when the form closes, so temporary saves under it are
    ''' removed.
    ''' </summary>
    Private TempSave_Djbh_Rq As String = ""
    Private CONST_Fsl_Color As Color = Color.Coral
    Private CONST_Zsl_Color As Color = Color.White

    '从调货时的来源信息
    Public Sou_djbh As String = ""
    ''' <summary>
    ''' Both source fields are reset to "" by Clear_val whenever the form is cleared.
    ''' </summary>
    Public Sou_Dj_Type As String = ""

    '窗体内控件的初始值-start

    Private DGVCOL_name(100) As String
    ''' <summary>
    ''' Declared with upper bound 100, so each array holds 101 entries (indexes 0–100).
    ''' </summary>
    Private DGVCOL_Type(100) As System.Type
    Private DGVCOL_DispFlag(100) As Boolean  '列显示与否的标志
    Private DGVCOL_Sort(100) As String       '设置排序号，用于设置列的顺序
    '窗体内控件的初始值-end
    Private KH As New Class_Kh
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New StringBuilder
    Private Dt As New DataTable
    Private Sp As New Class_SP
    Private Item_Type As String = "商品"

    Public wxxcx_in_djbh As String = ""
    Private Cur_Spbh As String = ""

    ''' <summary>
    ''' If the permission check fails, the constructor calls Close and returns before Cur_Dj_Type is
    ''' set, so TH_Flag stays at its default.
    ''' </summary>
    Sub New(ByVal Dj_Typ As String, ByVal Check_Qx_Flag As Boolean)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Check_Qx_Flag Then
            If OC_Check_Ygqx("批发销售_查看单据", True, "") = False Then
                Me.Close()
                Exit Sub
            End If
        End If

        ' Goes through the property so that the setter can switch TH_Flag, which in turn runs
        ' Set_Text.
        Me.Cur_Dj_Type = Dj_Typ
    End Sub

    Public Property Cur_Dj_Type() As String
        Get
            Return _Cur_Dj_Type
        End Get
        Set(ByVal value As String)
            _Cur_Dj_Type = value
            ' Only ever sets TH_Flag to True; for any other type TH_Flag keeps its previous value.
            If _Cur_Dj_Type = YwDj_Type.pf_cjtzd Then
                TH_Flag = True
            End If
        End Set
    End Property


    ''' <summary>
    ''' Returns the array object itself rather than a copy, so a caller's changes appear in the
    ''' form's own array.
    ''' </summary>
    ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            Return DGVCOL_name
        End Get
    End Property
    ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get
    End Property

    Private Sub frmpf_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only when the flag is on, the save button is both enabled and
        ' visible, and the grid has rows. Lock_All hides the save button, so locked views close
        ' silently. Answering No cancels the close and also skips the temp-file deletion and the
        ' settings writes below.
        If Close_Window_Prompt_Flag = True Then
            If Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True Then
                '单据没有保存
                If DGV.Rows.Count > 0 Then
                    If MsgBox("表格里已录入了记录，您确认要关闭吗？", vbYesNo) = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
        ''删除临时保存的文件
        MyTempSave.Del_ALL(TempSave_Djbh_Rq)


        ' Each setting is read from only one item of its menu pair, e.g. if 汇总 is unchecked the
        ' mode becomes "明细".
        Loc_int_input_xsjg_pfd = IIf(显示销售历史ToolStripMenuItem.Checked = True, 1, 0)
        Loc_Str_input_xsjg_pfd_disp_object = IIf(销售历史_只显示当前客户ToolStripMenuItem.Checked = True, "当前客户", "所有")
        Loc_Str_input_xsjg_pfd_disp_mode = IIf(销售历史_汇总ToolStripMenuItem.Checked = True, "汇总", "明细")

        ' Persists the same three values that Load reads back from the Loc_ variables to restore
        ' the menu checks.
        write_gsxx_simp_para("单据录入商品_批发单_显示销售价格信息", Loc_int_input_xsjg_pfd.ToString)
        write_gsxx_simp_para("单据录入商品_批发单_显示销售价格_对象", Loc_Str_input_xsjg_pfd_disp_object.ToString)
        write_gsxx_simp_para("单据录入商品_批发单_显示销售价格_方式", Loc_Str_input_xsjg_pfd_disp_mode.ToString)

        ' Logs the close with the current time and operator number.
        Sysrec_Add(Now, OC_Curr_Gh, "批发销售-关闭")

    End Sub
    ''' <summary>
    ''' Clear_val runs first so Uc_kh1 is filled before its code is passed to UC_input_key1 below.
    ''' </summary>
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SysVal_read("客户")
        Me.Clear_val(False)

        ' TH_Flag has already been decided by the constructor's Cur_Dj_Type setter.
        UC_input_key1.Set_Th_Flag = TH_Flag

        ' The input control is always put into the Pf_zsd state, whatever Cur_Dj_Type is.
        UC_input_key1.Set_Windows_state(YwDj_Type.Pf_zsd)

        UC_input_key1.Set_Dwbh = Uc_kh1.GetBh()
        UC_input_key1.Set_DGV_name(Me.Name & ".批发")
        UC_input_key1.Set_CKname(cmbck.Text)

        Fill_JgType(cmbJgType)
        cmbJgType.Text = LOA_Str_JgType_Pf

        '显示销售价格信息
        显示销售历史ToolStripMenuItem.Checked = IIf(Loc_int_input_xsjg_pfd = 1, True, False)
        ' Any value other than "当前客户" selects all customers; each menu pair is kept with exactly
        ' one item checked.
        If Loc_Str_input_xsjg_pfd_disp_object = "当前客户" Then
            销售历史_只显示当前客户ToolStripMenuItem.Checked = True
            销售历史_所有客户ToolStripMenuItem.Checked = False
        Else
            销售历史_只显示当前客户ToolStripMenuItem.Checked = False
            销售历史_所有客户ToolStripMenuItem.Checked = True
        End If
        '销售历史_汇总ToolStripMenuItem    
        If Loc_Str_input_xsjg_pfd_disp_mode = "汇总" Then
            销售历史_汇总ToolStripMenuItem.Checked = True
            销售历史_明细ToolStripMenuItem.Checked = False
        Else
            销售历史_汇总ToolStripMenuItem.Checked = False
            销售历史_明细ToolStripMenuItem.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Setting either flag re-runs Set_Text, so the title and colours update at once.
    ''' </summary>
    Public Property ZF_Flag() As Boolean
        Set(ByVal value As Boolean)
            _Zf_Flag = value
            Me.Set_Text()
        End Set
        Get
            Return _Zf_Flag
        End Get
    End Property

    Public Property TH_Flag() As Boolean
        Set(ByVal value As Boolean)
            _Th_Flag = value
            Me.Set_Text()
        End Set
        Get
            Return _Th_Flag
        End Get
    End Property
    ''' <summary>
    ''' The pf_cjtzd type takes precedence over TH_Flag. In that branch the title colour and lbfkrq
    ''' are left unchanged. Example: with TH_Flag True and ZF_Flag True on another type, the panel
    ''' turns red, the title turns LightCoral and reads "批发销售_退货单【已作废】".
    ''' </summary>
    Sub Set_Text()
        lbcjtzd.Visible = False
        If Cur_Dj_Type = YwDj_Type.pf_cjtzd Then
            lbcjtzd.Visible = True
            Pan_btn.BackColor = Color.DarkViolet

            Lbck.Text = "退款仓库:"
            lbysje.Text = "已付金额:"
            lbyszk.Text = "应付金额:"

            If ZF_Flag = False Then
                LBmain.Text = "差价调整单"
            Else
                LBmain.Text = "差价调整单【已作废】"
            End If
        Else
            ' The return flag is pushed to the input control only outside the pf_cjtzd branch.
            Me.UC_input_key1.Set_Th_Flag = TH_Flag
            If TH_Flag = False Then
                Pan_btn.BackColor = Color.Silver

                Lbck.Text = "出货仓库:"
                lbfkrq.Text = "收款日期:"

                lbysje.Text = "已收金额:"
                lbyszk.Text = "应收金额:"
            Else
                Pan_btn.BackColor = Color.Red

                Lbck.Text = "存放仓库:"
                lbfkrq.Text = "付款日期:"

                lbysje.Text = "已付金额:"
                lbyszk.Text = "应付金额:"
            End If

            If ZF_Flag = False Then
                LBmain.ForeColor = Color.Black
            Else
                LBmain.ForeColor = Color.LightCoral
            End If

            If TH_Flag = False Then
                If ZF_Flag = False Then
                    LBmain.Text = "批发销售单"
                Else
                    LBmain.Text = "批发销售单【已作废】"
                End If
            Else
                If ZF_Flag = False Then
                    LBmain.Text = "批发销售_退货单"
                Else
                    LBmain.Text = "批发销售_退货单【已作废】"
                End If
            End If
        End If


        ' The window caption always mirrors the main label.
        Me.Text = LBmain.Text
    End Sub

    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        ' The date-edit permission is checked before the state switch, so it applies in every
        ' state.
        If OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") = False Then
            DTPrq.Enabled = False
        End If


        ' Any unrecognised state string falls through and returns True with nothing locked.
        Select Case _Work_State_str
            Case "查看"
                Me.Lock_All()
            Case "新增"
                ' A new document needs at least one of the two save permissions. Without both, the
                ' window closes and False is returned.
                If OC_Check_Ygqx("批发销售_存为待审核单", False, "") = False And OC_Check_Ygqx("批发销售_存为正式单", False, "") = False Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！", vbOKOnly)
                    Me.Close()
                    Return False
                End If

            Case "更改待审核单"
                ' Without edit permission, a pending document opens read-only through Lock_All.
                If OC_Check_Ygqx("批发销售_待审核单_更改", False, "") = False Then
                    Me.Lock_All()
                End If
        End Select
        Return True
    End Function

    Private Sub Lock_All()
        Me.BtnSave.Visible = False
        Me.Uc_kh1.LockAll()
        Me.Btncls.Visible = False
        Me.Btndelrow.Visible = False
        Me.UC_input_key1.Visible = False
        Me.cmbJgType.Enabled = False
        Me.cmbck.Enabled = False
        Me.DTPrq.Enabled = False
        Me.dtpskqx.Enabled = False
        Me.cmbjsfs.Enabled = False
        Me.txtysje.Enabled = False
        Me.txtqlje.Enabled = False
        Me.cmbdjbz.Enabled = False
        Me.cmbywy.Enabled = False
        Me.DGV.ReadOnly = True

        调整折扣ToolStripMenuItem.Visible = False
        调整数量ToolStripMenuItem.Visible = False
        相同商品进行合并ToolStripMenuItem.Visible = False
        ToolStripMenuItem1.Visible = False
        将当前记录保存ToolStripMenuItem.Visible = False
        读回保存的记录ToolStripMenuItem.Visible = False
        ToolStripSeparator2.Visible = False
        从mdb文件导入商品与单据ToolStripMenuItem.Visible = False

        ' The return button stays visible, and the picture list stays editable, only when the
        ' remark-modify permission is granted.
        btnth.Visible = OC_Check_Ygqx("批发销售_正式单_修改备注", False, "")
        Me.cmbthjd.Enabled = False
        If OC_Check_Ygqx("批发销售_正式单_修改备注", False, "") = False Then
            lbdispic.Visible = False
            Me.UC_ywdj_pic_list1.disable()
        Else
            Me.UC_ywdj_pic_list1.Work_db_flag = True
        End If

    End Sub

    ''' <summary>
    ''' Prompt_Flag asks for confirmation only when the grid is bound and has rows. Load passes
    ''' False, so the first clear never asks.
    ''' </summary>
    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)

        If Prompt_Flag Then
            If Not IsNothing(Me.DGV.DataSource) Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        Me.Dgv_init()

        Sou_djbh = ""
        Sou_Dj_Type = ""

        ' The new number is always generated for the Pf_zsd type, regardless of Cur_Dj_Type.
        Me.Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Pf_zsd, False, True)
        Me.Txtkhlsh.Text = ""

        Fill_Ywdjbz(cmbdjbz)

        Fill_Ck(cmbck, YwDj_Type.Pf_zsd, False, True, True)
        Fill_JSFS(cmbjsfs, YwDj_Type.Pf_zsd, False)
        Fill_Yggh_Only_StoreName(cmbywy, OC_Curr_StoreName, False)
        ' Cleared after filling, so no salesperson is preselected.
        cmbywy.Text = ""

        Me.DTPrq.Value = Now
        Me.dtpskqx.Value = Now

        Me.cmbdjbz.Text = ""
        ' ClsAllRow mode resets the amount totals to match the emptied grid.
        Me.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ClsAllRow, Nothing, 0, 0)
        Me.txtStoreName.Text = OC_Curr_StoreName
        Me.txtgh.Text = OC_Curr_Gh
        ' Links the customer control to the item code box, then its text is blanked on the next
        ' line.
        Me.Uc_kh1.Fill_Val(True, Me.UC_input_key1.TxtSpbh)
        Uc_kh1.cmbkh.Text = ""
        lbkh_qkxx.Text = ""
        lbkh_qkxx.Tag = ""
        lbkh_qkxx2.Text = ""
        lbkh_qkxx2.Tag = ""

        Me.txtjqbh.Text = OC_Curr_jqbh

        Uc_kh1.Focus()

        ' Order matters: the customer serial uses the just-cleared customer code, and the daily
        ' serial uses DTPrq, which was set to Now above.
        Me.Txtkhlsh.Text = KH.Get_New_KhLsh(Me.Uc_kh1.GetBh())
        Me.txtdrlsh.Text = KH.Get_New_pfdrLsh(Me.DTPrq.Value)


        Me.UC_ywdj_pic_list1.cls()

        Me.lbdispic_text()

        Fill_thjd(Me.cmbthjd)
        Me.cmbthjd.Text = "待提货"

        ' Refills the two arrears labels emptied above, using the newly generated document number.
        Me.KH.Get_Sqqk(Uc_kh1.GetBh(), Me.Txtdjbh.Text, lbkh_qkxx, lbkh_qkxx2)

    End Sub

    ''' <summary>
    ''' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show expects here.
    ''' </summary>
    Private Sub DGVxsjr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvxsjr.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ContextMenuStrip_xsjr.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    Private Sub focusmove_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqlje.KeyDown, cmbjsfs.KeyDown, cmbdjbz.KeyDown, cmbck.KeyDown, dtpskqx.KeyDown, DTPrq.KeyDown, txtysje.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next tab-stop control, wrapping around at the end.
            Me.SelectNextControl(sender, True, True, True, True)

            Dim sendername As String

            If TypeOf (sender) Is ComboBox Then
                sendername = CType(sender, ComboBox).Name.ToUpper
            End If

            If TypeOf (sender) Is TextBox Then
                sendername = CType(sender, TextBox).Name.ToUpper
                ' The upper-cased name is compared with the unconverted txtqlje.Name; Option
                ' Compare Text makes the comparison case-insensitive, so it still matches. Focus
                ' then jumps to the save button, overriding the move above, but only when that
                ' button is usable.
                If sendername = Me.txtqlje.Name Then
                    If BtnSave.Enabled = True And BtnSave.Visible = True Then
                        BtnSave.Focus()
                    End If
                End If
            End If
        End If
    End Sub

End Class

Partial Class frmset_LS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmset_LS))
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkqtls_chck = New System.Windows.Forms.CheckBox()
        Me.chkqtls_nodisp_zerokc = New System.Windows.Forms.CheckBox()
        Me.chkqtls_disppic = New System.Windows.Forms.CheckBox()
        Me.chkqtls_kx_pass = New System.Windows.Forms.CheckBox()
        Me.chkqtls_jygq_exit_prompt = New System.Windows.Forms.CheckBox()
        Me.chkqtls_thtoxs = New System.Windows.Forms.CheckBox()
        Me.chkqtls_chgdj = New System.Windows.Forms.CheckBox()
        Me.chkqtls_hykh_find = New System.Windows.Forms.CheckBox()
        Me.chkqtls_hy_backinput = New System.Windows.Forms.CheckBox()
        Me.chkqtls_ssje = New System.Windows.Forms.CheckBox()
        Me.chkqtls_useywy = New System.Windows.Forms.CheckBox()
        Me.chkqtls_skip_num = New System.Windows.Forms.CheckBox()
        Me.chkqtls_spje_jd = New System.Windows.Forms.CheckBox()
        Me.chkqtls_hykh_input_mode = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbqtljje_xsd_dp = New System.Windows.Forms.ComboBox()
        Me.cmbqtljje_xsd_45 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbqtls_hyczk_jsfs = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudqtls_ssje_ss = New System.Windows.Forms.NumericUpDown()
        Me.nudQtls_hykh_input_time = New System.Windows.Forms.NumericUpDown()
        Me.nudqtls_mrlszk = New System.Windows.Forms.NumericUpDown()
        Me.chkdisp_hy_knye = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_xfljje = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_hylb = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_csrq = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_lxdh = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_sj = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_dz = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_kyjf = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_xm = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_xsyh = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.optBhtm_Enter_Proc_nochang = New System.Windows.Forms.RadioButton()
        Me.optBhtm_Enter_Proc_jsbtn = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtWindow_Text = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optBhtm_Enter_Proc_jsfrm = New System.Windows.Forms.RadioButton()
        Me.ChkSampSP_HB = New System.Windows.Forms.CheckBox()
        Me.CHK_FDJG_Use = New System.Windows.Forms.CheckBox()
        Me.Btnhelp_FDJG_Use = New System.Windows.Forms.Button()
        Me.Btnhelp_HY_QK = New System.Windows.Forms.Button()
        Me.Chk_HY_QK = New System.Windows.Forms.CheckBox()
        Me.ChkDisp_DJBZ = New System.Windows.Forms.CheckBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.ChkDisp_GGXX = New System.Windows.Forms.CheckBox()
        Me.TxtGGXX = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表 = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.chkLOA_int_lshd_kbxs_autofill = New System.Windows.Forms.CheckBox()
        Me.chkdisp_hy_ljjf = New System.Windows.Forms.CheckBox()
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng = New System.Windows.Forms.CheckBox()
        Me.chkLOA_Int_Qtls_Sysrec_ALL = New System.Windows.Forms.CheckBox()
        Me.cmbQtls_inputHYKH_noexist_open_hyxx = New System.Windows.Forms.ComboBox()
        Me.chkLOC_int_qtls_hykh_keep = New System.Windows.Forms.CheckBox()
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt = New System.Windows.Forms.CheckBox()
        Me.chkQTLS_abort_dj_save_input_remark = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkqtls_nodisp_zerokc_cjsp = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbQTLS_Allow_JYTC_Computer = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chk_Qtls_Kg_TO_2 = New System.Windows.Forms.CheckBox()
        Me.chk_Qtls_YD = New System.Windows.Forms.CheckBox()
        Me.chkQtls_inputHYKH_noexist_creat = New System.Windows.Forms.CheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.optQTLS_Disp_Kcsl_LSCK = New System.Windows.Forms.RadioButton()
        Me.optQTLS_Disp_Kcsl_ALLCK = New System.Windows.Forms.RadioButton()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.optUcDoc_Disp_Mode_1 = New System.Windows.Forms.RadioButton()
        Me.optUcDoc_Disp_Mode_0 = New System.Windows.Forms.RadioButton()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.chkQtLS_Color_Black = New System.Windows.Forms.CheckBox()
        Me.chkqtls_disp_kcsl = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ChkQTLS_RePrn_OnlyCurStoreName = New System.Windows.Forms.CheckBox()
        Me.nudqtls_zlTOhyk_Max_Je = New System.Windows.Forms.NumericUpDown()
        Me.ChkQTLS_Prn_SampSp_HB = New System.Windows.Forms.CheckBox()
        Me.cmbqtls_zl_input = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkqtls_TH_LSD = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NUDFun_Btn_Heigh = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NUDFun_Btn_Width = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all = New System.Windows.Forms.RadioButton()
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0 = New System.Windows.Forms.RadioButton()
        Me.CHKQtls_th_hyk_no_zero_thd_knye = New System.Windows.Forms.CheckBox()
        Me.CmbJsfs_OpenCash_3 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_OpenCash_2 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_OpenCash_1 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkJsfs_OpenCash_Use = New System.Windows.Forms.CheckBox()
        Me.NudZL_HySale_ZLJE = New System.Windows.Forms.NumericUpDown()
        Me.CHKZL_HySale_Mode_ToHyk = New System.Windows.Forms.CheckBox()
        Me.CHKQtls_Empty_jywc = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbJsfs_Mode_Hy_Enjoy_3 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_Mode_Hy_Enjoy_2 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_Mode_Hy_Enjoy_1 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_Mode_Hy_NoEnjoy_3 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_Mode_Hy_NoEnjoy_2 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_Mode_Hy_NoEnjoy_1 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_Mode_NoHy_3 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_Mode_NoHy_2 = New System.Windows.Forms.ComboBox()
        Me.CmbJsfs_Mode_NoHy_1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnSoundText_zfbsk = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtSoundText_zfbsk = New System.Windows.Forms.TextBox()
        Me.btnSoundText_wxsk = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtSoundText_wxsk = New System.Windows.Forms.TextBox()
        Me.chkSound_wxzfbsk_Use = New System.Windows.Forms.CheckBox()
        Me.BtnSoundText_Hy_input_pass_err = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtSoundText_Hy_input_pass_err = New System.Windows.Forms.TextBox()
        Me.BtnSoundText_Hy_chgpass_success = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtSoundText_Hy_chgpass_success = New System.Windows.Forms.TextBox()
        Me.ChkSound_Use = New System.Windows.Forms.CheckBox()
        Me.BtnSoundText_Hy_chgpass_2th = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSoundText_Hy_chgpass_2th = New System.Windows.Forms.TextBox()
        Me.BtnSoundText_Hy_chgpass_1th = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSoundText_Hy_chgpass_1th = New System.Windows.Forms.TextBox()
        Me.BtnSoundText_Hy_2th_pass_no_samp = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtSoundText_Hy_2th_pass_no_samp = New System.Windows.Forms.TextBox()
        Me.BtnSoundText_Hy_input_pass = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtSoundText_Hy_input_pass = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.BtnSoundText_Hy_input_hykh = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtSoundText_Hy_input_hykh = New System.Windows.Forms.TextBox()
        Me.btntest_NoFind = New System.Windows.Forms.Button()
        Me.btntest_input = New System.Windows.Forms.Button()
        Me.btntest_opencash = New System.Windows.Forms.Button()
        Me.btntest_jywc = New System.Windows.Forms.Button()
        Me.btnselect_NoFind = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSoundFileName_NoFind = New System.Windows.Forms.TextBox()
        Me.btnselect_jywc = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSoundFileName_jywc = New System.Windows.Forms.TextBox()
        Me.btnselect_opencash = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtSoundFileName_opencash = New System.Windows.Forms.TextBox()
        Me.btnselect_input = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSoundFileName_input = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.NUDFun_Btn_TouchScreen_sp_fontsize = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.NUDFun_Btn_TouchScreen_fontsize = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.NUDFun_Btn_TouchScreen_sp_Heigh = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.NUDFun_Btn_TouchScreen_sp_Width = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NUDFun_Btn_TouchScreen_Heigh = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.NUDFun_Btn_TouchScreen_Width = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtTouchScreen_Max_Disp_RecNum = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3.SuspendLayout
        Me.Panel5.SuspendLayout
        CType(Me.nudqtls_ssje_ss,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nudQtls_hykh_input_time,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nudqtls_mrlszk,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel1.SuspendLayout
        CType(Me.dgv,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabControl1.SuspendLayout
        Me.TabPage1.SuspendLayout
        Me.Panel7.SuspendLayout
        Me.Panel6.SuspendLayout
        CType(Me.nudqtls_zlTOhyk_Max_Je,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage2.SuspendLayout
        Me.Panel2.SuspendLayout
        CType(Me.NUDFun_Btn_Heigh,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.NUDFun_Btn_Width,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage3.SuspendLayout
        Me.Panel4.SuspendLayout
        CType(Me.NudZL_HySale_ZLJE,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage4.SuspendLayout
        Me.TabPage5.SuspendLayout
        CType(Me.NUDFun_Btn_TouchScreen_sp_fontsize,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.NUDFun_Btn_TouchScreen_fontsize,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.NUDFun_Btn_TouchScreen_sp_Heigh,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.NUDFun_Btn_TouchScreen_sp_Width,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.NUDFun_Btn_TouchScreen_Heigh,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.NUDFun_Btn_TouchScreen_Width,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Btnsave
        '
        Me.Btnsave.AutoSize = true
        Me.Btnsave.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.Location = New System.Drawing.Point(4, 5)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(75, 30)
        Me.Btnsave.TabIndex = 0
        Me.Btnsave.Text = "&S 保存"
        Me.Btnsave.UseVisualStyleBackColor = true
        '
        'LBmain
        '
        Me.LBmain.AutoSize = true
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 17)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(135, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "零售业务设置"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Btnsave)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Size = New System.Drawing.Size(882, 44)
        Me.Panel3.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(882, 50)
        Me.Panel5.TabIndex = 149
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Location = New System.Drawing.Point(82, 748)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 12)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "零售默认交易折扣:"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(32, 383)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(245, 12)
        Me.Label12.TabIndex = 153
        Me.Label12.Text = "如:0.38-->0.40  0.32-->0.30  0.35-->0.35"
        '
        'chkqtls_chck
        '
        Me.chkqtls_chck.AutoSize = true
        Me.chkqtls_chck.Location = New System.Drawing.Point(15, 75)
        Me.chkqtls_chck.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_chck.Name = "chkqtls_chck"
        Me.chkqtls_chck.Size = New System.Drawing.Size(132, 16)
        Me.chkqtls_chck.TabIndex = 3
        Me.chkqtls_chck.Text = "可选择【出货仓库】"
        Me.chkqtls_chck.UseVisualStyleBackColor = true
        '
        'chkqtls_nodisp_zerokc
        '
        Me.chkqtls_nodisp_zerokc.AutoSize = true
        Me.chkqtls_nodisp_zerokc.Location = New System.Drawing.Point(15, 253)
        Me.chkqtls_nodisp_zerokc.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_nodisp_zerokc.Name = "chkqtls_nodisp_zerokc"
        Me.chkqtls_nodisp_zerokc.Size = New System.Drawing.Size(132, 16)
        Me.chkqtls_nodisp_zerokc.TabIndex = 13
        Me.chkqtls_nodisp_zerokc.Text = "不列出零库存的商品"
        Me.chkqtls_nodisp_zerokc.UseVisualStyleBackColor = true
        '
        'chkqtls_disppic
        '
        Me.chkqtls_disppic.AutoSize = true
        Me.chkqtls_disppic.Location = New System.Drawing.Point(15, 153)
        Me.chkqtls_disppic.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_disppic.Name = "chkqtls_disppic"
        Me.chkqtls_disppic.Size = New System.Drawing.Size(240, 16)
        Me.chkqtls_disppic.TabIndex = 8
        Me.chkqtls_disppic.Text = "显示商品图片【商品档案里设置了图片】"
        Me.chkqtls_disppic.UseVisualStyleBackColor = true
        '
        'chkqtls_kx_pass
        '
        Me.chkqtls_kx_pass.AutoSize = true
        Me.chkqtls_kx_pass.Location = New System.Drawing.Point(484, 95)
        Me.chkqtls_kx_pass.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_kx_pass.Name = "chkqtls_kx_pass"
        Me.chkqtls_kx_pass.Size = New System.Drawing.Size(180, 16)
        Me.chkqtls_kx_pass.TabIndex = 15
        Me.chkqtls_kx_pass.Text = "非销售时开钱箱需要密码验证"
        Me.chkqtls_kx_pass.UseVisualStyleBackColor = true
        '
        'chkqtls_jygq_exit_prompt
        '
        Me.chkqtls_jygq_exit_prompt.AutoSize = true
        Me.chkqtls_jygq_exit_prompt.Location = New System.Drawing.Point(484, 115)
        Me.chkqtls_jygq_exit_prompt.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_jygq_exit_prompt.Name = "chkqtls_jygq_exit_prompt"
        Me.chkqtls_jygq_exit_prompt.Size = New System.Drawing.Size(204, 16)
        Me.chkqtls_jygq_exit_prompt.TabIndex = 14
        Me.chkqtls_jygq_exit_prompt.Text = "当有交易挂起记录时退出进行提醒"
        Me.chkqtls_jygq_exit_prompt.UseVisualStyleBackColor = true
        '
        'chkqtls_thtoxs
        '
        Me.chkqtls_thtoxs.AutoSize = true
        Me.chkqtls_thtoxs.Location = New System.Drawing.Point(484, 75)
        Me.chkqtls_thtoxs.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_thtoxs.Name = "chkqtls_thtoxs"
        Me.chkqtls_thtoxs.Size = New System.Drawing.Size(204, 16)
        Me.chkqtls_thtoxs.TabIndex = 16
        Me.chkqtls_thtoxs.Text = "完成一笔退货后自动转为销售状态"
        Me.chkqtls_thtoxs.UseVisualStyleBackColor = true
        '
        'chkqtls_chgdj
        '
        Me.chkqtls_chgdj.AutoSize = true
        Me.chkqtls_chgdj.Location = New System.Drawing.Point(15, 193)
        Me.chkqtls_chgdj.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_chgdj.Name = "chkqtls_chgdj"
        Me.chkqtls_chgdj.Size = New System.Drawing.Size(180, 16)
        Me.chkqtls_chgdj.TabIndex = 10
        Me.chkqtls_chgdj.Text = "商品录入后要求录入商品单价"
        Me.chkqtls_chgdj.UseVisualStyleBackColor = true
        '
        'chkqtls_hykh_find
        '
        Me.chkqtls_hykh_find.AutoSize = true
        Me.chkqtls_hykh_find.Location = New System.Drawing.Point(15, 475)
        Me.chkqtls_hykh_find.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_hykh_find.Name = "chkqtls_hykh_find"
        Me.chkqtls_hykh_find.Size = New System.Drawing.Size(168, 16)
        Me.chkqtls_hykh_find.TabIndex = 24
        Me.chkqtls_hykh_find.Text = "会员卡号录入进行模糊查找"
        Me.chkqtls_hykh_find.UseVisualStyleBackColor = true
        '
        'chkqtls_hy_backinput
        '
        Me.chkqtls_hy_backinput.AutoSize = true
        Me.chkqtls_hy_backinput.Location = New System.Drawing.Point(15, 233)
        Me.chkqtls_hy_backinput.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_hy_backinput.Name = "chkqtls_hy_backinput"
        Me.chkqtls_hy_backinput.Size = New System.Drawing.Size(300, 16)
        Me.chkqtls_hy_backinput.TabIndex = 12
        Me.chkqtls_hy_backinput.Text = "录入商品后，再录入会员，不影响已录入商品的单价"
        Me.chkqtls_hy_backinput.UseVisualStyleBackColor = true
        '
        'chkqtls_ssje
        '
        Me.chkqtls_ssje.AutoSize = true
        Me.chkqtls_ssje.Location = New System.Drawing.Point(15, 406)
        Me.chkqtls_ssje.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_ssje.Name = "chkqtls_ssje"
        Me.chkqtls_ssje.Size = New System.Drawing.Size(282, 16)
        Me.chkqtls_ssje.TabIndex = 21
        Me.chkqtls_ssje.Text = "修改【整单合计金额】允许最多可以减少的金额:"
        Me.chkqtls_ssje.UseVisualStyleBackColor = true
        '
        'chkqtls_useywy
        '
        Me.chkqtls_useywy.AutoSize = true
        Me.chkqtls_useywy.Location = New System.Drawing.Point(15, 113)
        Me.chkqtls_useywy.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_useywy.Name = "chkqtls_useywy"
        Me.chkqtls_useywy.Size = New System.Drawing.Size(132, 16)
        Me.chkqtls_useywy.TabIndex = 6
        Me.chkqtls_useywy.Text = "要求录入【业务员】"
        Me.chkqtls_useywy.UseVisualStyleBackColor = true
        '
        'chkqtls_skip_num
        '
        Me.chkqtls_skip_num.AutoSize = true
        Me.chkqtls_skip_num.Location = New System.Drawing.Point(15, 213)
        Me.chkqtls_skip_num.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_skip_num.Name = "chkqtls_skip_num"
        Me.chkqtls_skip_num.Size = New System.Drawing.Size(156, 16)
        Me.chkqtls_skip_num.TabIndex = 11
        Me.chkqtls_skip_num.Text = "商品录入后要求录入数量"
        Me.chkqtls_skip_num.UseVisualStyleBackColor = true
        '
        'chkqtls_spje_jd
        '
        Me.chkqtls_spje_jd.AutoSize = true
        Me.chkqtls_spje_jd.Location = New System.Drawing.Point(15, 365)
        Me.chkqtls_spje_jd.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_spje_jd.Name = "chkqtls_spje_jd"
        Me.chkqtls_spje_jd.Size = New System.Drawing.Size(546, 16)
        Me.chkqtls_spje_jd.TabIndex = 20
        Me.chkqtls_spje_jd.Text = "每一个商品的金额，当0.09 0.08 时自动取值为0.1元，0.01 0.02时自动舍弃，0.03-0.07保持不变"
        Me.chkqtls_spje_jd.UseVisualStyleBackColor = true
        '
        'chkqtls_hykh_input_mode
        '
        Me.chkqtls_hykh_input_mode.AutoSize = true
        Me.chkqtls_hykh_input_mode.Location = New System.Drawing.Point(15, 497)
        Me.chkqtls_hykh_input_mode.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_hykh_input_mode.Name = "chkqtls_hykh_input_mode"
        Me.chkqtls_hykh_input_mode.Size = New System.Drawing.Size(444, 16)
        Me.chkqtls_hykh_input_mode.TabIndex = 25
        Me.chkqtls_hykh_input_mode.Text = "会员卡只允许扫描刷卡方式录入，录入速度（毫秒）【速度值越小要求越快】: "
        Me.chkqtls_hykh_input_mode.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(286, 747)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 12)
        Me.Label1.TabIndex = 185
        Me.Label1.Text = "折扣范围:0-1   1表示没有折扣"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(94, 774)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 12)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "累计金额的精度:"
        '
        'cmbqtljje_xsd_dp
        '
        Me.cmbqtljje_xsd_dp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbqtljje_xsd_dp.FormattingEnabled = true
        Me.cmbqtljje_xsd_dp.Location = New System.Drawing.Point(199, 768)
        Me.cmbqtljje_xsd_dp.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbqtljje_xsd_dp.Name = "cmbqtljje_xsd_dp"
        Me.cmbqtljje_xsd_dp.Size = New System.Drawing.Size(135, 20)
        Me.cmbqtljje_xsd_dp.TabIndex = 42
        '
        'cmbqtljje_xsd_45
        '
        Me.cmbqtljje_xsd_45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbqtljje_xsd_45.FormattingEnabled = true
        Me.cmbqtljje_xsd_45.Location = New System.Drawing.Point(199, 793)
        Me.cmbqtljje_xsd_45.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbqtljje_xsd_45.Name = "cmbqtljje_xsd_45"
        Me.cmbqtljje_xsd_45.Size = New System.Drawing.Size(418, 20)
        Me.cmbqtljje_xsd_45.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(94, 799)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 12)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "累计金额的取值:"
        '
        'cmbqtls_hyczk_jsfs
        '
        Me.cmbqtls_hyczk_jsfs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbqtls_hyczk_jsfs.FormattingEnabled = true
        Me.cmbqtls_hyczk_jsfs.Location = New System.Drawing.Point(657, 248)
        Me.cmbqtls_hyczk_jsfs.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbqtls_hyczk_jsfs.Name = "cmbqtls_hyczk_jsfs"
        Me.cmbqtls_hyczk_jsfs.Size = New System.Drawing.Size(81, 20)
        Me.cmbqtls_hyczk_jsfs.TabIndex = 27
        Me.cmbqtls_hyczk_jsfs.Visible = false
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(655, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(167, 12)
        Me.Label4.TabIndex = 192
        Me.Label4.Text = "会员卡消费时默认的结算方式:"
        Me.Label4.Visible = false
        '
        'nudqtls_ssje_ss
        '
        Me.nudqtls_ssje_ss.DecimalPlaces = 2
        Me.nudqtls_ssje_ss.Location = New System.Drawing.Point(302, 401)
        Me.nudqtls_ssje_ss.Margin = New System.Windows.Forms.Padding(2)
        Me.nudqtls_ssje_ss.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudqtls_ssje_ss.Name = "nudqtls_ssje_ss"
        Me.nudqtls_ssje_ss.Size = New System.Drawing.Size(70, 21)
        Me.nudqtls_ssje_ss.TabIndex = 22
        Me.nudqtls_ssje_ss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudqtls_ssje_ss.Value = New Decimal(New Integer() {125, 0, 0, 131072})
        '
        'nudQtls_hykh_input_time
        '
        Me.nudQtls_hykh_input_time.Location = New System.Drawing.Point(463, 493)
        Me.nudQtls_hykh_input_time.Margin = New System.Windows.Forms.Padding(2)
        Me.nudQtls_hykh_input_time.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudQtls_hykh_input_time.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudQtls_hykh_input_time.Name = "nudQtls_hykh_input_time"
        Me.nudQtls_hykh_input_time.Size = New System.Drawing.Size(57, 21)
        Me.nudQtls_hykh_input_time.TabIndex = 26
        Me.nudQtls_hykh_input_time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudQtls_hykh_input_time.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'nudqtls_mrlszk
        '
        Me.nudqtls_mrlszk.DecimalPlaces = 4
        Me.nudqtls_mrlszk.Location = New System.Drawing.Point(199, 742)
        Me.nudqtls_mrlszk.Margin = New System.Windows.Forms.Padding(2)
        Me.nudqtls_mrlszk.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudqtls_mrlszk.Name = "nudqtls_mrlszk"
        Me.nudqtls_mrlszk.Size = New System.Drawing.Size(64, 21)
        Me.nudqtls_mrlszk.TabIndex = 41
        Me.nudqtls_mrlszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudqtls_mrlszk.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkdisp_hy_knye
        '
        Me.chkdisp_hy_knye.AutoSize = true
        Me.chkdisp_hy_knye.Location = New System.Drawing.Point(389, 596)
        Me.chkdisp_hy_knye.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_knye.Name = "chkdisp_hy_knye"
        Me.chkdisp_hy_knye.Size = New System.Drawing.Size(72, 16)
        Me.chkdisp_hy_knye.TabIndex = 30
        Me.chkdisp_hy_knye.Text = "卡内余额"
        Me.chkdisp_hy_knye.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_xfljje
        '
        Me.chkdisp_hy_xfljje.AutoSize = true
        Me.chkdisp_hy_xfljje.Location = New System.Drawing.Point(182, 616)
        Me.chkdisp_hy_xfljje.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_xfljje.Name = "chkdisp_hy_xfljje"
        Me.chkdisp_hy_xfljje.Size = New System.Drawing.Size(96, 16)
        Me.chkdisp_hy_xfljje.TabIndex = 33
        Me.chkdisp_hy_xfljje.Text = "消费累计金额"
        Me.chkdisp_hy_xfljje.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_hylb
        '
        Me.chkdisp_hy_hylb.AutoSize = true
        Me.chkdisp_hy_hylb.Location = New System.Drawing.Point(281, 616)
        Me.chkdisp_hy_hylb.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_hylb.Name = "chkdisp_hy_hylb"
        Me.chkdisp_hy_hylb.Size = New System.Drawing.Size(72, 16)
        Me.chkdisp_hy_hylb.TabIndex = 34
        Me.chkdisp_hy_hylb.Text = "会员类别"
        Me.chkdisp_hy_hylb.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_csrq
        '
        Me.chkdisp_hy_csrq.AutoSize = true
        Me.chkdisp_hy_csrq.Location = New System.Drawing.Point(236, 596)
        Me.chkdisp_hy_csrq.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_csrq.Name = "chkdisp_hy_csrq"
        Me.chkdisp_hy_csrq.Size = New System.Drawing.Size(72, 16)
        Me.chkdisp_hy_csrq.TabIndex = 28
        Me.chkdisp_hy_csrq.Text = "出生日期"
        Me.chkdisp_hy_csrq.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_lxdh
        '
        Me.chkdisp_hy_lxdh.AutoSize = true
        Me.chkdisp_hy_lxdh.Location = New System.Drawing.Point(545, 596)
        Me.chkdisp_hy_lxdh.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_lxdh.Name = "chkdisp_hy_lxdh"
        Me.chkdisp_hy_lxdh.Size = New System.Drawing.Size(72, 16)
        Me.chkdisp_hy_lxdh.TabIndex = 32
        Me.chkdisp_hy_lxdh.Text = "联系电话"
        Me.chkdisp_hy_lxdh.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_sj
        '
        Me.chkdisp_hy_sj.AutoSize = true
        Me.chkdisp_hy_sj.Location = New System.Drawing.Point(468, 596)
        Me.chkdisp_hy_sj.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_sj.Name = "chkdisp_hy_sj"
        Me.chkdisp_hy_sj.Size = New System.Drawing.Size(72, 16)
        Me.chkdisp_hy_sj.TabIndex = 31
        Me.chkdisp_hy_sj.Text = "手机号码"
        Me.chkdisp_hy_sj.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_dz
        '
        Me.chkdisp_hy_dz.AutoSize = true
        Me.chkdisp_hy_dz.Location = New System.Drawing.Point(482, 616)
        Me.chkdisp_hy_dz.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_dz.Name = "chkdisp_hy_dz"
        Me.chkdisp_hy_dz.Size = New System.Drawing.Size(72, 16)
        Me.chkdisp_hy_dz.TabIndex = 36
        Me.chkdisp_hy_dz.Text = "联系地址"
        Me.chkdisp_hy_dz.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_kyjf
        '
        Me.chkdisp_hy_kyjf.AutoSize = true
        Me.chkdisp_hy_kyjf.Location = New System.Drawing.Point(312, 596)
        Me.chkdisp_hy_kyjf.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_kyjf.Name = "chkdisp_hy_kyjf"
        Me.chkdisp_hy_kyjf.Size = New System.Drawing.Size(72, 16)
        Me.chkdisp_hy_kyjf.TabIndex = 29
        Me.chkdisp_hy_kyjf.Text = "可用积分"
        Me.chkdisp_hy_kyjf.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_xm
        '
        Me.chkdisp_hy_xm.AutoSize = true
        Me.chkdisp_hy_xm.Location = New System.Drawing.Point(182, 596)
        Me.chkdisp_hy_xm.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_xm.Name = "chkdisp_hy_xm"
        Me.chkdisp_hy_xm.Size = New System.Drawing.Size(48, 16)
        Me.chkdisp_hy_xm.TabIndex = 27
        Me.chkdisp_hy_xm.Text = "姓名"
        Me.chkdisp_hy_xm.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_xsyh
        '
        Me.chkdisp_hy_xsyh.AutoSize = true
        Me.chkdisp_hy_xsyh.Location = New System.Drawing.Point(357, 616)
        Me.chkdisp_hy_xsyh.Name = "chkdisp_hy_xsyh"
        Me.chkdisp_hy_xsyh.Size = New System.Drawing.Size(120, 16)
        Me.chkdisp_hy_xsyh.TabIndex = 35
        Me.chkdisp_hy_xsyh.Text = "是否享受会员优惠"
        Me.chkdisp_hy_xsyh.UseVisualStyleBackColor = true
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(12, 599)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(143, 12)
        Me.Label11.TabIndex = 209
        Me.Label11.Text = "零售窗口显示的会员信息:"
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Location = New System.Drawing.Point(16, 696)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(173, 12)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "当编号/条码框空白时敲回车键:"
        '
        'optBhtm_Enter_Proc_nochang
        '
        Me.optBhtm_Enter_Proc_nochang.AutoSize = true
        Me.optBhtm_Enter_Proc_nochang.Location = New System.Drawing.Point(5, 4)
        Me.optBhtm_Enter_Proc_nochang.Margin = New System.Windows.Forms.Padding(2)
        Me.optBhtm_Enter_Proc_nochang.Name = "optBhtm_Enter_Proc_nochang"
        Me.optBhtm_Enter_Proc_nochang.Size = New System.Drawing.Size(71, 16)
        Me.optBhtm_Enter_Proc_nochang.TabIndex = 0
        Me.optBhtm_Enter_Proc_nochang.TabStop = true
        Me.optBhtm_Enter_Proc_nochang.Text = "保持不变"
        Me.optBhtm_Enter_Proc_nochang.UseVisualStyleBackColor = true
        '
        'optBhtm_Enter_Proc_jsbtn
        '
        Me.optBhtm_Enter_Proc_jsbtn.AutoSize = true
        Me.optBhtm_Enter_Proc_jsbtn.Location = New System.Drawing.Point(94, 4)
        Me.optBhtm_Enter_Proc_jsbtn.Margin = New System.Windows.Forms.Padding(2)
        Me.optBhtm_Enter_Proc_jsbtn.Name = "optBhtm_Enter_Proc_jsbtn"
        Me.optBhtm_Enter_Proc_jsbtn.Size = New System.Drawing.Size(179, 16)
        Me.optBhtm_Enter_Proc_jsbtn.TabIndex = 1
        Me.optBhtm_Enter_Proc_jsbtn.TabStop = true
        Me.optBhtm_Enter_Proc_jsbtn.Text = "自动跳转到【交易结算】按钮"
        Me.optBhtm_Enter_Proc_jsbtn.UseVisualStyleBackColor = true
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Location = New System.Drawing.Point(46, 721)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(143, 12)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "零售窗口显示的标题文字:"
        '
        'TxtWindow_Text
        '
        Me.TxtWindow_Text.Location = New System.Drawing.Point(199, 716)
        Me.TxtWindow_Text.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtWindow_Text.Name = "TxtWindow_Text"
        Me.TxtWindow_Text.Size = New System.Drawing.Size(418, 21)
        Me.TxtWindow_Text.TabIndex = 40
        Me.TxtWindow_Text.Text = "零售"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optBhtm_Enter_Proc_jsfrm)
        Me.Panel1.Controls.Add(Me.optBhtm_Enter_Proc_jsbtn)
        Me.Panel1.Controls.Add(Me.optBhtm_Enter_Proc_nochang)
        Me.Panel1.Location = New System.Drawing.Point(199, 689)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 24)
        Me.Panel1.TabIndex = 39
        '
        'optBhtm_Enter_Proc_jsfrm
        '
        Me.optBhtm_Enter_Proc_jsfrm.AutoSize = true
        Me.optBhtm_Enter_Proc_jsfrm.Location = New System.Drawing.Point(281, 4)
        Me.optBhtm_Enter_Proc_jsfrm.Margin = New System.Windows.Forms.Padding(2)
        Me.optBhtm_Enter_Proc_jsfrm.Name = "optBhtm_Enter_Proc_jsfrm"
        Me.optBhtm_Enter_Proc_jsfrm.Size = New System.Drawing.Size(71, 16)
        Me.optBhtm_Enter_Proc_jsfrm.TabIndex = 2
        Me.optBhtm_Enter_Proc_jsfrm.TabStop = true
        Me.optBhtm_Enter_Proc_jsfrm.Text = "进行结算"
        Me.optBhtm_Enter_Proc_jsfrm.UseVisualStyleBackColor = true
        '
        'ChkSampSP_HB
        '
        Me.ChkSampSP_HB.AutoSize = true
        Me.ChkSampSP_HB.Location = New System.Drawing.Point(15, 173)
        Me.ChkSampSP_HB.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkSampSP_HB.Name = "ChkSampSP_HB"
        Me.ChkSampSP_HB.Size = New System.Drawing.Size(222, 16)
        Me.ChkSampSP_HB.TabIndex = 9
        Me.ChkSampSP_HB.Text = "录入商品:相同的商品合并显示在一行"
        Me.ChkSampSP_HB.UseVisualStyleBackColor = true
        '
        'CHK_FDJG_Use
        '
        Me.CHK_FDJG_Use.AutoSize = true
        Me.CHK_FDJG_Use.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.CHK_FDJG_Use.Location = New System.Drawing.Point(15, 12)
        Me.CHK_FDJG_Use.Margin = New System.Windows.Forms.Padding(2)
        Me.CHK_FDJG_Use.Name = "CHK_FDJG_Use"
        Me.CHK_FDJG_Use.Size = New System.Drawing.Size(102, 16)
        Me.CHK_FDJG_Use.TabIndex = 0
        Me.CHK_FDJG_Use.Text = "启用分店价格"
        Me.CHK_FDJG_Use.UseVisualStyleBackColor = true
        '
        'Btnhelp_FDJG_Use
        '
        Me.Btnhelp_FDJG_Use.Image = My.Resources.Resources.问号
        Me.Btnhelp_FDJG_Use.Location = New System.Drawing.Point(120, 6)
        Me.Btnhelp_FDJG_Use.Name = "Btnhelp_FDJG_Use"
        Me.Btnhelp_FDJG_Use.Size = New System.Drawing.Size(25, 23)
        Me.Btnhelp_FDJG_Use.TabIndex = 719
        Me.Btnhelp_FDJG_Use.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnhelp_FDJG_Use.UseVisualStyleBackColor = true
        '
        'Btnhelp_HY_QK
        '
        Me.Btnhelp_HY_QK.Image = My.Resources.Resources.问号
        Me.Btnhelp_HY_QK.Location = New System.Drawing.Point(135, 451)
        Me.Btnhelp_HY_QK.Name = "Btnhelp_HY_QK"
        Me.Btnhelp_HY_QK.Size = New System.Drawing.Size(20, 18)
        Me.Btnhelp_HY_QK.TabIndex = 721
        Me.Btnhelp_HY_QK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnhelp_HY_QK.UseVisualStyleBackColor = true
        '
        'Chk_HY_QK
        '
        Me.Chk_HY_QK.AutoSize = true
        Me.Chk_HY_QK.Location = New System.Drawing.Point(15, 453)
        Me.Chk_HY_QK.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_HY_QK.Name = "Chk_HY_QK"
        Me.Chk_HY_QK.Size = New System.Drawing.Size(120, 16)
        Me.Chk_HY_QK.TabIndex = 25
        Me.Chk_HY_QK.Text = "允许会员欠款消费"
        Me.Chk_HY_QK.UseVisualStyleBackColor = true
        '
        'ChkDisp_DJBZ
        '
        Me.ChkDisp_DJBZ.AutoSize = true
        Me.ChkDisp_DJBZ.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.ChkDisp_DJBZ.Location = New System.Drawing.Point(15, 133)
        Me.ChkDisp_DJBZ.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkDisp_DJBZ.Name = "ChkDisp_DJBZ"
        Me.ChkDisp_DJBZ.Size = New System.Drawing.Size(192, 16)
        Me.ChkDisp_DJBZ.TabIndex = 7
        Me.ChkDisp_DJBZ.Text = "显示【备注】框，可以录入文字"
        Me.ChkDisp_DJBZ.UseVisualStyleBackColor = true
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = false
        Me.dgv.AllowUserToDeleteRows = false
        Me.dgv.AllowUserToResizeRows = false
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(2, 67)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = true
        Me.dgv.RowHeadersVisible = false
        Me.dgv.RowTemplate.Height = 23
        Me.dgv.Size = New System.Drawing.Size(870, 889)
        Me.dgv.TabIndex = 0
        '
        'ChkDisp_GGXX
        '
        Me.ChkDisp_GGXX.AutoSize = true
        Me.ChkDisp_GGXX.Location = New System.Drawing.Point(15, 429)
        Me.ChkDisp_GGXX.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkDisp_GGXX.Name = "ChkDisp_GGXX"
        Me.ChkDisp_GGXX.Size = New System.Drawing.Size(96, 16)
        Me.ChkDisp_GGXX.TabIndex = 23
        Me.ChkDisp_GGXX.Text = "显示公告信息"
        Me.ChkDisp_GGXX.UseVisualStyleBackColor = true
        '
        'TxtGGXX
        '
        Me.TxtGGXX.Location = New System.Drawing.Point(123, 426)
        Me.TxtGGXX.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtGGXX.Name = "TxtGGXX"
        Me.TxtGGXX.Size = New System.Drawing.Size(385, 21)
        Me.TxtGGXX.TabIndex = 24
        Me.TxtGGXX.Text = "零售"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 40)
        Me.TabControl1.Location = New System.Drawing.Point(0, 94)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(882, 1006)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = true
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.chkLOA_int_lshd_kbxs_autofill)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_ljjf)
        Me.TabPage1.Controls.Add(Me.chkLOA_Int_Qtls_js_wx_zfb_feng)
        Me.TabPage1.Controls.Add(Me.chkLOA_Int_Qtls_Sysrec_ALL)
        Me.TabPage1.Controls.Add(Me.cmbQtls_inputHYKH_noexist_open_hyxx)
        Me.TabPage1.Controls.Add(Me.chkLOC_int_qtls_hykh_keep)
        Me.TabPage1.Controls.Add(Me.chkLOA_Int_qtls_xsj_low_cbj_prompt)
        Me.TabPage1.Controls.Add(Me.chkQTLS_abort_dj_save_input_remark)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.chkqtls_nodisp_zerokc_cjsp)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.cmbQTLS_Allow_JYTC_Computer)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.chk_Qtls_Kg_TO_2)
        Me.TabPage1.Controls.Add(Me.chk_Qtls_YD)
        Me.TabPage1.Controls.Add(Me.chkQtls_inputHYKH_noexist_creat)
        Me.TabPage1.Controls.Add(Me.Panel7)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.chkQtLS_Color_Black)
        Me.TabPage1.Controls.Add(Me.chkqtls_disp_kcsl)
        Me.TabPage1.Controls.Add(Me.nudQtls_hykh_input_time)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.ChkQTLS_RePrn_OnlyCurStoreName)
        Me.TabPage1.Controls.Add(Me.nudqtls_zlTOhyk_Max_Je)
        Me.TabPage1.Controls.Add(Me.ChkQTLS_Prn_SampSp_HB)
        Me.TabPage1.Controls.Add(Me.cmbqtls_zl_input)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.chkqtls_TH_LSD)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.TxtGGXX)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_xsyh)
        Me.TabPage1.Controls.Add(Me.ChkDisp_GGXX)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_xm)
        Me.TabPage1.Controls.Add(Me.TxtWindow_Text)
        Me.TabPage1.Controls.Add(Me.ChkDisp_DJBZ)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_kyjf)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Btnhelp_HY_QK)
        Me.TabPage1.Controls.Add(Me.nudqtls_mrlszk)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_dz)
        Me.TabPage1.Controls.Add(Me.cmbqtls_hyczk_jsfs)
        Me.TabPage1.Controls.Add(Me.Chk_HY_QK)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.cmbqtljje_xsd_45)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_sj)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Btnhelp_FDJG_Use)
        Me.TabPage1.Controls.Add(Me.cmbqtljje_xsd_dp)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_lxdh)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.CHK_FDJG_Use)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_csrq)
        Me.TabPage1.Controls.Add(Me.ChkSampSP_HB)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_hylb)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_xfljje)
        Me.TabPage1.Controls.Add(Me.chkdisp_hy_knye)
        Me.TabPage1.Controls.Add(Me.chkqtls_chck)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.chkqtls_nodisp_zerokc)
        Me.TabPage1.Controls.Add(Me.chkqtls_jygq_exit_prompt)
        Me.TabPage1.Controls.Add(Me.nudqtls_ssje_ss)
        Me.TabPage1.Controls.Add(Me.chkqtls_kx_pass)
        Me.TabPage1.Controls.Add(Me.chkqtls_disppic)
        Me.TabPage1.Controls.Add(Me.chkqtls_hykh_find)
        Me.TabPage1.Controls.Add(Me.chkqtls_chgdj)
        Me.TabPage1.Controls.Add(Me.chkqtls_thtoxs)
        Me.TabPage1.Controls.Add(Me.chkqtls_skip_num)
        Me.TabPage1.Controls.Add(Me.chkqtls_useywy)
        Me.TabPage1.Controls.Add(Me.chkqtls_ssje)
        Me.TabPage1.Controls.Add(Me.chkqtls_spje_jd)
        Me.TabPage1.Controls.Add(Me.chkqtls_hy_backinput)
        Me.TabPage1.Controls.Add(Me.chkqtls_hykh_input_mode)
        Me.TabPage1.Location = New System.Drawing.Point(4, 44)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(874, 958)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "参数设置"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'Label55
        '
        Me.Label55.AutoSize = true
        Me.Label55.Location = New System.Drawing.Point(34, 974)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(803, 12)
        Me.Label55.TabIndex = 767
        Me.Label55.Text = "2、如果当前交易有赠送商品活动，在前台零售--单据备注框内，会自动增加上文字,将赠送清单填写在单据备注框内。例 ：赠：【笔 1*1.50=1.50元】"
        '
        'Label54
        '
        Me.Label54.AutoSize = true
        Me.Label54.Location = New System.Drawing.Point(34, 951)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(635, 12)
        Me.Label54.TabIndex = 766
        Me.Label54.Text = "1、如果当前这笔交易有赠送商品活动，在前台零售的交易完成前，会有一个弹窗，显示当前交易赠送的商品清单及数量"
        '
        'Label53
        '
        Me.Label53.AutoSize = true
        Me.Label53.Location = New System.Drawing.Point(717, 1046)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(11, 12)
        Me.Label53.TabIndex = 765
        Me.Label53.Text = "."
        '
        'Label52
        '
        Me.Label52.AutoSize = true
        Me.Label52.Location = New System.Drawing.Point(34, 997)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(353, 12)
        Me.Label52.TabIndex = 764
        Me.Label52.Text = "3、在报表【综合查询】-【赠品清单】，可以统计出赠送的商品。"
        '
        'chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表
        '
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.AutoSize = true
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.Location = New System.Drawing.Point(15, 928)
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.Name = "chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表"
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.Size = New System.Drawing.Size(276, 16)
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.TabIndex = 763
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.Text = "勾选之后--零售活动【购指定商品赠送商品】："
        Me.chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.UseVisualStyleBackColor = true
        '
        'Label51
        '
        Me.Label51.AutoSize = true
        Me.Label51.Location = New System.Drawing.Point(31, 899)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(617, 12)
        Me.Label51.TabIndex = 762
        Me.Label51.Text = "规则改为：零售录入商品，对于有捆绑活动的商品，会弹窗选择可参加的捆绑活动，并导入整个活动内的所有商品。"
        '
        'chkLOA_int_lshd_kbxs_autofill
        '
        Me.chkLOA_int_lshd_kbxs_autofill.AutoSize = true
        Me.chkLOA_int_lshd_kbxs_autofill.Location = New System.Drawing.Point(14, 879)
        Me.chkLOA_int_lshd_kbxs_autofill.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLOA_int_lshd_kbxs_autofill.Name = "chkLOA_int_lshd_kbxs_autofill"
        Me.chkLOA_int_lshd_kbxs_autofill.Size = New System.Drawing.Size(420, 16)
        Me.chkLOA_int_lshd_kbxs_autofill.TabIndex = 761
        Me.chkLOA_int_lshd_kbxs_autofill.Text = "勾选之后--零售活动【捆绑销售】：不会对录入的商品自动检测捆绑活动。"
        Me.ToolTip1.SetToolTip(Me.chkLOA_int_lshd_kbxs_autofill, "不勾选：零售时将对录入商品进行捆绑销售活动的核算，满足捆绑活动内所有的商品及数量条件，就会自动按捆绑活动进行计价" &Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"勾选：零售活动--捆绑销售：零售窗口录入的商品满足【捆绑销售活动】，系统自动弹窗，列出此商品可以参加的捆绑活动，当选中一个活动后，" &Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"      自动将此活动内的所有商品添加到零售窗口中，商品的数量依据录入的数量，将捆绑活动的数量进行比例计算，得出此活动内其它商品的数量" &Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkLOA_int_lshd_kbxs_autofill.UseVisualStyleBackColor = true
        '
        'chkdisp_hy_ljjf
        '
        Me.chkdisp_hy_ljjf.AutoSize = true
        Me.chkdisp_hy_ljjf.Location = New System.Drawing.Point(558, 616)
        Me.chkdisp_hy_ljjf.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_hy_ljjf.Name = "chkdisp_hy_ljjf"
        Me.chkdisp_hy_ljjf.Size = New System.Drawing.Size(72, 16)
        Me.chkdisp_hy_ljjf.TabIndex = 760
        Me.chkdisp_hy_ljjf.Text = "累计积分"
        Me.chkdisp_hy_ljjf.UseVisualStyleBackColor = true
        '
        'chkLOA_Int_Qtls_js_wx_zfb_feng
        '
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng.AutoSize = true
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng.Location = New System.Drawing.Point(15, 852)
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng.Name = "chkLOA_Int_Qtls_js_wx_zfb_feng"
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng.Size = New System.Drawing.Size(600, 16)
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng.TabIndex = 759
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng.Text = "使用【微信】、【支付宝】结算，结算金额的精度到分。  其它结算方式的结算按【累计金额的精度】取值。"
        Me.chkLOA_Int_Qtls_js_wx_zfb_feng.UseVisualStyleBackColor = true
        '
        'chkLOA_Int_Qtls_Sysrec_ALL
        '
        Me.chkLOA_Int_Qtls_Sysrec_ALL.AutoSize = true
        Me.chkLOA_Int_Qtls_Sysrec_ALL.Location = New System.Drawing.Point(484, 12)
        Me.chkLOA_Int_Qtls_Sysrec_ALL.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLOA_Int_Qtls_Sysrec_ALL.Name = "chkLOA_Int_Qtls_Sysrec_ALL"
        Me.chkLOA_Int_Qtls_Sysrec_ALL.Size = New System.Drawing.Size(240, 16)
        Me.chkLOA_Int_Qtls_Sysrec_ALL.TabIndex = 756
        Me.chkLOA_Int_Qtls_Sysrec_ALL.Text = "前台零售：操作痕迹记录写入到系统日志"
        Me.chkLOA_Int_Qtls_Sysrec_ALL.UseVisualStyleBackColor = true
        '
        'cmbQtls_inputHYKH_noexist_open_hyxx
        '
        Me.cmbQtls_inputHYKH_noexist_open_hyxx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQtls_inputHYKH_noexist_open_hyxx.FormattingEnabled = true
        Me.cmbQtls_inputHYKH_noexist_open_hyxx.Location = New System.Drawing.Point(517, 517)
        Me.cmbQtls_inputHYKH_noexist_open_hyxx.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbQtls_inputHYKH_noexist_open_hyxx.Name = "cmbQtls_inputHYKH_noexist_open_hyxx"
        Me.cmbQtls_inputHYKH_noexist_open_hyxx.Size = New System.Drawing.Size(123, 20)
        Me.cmbQtls_inputHYKH_noexist_open_hyxx.TabIndex = 755
        '
        'chkLOC_int_qtls_hykh_keep
        '
        Me.chkLOC_int_qtls_hykh_keep.AutoSize = true
        Me.chkLOC_int_qtls_hykh_keep.Location = New System.Drawing.Point(15, 342)
        Me.chkLOC_int_qtls_hykh_keep.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLOC_int_qtls_hykh_keep.Name = "chkLOC_int_qtls_hykh_keep"
        Me.chkLOC_int_qtls_hykh_keep.Size = New System.Drawing.Size(438, 16)
        Me.chkLOC_int_qtls_hykh_keep.TabIndex = 754
        Me.chkLOC_int_qtls_hykh_keep.Text = "前台零售_交易完成后，本次消费的会员保持不清空，自动延续给下一笔交易。"
        Me.chkLOC_int_qtls_hykh_keep.UseVisualStyleBackColor = true
        '
        'chkLOA_Int_qtls_xsj_low_cbj_prompt
        '
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt.AutoSize = true
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt.Location = New System.Drawing.Point(15, 319)
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt.Name = "chkLOA_Int_qtls_xsj_low_cbj_prompt"
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt.Size = New System.Drawing.Size(504, 16)
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt.TabIndex = 753
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt.Text = "前台零售_商品的销售金额低于成本，则进行弹窗提醒 【参加了零售活动的不做检查提醒】"
        Me.chkLOA_Int_qtls_xsj_low_cbj_prompt.UseVisualStyleBackColor = true
        '
        'chkQTLS_abort_dj_save_input_remark
        '
        Me.chkQTLS_abort_dj_save_input_remark.AutoSize = true
        Me.chkQTLS_abort_dj_save_input_remark.Location = New System.Drawing.Point(15, 296)
        Me.chkQTLS_abort_dj_save_input_remark.Margin = New System.Windows.Forms.Padding(2)
        Me.chkQTLS_abort_dj_save_input_remark.Name = "chkQTLS_abort_dj_save_input_remark"
        Me.chkQTLS_abort_dj_save_input_remark.Size = New System.Drawing.Size(330, 16)
        Me.chkQTLS_abort_dj_save_input_remark.TabIndex = 752
        Me.chkQTLS_abort_dj_save_input_remark.Text = "前台零售_保存时_有异常结算商品的_要求输入异常的原因"
        Me.chkQTLS_abort_dj_save_input_remark.UseVisualStyleBackColor = true
        '
        'Label42
        '
        Me.Label42.AutoSize = true
        Me.Label42.Location = New System.Drawing.Point(197, 858)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(11, 12)
        Me.Label42.TabIndex = 751
        Me.Label42.Text = "."
        '
        'chkqtls_nodisp_zerokc_cjsp
        '
        Me.chkqtls_nodisp_zerokc_cjsp.AutoSize = true
        Me.chkqtls_nodisp_zerokc_cjsp.Location = New System.Drawing.Point(166, 253)
        Me.chkqtls_nodisp_zerokc_cjsp.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_nodisp_zerokc_cjsp.Name = "chkqtls_nodisp_zerokc_cjsp"
        Me.chkqtls_nodisp_zerokc_cjsp.Size = New System.Drawing.Size(168, 16)
        Me.chkqtls_nodisp_zerokc_cjsp.TabIndex = 750
        Me.chkqtls_nodisp_zerokc_cjsp.Text = "有拆借的商品零库存也显示"
        Me.chkqtls_nodisp_zerokc_cjsp.UseVisualStyleBackColor = true
        '
        'Label38
        '
        Me.Label38.AutoSize = true
        Me.Label38.Location = New System.Drawing.Point(13, 571)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(269, 12)
        Me.Label38.TabIndex = 749
        Me.Label38.Text = "前台交易挂起的单据，可以再次取出操作的机器："
        '
        'cmbQTLS_Allow_JYTC_Computer
        '
        Me.cmbQTLS_Allow_JYTC_Computer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQTLS_Allow_JYTC_Computer.FormattingEnabled = true
        Me.cmbQTLS_Allow_JYTC_Computer.Location = New System.Drawing.Point(290, 565)
        Me.cmbQTLS_Allow_JYTC_Computer.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbQTLS_Allow_JYTC_Computer.Name = "cmbQTLS_Allow_JYTC_Computer"
        Me.cmbQTLS_Allow_JYTC_Computer.Size = New System.Drawing.Size(350, 20)
        Me.cmbQTLS_Allow_JYTC_Computer.TabIndex = 748
        '
        'Label37
        '
        Me.Label37.AutoSize = true
        Me.Label37.Location = New System.Drawing.Point(258, 858)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(11, 12)
        Me.Label37.TabIndex = 737
        Me.Label37.Text = "."
        '
        'chk_Qtls_Kg_TO_2
        '
        Me.chk_Qtls_Kg_TO_2.AutoSize = true
        Me.chk_Qtls_Kg_TO_2.Location = New System.Drawing.Point(15, 544)
        Me.chk_Qtls_Kg_TO_2.Margin = New System.Windows.Forms.Padding(2)
        Me.chk_Qtls_Kg_TO_2.Name = "chk_Qtls_Kg_TO_2"
        Me.chk_Qtls_Kg_TO_2.Size = New System.Drawing.Size(522, 16)
        Me.chk_Qtls_Kg_TO_2.TabIndex = 736
        Me.chk_Qtls_Kg_TO_2.Text = "对于商品的计量单位是【公斤、千克、kg】,打印小票时自动换算为【斤】的单位进行打印输出"
        Me.chk_Qtls_Kg_TO_2.UseVisualStyleBackColor = true
        '
        'chk_Qtls_YD
        '
        Me.chk_Qtls_YD.AutoSize = true
        Me.chk_Qtls_YD.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.chk_Qtls_YD.Location = New System.Drawing.Point(15, 32)
        Me.chk_Qtls_YD.Margin = New System.Windows.Forms.Padding(2)
        Me.chk_Qtls_YD.Name = "chk_Qtls_YD"
        Me.chk_Qtls_YD.Size = New System.Drawing.Size(167, 16)
        Me.chk_Qtls_YD.TabIndex = 1
        Me.chk_Qtls_YD.Text = "启用零售窗口的预订功能"
        Me.chk_Qtls_YD.UseVisualStyleBackColor = true
        '
        'chkQtls_inputHYKH_noexist_creat
        '
        Me.chkQtls_inputHYKH_noexist_creat.AutoSize = true
        Me.chkQtls_inputHYKH_noexist_creat.Location = New System.Drawing.Point(15, 521)
        Me.chkQtls_inputHYKH_noexist_creat.Margin = New System.Windows.Forms.Padding(2)
        Me.chkQtls_inputHYKH_noexist_creat.Name = "chkQtls_inputHYKH_noexist_creat"
        Me.chkQtls_inputHYKH_noexist_creat.Size = New System.Drawing.Size(504, 16)
        Me.chkQtls_inputHYKH_noexist_creat.TabIndex = 735
        Me.chkQtls_inputHYKH_noexist_creat.Text = "前台零售--录入会员卡号,如果卡号不存在,提示创建会员,可实现快速新增会员,录入方式：" &Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkQtls_inputHYKH_noexist_creat.UseVisualStyleBackColor = true
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.optQTLS_Disp_Kcsl_LSCK)
        Me.Panel7.Controls.Add(Me.optQTLS_Disp_Kcsl_ALLCK)
        Me.Panel7.Location = New System.Drawing.Point(122, 89)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(326, 22)
        Me.Panel7.TabIndex = 5
        '
        'optQTLS_Disp_Kcsl_LSCK
        '
        Me.optQTLS_Disp_Kcsl_LSCK.AutoSize = true
        Me.optQTLS_Disp_Kcsl_LSCK.Location = New System.Drawing.Point(110, 3)
        Me.optQTLS_Disp_Kcsl_LSCK.Margin = New System.Windows.Forms.Padding(2)
        Me.optQTLS_Disp_Kcsl_LSCK.Name = "optQTLS_Disp_Kcsl_LSCK"
        Me.optQTLS_Disp_Kcsl_LSCK.Size = New System.Drawing.Size(179, 16)
        Me.optQTLS_Disp_Kcsl_LSCK.TabIndex = 1
        Me.optQTLS_Disp_Kcsl_LSCK.TabStop = true
        Me.optQTLS_Disp_Kcsl_LSCK.Text = "显示当前出货仓库的库存数量"
        Me.optQTLS_Disp_Kcsl_LSCK.UseVisualStyleBackColor = true
        '
        'optQTLS_Disp_Kcsl_ALLCK
        '
        Me.optQTLS_Disp_Kcsl_ALLCK.AutoSize = true
        Me.optQTLS_Disp_Kcsl_ALLCK.Location = New System.Drawing.Point(5, 3)
        Me.optQTLS_Disp_Kcsl_ALLCK.Margin = New System.Windows.Forms.Padding(2)
        Me.optQTLS_Disp_Kcsl_ALLCK.Name = "optQTLS_Disp_Kcsl_ALLCK"
        Me.optQTLS_Disp_Kcsl_ALLCK.Size = New System.Drawing.Size(95, 16)
        Me.optQTLS_Disp_Kcsl_ALLCK.TabIndex = 0
        Me.optQTLS_Disp_Kcsl_ALLCK.TabStop = true
        Me.optQTLS_Disp_Kcsl_ALLCK.Text = "显示总库存数"
        Me.optQTLS_Disp_Kcsl_ALLCK.UseVisualStyleBackColor = true
        '
        'Label34
        '
        Me.Label34.AutoSize = true
        Me.Label34.Location = New System.Drawing.Point(226, 858)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(11, 12)
        Me.Label34.TabIndex = 733
        Me.Label34.Text = "."
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.optUcDoc_Disp_Mode_1)
        Me.Panel6.Controls.Add(Me.optUcDoc_Disp_Mode_0)
        Me.Panel6.Location = New System.Drawing.Point(199, 663)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(127, 24)
        Me.Panel6.TabIndex = 38
        '
        'optUcDoc_Disp_Mode_1
        '
        Me.optUcDoc_Disp_Mode_1.AutoSize = true
        Me.optUcDoc_Disp_Mode_1.Location = New System.Drawing.Point(62, 4)
        Me.optUcDoc_Disp_Mode_1.Margin = New System.Windows.Forms.Padding(2)
        Me.optUcDoc_Disp_Mode_1.Name = "optUcDoc_Disp_Mode_1"
        Me.optUcDoc_Disp_Mode_1.Size = New System.Drawing.Size(47, 16)
        Me.optUcDoc_Disp_Mode_1.TabIndex = 1
        Me.optUcDoc_Disp_Mode_1.TabStop = true
        Me.optUcDoc_Disp_Mode_1.Text = "图文"
        Me.optUcDoc_Disp_Mode_1.UseVisualStyleBackColor = true
        '
        'optUcDoc_Disp_Mode_0
        '
        Me.optUcDoc_Disp_Mode_0.AutoSize = true
        Me.optUcDoc_Disp_Mode_0.Location = New System.Drawing.Point(5, 4)
        Me.optUcDoc_Disp_Mode_0.Margin = New System.Windows.Forms.Padding(2)
        Me.optUcDoc_Disp_Mode_0.Name = "optUcDoc_Disp_Mode_0"
        Me.optUcDoc_Disp_Mode_0.Size = New System.Drawing.Size(47, 16)
        Me.optUcDoc_Disp_Mode_0.TabIndex = 0
        Me.optUcDoc_Disp_Mode_0.TabStop = true
        Me.optUcDoc_Disp_Mode_0.Text = "文字"
        Me.optUcDoc_Disp_Mode_0.UseVisualStyleBackColor = true
        '
        'Label33
        '
        Me.Label33.AutoSize = true
        Me.Label33.Location = New System.Drawing.Point(46, 672)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(143, 12)
        Me.Label33.TabIndex = 731
        Me.Label33.Text = "零售触屏--商品显示方式:"
        '
        'chkQtLS_Color_Black
        '
        Me.chkQtLS_Color_Black.AutoSize = true
        Me.chkQtLS_Color_Black.Location = New System.Drawing.Point(15, 55)
        Me.chkQtLS_Color_Black.Margin = New System.Windows.Forms.Padding(2)
        Me.chkQtLS_Color_Black.Name = "chkQtLS_Color_Black"
        Me.chkQtLS_Color_Black.Size = New System.Drawing.Size(156, 16)
        Me.chkQtLS_Color_Black.TabIndex = 2
        Me.chkQtLS_Color_Black.Text = "零售窗口以黑色背景显示"
        Me.chkQtLS_Color_Black.UseVisualStyleBackColor = true
        '
        'chkqtls_disp_kcsl
        '
        Me.chkqtls_disp_kcsl.AutoSize = true
        Me.chkqtls_disp_kcsl.Location = New System.Drawing.Point(15, 93)
        Me.chkqtls_disp_kcsl.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_disp_kcsl.Name = "chkqtls_disp_kcsl"
        Me.chkqtls_disp_kcsl.Size = New System.Drawing.Size(96, 16)
        Me.chkqtls_disp_kcsl.TabIndex = 4
        Me.chkqtls_disp_kcsl.Text = "显示库存数量"
        Me.chkqtls_disp_kcsl.UseVisualStyleBackColor = true
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Location = New System.Drawing.Point(10, 649)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(179, 12)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "找零存到会员卡，允许最大金额:"
        '
        'ChkQTLS_RePrn_OnlyCurStoreName
        '
        Me.ChkQTLS_RePrn_OnlyCurStoreName.AutoSize = true
        Me.ChkQTLS_RePrn_OnlyCurStoreName.Location = New System.Drawing.Point(484, 32)
        Me.ChkQTLS_RePrn_OnlyCurStoreName.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkQTLS_RePrn_OnlyCurStoreName.Name = "ChkQTLS_RePrn_OnlyCurStoreName"
        Me.ChkQTLS_RePrn_OnlyCurStoreName.Size = New System.Drawing.Size(258, 16)
        Me.ChkQTLS_RePrn_OnlyCurStoreName.TabIndex = 18
        Me.ChkQTLS_RePrn_OnlyCurStoreName.Text = "重复打印小票:只可以打印当前门店的零售单"
        Me.ChkQTLS_RePrn_OnlyCurStoreName.UseVisualStyleBackColor = true
        '
        'nudqtls_zlTOhyk_Max_Je
        '
        Me.nudqtls_zlTOhyk_Max_Je.DecimalPlaces = 2
        Me.nudqtls_zlTOhyk_Max_Je.Location = New System.Drawing.Point(199, 641)
        Me.nudqtls_zlTOhyk_Max_Je.Margin = New System.Windows.Forms.Padding(2)
        Me.nudqtls_zlTOhyk_Max_Je.Name = "nudqtls_zlTOhyk_Max_Je"
        Me.nudqtls_zlTOhyk_Max_Je.Size = New System.Drawing.Size(70, 21)
        Me.nudqtls_zlTOhyk_Max_Je.TabIndex = 37
        Me.nudqtls_zlTOhyk_Max_Je.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudqtls_zlTOhyk_Max_Je.Value = New Decimal(New Integer() {125, 0, 0, 131072})
        '
        'ChkQTLS_Prn_SampSp_HB
        '
        Me.ChkQTLS_Prn_SampSp_HB.AutoSize = true
        Me.ChkQTLS_Prn_SampSp_HB.Location = New System.Drawing.Point(484, 55)
        Me.ChkQTLS_Prn_SampSp_HB.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkQTLS_Prn_SampSp_HB.Name = "ChkQTLS_Prn_SampSp_HB"
        Me.ChkQTLS_Prn_SampSp_HB.Size = New System.Drawing.Size(222, 16)
        Me.ChkQTLS_Prn_SampSp_HB.TabIndex = 17
        Me.ChkQTLS_Prn_SampSp_HB.Text = "打印小票:相同的商品合并在一行打印"
        Me.ChkQTLS_Prn_SampSp_HB.UseVisualStyleBackColor = true
        '
        'cmbqtls_zl_input
        '
        Me.cmbqtls_zl_input.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbqtls_zl_input.FormattingEnabled = true
        Me.cmbqtls_zl_input.Location = New System.Drawing.Point(199, 818)
        Me.cmbqtls_zl_input.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbqtls_zl_input.Name = "cmbqtls_zl_input"
        Me.cmbqtls_zl_input.Size = New System.Drawing.Size(418, 20)
        Me.cmbqtls_zl_input.TabIndex = 44
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Location = New System.Drawing.Point(46, 824)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(143, 12)
        Me.Label17.TabIndex = 722
        Me.Label17.Text = "在开始录入下一笔交易前:"
        '
        'chkqtls_TH_LSD
        '
        Me.chkqtls_TH_LSD.AutoSize = true
        Me.chkqtls_TH_LSD.Location = New System.Drawing.Point(15, 273)
        Me.chkqtls_TH_LSD.Margin = New System.Windows.Forms.Padding(2)
        Me.chkqtls_TH_LSD.Name = "chkqtls_TH_LSD"
        Me.chkqtls_TH_LSD.Size = New System.Drawing.Size(384, 16)
        Me.chkqtls_TH_LSD.TabIndex = 19
        Me.chkqtls_TH_LSD.Text = "必须录入原零售单号才可以退货，只可以使用【按单退货】才能退货"
        Me.chkqtls_TH_LSD.UseVisualStyleBackColor = true
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgv)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 44)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(874, 958)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "按钮与快捷键设置"
        Me.TabPage2.UseVisualStyleBackColor = true
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.NUDFun_Btn_Heigh)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.NUDFun_Btn_Width)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(2, 2)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(870, 65)
        Me.Panel2.TabIndex = 0
        '
        'NUDFun_Btn_Heigh
        '
        Me.NUDFun_Btn_Heigh.Location = New System.Drawing.Point(157, 37)
        Me.NUDFun_Btn_Heigh.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDFun_Btn_Heigh.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUDFun_Btn_Heigh.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDFun_Btn_Heigh.Name = "NUDFun_Btn_Heigh"
        Me.NUDFun_Btn_Heigh.Size = New System.Drawing.Size(64, 21)
        Me.NUDFun_Btn_Heigh.TabIndex = 3
        Me.NUDFun_Btn_Heigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFun_Btn_Heigh.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(110, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 191
        Me.Label7.Text = "高度:"
        '
        'NUDFun_Btn_Width
        '
        Me.NUDFun_Btn_Width.Location = New System.Drawing.Point(157, 12)
        Me.NUDFun_Btn_Width.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDFun_Btn_Width.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUDFun_Btn_Width.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDFun_Btn_Width.Name = "NUDFun_Btn_Width"
        Me.NUDFun_Btn_Width.Size = New System.Drawing.Size(64, 21)
        Me.NUDFun_Btn_Width.TabIndex = 2
        Me.NUDFun_Btn_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFun_Btn_Width.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(14, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(131, 12)
        Me.Label6.TabIndex = 189
        Me.Label6.Text = "功能按钮的大小  宽度:"
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = true
        Me.TabPage3.Controls.Add(Me.Panel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 44)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(874, 958)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "结算方式与找零"
        Me.TabPage3.UseVisualStyleBackColor = true
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label50)
        Me.Panel4.Controls.Add(Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all)
        Me.Panel4.Controls.Add(Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0)
        Me.Panel4.Controls.Add(Me.CHKQtls_th_hyk_no_zero_thd_knye)
        Me.Panel4.Controls.Add(Me.CmbJsfs_OpenCash_3)
        Me.Panel4.Controls.Add(Me.CmbJsfs_OpenCash_2)
        Me.Panel4.Controls.Add(Me.CmbJsfs_OpenCash_1)
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.chkJsfs_OpenCash_Use)
        Me.Panel4.Controls.Add(Me.NudZL_HySale_ZLJE)
        Me.Panel4.Controls.Add(Me.CHKZL_HySale_Mode_ToHyk)
        Me.Panel4.Controls.Add(Me.CHKQtls_Empty_jywc)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_Hy_Enjoy_3)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_Hy_Enjoy_2)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_Hy_Enjoy_1)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_Hy_NoEnjoy_3)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_Hy_NoEnjoy_2)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_Hy_NoEnjoy_1)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_NoHy_3)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_NoHy_2)
        Me.Panel4.Controls.Add(Me.CmbJsfs_Mode_NoHy_1)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Location = New System.Drawing.Point(10, 16)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(755, 513)
        Me.Panel4.TabIndex = 23
        '
        'Label50
        '
        Me.Label50.AutoSize = true
        Me.Label50.Location = New System.Drawing.Point(58, 223)
        Me.Label50.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(197, 12)
        Me.Label50.TabIndex = 64
        Me.Label50.Text = "判定是否退款到录入的会员的依据："
        '
        'optQtls_th_hyk_no_zero_thd_knye_check_knye_all
        '
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all.AutoSize = true
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all.Location = New System.Drawing.Point(260, 243)
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all.Name = "optQtls_th_hyk_no_zero_thd_knye_check_knye_all"
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all.Size = New System.Drawing.Size(239, 16)
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all.TabIndex = 63
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all.TabStop = true
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all.Text = "所有会员卡，结算时默认退款到此会员卡"
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_all.UseVisualStyleBackColor = true
        '
        'optQtls_th_hyk_no_zero_thd_knye_check_knye_no0
        '
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.AutoSize = true
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.Location = New System.Drawing.Point(260, 220)
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.Name = "optQtls_th_hyk_no_zero_thd_knye_check_knye_no0"
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.Size = New System.Drawing.Size(437, 16)
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.TabIndex = 62
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.TabStop = true
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.Text = "当会员卡内余额不为0【系统认为此卡为充值卡】，结算时默认退款到此会员卡"
        Me.optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.UseVisualStyleBackColor = true
        '
        'CHKQtls_th_hyk_no_zero_thd_knye
        '
        Me.CHKQtls_th_hyk_no_zero_thd_knye.AutoSize = true
        Me.CHKQtls_th_hyk_no_zero_thd_knye.Location = New System.Drawing.Point(36, 199)
        Me.CHKQtls_th_hyk_no_zero_thd_knye.Margin = New System.Windows.Forms.Padding(2)
        Me.CHKQtls_th_hyk_no_zero_thd_knye.Name = "CHKQtls_th_hyk_no_zero_thd_knye"
        Me.CHKQtls_th_hyk_no_zero_thd_knye.Size = New System.Drawing.Size(336, 16)
        Me.CHKQtls_th_hyk_no_zero_thd_knye.TabIndex = 58
        Me.CHKQtls_th_hyk_no_zero_thd_knye.Text = "零售退货【录入了会员卡号】：结算时默认退款到此会员卡"
        Me.CHKQtls_th_hyk_no_zero_thd_knye.UseVisualStyleBackColor = true
        '
        'CmbJsfs_OpenCash_3
        '
        Me.CmbJsfs_OpenCash_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_OpenCash_3.FormattingEnabled = true
        Me.CmbJsfs_OpenCash_3.Location = New System.Drawing.Point(306, 398)
        Me.CmbJsfs_OpenCash_3.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_OpenCash_3.Name = "CmbJsfs_OpenCash_3"
        Me.CmbJsfs_OpenCash_3.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_OpenCash_3.TabIndex = 15
        '
        'CmbJsfs_OpenCash_2
        '
        Me.CmbJsfs_OpenCash_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_OpenCash_2.FormattingEnabled = true
        Me.CmbJsfs_OpenCash_2.Location = New System.Drawing.Point(179, 398)
        Me.CmbJsfs_OpenCash_2.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_OpenCash_2.Name = "CmbJsfs_OpenCash_2"
        Me.CmbJsfs_OpenCash_2.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_OpenCash_2.TabIndex = 14
        '
        'CmbJsfs_OpenCash_1
        '
        Me.CmbJsfs_OpenCash_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_OpenCash_1.FormattingEnabled = true
        Me.CmbJsfs_OpenCash_1.Location = New System.Drawing.Point(52, 398)
        Me.CmbJsfs_OpenCash_1.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_OpenCash_1.Name = "CmbJsfs_OpenCash_1"
        Me.CmbJsfs_OpenCash_1.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_OpenCash_1.TabIndex = 13
        '
        'Label36
        '
        Me.Label36.AutoSize = true
        Me.Label36.Location = New System.Drawing.Point(40, 429)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(389, 12)
        Me.Label36.TabIndex = 51
        Me.Label36.Text = "说明:启用此设置可以针对某种结算(如:微信\支付宝\IC卡)时不开启钱箱"
        '
        'chkJsfs_OpenCash_Use
        '
        Me.chkJsfs_OpenCash_Use.AutoSize = true
        Me.chkJsfs_OpenCash_Use.Location = New System.Drawing.Point(18, 378)
        Me.chkJsfs_OpenCash_Use.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJsfs_OpenCash_Use.Name = "chkJsfs_OpenCash_Use"
        Me.chkJsfs_OpenCash_Use.Size = New System.Drawing.Size(402, 16)
        Me.chkJsfs_OpenCash_Use.TabIndex = 12
        Me.chkJsfs_OpenCash_Use.Text = "当前台零售结算时使用了指定的这些结算方式中任何一种才开启钱箱 : "
        Me.chkJsfs_OpenCash_Use.UseVisualStyleBackColor = true
        '
        'NudZL_HySale_ZLJE
        '
        Me.NudZL_HySale_ZLJE.DecimalPlaces = 2
        Me.NudZL_HySale_ZLJE.Location = New System.Drawing.Point(268, 330)
        Me.NudZL_HySale_ZLJE.Margin = New System.Windows.Forms.Padding(2)
        Me.NudZL_HySale_ZLJE.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudZL_HySale_ZLJE.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NudZL_HySale_ZLJE.Name = "NudZL_HySale_ZLJE"
        Me.NudZL_HySale_ZLJE.Size = New System.Drawing.Size(56, 21)
        Me.NudZL_HySale_ZLJE.TabIndex = 11
        Me.NudZL_HySale_ZLJE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NudZL_HySale_ZLJE.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CHKZL_HySale_Mode_ToHyk
        '
        Me.CHKZL_HySale_Mode_ToHyk.AutoSize = true
        Me.CHKZL_HySale_Mode_ToHyk.Location = New System.Drawing.Point(18, 335)
        Me.CHKZL_HySale_Mode_ToHyk.Margin = New System.Windows.Forms.Padding(2)
        Me.CHKZL_HySale_Mode_ToHyk.Name = "CHKZL_HySale_Mode_ToHyk"
        Me.CHKZL_HySale_Mode_ToHyk.Size = New System.Drawing.Size(468, 16)
        Me.CHKZL_HySale_Mode_ToHyk.TabIndex = 10
        Me.CHKZL_HySale_Mode_ToHyk.Text = "找零方式:会员卡消费时，当找零金额小于               元，自动将找零存到卡里"
        Me.CHKZL_HySale_Mode_ToHyk.UseVisualStyleBackColor = true
        '
        'CHKQtls_Empty_jywc
        '
        Me.CHKQtls_Empty_jywc.AutoSize = true
        Me.CHKQtls_Empty_jywc.Location = New System.Drawing.Point(18, 297)
        Me.CHKQtls_Empty_jywc.Margin = New System.Windows.Forms.Padding(2)
        Me.CHKQtls_Empty_jywc.Name = "CHKQtls_Empty_jywc"
        Me.CHKQtls_Empty_jywc.Size = New System.Drawing.Size(456, 16)
        Me.CHKQtls_Empty_jywc.TabIndex = 9
        Me.CHKQtls_Empty_jywc.Text = "当只有一种结算方式，允许不填金额完成结算（默认收款金额=消费金额，找零=0)"
        Me.CHKQtls_Empty_jywc.UseVisualStyleBackColor = true
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.Location = New System.Drawing.Point(34, 139)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(209, 12)
        Me.Label16.TabIndex = 47
        Me.Label16.Text = "会员消费，卡内余额大于等于消费金额"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(34, 88)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(203, 12)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "会员消费，但卡内余额少于消费金额:"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(34, 38)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 12)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "非会员消费:"
        '
        'CmbJsfs_Mode_Hy_Enjoy_3
        '
        Me.CmbJsfs_Mode_Hy_Enjoy_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_Hy_Enjoy_3.FormattingEnabled = true
        Me.CmbJsfs_Mode_Hy_Enjoy_3.Location = New System.Drawing.Point(310, 158)
        Me.CmbJsfs_Mode_Hy_Enjoy_3.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_Hy_Enjoy_3.Name = "CmbJsfs_Mode_Hy_Enjoy_3"
        Me.CmbJsfs_Mode_Hy_Enjoy_3.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_Hy_Enjoy_3.TabIndex = 8
        '
        'CmbJsfs_Mode_Hy_Enjoy_2
        '
        Me.CmbJsfs_Mode_Hy_Enjoy_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_Hy_Enjoy_2.FormattingEnabled = true
        Me.CmbJsfs_Mode_Hy_Enjoy_2.Location = New System.Drawing.Point(183, 158)
        Me.CmbJsfs_Mode_Hy_Enjoy_2.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_Hy_Enjoy_2.Name = "CmbJsfs_Mode_Hy_Enjoy_2"
        Me.CmbJsfs_Mode_Hy_Enjoy_2.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_Hy_Enjoy_2.TabIndex = 7
        '
        'CmbJsfs_Mode_Hy_Enjoy_1
        '
        Me.CmbJsfs_Mode_Hy_Enjoy_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_Hy_Enjoy_1.FormattingEnabled = true
        Me.CmbJsfs_Mode_Hy_Enjoy_1.Location = New System.Drawing.Point(56, 158)
        Me.CmbJsfs_Mode_Hy_Enjoy_1.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_Hy_Enjoy_1.Name = "CmbJsfs_Mode_Hy_Enjoy_1"
        Me.CmbJsfs_Mode_Hy_Enjoy_1.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_Hy_Enjoy_1.TabIndex = 6
        '
        'CmbJsfs_Mode_Hy_NoEnjoy_3
        '
        Me.CmbJsfs_Mode_Hy_NoEnjoy_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_Hy_NoEnjoy_3.FormattingEnabled = true
        Me.CmbJsfs_Mode_Hy_NoEnjoy_3.Location = New System.Drawing.Point(310, 106)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_3.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_3.Name = "CmbJsfs_Mode_Hy_NoEnjoy_3"
        Me.CmbJsfs_Mode_Hy_NoEnjoy_3.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_3.TabIndex = 5
        '
        'CmbJsfs_Mode_Hy_NoEnjoy_2
        '
        Me.CmbJsfs_Mode_Hy_NoEnjoy_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_Hy_NoEnjoy_2.FormattingEnabled = true
        Me.CmbJsfs_Mode_Hy_NoEnjoy_2.Location = New System.Drawing.Point(183, 106)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_2.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_2.Name = "CmbJsfs_Mode_Hy_NoEnjoy_2"
        Me.CmbJsfs_Mode_Hy_NoEnjoy_2.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_2.TabIndex = 4
        '
        'CmbJsfs_Mode_Hy_NoEnjoy_1
        '
        Me.CmbJsfs_Mode_Hy_NoEnjoy_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_Hy_NoEnjoy_1.FormattingEnabled = true
        Me.CmbJsfs_Mode_Hy_NoEnjoy_1.Location = New System.Drawing.Point(56, 106)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_1.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_1.Name = "CmbJsfs_Mode_Hy_NoEnjoy_1"
        Me.CmbJsfs_Mode_Hy_NoEnjoy_1.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_Hy_NoEnjoy_1.TabIndex = 3
        '
        'CmbJsfs_Mode_NoHy_3
        '
        Me.CmbJsfs_Mode_NoHy_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_NoHy_3.FormattingEnabled = true
        Me.CmbJsfs_Mode_NoHy_3.Location = New System.Drawing.Point(310, 56)
        Me.CmbJsfs_Mode_NoHy_3.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_NoHy_3.Name = "CmbJsfs_Mode_NoHy_3"
        Me.CmbJsfs_Mode_NoHy_3.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_NoHy_3.TabIndex = 2
        '
        'CmbJsfs_Mode_NoHy_2
        '
        Me.CmbJsfs_Mode_NoHy_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_NoHy_2.FormattingEnabled = true
        Me.CmbJsfs_Mode_NoHy_2.Location = New System.Drawing.Point(183, 56)
        Me.CmbJsfs_Mode_NoHy_2.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_NoHy_2.Name = "CmbJsfs_Mode_NoHy_2"
        Me.CmbJsfs_Mode_NoHy_2.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_NoHy_2.TabIndex = 1
        '
        'CmbJsfs_Mode_NoHy_1
        '
        Me.CmbJsfs_Mode_NoHy_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJsfs_Mode_NoHy_1.FormattingEnabled = true
        Me.CmbJsfs_Mode_NoHy_1.Location = New System.Drawing.Point(56, 56)
        Me.CmbJsfs_Mode_NoHy_1.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbJsfs_Mode_NoHy_1.Name = "CmbJsfs_Mode_NoHy_1"
        Me.CmbJsfs_Mode_NoHy_1.Size = New System.Drawing.Size(108, 20)
        Me.CmbJsfs_Mode_NoHy_1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(16, 14)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "零售时的默认结算方式:"
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = true
        Me.TabPage4.Controls.Add(Me.Label43)
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.btnSoundText_zfbsk)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.txtSoundText_zfbsk)
        Me.TabPage4.Controls.Add(Me.btnSoundText_wxsk)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.txtSoundText_wxsk)
        Me.TabPage4.Controls.Add(Me.chkSound_wxzfbsk_Use)
        Me.TabPage4.Controls.Add(Me.BtnSoundText_Hy_input_pass_err)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.txtSoundText_Hy_input_pass_err)
        Me.TabPage4.Controls.Add(Me.BtnSoundText_Hy_chgpass_success)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.txtSoundText_Hy_chgpass_success)
        Me.TabPage4.Controls.Add(Me.ChkSound_Use)
        Me.TabPage4.Controls.Add(Me.BtnSoundText_Hy_chgpass_2th)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.txtSoundText_Hy_chgpass_2th)
        Me.TabPage4.Controls.Add(Me.BtnSoundText_Hy_chgpass_1th)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.txtSoundText_Hy_chgpass_1th)
        Me.TabPage4.Controls.Add(Me.BtnSoundText_Hy_2th_pass_no_samp)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.txtSoundText_Hy_2th_pass_no_samp)
        Me.TabPage4.Controls.Add(Me.BtnSoundText_Hy_input_pass)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.txtSoundText_Hy_input_pass)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.BtnSoundText_Hy_input_hykh)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.txtSoundText_Hy_input_hykh)
        Me.TabPage4.Controls.Add(Me.btntest_NoFind)
        Me.TabPage4.Controls.Add(Me.btntest_input)
        Me.TabPage4.Controls.Add(Me.btntest_opencash)
        Me.TabPage4.Controls.Add(Me.btntest_jywc)
        Me.TabPage4.Controls.Add(Me.btnselect_NoFind)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.txtSoundFileName_NoFind)
        Me.TabPage4.Controls.Add(Me.btnselect_jywc)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.txtSoundFileName_jywc)
        Me.TabPage4.Controls.Add(Me.btnselect_opencash)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.txtSoundFileName_opencash)
        Me.TabPage4.Controls.Add(Me.btnselect_input)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.txtSoundFileName_input)
        Me.TabPage4.Location = New System.Drawing.Point(4, 44)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage4.Size = New System.Drawing.Size(874, 958)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "提示声音"
        Me.TabPage4.UseVisualStyleBackColor = true
        '
        'Label43
        '
        Me.Label43.AutoSize = true
        Me.Label43.Location = New System.Drawing.Point(515, 671)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(11, 12)
        Me.Label43.TabIndex = 750
        Me.Label43.Text = "."
        '
        'Label41
        '
        Me.Label41.AutoSize = true
        Me.Label41.Location = New System.Drawing.Point(95, 603)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(323, 12)
        Me.Label41.TabIndex = 244
        Me.Label41.Text = "{金额}  :  是一个实际收款的金额,是一个变量,是一个整体"
        '
        'btnSoundText_zfbsk
        '
        Me.btnSoundText_zfbsk.Location = New System.Drawing.Point(479, 560)
        Me.btnSoundText_zfbsk.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSoundText_zfbsk.Name = "btnSoundText_zfbsk"
        Me.btnSoundText_zfbsk.Size = New System.Drawing.Size(47, 22)
        Me.btnSoundText_zfbsk.TabIndex = 242
        Me.btnSoundText_zfbsk.Text = "试听"
        Me.btnSoundText_zfbsk.UseVisualStyleBackColor = true
        '
        'Label40
        '
        Me.Label40.AutoSize = true
        Me.Label40.Location = New System.Drawing.Point(43, 567)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(47, 12)
        Me.Label40.TabIndex = 243
        Me.Label40.Text = "支付宝:"
        '
        'txtSoundText_zfbsk
        '
        Me.txtSoundText_zfbsk.Location = New System.Drawing.Point(97, 562)
        Me.txtSoundText_zfbsk.Name = "txtSoundText_zfbsk"
        Me.txtSoundText_zfbsk.Size = New System.Drawing.Size(377, 21)
        Me.txtSoundText_zfbsk.TabIndex = 241
        Me.txtSoundText_zfbsk.Text = "支付宝收款{金额}元"
        '
        'btnSoundText_wxsk
        '
        Me.btnSoundText_wxsk.Location = New System.Drawing.Point(479, 529)
        Me.btnSoundText_wxsk.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSoundText_wxsk.Name = "btnSoundText_wxsk"
        Me.btnSoundText_wxsk.Size = New System.Drawing.Size(47, 22)
        Me.btnSoundText_wxsk.TabIndex = 239
        Me.btnSoundText_wxsk.Text = "试听"
        Me.btnSoundText_wxsk.UseVisualStyleBackColor = true
        '
        'Label39
        '
        Me.Label39.AutoSize = true
        Me.Label39.Location = New System.Drawing.Point(55, 536)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 12)
        Me.Label39.TabIndex = 240
        Me.Label39.Text = "微信:"
        '
        'txtSoundText_wxsk
        '
        Me.txtSoundText_wxsk.Location = New System.Drawing.Point(97, 531)
        Me.txtSoundText_wxsk.Name = "txtSoundText_wxsk"
        Me.txtSoundText_wxsk.Size = New System.Drawing.Size(377, 21)
        Me.txtSoundText_wxsk.TabIndex = 238
        Me.txtSoundText_wxsk.Text = "微信收款{金额}元"
        '
        'chkSound_wxzfbsk_Use
        '
        Me.chkSound_wxzfbsk_Use.AutoSize = true
        Me.chkSound_wxzfbsk_Use.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.chkSound_wxzfbsk_Use.Location = New System.Drawing.Point(22, 494)
        Me.chkSound_wxzfbsk_Use.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSound_wxzfbsk_Use.Name = "chkSound_wxzfbsk_Use"
        Me.chkSound_wxzfbsk_Use.Size = New System.Drawing.Size(278, 16)
        Me.chkSound_wxzfbsk_Use.TabIndex = 237
        Me.chkSound_wxzfbsk_Use.Text = "微信\支付宝：扫码结算支付成功，语音提示"
        Me.chkSound_wxzfbsk_Use.UseVisualStyleBackColor = true
        '
        'BtnSoundText_Hy_input_pass_err
        '
        Me.BtnSoundText_Hy_input_pass_err.Location = New System.Drawing.Point(479, 307)
        Me.BtnSoundText_Hy_input_pass_err.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSoundText_Hy_input_pass_err.Name = "BtnSoundText_Hy_input_pass_err"
        Me.BtnSoundText_Hy_input_pass_err.Size = New System.Drawing.Size(47, 22)
        Me.BtnSoundText_Hy_input_pass_err.TabIndex = 235
        Me.BtnSoundText_Hy_input_pass_err.Text = "试听"
        Me.BtnSoundText_Hy_input_pass_err.UseVisualStyleBackColor = true
        '
        'Label32
        '
        Me.Label32.AutoSize = true
        Me.Label32.Location = New System.Drawing.Point(43, 318)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(167, 12)
        Me.Label32.TabIndex = 236
        Me.Label32.Text = "提示录入会员卡密码验证失败:"
        '
        'txtSoundText_Hy_input_pass_err
        '
        Me.txtSoundText_Hy_input_pass_err.Location = New System.Drawing.Point(256, 310)
        Me.txtSoundText_Hy_input_pass_err.Name = "txtSoundText_Hy_input_pass_err"
        Me.txtSoundText_Hy_input_pass_err.Size = New System.Drawing.Size(218, 21)
        Me.txtSoundText_Hy_input_pass_err.TabIndex = 234
        Me.txtSoundText_Hy_input_pass_err.Text = "密码验证失败"
        '
        'BtnSoundText_Hy_chgpass_success
        '
        Me.BtnSoundText_Hy_chgpass_success.Location = New System.Drawing.Point(479, 413)
        Me.BtnSoundText_Hy_chgpass_success.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSoundText_Hy_chgpass_success.Name = "BtnSoundText_Hy_chgpass_success"
        Me.BtnSoundText_Hy_chgpass_success.Size = New System.Drawing.Size(47, 22)
        Me.BtnSoundText_Hy_chgpass_success.TabIndex = 232
        Me.BtnSoundText_Hy_chgpass_success.Text = "试听"
        Me.BtnSoundText_Hy_chgpass_success.UseVisualStyleBackColor = true
        '
        'Label31
        '
        Me.Label31.AutoSize = true
        Me.Label31.Location = New System.Drawing.Point(43, 424)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(119, 12)
        Me.Label31.TabIndex = 233
        Me.Label31.Text = "更改会员密码，成功:"
        '
        'txtSoundText_Hy_chgpass_success
        '
        Me.txtSoundText_Hy_chgpass_success.Location = New System.Drawing.Point(256, 416)
        Me.txtSoundText_Hy_chgpass_success.Name = "txtSoundText_Hy_chgpass_success"
        Me.txtSoundText_Hy_chgpass_success.Size = New System.Drawing.Size(218, 21)
        Me.txtSoundText_Hy_chgpass_success.TabIndex = 231
        Me.txtSoundText_Hy_chgpass_success.Text = "密码更改成功"
        '
        'ChkSound_Use
        '
        Me.ChkSound_Use.AutoSize = true
        Me.ChkSound_Use.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.ChkSound_Use.Location = New System.Drawing.Point(22, 24)
        Me.ChkSound_Use.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkSound_Use.Name = "ChkSound_Use"
        Me.ChkSound_Use.Size = New System.Drawing.Size(128, 16)
        Me.ChkSound_Use.TabIndex = 230
        Me.ChkSound_Use.Text = "启用声音提醒功能"
        Me.ChkSound_Use.UseVisualStyleBackColor = true
        '
        'BtnSoundText_Hy_chgpass_2th
        '
        Me.BtnSoundText_Hy_chgpass_2th.Location = New System.Drawing.Point(479, 360)
        Me.BtnSoundText_Hy_chgpass_2th.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSoundText_Hy_chgpass_2th.Name = "BtnSoundText_Hy_chgpass_2th"
        Me.BtnSoundText_Hy_chgpass_2th.Size = New System.Drawing.Size(47, 22)
        Me.BtnSoundText_Hy_chgpass_2th.TabIndex = 228
        Me.BtnSoundText_Hy_chgpass_2th.Text = "试听"
        Me.BtnSoundText_Hy_chgpass_2th.UseVisualStyleBackColor = true
        '
        'Label29
        '
        Me.Label29.AutoSize = true
        Me.Label29.Location = New System.Drawing.Point(43, 371)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(215, 12)
        Me.Label29.TabIndex = 229
        Me.Label29.Text = "更改会员密码，提示第二次录入新密码:"
        '
        'txtSoundText_Hy_chgpass_2th
        '
        Me.txtSoundText_Hy_chgpass_2th.Location = New System.Drawing.Point(256, 363)
        Me.txtSoundText_Hy_chgpass_2th.Name = "txtSoundText_Hy_chgpass_2th"
        Me.txtSoundText_Hy_chgpass_2th.Size = New System.Drawing.Size(218, 21)
        Me.txtSoundText_Hy_chgpass_2th.TabIndex = 227
        Me.txtSoundText_Hy_chgpass_2th.Text = "请再次录入新密码"
        '
        'BtnSoundText_Hy_chgpass_1th
        '
        Me.BtnSoundText_Hy_chgpass_1th.Location = New System.Drawing.Point(479, 334)
        Me.BtnSoundText_Hy_chgpass_1th.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSoundText_Hy_chgpass_1th.Name = "BtnSoundText_Hy_chgpass_1th"
        Me.BtnSoundText_Hy_chgpass_1th.Size = New System.Drawing.Size(47, 22)
        Me.BtnSoundText_Hy_chgpass_1th.TabIndex = 225
        Me.BtnSoundText_Hy_chgpass_1th.Text = "试听"
        Me.BtnSoundText_Hy_chgpass_1th.UseVisualStyleBackColor = true
        '
        'Label30
        '
        Me.Label30.AutoSize = true
        Me.Label30.Location = New System.Drawing.Point(43, 345)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(179, 12)
        Me.Label30.TabIndex = 226
        Me.Label30.Text = "更改会员密码，提示录入新密码:"
        '
        'txtSoundText_Hy_chgpass_1th
        '
        Me.txtSoundText_Hy_chgpass_1th.Location = New System.Drawing.Point(256, 337)
        Me.txtSoundText_Hy_chgpass_1th.Name = "txtSoundText_Hy_chgpass_1th"
        Me.txtSoundText_Hy_chgpass_1th.Size = New System.Drawing.Size(218, 21)
        Me.txtSoundText_Hy_chgpass_1th.TabIndex = 224
        Me.txtSoundText_Hy_chgpass_1th.Text = "请录入新密码"
        '
        'BtnSoundText_Hy_2th_pass_no_samp
        '
        Me.BtnSoundText_Hy_2th_pass_no_samp.Location = New System.Drawing.Point(479, 386)
        Me.BtnSoundText_Hy_2th_pass_no_samp.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSoundText_Hy_2th_pass_no_samp.Name = "BtnSoundText_Hy_2th_pass_no_samp"
        Me.BtnSoundText_Hy_2th_pass_no_samp.Size = New System.Drawing.Size(47, 22)
        Me.BtnSoundText_Hy_2th_pass_no_samp.TabIndex = 222
        Me.BtnSoundText_Hy_2th_pass_no_samp.Text = "试听"
        Me.BtnSoundText_Hy_2th_pass_no_samp.UseVisualStyleBackColor = true
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.Location = New System.Drawing.Point(43, 398)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(203, 12)
        Me.Label28.TabIndex = 223
        Me.Label28.Text = "更改会员密码，两次录入比较不成功:"
        '
        'txtSoundText_Hy_2th_pass_no_samp
        '
        Me.txtSoundText_Hy_2th_pass_no_samp.Location = New System.Drawing.Point(256, 390)
        Me.txtSoundText_Hy_2th_pass_no_samp.Name = "txtSoundText_Hy_2th_pass_no_samp"
        Me.txtSoundText_Hy_2th_pass_no_samp.Size = New System.Drawing.Size(218, 21)
        Me.txtSoundText_Hy_2th_pass_no_samp.TabIndex = 221
        Me.txtSoundText_Hy_2th_pass_no_samp.Text = "两次录入的密码不同 请确认"
        '
        'BtnSoundText_Hy_input_pass
        '
        Me.BtnSoundText_Hy_input_pass.Location = New System.Drawing.Point(479, 281)
        Me.BtnSoundText_Hy_input_pass.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSoundText_Hy_input_pass.Name = "BtnSoundText_Hy_input_pass"
        Me.BtnSoundText_Hy_input_pass.Size = New System.Drawing.Size(47, 22)
        Me.BtnSoundText_Hy_input_pass.TabIndex = 219
        Me.BtnSoundText_Hy_input_pass.Text = "试听"
        Me.BtnSoundText_Hy_input_pass.UseVisualStyleBackColor = true
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.Location = New System.Drawing.Point(43, 292)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(131, 12)
        Me.Label27.TabIndex = 220
        Me.Label27.Text = "提示录入会员卡的密码:"
        '
        'txtSoundText_Hy_input_pass
        '
        Me.txtSoundText_Hy_input_pass.Location = New System.Drawing.Point(256, 284)
        Me.txtSoundText_Hy_input_pass.Name = "txtSoundText_Hy_input_pass"
        Me.txtSoundText_Hy_input_pass.Size = New System.Drawing.Size(218, 21)
        Me.txtSoundText_Hy_input_pass.TabIndex = 218
        Me.txtSoundText_Hy_input_pass.Text = "请输入密码"
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Label26.Location = New System.Drawing.Point(43, 236)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 12)
        Me.Label26.TabIndex = 217
        Me.Label26.Text = "录入声音文字:"
        Me.Label26.Visible = false
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.Label25.Location = New System.Drawing.Point(43, 66)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 12)
        Me.Label25.TabIndex = 216
        Me.Label25.Text = "选择声音文件:"
        Me.Label25.Visible = false
        '
        'BtnSoundText_Hy_input_hykh
        '
        Me.BtnSoundText_Hy_input_hykh.Location = New System.Drawing.Point(479, 254)
        Me.BtnSoundText_Hy_input_hykh.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSoundText_Hy_input_hykh.Name = "BtnSoundText_Hy_input_hykh"
        Me.BtnSoundText_Hy_input_hykh.Size = New System.Drawing.Size(47, 22)
        Me.BtnSoundText_Hy_input_hykh.TabIndex = 214
        Me.BtnSoundText_Hy_input_hykh.Text = "试听"
        Me.BtnSoundText_Hy_input_hykh.UseVisualStyleBackColor = true
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Location = New System.Drawing.Point(43, 266)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(95, 12)
        Me.Label24.TabIndex = 215
        Me.Label24.Text = "提示录入会员卡:"
        '
        'txtSoundText_Hy_input_hykh
        '
        Me.txtSoundText_Hy_input_hykh.Location = New System.Drawing.Point(256, 258)
        Me.txtSoundText_Hy_input_hykh.Name = "txtSoundText_Hy_input_hykh"
        Me.txtSoundText_Hy_input_hykh.Size = New System.Drawing.Size(218, 21)
        Me.txtSoundText_Hy_input_hykh.TabIndex = 213
        Me.txtSoundText_Hy_input_hykh.Text = "请输入会员卡号"
        '
        'btntest_NoFind
        '
        Me.btntest_NoFind.Location = New System.Drawing.Point(600, 185)
        Me.btntest_NoFind.Margin = New System.Windows.Forms.Padding(2)
        Me.btntest_NoFind.Name = "btntest_NoFind"
        Me.btntest_NoFind.Size = New System.Drawing.Size(47, 22)
        Me.btntest_NoFind.TabIndex = 5
        Me.btntest_NoFind.Text = "试听"
        Me.btntest_NoFind.UseVisualStyleBackColor = true
        '
        'btntest_input
        '
        Me.btntest_input.Location = New System.Drawing.Point(600, 83)
        Me.btntest_input.Margin = New System.Windows.Forms.Padding(2)
        Me.btntest_input.Name = "btntest_input"
        Me.btntest_input.Size = New System.Drawing.Size(47, 22)
        Me.btntest_input.TabIndex = 2
        Me.btntest_input.Text = "试听"
        Me.btntest_input.UseVisualStyleBackColor = true
        '
        'btntest_opencash
        '
        Me.btntest_opencash.Location = New System.Drawing.Point(600, 117)
        Me.btntest_opencash.Margin = New System.Windows.Forms.Padding(2)
        Me.btntest_opencash.Name = "btntest_opencash"
        Me.btntest_opencash.Size = New System.Drawing.Size(47, 22)
        Me.btntest_opencash.TabIndex = 8
        Me.btntest_opencash.Text = "试听"
        Me.btntest_opencash.UseVisualStyleBackColor = true
        '
        'btntest_jywc
        '
        Me.btntest_jywc.Location = New System.Drawing.Point(600, 151)
        Me.btntest_jywc.Margin = New System.Windows.Forms.Padding(2)
        Me.btntest_jywc.Name = "btntest_jywc"
        Me.btntest_jywc.Size = New System.Drawing.Size(47, 22)
        Me.btntest_jywc.TabIndex = 11
        Me.btntest_jywc.Text = "试听"
        Me.btntest_jywc.UseVisualStyleBackColor = true
        '
        'btnselect_NoFind
        '
        Me.btnselect_NoFind.Image = My.Resources.Resources.文件夹
        Me.btnselect_NoFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnselect_NoFind.Location = New System.Drawing.Point(479, 185)
        Me.btnselect_NoFind.Name = "btnselect_NoFind"
        Me.btnselect_NoFind.Size = New System.Drawing.Size(116, 22)
        Me.btnselect_NoFind.TabIndex = 4
        Me.btnselect_NoFind.Text = "   选择声音文件"
        Me.btnselect_NoFind.UseVisualStyleBackColor = true
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Location = New System.Drawing.Point(43, 195)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 12)
        Me.Label18.TabIndex = 212
        Me.Label18.Text = "录入商品失败:"
        '
        'txtSoundFileName_NoFind
        '
        Me.txtSoundFileName_NoFind.Location = New System.Drawing.Point(144, 187)
        Me.txtSoundFileName_NoFind.Name = "txtSoundFileName_NoFind"
        Me.txtSoundFileName_NoFind.Size = New System.Drawing.Size(330, 21)
        Me.txtSoundFileName_NoFind.TabIndex = 3
        '
        'btnselect_jywc
        '
        Me.btnselect_jywc.Image = My.Resources.Resources.文件夹
        Me.btnselect_jywc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnselect_jywc.Location = New System.Drawing.Point(479, 151)
        Me.btnselect_jywc.Name = "btnselect_jywc"
        Me.btnselect_jywc.Size = New System.Drawing.Size(116, 22)
        Me.btnselect_jywc.TabIndex = 10
        Me.btnselect_jywc.Text = "   选择声音文件"
        Me.btnselect_jywc.UseVisualStyleBackColor = true
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Location = New System.Drawing.Point(43, 162)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 211
        Me.Label19.Text = "交易完成:"
        '
        'txtSoundFileName_jywc
        '
        Me.txtSoundFileName_jywc.Location = New System.Drawing.Point(144, 154)
        Me.txtSoundFileName_jywc.Name = "txtSoundFileName_jywc"
        Me.txtSoundFileName_jywc.Size = New System.Drawing.Size(330, 21)
        Me.txtSoundFileName_jywc.TabIndex = 9
        '
        'btnselect_opencash
        '
        Me.btnselect_opencash.Image = My.Resources.Resources.文件夹
        Me.btnselect_opencash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnselect_opencash.Location = New System.Drawing.Point(479, 117)
        Me.btnselect_opencash.Name = "btnselect_opencash"
        Me.btnselect_opencash.Size = New System.Drawing.Size(116, 22)
        Me.btnselect_opencash.TabIndex = 7
        Me.btnselect_opencash.Text = "   选择声音文件"
        Me.btnselect_opencash.UseVisualStyleBackColor = true
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Location = New System.Drawing.Point(43, 129)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 12)
        Me.Label20.TabIndex = 210
        Me.Label20.Text = "开钱箱:"
        '
        'txtSoundFileName_opencash
        '
        Me.txtSoundFileName_opencash.Location = New System.Drawing.Point(144, 121)
        Me.txtSoundFileName_opencash.Name = "txtSoundFileName_opencash"
        Me.txtSoundFileName_opencash.Size = New System.Drawing.Size(330, 21)
        Me.txtSoundFileName_opencash.TabIndex = 6
        '
        'btnselect_input
        '
        Me.btnselect_input.Image = My.Resources.Resources.文件夹
        Me.btnselect_input.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnselect_input.Location = New System.Drawing.Point(479, 83)
        Me.btnselect_input.Name = "btnselect_input"
        Me.btnselect_input.Size = New System.Drawing.Size(116, 22)
        Me.btnselect_input.TabIndex = 1
        Me.btnselect_input.Text = "   选择声音文件"
        Me.btnselect_input.UseVisualStyleBackColor = true
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Location = New System.Drawing.Point(43, 94)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(83, 12)
        Me.Label21.TabIndex = 209
        Me.Label21.Text = "录入商品成功:"
        '
        'txtSoundFileName_input
        '
        Me.txtSoundFileName_input.Location = New System.Drawing.Point(144, 86)
        Me.txtSoundFileName_input.Name = "txtSoundFileName_input"
        Me.txtSoundFileName_input.Size = New System.Drawing.Size(330, 21)
        Me.txtSoundFileName_input.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = true
        Me.TabPage5.Controls.Add(Me.NUDFun_Btn_TouchScreen_sp_fontsize)
        Me.TabPage5.Controls.Add(Me.Label48)
        Me.TabPage5.Controls.Add(Me.NUDFun_Btn_TouchScreen_fontsize)
        Me.TabPage5.Controls.Add(Me.Label49)
        Me.TabPage5.Controls.Add(Me.Label45)
        Me.TabPage5.Controls.Add(Me.NUDFun_Btn_TouchScreen_sp_Heigh)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.NUDFun_Btn_TouchScreen_sp_Width)
        Me.TabPage5.Controls.Add(Me.Label47)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.NUDFun_Btn_TouchScreen_Heigh)
        Me.TabPage5.Controls.Add(Me.Label23)
        Me.TabPage5.Controls.Add(Me.NUDFun_Btn_TouchScreen_Width)
        Me.TabPage5.Controls.Add(Me.Label35)
        Me.TabPage5.Controls.Add(Me.TxtTouchScreen_Max_Disp_RecNum)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 44)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Size = New System.Drawing.Size(874, 958)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "触摸屏设置"
        Me.TabPage5.UseVisualStyleBackColor = true
        '
        'NUDFun_Btn_TouchScreen_sp_fontsize
        '
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.Location = New System.Drawing.Point(202, 149)
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.Name = "NUDFun_Btn_TouchScreen_sp_fontsize"
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.Size = New System.Drawing.Size(64, 21)
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.TabIndex = 205
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFun_Btn_TouchScreen_sp_fontsize.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.AutoSize = true
        Me.Label48.Location = New System.Drawing.Point(21, 155)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(149, 12)
        Me.Label48.TabIndex = 206
        Me.Label48.Text = "【单个商品】按钮字体大小"
        '
        'NUDFun_Btn_TouchScreen_fontsize
        '
        Me.NUDFun_Btn_TouchScreen_fontsize.Location = New System.Drawing.Point(202, 27)
        Me.NUDFun_Btn_TouchScreen_fontsize.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDFun_Btn_TouchScreen_fontsize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_fontsize.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_fontsize.Name = "NUDFun_Btn_TouchScreen_fontsize"
        Me.NUDFun_Btn_TouchScreen_fontsize.Size = New System.Drawing.Size(64, 21)
        Me.NUDFun_Btn_TouchScreen_fontsize.TabIndex = 203
        Me.NUDFun_Btn_TouchScreen_fontsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFun_Btn_TouchScreen_fontsize.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.AutoSize = true
        Me.Label49.Location = New System.Drawing.Point(21, 33)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(149, 12)
        Me.Label49.TabIndex = 204
        Me.Label49.Text = "【商品分类】按钮字体大小"
        '
        'Label45
        '
        Me.Label45.AutoSize = true
        Me.Label45.Location = New System.Drawing.Point(200, 182)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(35, 12)
        Me.Label45.TabIndex = 201
        Me.Label45.Text = "宽度:"
        '
        'NUDFun_Btn_TouchScreen_sp_Heigh
        '
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.Location = New System.Drawing.Point(245, 205)
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.Name = "NUDFun_Btn_TouchScreen_sp_Heigh"
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.Size = New System.Drawing.Size(64, 21)
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.TabIndex = 198
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFun_Btn_TouchScreen_sp_Heigh.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label46
        '
        Me.Label46.AutoSize = true
        Me.Label46.Location = New System.Drawing.Point(200, 212)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(35, 12)
        Me.Label46.TabIndex = 200
        Me.Label46.Text = "高度:"
        '
        'NUDFun_Btn_TouchScreen_sp_Width
        '
        Me.NUDFun_Btn_TouchScreen_sp_Width.Location = New System.Drawing.Point(245, 180)
        Me.NUDFun_Btn_TouchScreen_sp_Width.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDFun_Btn_TouchScreen_sp_Width.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_sp_Width.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_sp_Width.Name = "NUDFun_Btn_TouchScreen_sp_Width"
        Me.NUDFun_Btn_TouchScreen_sp_Width.Size = New System.Drawing.Size(64, 21)
        Me.NUDFun_Btn_TouchScreen_sp_Width.TabIndex = 197
        Me.NUDFun_Btn_TouchScreen_sp_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFun_Btn_TouchScreen_sp_Width.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.AutoSize = true
        Me.Label47.Location = New System.Drawing.Point(21, 182)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(173, 12)
        Me.Label47.TabIndex = 199
        Me.Label47.Text = "【单个商品】按钮的尺寸大小  "
        '
        'Label44
        '
        Me.Label44.AutoSize = true
        Me.Label44.Location = New System.Drawing.Point(200, 62)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 12)
        Me.Label44.TabIndex = 196
        Me.Label44.Text = "宽度:"
        '
        'NUDFun_Btn_TouchScreen_Heigh
        '
        Me.NUDFun_Btn_TouchScreen_Heigh.Location = New System.Drawing.Point(245, 85)
        Me.NUDFun_Btn_TouchScreen_Heigh.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDFun_Btn_TouchScreen_Heigh.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_Heigh.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_Heigh.Name = "NUDFun_Btn_TouchScreen_Heigh"
        Me.NUDFun_Btn_TouchScreen_Heigh.Size = New System.Drawing.Size(64, 21)
        Me.NUDFun_Btn_TouchScreen_Heigh.TabIndex = 193
        Me.NUDFun_Btn_TouchScreen_Heigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFun_Btn_TouchScreen_Heigh.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.Location = New System.Drawing.Point(200, 92)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 12)
        Me.Label23.TabIndex = 195
        Me.Label23.Text = "高度:"
        '
        'NUDFun_Btn_TouchScreen_Width
        '
        Me.NUDFun_Btn_TouchScreen_Width.Location = New System.Drawing.Point(245, 60)
        Me.NUDFun_Btn_TouchScreen_Width.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDFun_Btn_TouchScreen_Width.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_Width.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDFun_Btn_TouchScreen_Width.Name = "NUDFun_Btn_TouchScreen_Width"
        Me.NUDFun_Btn_TouchScreen_Width.Size = New System.Drawing.Size(64, 21)
        Me.NUDFun_Btn_TouchScreen_Width.TabIndex = 192
        Me.NUDFun_Btn_TouchScreen_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFun_Btn_TouchScreen_Width.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label35
        '
        Me.Label35.AutoSize = true
        Me.Label35.Location = New System.Drawing.Point(21, 62)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(167, 12)
        Me.Label35.TabIndex = 194
        Me.Label35.Text = "【商品分类】按钮的尺寸大小 "
        '
        'TxtTouchScreen_Max_Disp_RecNum
        '
        Me.TxtTouchScreen_Max_Disp_RecNum.Location = New System.Drawing.Point(317, 270)
        Me.TxtTouchScreen_Max_Disp_RecNum.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtTouchScreen_Max_Disp_RecNum.Name = "TxtTouchScreen_Max_Disp_RecNum"
        Me.TxtTouchScreen_Max_Disp_RecNum.Size = New System.Drawing.Size(54, 21)
        Me.TxtTouchScreen_Max_Disp_RecNum.TabIndex = 45
        Me.TxtTouchScreen_Max_Disp_RecNum.Text = "100"
        Me.TxtTouchScreen_Max_Disp_RecNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(22, 277)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(287, 12)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "筛选匹配到的商品最多显示的数量（超出的不显示）:"
        '
        'frmset_LS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(882, 1100)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmset_LS"
        Me.Text = "Form3"
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        Me.Panel5.ResumeLayout(false)
        Me.Panel5.PerformLayout
        CType(Me.nudqtls_ssje_ss,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudQtls_hykh_input_time,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudqtls_mrlszk,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        CType(Me.dgv,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        Me.Panel7.ResumeLayout(false)
        Me.Panel7.PerformLayout
        Me.Panel6.ResumeLayout(false)
        Me.Panel6.PerformLayout
        CType(Me.nudqtls_zlTOhyk_Max_Je,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage2.ResumeLayout(false)
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        CType(Me.NUDFun_Btn_Heigh,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUDFun_Btn_Width,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage3.ResumeLayout(false)
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        CType(Me.NudZL_HySale_ZLJE,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage4.ResumeLayout(false)
        Me.TabPage4.PerformLayout
        Me.TabPage5.ResumeLayout(false)
        Me.TabPage5.PerformLayout
        CType(Me.NUDFun_Btn_TouchScreen_sp_fontsize,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUDFun_Btn_TouchScreen_fontsize,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUDFun_Btn_TouchScreen_sp_Heigh,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUDFun_Btn_TouchScreen_sp_Width,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUDFun_Btn_TouchScreen_Heigh,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUDFun_Btn_TouchScreen_Width,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
End Class

Option Compare Text

Partial Public Class frmset_LS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the settings that read_gsxx and Read_sysinfo read, the reverse of Save, and the
    ''' buttons and keys of 零售功能设置 in the grid.
    ''' </summary>
    Private Sub frmset_LS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The grid is set up and filled before the three editor combo boxes below are attached to
        ' it.
        Dgv_Init()
        Dgv_Load()
        ' The list starts with an empty entry so that a function can have no key. The loops add 12
        ' function keys and 26 letters for each of the two modifiers, giving "Ctrl + A" through
        ' "Alt + Z". With the 7 symbol keys, the list has 72 entries.
        Dim Keys As New List(Of String) From {""}
        For i As Integer = 1 To 12 : Keys.Add("F" & i) : Next
        For Each Modifier As String In {"Ctrl + ", "Alt + "}
            For c As Integer = Asc("A") To Asc("Z") : Keys.Add(Modifier & Chr(c)) : Next
        Next
        Keys.AddRange({"*", "+", "-", "/", "=", "\", "空格"})
        ' These lists are added with AddRange and never cleared, unlike the lists filled by
        ' Set_Cmb.
        CmbShortCutKeys.Items.AddRange(Keys.ToArray)
        CmbDispMode.Items.AddRange({"按钮", "功能列表"})
        ' Each combo box starts hidden and is made a child control of dgv, so it draws inside the
        ' grid when it is shown over a cell. CmbDispText gets no items here.
        For Each Cmb As ComboBox In {CmbShortCutKeys, CmbDispMode, CmbDispText}
            Cmb.Visible = False
            dgv.Controls.Add(Cmb)
        Next

        ' The two options mirror one stored value: 1 selects the all-warehouse option and any
        ' other value selects the other one. Save writes back only 1 or 0.
        optQTLS_Disp_Kcsl_ALLCK.Checked = LOC_Int_QTLS_Disp_Kcsl_ALLCK = 1
        optQTLS_Disp_Kcsl_LSCK.Checked = LOC_Int_QTLS_Disp_Kcsl_ALLCK <> 1
        chkqtls_chck.Checked = LOC_Int_QTLS_chck = 1
        chkqtls_chgdj.Checked = LOC_Int_QTLS_chgdj = 1
        chkqtls_skip_num.Checked = LOC_Int_QTLS_skip_num = 1
        chkqtls_TH_LSD.Checked = LOC_Int_QTLS_TH_LSD = 1
        chkqtls_hy_backinput.Checked = LOC_Int_QTLS_hy_backinput = 1
        chkqtls_ssje.Checked = LOC_Int_QTLS_ssje = 1
        ' Set_Nud clamps the stored number first. Without that, a stored value outside the
        ' control's range would throw when assigned to Value.
        Set_Nud(nudqtls_ssje_ss, LOA_Sng_QTLS_ssje_ss)
        ' Only the exact text "刷卡录入" ticks the box. "手工录入", an empty string or any other text
        ' leaves it unticked. Save writes back one of these two strings.
        chkqtls_hykh_input_mode.Checked = LOC_Str_Qtls_hykh_input_mode = "刷卡录入"
        Set_Nud(nudQtls_hykh_input_time, LOC_Int_Qtls_hykh_input_time)
        chkqtls_useywy.Checked = LOA_Int_QTLS_useywy = 1
        chkqtls_spje_jd.Checked = LOC_Int_QTLS_spje_jd = 1
        chkqtls_nodisp_zerokc.Checked = LOC_Int_QTLS_nodisp_zerokc = 1
        chkqtls_nodisp_zerokc_cjsp.Checked = LOC_Int_QTLS_nodisp_zerokc_cjsp = 1
        chkqtls_disppic.Checked = LOC_Int_QTLS_disppic = 1
        chkqtls_thtoxs.Checked = LOA_Int_QTLS_thtoxs = 1
        chkqtls_kx_pass.Checked = LOC_Int_QTLS_kx_pass = 1
        chkqtls_jygq_exit_prompt.Checked = LOC_Int_QTLS_jygq_exit_prompt = 1
        chkqtls_hykh_find.Checked = LOC_Int_QTLS_HYKH_find = 1
        Set_Nud(nudqtls_mrlszk, LOC_Sng_mrlszk)

        ' Set_Cmb keeps a stored value that is not in the list by adding it as an extra item. For
        ' example, a stored "0.000" becomes a fourth item and stays selected.
        Set_Cmb(cmbqtljje_xsd_dp, {"0", "0.0", "0.00"}, LOA_Str_qtljje_xsd_DP)
        Set_Cmb(cmbqtljje_xsd_45, {"四舍五入"}, LOA_Str_qtljje_xsd_45)
        Set_Cmb(cmbqtls_hyczk_jsfs, SysVal_Jsfs_name, LOA_Str_Hyczk_Jsfs)

        chkqtls_disp_kcsl.Checked = LOC_Int_QTLS_Disp_Kcsl = 1
        ChkSampSP_HB.Checked = LOC_Int_QTLS_Input_SampSp_HB = 1
        ChkQTLS_Prn_SampSp_HB.Checked = LOC_Int_QTLS_Prn_SampSp_HB = 1
        ' The leading comma lets each label be matched whole between commas. Save writes "姓名,手机,",
        ' which becomes ",姓名,手机,", so both ",姓名," and ",手机," are found. Without the added comma,
        ' the first label would never match.
        Dim Hyxx As String = "," & Loc_Str_QTLS_Disp_Hyxx
        chkdisp_hy_xm.Checked = Hyxx.Contains(",姓名,")
        chkdisp_hy_csrq.Checked = Hyxx.Contains(",出生日期,")
        chkdisp_hy_kyjf.Checked = Hyxx.Contains(",可用积分,")
        chkdisp_hy_ljjf.Checked = Hyxx.Contains(",累计积分,")
        chkdisp_hy_knye.Checked = Hyxx.Contains(",卡内余额,")
        chkdisp_hy_sj.Checked = Hyxx.Contains(",手机,")
        chkdisp_hy_lxdh.Checked = Hyxx.Contains(",联系电话,")
        chkdisp_hy_xfljje.Checked = Hyxx.Contains(",消费累计金额,")
        chkdisp_hy_hylb.Checked = Hyxx.Contains(",会员类别,")
        chkdisp_hy_xsyh.Checked = Hyxx.Contains(",享受会员优惠,")
        chkdisp_hy_dz.Checked = Hyxx.Contains(",地址,")
        ' A stored value that matches none of the three texts leaves all three options unchecked.
        ' Save then keeps that stored value unchanged.
        optBhtm_Enter_Proc_nochang.Checked = Loc_Str_QTLS_Bhtm_Enter_Proc = "不变"
        optBhtm_Enter_Proc_jsbtn.Checked = Loc_Str_QTLS_Bhtm_Enter_Proc = "结算钮按"
        optBhtm_Enter_Proc_jsfrm.Checked = Loc_Str_QTLS_Bhtm_Enter_Proc = "结算窗口"
        TxtWindow_Text.Text = Loc_Str_QTLS_Window_Text
        CHK_FDJG_Use.Checked = LOA_Int_FDJG_Use = 1
        Chk_HY_QK.Checked = LOA_Int_HY_QK = 1
        ChkDisp_DJBZ.Checked = LOA_Int_Disp_DJBZ = 1
        ChkDisp_GGXX.Checked = LOA_Int_Disp_GGXX = 1
        TxtGGXX.Text = LOA_Str_GGXX

        Set_Nud(NUDFun_Btn_Width, LOC_Int_Qtls_Fun_Btn_Width)
        Set_Nud(NUDFun_Btn_Heigh, LOC_Int_Qtls_Fun_Btn_Heigh)
        Set_Nud(NUDFun_Btn_TouchScreen_Width, LOC_Int_Qtls_Fun_Btn_TouchScreen_Width)
        Set_Nud(NUDFun_Btn_TouchScreen_Heigh, LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh)
        Set_Nud(NUDFun_Btn_TouchScreen_fontsize, LOC_Int_Qtls_Fun_Btn_TouchScreen_fontsize)
        Set_Nud(NUDFun_Btn_TouchScreen_sp_Width, LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Width)
        Set_Nud(NUDFun_Btn_TouchScreen_sp_Heigh, LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Heigh)
        Set_Nud(NUDFun_Btn_TouchScreen_sp_fontsize, LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_fontsize)

        ' Slots 2 and 3 of each group and the cash-drawer methods may stay blank.
        Dim Jsfs_Blank As New List(Of String) From {""}
        Jsfs_Blank.AddRange(SysVal_Jsfs_name)
        ' The first slot of each group uses the list without the blank entry. If the stored first
        ' method is empty, Set_Cmb adds "" and selects it, so the box shows blank and Save refuses
        ' to continue until the user picks a method.
        Set_Cmb(CmbJsfs_Mode_NoHy_1, SysVal_Jsfs_name, LOC_Str_Qtls_Jsfs_Mode_NoHY_1)
        Set_Cmb(CmbJsfs_Mode_NoHy_2, Jsfs_Blank, LOC_Str_Qtls_Jsfs_Mode_NoHY_2)
        Set_Cmb(CmbJsfs_Mode_NoHy_3, Jsfs_Blank, LOC_Str_Qtls_Jsfs_Mode_NoHY_3)
        Set_Cmb(CmbJsfs_Mode_Hy_NoEnjoy_1, SysVal_Jsfs_name, LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1)
        Set_Cmb(CmbJsfs_Mode_Hy_NoEnjoy_2, Jsfs_Blank, LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2)
        Set_Cmb(CmbJsfs_Mode_Hy_NoEnjoy_3, Jsfs_Blank, LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3)
        Set_Cmb(CmbJsfs_Mode_Hy_Enjoy_1, SysVal_Jsfs_name, LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1)
        Set_Cmb(CmbJsfs_Mode_Hy_Enjoy_2, Jsfs_Blank, LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2)
        Set_Cmb(CmbJsfs_Mode_Hy_Enjoy_3, Jsfs_Blank, LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3)

        CHKQtls_th_hyk_no_zero_thd_knye.Checked = LOC_int_Qtls_th_hyk_no_zero_thd_knye = 1
        optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.Checked = LOC_int_Qtls_th_hyk_no_zero_thd_knye_check = 1
        optQtls_th_hyk_no_zero_thd_knye_check_knye_all.Checked = LOC_int_Qtls_th_hyk_no_zero_thd_knye_check <> 1
        Set_Nud(NudZL_HySale_ZLJE, LOC_Sng_Qtls_ZL_HySale_ZLJe)
        CHKZL_HySale_Mode_ToHyk.Checked = LOC_Int_Qtls_ZL_HySale_ToHYK = 1
        CHKQtls_Empty_jywc.Checked = LOC_Int_Qtls_Empty_jywc = 1
        Set_Nud(nudqtls_zlTOhyk_Max_Je, LOA_Sng_QTLS_zlTOhyk_Max_Je)
        Dim Zl_Input() As String = {"找零窗口上不能录入商品", "找零窗口上可以直接录入商品"}
        ' The stored 1 selects the second text and any other value selects the first. Save maps
        ' the text back to 1 only for the second text.
        Set_Cmb(cmbqtls_zl_input, Zl_Input, Zl_Input(IIf(LOC_Int_qtls_ZL_input = 1, 1, 0)))

        ChkSound_Use.Checked = Loc_Int_Sound_Use = 1
        txtSoundFileName_input.Text = Loc_Str_SoundFileName_SP_Input
        txtSoundFileName_NoFind.Text = Loc_Str_SoundFileName_SP_NoFind
        txtSoundFileName_opencash.Text = Loc_Str_SoundFileName_OpenCash
        txtSoundFileName_jywc.Text = Loc_Str_SoundFileName_Qtls_Jywc
        txtSoundText_Hy_input_hykh.Text = Loc_Str_Soundext_Hy_input_hykh
        txtSoundText_Hy_input_pass.Text = Loc_Str_Soundext_Hy_input_pass
        txtSoundText_Hy_input_pass_err.Text = Loc_Str_Soundext_Hy_input_pass_err
        txtSoundText_Hy_chgpass_1th.Text = Loc_Str_Soundext_Hy_chgpass_1th
        txtSoundText_Hy_chgpass_2th.Text = Loc_Str_Soundext_Hy_chgpass_2th
        txtSoundText_Hy_2th_pass_no_samp.Text = Loc_Str_Soundext_Hy_2th_pass_no_samp
        txtSoundText_Hy_chgpass_success.Text = Loc_Str_Soundext_Hy_chgpass_success
        chkSound_wxzfbsk_Use.Checked = Loc_Int_Sound_wxzfbsk_Use = 1
        txtSoundText_wxsk.Text = Loc_Str_Soundext_wxsk
        txtSoundText_zfbsk.Text = Loc_Str_Soundext_zfbsk
        ChkQTLS_RePrn_OnlyCurStoreName.Checked = Loc_Int_QTLS_RePrn_OnlyCurStoreName = 1
        chkQtLS_Color_Black.Checked = LOC_Int_QtLS_Color_Black = 1
        optUcDoc_Disp_Mode_1.Checked = Loc_Int_UcDoc_Disp_Mode = 1
        optUcDoc_Disp_Mode_0.Checked = Loc_Int_UcDoc_Disp_Mode <> 1
        ' The raw stored number is shown as it is. Save clamps it to 10..500 and writes the result
        ' back into this box.
        TxtTouchScreen_Max_Disp_RecNum.Text = LOC_Int_TouchScreen_Max_Disp_RecNum.ToString
        chkQtls_inputHYKH_noexist_creat.Checked = LOA_Int_Qtls_inputHYKH_noexist_creat = 1
        Dim Hyxx_Open() As String = {"只录入会员卡号", "会员信息窗口"}
        ' This uses the same mapping as the change-window choice: 1 selects "会员信息窗口", which Save
        ' turns back into 1, and any other value selects the first text.
        Set_Cmb(cmbQtls_inputHYKH_noexist_open_hyxx, Hyxx_Open, Hyxx_Open(IIf(LOA_Int_Qtls_inputHYKH_noexist_open_hyxx = 1, 1, 0)))
        chkJsfs_OpenCash_Use.Checked = LOC_Int_Qtls_Jsfs_OpenCash_Use = 1
        Set_Cmb(CmbJsfs_OpenCash_1, Jsfs_Blank, LOC_Str_Qtls_Jsfs_OpenCash_1)
        Set_Cmb(CmbJsfs_OpenCash_2, Jsfs_Blank, LOC_Str_Qtls_Jsfs_OpenCash_2)
        Set_Cmb(CmbJsfs_OpenCash_3, Jsfs_Blank, LOC_Str_Qtls_Jsfs_OpenCash_3)
        chk_Qtls_Kg_TO_2.Checked = LOA_Int_Qtls_Kg_TO_2 = 1
        chk_Qtls_YD.Checked = LOA_Int_Qtls_YD = 1
        ' A stored value outside these three texts is added as a fourth item and stays selected.
        Set_Cmb(cmbQTLS_Allow_JYTC_Computer, {"只限自已机器", "同一个门店所有机器", "所有机器"}, LOA_Str_QTLS_Allow_JYTC_Computer)
        chkQTLS_abort_dj_save_input_remark.Checked = LOA_Int_QTLS_abort_dj_save_input_remark = 1
        chkLOA_Int_qtls_xsj_low_cbj_prompt.Checked = LOA_Int_qtls_xsj_low_cbj_prompt = 1
        chkLOC_int_qtls_hykh_keep.Checked = LOC_int_qtls_hykh_keep = 1
        chkLOA_Int_Qtls_Sysrec_ALL.Checked = LOA_Int_Qtls_Sysrec_ALL = 1
        chkLOA_Int_Qtls_js_wx_zfb_feng.Checked = LOA_Int_Qtls_js_wx_zfb_feng = 1
        chkLOA_int_lshd_kbxs_autofill.Checked = LOA_int_lshd_kbxs_autofill = 1
        chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.Checked = LOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表 = 1
    End Sub

    ''' <summary>Fills a list box with the items (and the value, when it is not one of them) and selects the value.</summary>
    Private Sub Set_Cmb(ByVal Cmb As ComboBox, ByVal Items As IEnumerable(Of String), ByVal Val As String)
        ' Clearing first means a repeated call replaces the list instead of adding to it.
        Cmb.Items.Clear()
        Cmb.Items.AddRange(Items.ToArray)
        ' The stored value is added if it is missing, so a value from older settings or a removed
        ' method is still shown and saved back unchanged. A Nothing value makes Items.Add throw.
        If Not Cmb.Items.Contains(Val) Then Cmb.Items.Add(Val)
        ' Selecting the item sets the box's Text, and Text is what Save reads back.
        Cmb.SelectedItem = Val
    End Sub

    Private Sub Set_Nud(ByVal Nud As NumericUpDown, ByVal Val As Decimal)
        ' The value is clamped to the control's own range. With Minimum 0 and Maximum 100, a
        ' stored 150 shows as 100 and a stored -5 shows as 0. Save then stores the clamped value.
        Nud.Value = Math.Min(Nud.Maximum, Math.Max(Nud.Minimum, Val))
    End Sub
End Class

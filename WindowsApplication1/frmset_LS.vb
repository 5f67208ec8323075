' Copies the settings shown on this form into shared program fields, then calls routines that
' write them out. Save checks that the first checkout-method combo in each of three groups is
' filled, calls write_LS_ButtonAndMenu, and then copies each control's state: check boxes become 1
' or 0, up-down values and texts are copied, and some choices become fixed strings. write_gsxx and
' Write_sysinfo run last, after every field has its new value. Option Compare Text makes every
' string "=" and Select Case test here ignore case.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports System.Data.Odbc

Partial Public Class frmset_LS
    Inherits System.Windows.Forms.Form

#Region "保存"
    ''' <summary>
    ''' A False result shows nothing here; the failed check has already shown its own message, and
    ''' an exception shows its message before returning False.
    ''' </summary>
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' Save returns True only after every field is assigned and both final write calls have
        ' returned, so the completion message never appears after a partial save.
        If Save() Then
            MessageBox.Show("保存完成！")
        End If
    End Sub

    ''' <summary>
    ''' Returns False without saving anything when a first checkout method is blank or
    ''' write_LS_ButtonAndMenu fails. Any exception also gives False, after showing its message, and fields
    ''' already assigned keep their new values.
    ''' </summary>
    Private Function Save() As Boolean
        Try
            ' This field is set before the blank-method checks. It therefore keeps its new value
            ' even when a check below returns False.
            LOC_Int_QTLS_Disp_Kcsl_ALLCK = IIf(optQTLS_Disp_Kcsl_ALLCK.Checked = True, 1, 0)

            ' The checks run in a fixed order, and focus goes to the first blank combo found. Only
            ' the first slot of each group is required; slots 2 and 3 may stay empty and are
            ' copied as they are.
            If CmbJsfs_Mode_NoHy_1.Text = "" Then
                MessageBox.Show("至少需要一种结算方式！")
                CmbJsfs_Mode_NoHy_1.Focus()
                Return False
            End If

            If CmbJsfs_Mode_Hy_NoEnjoy_1.Text = "" Then
                MessageBox.Show("至少需要一种结算方式！")
                CmbJsfs_Mode_Hy_NoEnjoy_1.Focus()
                Return False
            End If

            If CmbJsfs_Mode_Hy_Enjoy_1.Text = "" Then
                MessageBox.Show("至少需要一种结算方式！")
                CmbJsfs_Mode_Hy_Enjoy_1.Focus()
                Return False
            End If
            ' Each exit after this point puts the default cursor back: the failure branch below,
            ' the normal return and the Catch block.
            Me.Cursor = Cursors.WaitCursor

            ' This is called before most fields are assigned. On failure, everything except the
            ' field set at the top keeps its earlier value.
            If Not write_LS_ButtonAndMenu() Then
                Me.Cursor = Cursors.Default
                Return False
            End If

            ' IIf returns an Object, and the 1 or 0 is converted to the field's type on
            ' assignment. Both branches are constants, so IIf evaluating both of them has no side
            ' effect.
            LOC_Int_QTLS_chck = IIf(chkqtls_chck.Checked, 1, 0)
            LOC_Int_QTLS_chgdj = IIf(chkqtls_chgdj.Checked, 1, 0)
            LOC_Int_QTLS_skip_num = IIf(chkqtls_skip_num.Checked, 1, 0)
            LOC_Int_QTLS_TH_LSD = IIf(chkqtls_TH_LSD.Checked, 1, 0)
            LOC_Int_QTLS_hy_backinput = IIf(chkqtls_hy_backinput.Checked, 1, 0)
            LOC_Int_QTLS_ssje = IIf(chkqtls_ssje.Checked, 1, 0)
            ' NumericUpDown.Value is a Decimal. It is converted implicitly to the target field's
            ' type here and in the later up-down assignments.
            LOA_Sng_QTLS_ssje_ss = nudqtls_ssje_ss.Value
            ' An unchecked box stores the manual-entry label and a checked box stores the
            ' card-swipe label. Code that reads this field must compare against these exact
            ' strings.
            If chkqtls_hykh_input_mode.Checked = False Then
                LOC_Str_Qtls_hykh_input_mode = "手工录入"
            Else
                LOC_Str_Qtls_hykh_input_mode = "刷卡录入"
            End If
            LOC_Int_Qtls_hykh_input_time = nudQtls_hykh_input_time.Value
            LOA_Int_QTLS_useywy = IIf(chkqtls_useywy.Checked, 1, 0)
            LOC_Int_QTLS_spje_jd = IIf(chkqtls_spje_jd.Checked, 1, 0)
            LOC_Int_QTLS_nodisp_zerokc = IIf(chkqtls_nodisp_zerokc.Checked, 1, 0)
            LOC_Int_QTLS_nodisp_zerokc_cjsp = IIf(chkqtls_nodisp_zerokc_cjsp.Checked, 1, 0)
            LOC_Int_QTLS_disppic = IIf(chkqtls_disppic.Checked, 1, 0)
            LOA_Int_QTLS_thtoxs = IIf(chkqtls_thtoxs.Checked, 1, 0)
            LOC_Int_QTLS_kx_pass = IIf(chkqtls_kx_pass.Checked, 1, 0)
            LOC_Int_QTLS_jygq_exit_prompt = IIf(chkqtls_jygq_exit_prompt.Checked, 1, 0)
            LOC_Int_QTLS_HYKH_find = IIf(chkqtls_hykh_find.Checked, 1, 0)
            LOC_Sng_mrlszk = nudqtls_mrlszk.Value

            LOA_Str_qtljje_xsd_DP = cmbqtljje_xsd_dp.Text
            LOA_Str_qtljje_xsd_45 = cmbqtljje_xsd_45.Text
            LOA_Str_Hyczk_Jsfs = cmbqtls_hyczk_jsfs.Text

            LOC_Int_QTLS_Disp_Kcsl = IIf(chkqtls_disp_kcsl.Checked, 1, 0)
            LOC_Int_QTLS_Input_SampSp_HB = IIf(ChkSampSP_HB.Checked, 1, 0)
            LOC_Int_QTLS_Prn_SampSp_HB = IIf(ChkQTLS_Prn_SampSp_HB.Checked, 1, 0)
            ' The field is reset first, then each checked box adds its label followed by a comma,
            ' so the list always ends with a comma. For example, name and mobile checked give
            ' "姓名,手机,". With nothing checked the field stays empty.
            Loc_Str_QTLS_Disp_Hyxx = ""
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_xm.Checked, "姓名,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_csrq.Checked, "出生日期,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_kyjf.Checked, "可用积分,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_ljjf.Checked, "累计积分,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_knye.Checked, "卡内余额,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_sj.Checked, "手机,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_lxdh.Checked, "联系电话,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_xfljje.Checked, "消费累计金额,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_hylb.Checked, "会员类别,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_xsyh.Checked, "享受会员优惠,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_dz.Checked, "地址,", "")
            ' These are three separate Ifs. If none of the options is checked, the field keeps its
            ' previous value. If more than one were checked, the last one tested would win.
            If optBhtm_Enter_Proc_nochang.Checked Then Loc_Str_QTLS_Bhtm_Enter_Proc = "不变"
            If optBhtm_Enter_Proc_jsbtn.Checked Then Loc_Str_QTLS_Bhtm_Enter_Proc = "结算钮按"
            If optBhtm_Enter_Proc_jsfrm.Checked Then Loc_Str_QTLS_Bhtm_Enter_Proc = "结算窗口"
            Loc_Str_QTLS_Window_Text = TxtWindow_Text.Text
            ' Same 1/0 mapping as the IIf lines, written as If blocks.
            If CHK_FDJG_Use.Checked = True Then
                LOA_Int_FDJG_Use = 1
            Else
                LOA_Int_FDJG_Use = 0
            End If
            If Chk_HY_QK.Checked = True Then
                LOA_Int_HY_QK = 1
            Else
                LOA_Int_HY_QK = 0
            End If
            If ChkDisp_DJBZ.Checked = True Then
                LOA_Int_Disp_DJBZ = 1
            Else
                LOA_Int_Disp_DJBZ = 0
            End If

            If ChkDisp_GGXX.Checked = True Then
                LOA_Int_Disp_GGXX = 1
            Else
                LOA_Int_Disp_GGXX = 0
            End If

            LOA_Str_GGXX = TxtGGXX.Text

            '触屏
            LOC_Int_Qtls_Fun_Btn_Width = NUDFun_Btn_Width.Value
            LOC_Int_Qtls_Fun_Btn_Heigh = NUDFun_Btn_Heigh.Value

            LOC_Int_Qtls_Fun_Btn_TouchScreen_Width = NUDFun_Btn_TouchScreen_Width.Value
            LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh = NUDFun_Btn_TouchScreen_Heigh.Value
            LOC_Int_Qtls_Fun_Btn_TouchScreen_fontsize = NUDFun_Btn_TouchScreen_fontsize.Value


            LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Width = NUDFun_Btn_TouchScreen_sp_Width.Value
            LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Heigh = NUDFun_Btn_TouchScreen_sp_Heigh.Value
            LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_fontsize = NUDFun_Btn_TouchScreen_sp_fontsize.Value
            '结算方式
            LOC_Str_Qtls_Jsfs_Mode_NoHY_1 = CmbJsfs_Mode_NoHy_1.Text
            LOC_Str_Qtls_Jsfs_Mode_NoHY_2 = CmbJsfs_Mode_NoHy_2.Text
            LOC_Str_Qtls_Jsfs_Mode_NoHY_3 = CmbJsfs_Mode_NoHy_3.Text

            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1 = CmbJsfs_Mode_Hy_NoEnjoy_1.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2 = CmbJsfs_Mode_Hy_NoEnjoy_2.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3 = CmbJsfs_Mode_Hy_NoEnjoy_3.Text

            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1 = CmbJsfs_Mode_Hy_Enjoy_1.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2 = CmbJsfs_Mode_Hy_Enjoy_2.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3 = CmbJsfs_Mode_Hy_Enjoy_3.Text

            LOC_int_Qtls_th_hyk_no_zero_thd_knye = _
                IIf(CHKQtls_th_hyk_no_zero_thd_knye.Checked, 1, 0)
            ' The stored value is 1 only when this option button is checked. Any other choice in
            ' its group gives 0.
            LOC_int_Qtls_th_hyk_no_zero_thd_knye_check = _
                    IIf(optQtls_th_hyk_no_zero_thd_knye_check_knye_no0.Checked, 1, 0)

            LOC_Sng_Qtls_ZL_HySale_ZLJe = NudZL_HySale_ZLJE.Value
            LOC_Int_Qtls_ZL_HySale_ToHYK = IIf(CHKZL_HySale_Mode_ToHyk.Checked, 1, 0)
            LOC_Int_Qtls_Empty_jywc = IIf(CHKQtls_Empty_jywc.Checked, 1, 0)
            LOA_Sng_QTLS_zlTOhyk_Max_Je = nudqtls_zlTOhyk_Max_Je.Value
            ' Only this exact label gives 1. Any other text, including an empty one, falls to Case
            ' Else and gives 0. Under Option Compare Text the match ignores case.
            Dim LOC_Str_Qtls_zl_input As String = cmbqtls_zl_input.Text
            Select Case LOC_Str_Qtls_zl_input
                Case Is = "找零窗口上可以直接录入商品"
                    LOC_Int_qtls_ZL_input = 1
                Case Else
                    LOC_Int_qtls_ZL_input = 0
            End Select

            Loc_Int_Sound_Use = IIf(ChkSound_Use.Checked = True, 1, 0)
            Loc_Str_SoundFileName_SP_Input = txtSoundFileName_input.Text
            Loc_Str_SoundFileName_SP_NoFind = txtSoundFileName_NoFind.Text
            Loc_Str_SoundFileName_OpenCash = txtSoundFileName_opencash.Text
            Loc_Str_SoundFileName_Qtls_Jywc = txtSoundFileName_jywc.Text

            Loc_Str_Soundext_Hy_input_hykh = txtSoundText_Hy_input_hykh.Text
            Loc_Str_Soundext_Hy_input_pass = txtSoundText_Hy_input_pass.Text
            Loc_Str_Soundext_Hy_input_pass_err = txtSoundText_Hy_input_pass_err.Text
            Loc_Str_Soundext_Hy_chgpass_1th = txtSoundText_Hy_chgpass_1th.Text
            Loc_Str_Soundext_Hy_chgpass_2th = txtSoundText_Hy_chgpass_2th.Text
            Loc_Str_Soundext_Hy_2th_pass_no_samp = txtSoundText_Hy_2th_pass_no_samp.Text
            Loc_Str_Soundext_Hy_chgpass_success = txtSoundText_Hy_chgpass_success.Text

            '微信支付宝收款
            Loc_Int_Sound_wxzfbsk_Use = IIf(chkSound_wxzfbsk_Use.Checked = True, 1, 0)
            Loc_Str_Soundext_wxsk = txtSoundText_wxsk.Text
            Loc_Str_Soundext_zfbsk = txtSoundText_zfbsk.Text
            Loc_Int_QTLS_RePrn_OnlyCurStoreName = IIf(ChkQTLS_RePrn_OnlyCurStoreName.Checked, 1, 0)
            LOC_Int_QtLS_Color_Black = IIf(chkQtLS_Color_Black.Checked, 1, 0)
            If optUcDoc_Disp_Mode_1.Checked Then
                Loc_Int_UcDoc_Disp_Mode = 1
            Else
                Loc_Int_UcDoc_Disp_Mode = 0
            End If
            ' Text that is not numeric is replaced by the current stored value. A numeric entry is
            ' clamped to 10–500 and written back to the box, so "1000" becomes 500 and "3" becomes
            ' 10. IsNumeric also accepts forms such as "1e10". CInt then overflows on such a
            ' value, which sends control to the Catch block.
            If Not IsNumeric(TxtTouchScreen_Max_Disp_RecNum.Text) Then
                TxtTouchScreen_Max_Disp_RecNum.Text = LOC_Int_TouchScreen_Max_Disp_RecNum.ToString
            Else
                LOC_Int_TouchScreen_Max_Disp_RecNum = CInt(TxtTouchScreen_Max_Disp_RecNum.Text)
                If LOC_Int_TouchScreen_Max_Disp_RecNum > 500 Then LOC_Int_TouchScreen_Max_Disp_RecNum = 500
                If LOC_Int_TouchScreen_Max_Disp_RecNum < 10 Then LOC_Int_TouchScreen_Max_Disp_RecNum = 10
                TxtTouchScreen_Max_Disp_RecNum.Text = LOC_Int_TouchScreen_Max_Disp_RecNum.ToString
            End If
            LOA_Int_Qtls_inputHYKH_noexist_creat = IIf(chkQtls_inputHYKH_noexist_creat.Checked, 1, 0)
            ' The value is 1 only when the combo shows exactly "会员信息窗口". Every other entry gives
            ' 0.
            LOA_Int_Qtls_inputHYKH_noexist_open_hyxx = IIf(cmbQtls_inputHYKH_noexist_open_hyxx.Text = "会员信息窗口", 1, 0)
            LOC_Int_Qtls_Jsfs_OpenCash_Use = IIf(chkJsfs_OpenCash_Use.Checked, 1, 0)
            LOC_Str_Qtls_Jsfs_OpenCash_1 = CmbJsfs_OpenCash_1.Text
            LOC_Str_Qtls_Jsfs_OpenCash_2 = CmbJsfs_OpenCash_2.Text
            LOC_Str_Qtls_Jsfs_OpenCash_3 = CmbJsfs_OpenCash_3.Text

            LOA_Int_Qtls_Kg_TO_2 = IIf(chk_Qtls_Kg_TO_2.Checked, 1, 0)
            If chk_Qtls_YD.Checked Then
                LOA_Int_Qtls_YD = 1
            Else
                LOA_Int_Qtls_YD = 0
            End If
            ' Text() with empty parentheses reads the same property as Text.
            LOA_Str_QTLS_Allow_JYTC_Computer = cmbQTLS_Allow_JYTC_Computer.Text()
            If chkQTLS_abort_dj_save_input_remark.Checked Then
                LOA_Int_QTLS_abort_dj_save_input_remark = 1
            Else
                LOA_Int_QTLS_abort_dj_save_input_remark = 0
            End If
            LOA_Int_qtls_xsj_low_cbj_prompt = IIf(chkLOA_Int_qtls_xsj_low_cbj_prompt.Checked, 1, 0)
            LOC_int_qtls_hykh_keep = IIf(chkLOC_int_qtls_hykh_keep.Checked, 1, 0)
            LOA_Int_Qtls_Sysrec_ALL = IIf(chkLOA_Int_Qtls_Sysrec_ALL.Checked, 1, 0)
            LOA_Int_Qtls_js_wx_zfb_feng = IIf(chkLOA_Int_Qtls_js_wx_zfb_feng.Checked, 1, 0)
            LOA_int_lshd_kbxs_autofill = IIf(chkLOA_int_lshd_kbxs_autofill.Checked, 1, 0)
            LOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表 = IIf(chkLOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表.Checked, 1, 0)
            ' These two calls run only after all fields are updated, so they read the new values.
            ' If either one throws, the Catch below reports the error, and the fields stay
            ' changed.
            write_gsxx()
            Write_sysinfo()
            Me.Cursor = Cursors.Default
            Return True

        Catch ex As Exception
            ' The cursor must be reset here because the exception may have been raised after the
            ' wait cursor was set.
            Me.Cursor = Cursors.Default
            MessageBox.Show("保存失败：" & ex.Message)
            Return False

        End Try
    End Function



#End Region

    ''' <summary>
    ''' Opens help under the topic key passed to Show_Help.
    ''' </summary>
    Private Sub Btnhelp_FDJG_Use_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnhelp_FDJG_Use.Click
        Show_Help("门店说明")
    End Sub

    ''' <summary>
    ''' Same help routine, with a different topic key.
    ''' </summary>
    Private Sub Btnhelp_HY_QK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnhelp_HY_QK.Click
        Show_Help("会员管理")
    End Sub


End Class

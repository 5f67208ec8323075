' Reads the member pricing, points, level upgrade and points rebate settings from this form's
' controls into shared LOA_ values, checks a few numeric fields, and then calls Write_sysinfo.
' Save_Para works in a fixed order: pricing mode, four spend/discount tiers, points conversion
' options, six upgrade tiers by spend, six upgrade tiers by points, and then the rebate and other
' flags. The tier arrays are sorted before Write_sysinfo runs, so later readers get ordered
' thresholds. A failed check focuses the control at fault and returns False. Any exception is
' reported in a message box.
Imports WindowsApplication1.MyProg

Partial Public Class frmset_hy
    Inherits Form

    ''' <summary>
    ''' Returns True only after Write_sysinfo returns without throwing, and False after a failed
    ''' check or an exception. Nothing is rolled back, so values assigned before a failing check
    ''' keep their new contents in memory.
    ''' </summary>
    Private Function Save_Para() As Boolean
        Dim i, j As Integer
        Dim str As String
        Dim dec As Decimal, dec1 As Decimal
        Dim str1 As String
        Dim dec_1, dec_2 As Decimal
        ' The wait cursor is restored on every exit path, including the early Return False paths,
        ' because Finally always runs.
        Cursor = Cursors.WaitCursor
        Try
            ' Each option button is tested in turn, and each checked one overwrites
            ' LOA_Str_hyjjfs. If several were checked, the last one in this order would decide the
            ' mode.
            If opthy_jjfs_sphyzk.Checked = True Then
                LOA_Str_hyjjfs = "商品会员折扣"
            End If
            If opthy_jjfs_hyj.Checked = True Then
                LOA_Str_hyjjfs = "会员价"
            End If
            ' The suffix is appended to whatever mode text is current at this point. For example,
            ' 会员价 becomes 会员价_零售折扣. If one of the later options is checked, its plain assignment
            ' replaces the whole string and drops the suffix.
            If chkhy_jjfs_hyj_use_lszk.Checked = True Then
                LOA_Str_hyjjfs = LOA_Str_hyjjfs & "_零售折扣"
            End If
            If opthy_jjfs_hyzk.Checked = True Then
                LOA_Str_hyjjfs = "会员折扣"
            End If
            If opthy_jjfs_hylbzk.Checked = True Then
                LOA_Str_hyjjfs = "会员类别折扣"
            End If
            If opthy_jjfs_sphylbzk.Checked = True Then
                LOA_Str_hyjjfs = "商品会员类别折扣"
            End If
            If opthy_jjfs_sphylbdj.Checked = True Then
                LOA_Str_hyjjfs = "商品会员类别定价"
            End If
            If opthy_jjfs_hyxfzk.Checked = True Then
                LOA_Str_hyjjfs = "商品打折"
            End If
            ' j counts tier slots. Each block below increments it before use, so the four blocks
            ' fill slots 0 to 3 and j always ends at 3, whatever was typed.
            j = -1
            ' All four tiers start at amount 0 with factor 1. A tier whose text is non-numeric or
            ' negative therefore keeps these defaults rather than an older value.
            For i = 0 To 3
                LOA_Sng_hyjj_ljxf(i) = 0
                LOA_Sng_hyjj_spzk(i) = 1
            Next
            '-----------
            j = j + 1
            ' A tier is taken only when its text is numeric and not negative. The factor then
            ' comes from the spinner with the same index, so the amount and factor stay paired.
            If IsNumeric(txthy_jjfs_hyxfzk_ljxfje0.Text) = True Then
                If CDec(txthy_jjfs_hyxfzk_ljxfje0.Text) >= 0 Then
                    LOA_Sng_hyjj_ljxf(j) = CDec(txthy_jjfs_hyxfzk_ljxfje0.Text)
                    LOA_Sng_hyjj_spzk(j) = Nudhy_jjfs_hyxfzk_zk0.Value
                End If
            End If
            j = j + 1
            If IsNumeric(txthy_jjfs_hyxfzk_ljxfje1.Text) = True Then
                If CDec(txthy_jjfs_hyxfzk_ljxfje1.Text) >= 0 Then
                    LOA_Sng_hyjj_ljxf(j) = CDec(txthy_jjfs_hyxfzk_ljxfje1.Text)
                    LOA_Sng_hyjj_spzk(j) = Nudhy_jjfs_hyxfzk_zk1.Value
                End If
            End If
            '-----------
            j = j + 1
            If IsNumeric(txthy_jjfs_hyxfzk_ljxfje2.Text) = True Then
                If CDec(txthy_jjfs_hyxfzk_ljxfje2.Text) >= 0 Then
                    LOA_Sng_hyjj_ljxf(j) = CDec(txthy_jjfs_hyxfzk_ljxfje2.Text)
                    LOA_Sng_hyjj_spzk(j) = Nudhy_jjfs_hyxfzk_zk2.Value
                End If
            End If
            j = j + 1
            If IsNumeric(txthy_jjfs_hyxfzk_ljxfje3.Text) = True Then
                If CDec(txthy_jjfs_hyxfzk_ljxfje3.Text) >= 0 Then
                    LOA_Sng_hyjj_ljxf(j) = CDec(txthy_jjfs_hyxfzk_ljxfje3.Text)
                    LOA_Sng_hyjj_spzk(j) = Nudhy_jjfs_hyxfzk_zk3.Value
                End If
            End If
            '进行排序
            dec_1 = -1
            dec_2 = -1
            ' Exchange sort, ascending by amount over slots 0 to j, that carries each factor with
            ' its amount. Equal amounts are not swapped. Example: amounts 500, 0, 200, 0 become 0,
            ' 0, 200, 500, so the default zero slots move to the front.
            For i = 0 To j - 1
                For k As Integer = i + 1 To j
                    If LOA_Sng_hyjj_ljxf(i) > LOA_Sng_hyjj_ljxf(k) Then
                        dec_1 = LOA_Sng_hyjj_ljxf(i)
                        dec_2 = LOA_Sng_hyjj_spzk(i)
                        LOA_Sng_hyjj_ljxf(i) = LOA_Sng_hyjj_ljxf(k)
                        LOA_Sng_hyjj_spzk(i) = LOA_Sng_hyjj_spzk(k)
                        LOA_Sng_hyjj_ljxf(k) = dec_1
                        LOA_Sng_hyjj_spzk(k) = dec_2
                    End If
                Next
            Next
            ' The flags in this method are stored as 1 when the box is checked and 0 otherwise.
            LOA_Int_hyjf_use = IIf(Chkjf_Use.Checked = True, 1, 0)

            ' Conversion mode values are 0 for this option and -1 and 1 for the two below. If none
            ' of the three is checked, the previous mode is kept.
            If optjf_hs_allsp.Checked = True Then
                LOA_Sng_hyjf_Hsmode = 0
            End If
            ' The all-goods ratio is checked and stored whatever mode was chosen. Non-numeric text
            ' is skipped without a message, while a negative value stops the save.
            If IsNumeric(Txtjf_hs_allsp_je.Text) = True Then
                If CDec(Txtjf_hs_allsp_je.Text) < 0 Then
                    MessageBox.Show("积分换算比率不能小于0！")
                    Txtjf_hs_allsp_je.Focus()
                    Return False
                Else
                    LOA_Sng_hyjf_Hsmode_0_je = CDec(Txtjf_hs_allsp_je.Text)
                End If
            End If
            If optjf_hs_splb.Checked = True Then
                LOA_Sng_hyjf_Hsmode = -1
            End If
            If optjf_hs_hylb.Checked = True Then
                LOA_Sng_hyjf_Hsmode = 1
            End If

            ' The accrual basis is the fixed text of the checked option. If neither is checked,
            ' the earlier text stays.
            If optjf_hs_value_bs.Checked = True Then
                LOA_Str_hy_jffs = "单次消费"
            End If
            If optjf_hs_value_lj.Checked = True Then
                LOA_Str_hy_jffs = "累计消费"
            End If
            '--------------------------------
            If optjf_xfje_value_hjje.Checked = True Then
                LOA_Str_hy_jfVal = "零售价"
            End If
            If optjf_xfje_value_jfj.Checked = True Then
                LOA_Str_hy_jfVal = "积分价"
            End If

            '-----
            If chkjf_auto_cz.Checked = True Then
                LOA_Int_JF_cz_use = 1
            Else
                LOA_Int_JF_cz_use = 0
            End If
            ' Unlike the other numeric fields, this one must be numeric and strictly positive even
            ' when auto recharge is off. Empty text, letters and 0 all stop the save with the same
            ' message and focus the box.
            If IsNumeric(txtjf_auto_cz_ds.Text) = True Then
                If CDec(txtjf_auto_cz_ds.Text) <= 0 Then
                    MessageBox.Show("积分自动换算充值,充值1元需要的积分点数 要求大于0!")
                    txtjf_auto_cz_ds.Focus()
                    Return False
                Else
                    LOA_Sng_JF_cz_jebl = CDec(txtjf_auto_cz_ds.Text)
                End If
            Else
                MessageBox.Show("积分自动换算充值,充值1元需要的积分点数 要求大于0!")
                txtjf_auto_cz_ds.Focus()
                Return False
            End If
            ' These exclusion and bonus options are saved as plain 1/0 flags.
            If chkjf_tjsp_nojf.Checked = True Then
                LOA_Int_JF_Tjsp_Nojf = 1
            Else
                LOA_Int_JF_Tjsp_Nojf = 0
            End If
            If chkjf_hyjs_nojf.Checked = True Then
                LOA_Int_JF_hyjs_Nojf = 1
            Else
                LOA_Int_JF_hyjs_Nojf = 0
            End If
            If chkjf_zksp_nojf.Checked = True Then
                LOA_Int_JF_Zksp_Nojf = 1
            Else
                LOA_Int_JF_Zksp_Nojf = 0
            End If
            If chkjf_lshdsp_nojf.Checked = True Then
                LOA_Int_JF_lshdsp_Nojf = 1
            Else
                LOA_Int_JF_lshdsp_Nojf = 0
            End If
            ' Birthday bonus flag, also stored as 1/0.
            If chkhy_sr_doublejf.Checked = True Then
                LOA_Int_Hy_SR_DoubleJF = 1
            Else
                LOA_Int_Hy_SR_DoubleJF = 0
            End If
            ' Turns upgrade by spend on or off. Its value is read again further down to switch off
            ' the points-based upgrade.
            If chkUp_hylb_use.Checked = True Then
                LOA_Int_hy_Vip_Up_use = 1
            Else
                LOA_Int_hy_Vip_Up_use = 0
            End If
            ' Each of the six upgrade rows reads a spend amount and a cumulative amount. Negative
            ' input is clamped to 0. Non-numeric input leaves the array entry unchanged, because
            ' these arrays are not reset first.
            str = txtUp_hylb_xfje0.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(0) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(0) = CDec(str)
                End If
            End If
            str = txtUp_hylb_ljje0.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(0) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(0) = CDec(str)
                End If
            End If
            ' The row's target name is copied from the combo text whether or not the amounts were
            ' valid, so a name can sit beside an amount left over from before.
            LOA_Str_hy_vip_Up_name(0) = cmbUp_hylb_name0.Text
            str = txtUp_hylb_xfje1.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(1) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(1) = CDec(str)
                End If
            End If
            str = txtUp_hylb_ljje1.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(1) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(1) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_name(1) = cmbUp_hylb_name1.Text
            '---------
            str = txtUp_hylb_xfje2.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(2) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(2) = CDec(str)
                End If
            End If
            str = txtUp_hylb_ljje2.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(2) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(2) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_name(2) = cmbUp_hylb_name2.Text
            str = txtUp_hylb_xfje3.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(3) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(3) = CDec(str)
                End If
            End If
            str = txtUp_hylb_ljje3.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(3) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(3) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_name(3) = cmbUp_hylb_name3.Text
            '---------
            str = txtUp_hylb_xfje4.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(4) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(4) = CDec(str)
                End If
            End If
            str = txtUp_hylb_ljje4.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(4) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(4) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_name(4) = cmbUp_hylb_name4.Text
            '--------
            str = txtUp_hylb_xfje5.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(5) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(5) = CDec(str)
                End If
            End If
            str = txtUp_hylb_ljje5.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(5) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(5) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_name(5) = cmbUp_hylb_name5.Text
            ' Sorts the six rows descending by cumulative amount and swaps the spend value and
            ' name with it, so each row stays intact. Example: 0, 3000, 1000, 0, 0, 0 becomes
            ' 3000, 1000, 0, 0, 0, 0. j is reused here as a loop index, since the tier count is no
            ' longer needed.
            For i = 0 To 4
                For j = i + 1 To 5
                    If LOA_Sng_hy_vip_Up_ljxf(i) < LOA_Sng_hy_vip_Up_ljxf(j) Then
                        dec = LOA_Sng_hy_vip_Up_ljxf(i)
                        LOA_Sng_hy_vip_Up_ljxf(i) = LOA_Sng_hy_vip_Up_ljxf(j)
                        LOA_Sng_hy_vip_Up_ljxf(j) = dec
                        dec1 = LOA_Sng_hy_vip_Up_xfje(i)
                        LOA_Sng_hy_vip_Up_xfje(i) = LOA_Sng_hy_vip_Up_xfje(j)
                        LOA_Sng_hy_vip_Up_xfje(j) = dec1
                        str1 = LOA_Str_hy_vip_Up_name(i)
                        LOA_Str_hy_vip_Up_name(i) = LOA_Str_hy_vip_Up_name(j)
                        LOA_Str_hy_vip_Up_name(j) = str1

                    End If
                Next
            Next
            ' Stored as 1 when the box is checked, using the same IIf pattern as the other flags.
            LOA_Int_Hylb_Up_Disa_dec = IIf(chkHylb_Up_Allow_dec.Checked = True, 1, 0)

            If chkUp_hylb_ljjf_use.Checked = True Then
                LOA_Int_hy_Vip_Up_ljjf_use = 1
            Else
                LOA_Int_hy_Vip_Up_ljjf_use = 0
            End If
            ' Upgrade by spend takes precedence. When it is on, the points-based upgrade flag is
            ' forced to 0, so the two are never saved as active together.
            If LOA_Int_hy_Vip_Up_use = 1 Then
                LOA_Int_hy_Vip_Up_ljjf_use = 0
            End If
            ' The points thresholds follow the same rules as the spend rows: negatives become 0,
            ' non-numeric text keeps the old entry, and the name is always copied.
            str = txtUp_hylb_ljjf0.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljjf(0) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljjf(0) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_ljjf_name(0) = cmbUp_hylb_ljjf_name0.Text
            str = txtUp_hylb_ljjf1.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljjf(1) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljjf(1) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_ljjf_name(1) = cmbUp_hylb_ljjf_name1.Text

            str = txtUp_hylb_ljjf2.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljjf(2) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljjf(2) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_ljjf_name(2) = cmbUp_hylb_ljjf_name2.Text

            str = txtUp_hylb_ljjf3.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljjf(3) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljjf(3) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_ljjf_name(3) = cmbUp_hylb_ljjf_name3.Text

            str = txtUp_hylb_ljjf4.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljjf(4) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljjf(4) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_ljjf_name(4) = cmbUp_hylb_ljjf_name4.Text

            str = txtUp_hylb_ljjf5.Text
            If IsNumeric(str) = True Then
                If CDec(str) < 0 Then
                    LOA_Sng_hy_vip_Up_ljjf(5) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljjf(5) = CDec(str)
                End If
            End If
            LOA_Str_hy_vip_Up_ljjf_name(5) = cmbUp_hylb_ljjf_name5.Text

            ' Descending sort by points threshold that keeps each name beside its threshold, using
            ' the same exchange pattern as the spend rows.
            For i = 0 To 4
                For j = i + 1 To 5
                    If LOA_Sng_hy_vip_Up_ljjf(i) < LOA_Sng_hy_vip_Up_ljjf(j) Then
                        dec = LOA_Sng_hy_vip_Up_ljjf(i)
                        LOA_Sng_hy_vip_Up_ljjf(i) = LOA_Sng_hy_vip_Up_ljjf(j)
                        LOA_Sng_hy_vip_Up_ljjf(j) = dec
                        str1 = LOA_Str_hy_vip_Up_ljjf_name(i)
                        LOA_Str_hy_vip_Up_ljjf_name(i) = LOA_Str_hy_vip_Up_ljjf_name(j)
                        LOA_Str_hy_vip_Up_ljjf_name(j) = str1
                    End If
                Next
            Next
            ' Points rebate switch.
            LOA_Int_Hy_JfFL_use = IIf(chkHy_JfFL_use.Checked = True, 1, 0)
            ' The spinners hold percentages, and dividing by 100 stores a fraction. For example, 5
            ' is saved as 0.05.
            LOA_Sng_Hy_JfFL_level_1 = nudHy_JfFL_level_1.Value / 100
            LOA_Sng_Hy_JfFL_level_2 = nudHy_JfFL_level_2.Value / 100

            LOA_Int_Hy_JfFL_newhylogin_use = IIf(chkHy_JfFL_newhylogin_use.Checked = True, 1, 0)
            ' The start and end of the new-member rebate period are kept as text built with the
            ' OC_format_DateTime pattern rather than as dates.
            LOA_Str_Hy_JfFL_newhylogin_rq_start = DTPHy_JfFL_newhylogin_rq_start.Value.ToString(OC_format_DateTime)
            LOA_Str_Hy_JfFL_newhylogin_rq_end = DTPHy_JfFL_newhylogin_rq_end.Value.ToString(OC_format_DateTime)
            LOA_Sng_Hy_JfFL_newhylogin_fl_jfds = nudHy_JfFL_newhylogin_fl_jfds.Value
            ' Further independent 1/0 flags, each taken from its own check box.
            LOA_Int_hy_sale_storename_use = IIf(chk_hy_sale_storename_use.Checked = True, 1, 0)
            LOA_Int_hy_zk_qtls_input_pwd_check = IIf(chkLOA_Int_hy_zk_qtls_input_pwd_check.Checked = True, 1, 0)

            ' Week or month mode is decided by one option button, and any state other than week is
            ' saved as month. The number comes from the matching combo through
            ' OC_DbFiledVal_Ret_IntegetVal. When the feature is off, only the flag is cleared, and
            ' the mode and number keep their earlier values.
            If chkjffb_hd_flag.Checked = True Then
                LOA_Int_hy_jffb_flag = 1
                If optjffb_mode_week.Checked = True Then
                    LOA_Str_hy_jffb_mode = "week"
                    LOA_Int_hy_jffb_mode_num = OC_DbFiledVal_Ret_IntegetVal(cmbjffb_week_num.Text)
                Else
                    LOA_Str_hy_jffb_mode = "month"
                    LOA_Int_hy_jffb_mode_num = OC_DbFiledVal_Ret_IntegetVal(cmbjffb_month_num.Text)
                End If
            Else
                LOA_Int_hy_jffb_flag = 0
            End If
            ' Last flag read before saving.
            LOA_int_hy_use_jf_not_edit = IIf(chkLOA_int_hy_use_jf_not_edit.Checked = True, 1, 0)
            '-----------------------------------
            Write_sysinfo()
            ' Write_sysinfo is reached only when every check above passed. Resetting the cursor
            ' here overlaps with Finally and does no harm.
            Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            ' Any exception lands here. Examples are text that IsNumeric accepts but that lies
            ' outside Decimal's range when CDec converts it, or an error thrown by Write_sysinfo.
            ' The exception text is shown and False is returned.
            Cursor = Cursors.Default
            MessageBox.Show("保存参数失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' Runs after both normal and early returns, so the cursor never stays as the wait
            ' cursor.
            Cursor = Cursors.Default
        End Try
    End Function

End Class

Partial Public Class frmset_hy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save_Para shows its own message when a check fails or an error is caught, so the completion
    ''' notice appears only when it returns True.
    ''' </summary>
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Save_Para() Then
            MessageBox.Show("保存完成！")
        End If
    End Sub

    ''' <summary>Shows the member settings that Read_sysinfo read, the reverse of Save_Para.</summary>
    Private Sub frmset_hy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The pricing mode is one string. The two StartsWith checks also match the forms with the
        ' "_零售折扣" suffix; for example "会员价_零售折扣" checks the member-price option and the
        ' retail-discount box. The other modes need an exact match.
        opthy_jjfs_sphyzk.Checked = LOA_Str_hyjjfs.StartsWith("商品会员折扣")
        opthy_jjfs_hyj.Checked = LOA_Str_hyjjfs.StartsWith("会员价")
        chkhy_jjfs_hyj_use_lszk.Checked = LOA_Str_hyjjfs.EndsWith("_零售折扣")
        opthy_jjfs_hyzk.Checked = LOA_Str_hyjjfs = "会员折扣"
        opthy_jjfs_hylbzk.Checked = LOA_Str_hyjjfs = "会员类别折扣"
        opthy_jjfs_sphylbzk.Checked = LOA_Str_hyjjfs = "商品会员类别折扣"
        opthy_jjfs_sphylbdj.Checked = LOA_Str_hyjjfs = "商品会员类别定价"
        opthy_jjfs_hyxfzk.Checked = LOA_Str_hyjjfs = "商品打折"
        ' Controls are looked up by name plus the tier index; for example i = 2 finds
        ' txthy_jjfs_hyxfzk_ljxfje2. Assigning Value throws if the stored discount is outside that
        ' NumericUpDown's range.
        For i As Integer = 0 To 3
            Ctl("txthy_jjfs_hyxfzk_ljxfje" & i).Text = LOA_Sng_hyjj_ljxf(i).ToString
            CType(Ctl("Nudhy_jjfs_hyxfzk_zk" & i), NumericUpDown).Value = LOA_Sng_hyjj_spzk(i)
        Next
        ' Integer flags show as checked only when they equal 1.
        Chkjf_Use.Checked = LOA_Int_hyjf_use = 1
        ' Conversion mode 0 is all goods, -1 is goods category and 1 is member category. Any other
        ' stored value checks none of the three here.
        optjf_hs_allsp.Checked = LOA_Sng_hyjf_Hsmode = 0
        optjf_hs_splb.Checked = LOA_Sng_hyjf_Hsmode = -1
        optjf_hs_hylb.Checked = LOA_Sng_hyjf_Hsmode = 1
        Txtjf_hs_allsp_je.Text = LOA_Sng_hyjf_Hsmode_0_je.ToString
        optjf_hs_value_bs.Checked = LOA_Str_hy_jffs = "单次消费"
        optjf_hs_value_lj.Checked = LOA_Str_hy_jffs = "累计消费"
        optjf_xfje_value_hjje.Checked = LOA_Str_hy_jfVal = "零售价"
        optjf_xfje_value_jfj.Checked = LOA_Str_hy_jfVal = "积分价"
        chkjf_auto_cz.Checked = LOA_Int_JF_cz_use = 1
        txtjf_auto_cz_ds.Text = LOA_Sng_JF_cz_jebl.ToString
        chkjf_tjsp_nojf.Checked = LOA_Int_JF_Tjsp_Nojf = 1
        chkjf_hyjs_nojf.Checked = LOA_Int_JF_hyjs_Nojf = 1
        chkjf_zksp_nojf.Checked = LOA_Int_JF_Zksp_Nojf = 1
        chkjf_lshdsp_nojf.Checked = LOA_Int_JF_lshdsp_Nojf = 1
        chkhy_sr_doublejf.Checked = LOA_Int_Hy_SR_DoubleJF = 1
        chkUp_hylb_use.Checked = LOA_Int_hy_Vip_Up_use = 1
        chkHylb_Up_Allow_dec.Checked = LOA_Int_Hylb_Up_Disa_dec = 1
        chkUp_hylb_ljjf_use.Checked = LOA_Int_hy_Vip_Up_ljjf_use = 1
        ' The leading empty entry lets a tier be left without a category name.
        Dim Hylb As New List(Of String) From {""}
        For Each Row As DataRow In CNmain.RunSql_Para_Table("select 类别名称 from 会员类别 order by 类别名称").Rows
            Hylb.Add(Row(0).ToString)
        Next
        For i As Integer = 0 To 5
            Ctl("txtUp_hylb_xfje" & i).Text = LOA_Sng_hy_vip_Up_xfje(i).ToString
            Ctl("txtUp_hylb_ljje" & i).Text = LOA_Sng_hy_vip_Up_ljxf(i).ToString
            Ctl("txtUp_hylb_ljjf" & i).Text = LOA_Sng_hy_vip_Up_ljjf(i).ToString
            ' Each of the six rows fills both its spending-based and points-based combo box from
            ' the same list. IIf picks the matching name array for each.
            For Each Cmb_Name As String In {"cmbUp_hylb_name", "cmbUp_hylb_ljjf_name"}
                With CType(Ctl(Cmb_Name & i), ComboBox)
                    .Items.AddRange(Hylb.ToArray)
                    .Text = IIf(Cmb_Name = "cmbUp_hylb_name", LOA_Str_hy_vip_Up_name(i), LOA_Str_hy_vip_Up_ljjf_name(i))
                End With
            Next
        Next
        chkHy_JfFL_use.Checked = LOA_Int_Hy_JfFL_use = 1
        ' The stored value is a fraction and the box shows a percentage; for example 0.05 shows as
        ' 5.
        nudHy_JfFL_level_1.Value = LOA_Sng_Hy_JfFL_level_1 * 100
        nudHy_JfFL_level_2.Value = LOA_Sng_Hy_JfFL_level_2 * 100
        chkHy_JfFL_newhylogin_use.Checked = LOA_Int_Hy_JfFL_newhylogin_use = 1
        ' A date is applied only when the stored text parses. Otherwise the picker keeps its
        ' current value.
        If IsDate(LOA_Str_Hy_JfFL_newhylogin_rq_start) Then DTPHy_JfFL_newhylogin_rq_start.Value = CDate(LOA_Str_Hy_JfFL_newhylogin_rq_start)
        If IsDate(LOA_Str_Hy_JfFL_newhylogin_rq_end) Then DTPHy_JfFL_newhylogin_rq_end.Value = CDate(LOA_Str_Hy_JfFL_newhylogin_rq_end)
        nudHy_JfFL_newhylogin_fl_jfds.Value = LOA_Sng_Hy_JfFL_newhylogin_fl_jfds
        chk_hy_sale_storename_use.Checked = LOA_Int_hy_sale_storename_use = 1
        chkLOA_Int_hy_zk_qtls_input_pwd_check.Checked = LOA_Int_hy_zk_qtls_input_pwd_check = 1
        ' The day lists are filled only while the week list is empty: 1 to 7 for weeks and 1 to 31
        ' for months.
        If cmbjffb_week_num.Items.Count = 0 Then
            For i As Integer = 1 To 31
                If i <= 7 Then cmbjffb_week_num.Items.Add(i.ToString)
                cmbjffb_month_num.Items.Add(i.ToString)
            Next
        End If
        optjffb_mode_week.Checked = LOA_Str_hy_jffb_mode = "week"
        ' Any mode other than "week" is shown as monthly.
        optjffb_mode_month.Checked = LOA_Str_hy_jffb_mode <> "week"
        ' The stored number goes into the combo box for the active mode; for example mode "week"
        ' with number 3 sets the week list text to "3".
        CType(IIf(LOA_Str_hy_jffb_mode = "week", cmbjffb_week_num, cmbjffb_month_num), ComboBox).Text = LOA_Int_hy_jffb_mode_num.ToString
        chkjffb_hd_flag.Checked = LOA_Int_hy_jffb_flag = 1
        ' This is set directly because CheckedChanged does not fire when the checkbox already had
        ' this value.
        panjffb.Visible = chkjffb_hd_flag.Checked
        chkLOA_int_hy_use_jf_not_edit.Checked = LOA_int_hy_use_jf_not_edit = 1
    End Sub

    ''' <summary>
    ''' Find also searches nested containers. Taking element (0) throws when no control has that
    ''' name.
    ''' </summary>
    Private Function Ctl(ByVal Name As String) As Control
        Return Controls.Find(Name, True)(0)
    End Function
End Class

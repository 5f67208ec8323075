<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_hy
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkhy_jjfs_hyj_use_lszk As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents opthy_jjfs_hyzk As System.Windows.Forms.RadioButton
    Friend WithEvents opthy_jjfs_sphylbzk As System.Windows.Forms.RadioButton
    Friend WithEvents opthy_jjfs_hyj As System.Windows.Forms.RadioButton
    Friend WithEvents opthy_jjfs_hyxfzk As System.Windows.Forms.RadioButton
    Friend WithEvents opthy_jjfs_hylbzk As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Nudhy_jjfs_hyxfzk_zk0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txthy_jjfs_hyxfzk_ljxfje0 As System.Windows.Forms.TextBox
    Friend WithEvents txthy_jjfs_hyxfzk_ljxfje1 As System.Windows.Forms.TextBox
    Friend WithEvents Nudhy_jjfs_hyxfzk_zk1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txthy_jjfs_hyxfzk_ljxfje2 As System.Windows.Forms.TextBox
    Friend WithEvents Nudhy_jjfs_hyxfzk_zk2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txthy_jjfs_hyxfzk_ljxfje3 As System.Windows.Forms.TextBox
    Friend WithEvents Nudhy_jjfs_hyxfzk_zk3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents optjf_hs_value_bs As System.Windows.Forms.RadioButton
    Friend WithEvents optjf_hs_value_lj As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents optjf_xfje_value_jfj As System.Windows.Forms.RadioButton
    Friend WithEvents btnjf_hs_hylb As System.Windows.Forms.Button
    Friend WithEvents btnjf_hs_splb As System.Windows.Forms.Button
    Friend WithEvents txtjf_auto_cz_ds As System.Windows.Forms.TextBox
    Friend WithEvents chkjf_auto_cz As System.Windows.Forms.CheckBox
    Friend WithEvents Txtjf_hs_allsp_je As System.Windows.Forms.TextBox
    Friend WithEvents optjf_hs_splb As System.Windows.Forms.RadioButton
    Friend WithEvents optjf_hs_hylb As System.Windows.Forms.RadioButton
    Friend WithEvents optjf_xfje_value_hjje As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents optjf_hs_allsp As System.Windows.Forms.RadioButton
    Friend WithEvents Chkjf_Use As System.Windows.Forms.CheckBox
    Friend WithEvents cmbUp_hylb_name4 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljje4 As System.Windows.Forms.TextBox
    Friend WithEvents txtUp_hylb_xfje4 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_name3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljje3 As System.Windows.Forms.TextBox
    Friend WithEvents txtUp_hylb_xfje3 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_name2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljje2 As System.Windows.Forms.TextBox
    Friend WithEvents txtUp_hylb_xfje2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_name1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljje1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUp_hylb_xfje1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_name0 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljje0 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUp_hylb_xfje0 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chkUp_hylb_use As System.Windows.Forms.CheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chkjf_tjsp_nojf As System.Windows.Forms.CheckBox
    Friend WithEvents chkjf_zksp_nojf As System.Windows.Forms.CheckBox
    Friend WithEvents Btnhelp As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chkjf_hyjs_nojf As System.Windows.Forms.CheckBox
    Friend WithEvents chkHylb_Up_Allow_dec As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents opthy_jjfs_sphyzk As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkHy_JfFL_use As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents nudHy_JfFL_level_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents nudHy_JfFL_level_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents chkhy_sr_doublejf As System.Windows.Forms.CheckBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents nudHy_JfFL_newhylogin_fl_jfds As System.Windows.Forms.NumericUpDown
    Friend WithEvents DTPHy_JfFL_newhylogin_rq_end As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents DTPHy_JfFL_newhylogin_rq_start As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents chkHy_JfFL_newhylogin_use As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents chk_hy_sale_storename_use As System.Windows.Forms.CheckBox
    Friend WithEvents chkjffb_hd_flag As System.Windows.Forms.CheckBox
    Friend WithEvents panjffb As System.Windows.Forms.Panel
    Friend WithEvents cmbjffb_month_num As System.Windows.Forms.ComboBox
    Friend WithEvents cmbjffb_week_num As System.Windows.Forms.ComboBox
    Friend WithEvents optjffb_mode_month As System.Windows.Forms.RadioButton
    Friend WithEvents optjffb_mode_week As System.Windows.Forms.RadioButton
    Friend WithEvents opthy_jjfs_sphylbdj As System.Windows.Forms.RadioButton
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents cmbUp_hylb_ljjf_name4 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljjf4 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_ljjf_name3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljjf3 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_ljjf_name2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljjf2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_ljjf_name1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljjf1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_ljjf_name0 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljjf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents chkUp_hylb_ljjf_use As System.Windows.Forms.CheckBox
    Friend WithEvents cmbUp_hylb_ljjf_name5 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljjf5 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUp_hylb_name5 As System.Windows.Forms.ComboBox
    Friend WithEvents txtUp_hylb_ljje5 As System.Windows.Forms.TextBox
    Friend WithEvents txtUp_hylb_xfje5 As System.Windows.Forms.TextBox
    Friend WithEvents chkjf_lshdsp_nojf As System.Windows.Forms.CheckBox
    Friend WithEvents chkLOA_int_hy_use_jf_not_edit As System.Windows.Forms.CheckBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents chkLOA_Int_hy_zk_qtls_input_pwd_check As System.Windows.Forms.CheckBox
End Class

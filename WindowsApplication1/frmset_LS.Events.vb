' Lets the settings form preview spoken prompts for member-card, password and payment messages,
' and shows a sub-option only while its parent option is checked; Option Compare Text makes the
' string tests below case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Partial Public Class frmset_LS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nine buttons share this handler, and the clicked button's Name picks the text box whose
    ''' wording is spoken.
    ''' </summary>
    Private Sub BtnSoundText_Hy_input_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSoundText_Hy_input_hykh.Click, BtnSoundText_Hy_input_pass.Click, BtnSoundText_Hy_input_pass_err.Click, BtnSoundText_Hy_chgpass_2th.Click, BtnSoundText_Hy_chgpass_1th.Click, BtnSoundText_Hy_chgpass_success.Click, BtnSoundText_Hy_2th_pass_no_samp.Click, btnSoundText_zfbsk.Click, btnSoundText_wxsk.Click
        Dim vText As String = ""
        Select Case CType(sender, System.Windows.Forms.Button).Name
            Case BtnSoundText_Hy_input_hykh.Name '会员卡
                vText = txtSoundText_Hy_input_hykh.Text
            Case BtnSoundText_Hy_input_pass.Name '密码
                vText = txtSoundText_Hy_input_pass.Text
            Case BtnSoundText_Hy_input_pass_err.Name '密码
                vText = txtSoundText_Hy_input_pass_err.Text
            Case BtnSoundText_Hy_chgpass_1th.Name
                vText = txtSoundText_Hy_chgpass_1th.Text
            Case BtnSoundText_Hy_chgpass_2th.Name
                vText = txtSoundText_Hy_chgpass_2th.Text
            Case BtnSoundText_Hy_2th_pass_no_samp.Name
                vText = txtSoundText_Hy_2th_pass_no_samp.Text
            Case BtnSoundText_Hy_chgpass_success.Name
                vText = txtSoundText_Hy_chgpass_success.Text
            Case btnSoundText_wxsk.Name
                vText = txtSoundText_wxsk.Text
                ' The {金额} placeholder gets a sample amount, so "收款{金额}元" is heard as "收款88.88元".
                vText = Replace(vText, "{金额}", "88.88")
            Case btnSoundText_zfbsk.Name
                vText = txtSoundText_zfbsk.Text
                vText = Replace(vText, "{金额}", "88.88")
        End Select

        ' Blank or whitespace-free empty text shows a prompt instead of playing, so nothing is
        ' sent to PlaySound_Text.
        If vText = "" Then
            MessageBox.Show("请先录入声音文字！")
        Else
            PlaySound_Text(vText, True)
        End If
    End Sub

    Private Sub chkqtls_nodisp_zerokc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkqtls_nodisp_zerokc.CheckedChanged
        ' This only hides or shows the sub-option; its own Checked value stays as it was.
        chkqtls_nodisp_zerokc_cjsp.Visible = chkqtls_nodisp_zerokc.Checked
    End Sub
End Class

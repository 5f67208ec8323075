' Edits the second-screen display settings held in shared LOC_ variables. On load, the form copies
' each setting into its control. Save copies the controls back and then calls write_gsxx. The
' picture display mode is stored as one of three strings and shown as a main option plus a
' sub-option. Option Compare Text makes the mode string comparisons below compare as text rather
' than binary.
Option Compare Text
Public Class frmset_screen2

    Private Sub frmset_pay_wx_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Any nonzero stored value shows as checked, while Save writes back only 1 or 0.
        chkscreen2_disp.Checked = IIf(LOC_Int_Screen2_Disp = 0, False, True)
        ' NumericUpDown.Value throws when set outside Minimum..Maximum, so the stored value is
        ' clamped first and the clamped value is written back to the shared variable. For example,
        ' a stored 500 with a Maximum of 100 becomes 100.
        If LOC_Int_Screen2_formJqToDispGG > NUD_Screen2_formJqToDispGG.Maximum Then LOC_Int_Screen2_formJqToDispGG = NUD_Screen2_formJqToDispGG.Maximum
        If LOC_Int_Screen2_formJqToDispGG < NUD_Screen2_formJqToDispGG.Minimum Then LOC_Int_Screen2_formJqToDispGG = NUD_Screen2_formJqToDispGG.Minimum
        NUD_Screen2_formJqToDispGG.Value = LOC_Int_Screen2_formJqToDispGG
        If LOC_Int_Screen2_GGPicDispSPEED > NUDScreen2_GGPicDispSPEED.Maximum Then LOC_Int_Screen2_GGPicDispSPEED = NUDScreen2_GGPicDispSPEED.Maximum
        If LOC_Int_Screen2_GGPicDispSPEED < NUDScreen2_GGPicDispSPEED.Minimum Then LOC_Int_Screen2_GGPicDispSPEED = NUDScreen2_GGPicDispSPEED.Minimum
        NUDScreen2_GGPicDispSPEED.Value = LOC_Int_Screen2_GGPicDispSPEED


        txtScreen2_picpath.Text = LOC_Str_Screen2_picpath

        ' Fixed display is selected first as the default. Only the two dynamic mode strings switch
        ' to the dynamic option, each selecting its own sub-option, so any other stored text loads
        ' as fixed.
        optgzdisp.Checked = True
        If LOC_Str_Screen2_Pic_Disp_Mode = "动态" Then
            optdtdisp.Checked = True
            optdtdisp1.Checked = True
        End If

        If LOC_Str_Screen2_Pic_Disp_Mode = "动态一直" Then
            optdtdisp.Checked = True
            optdtdisp2.Checked = True
        End If
        txtgzpicfilename.Text = LOC_Str_Screen2_Pic_Disp_gz_picfilename


        chkScreen2_dgv_dispmode_jj.Checked = IIf(LOC_Int_Screen2_dgv_dispmode_jj = 0, False, True)

        nudLOC_Int_Screen2_dgv_width_add.Value = LOC_Int_Screen2_dgv_width_add
    End Sub

    Private Sub Btnsave_Click(sender As System.Object, e As System.EventArgs) Handles Btnsave.Click
        ' If Save throws, the success message is not shown.
        Save()
        MessageBox.Show("保存成功！")

    End Sub
    Private Sub Save()
        LOC_Int_Screen2_Disp = IIf(chkscreen2_disp.Checked = True, 1, 0)
        LOC_Int_Screen2_formJqToDispGG = NUD_Screen2_formJqToDispGG.Value
        LOC_Int_Screen2_GGPicDispSPEED = NUDScreen2_GGPicDispSPEED.Value
        LOC_Str_Screen2_picpath = txtScreen2_picpath.Text
        ' Reverses the load mapping: dynamic with the first sub-option saves the first dynamic
        ' string, dynamic with any other sub-option saves the second, and anything else saves the
        ' fixed string.
        If optdtdisp.Checked = True Then
            LOC_Str_Screen2_Pic_Disp_Mode = "动态"
            If optdtdisp1.Checked = True Then
                LOC_Str_Screen2_Pic_Disp_Mode = "动态"
            Else
                LOC_Str_Screen2_Pic_Disp_Mode = "动态一直"
            End If
        Else
            LOC_Str_Screen2_Pic_Disp_Mode = "固定"
        End If
        LOC_Str_Screen2_Pic_Disp_gz_picfilename = txtgzpicfilename.Text


        LOC_Int_Screen2_dgv_dispmode_jj = IIf(chkScreen2_dgv_dispmode_jj.Checked = True, 1, 0)
        LOC_Int_Screen2_dgv_width_add = nudLOC_Int_Screen2_dgv_width_add.Value

        write_gsxx()
    End Sub

    Private Sub BtnSelectFile_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelectFile.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        Dim ss As Integer
        ss = FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.Dispose()
        ' vbOK equals DialogResult.OK, so the path is filled in only when the user confirms a
        ' folder.
        If ss = vbOK Then
            txtScreen2_picpath.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub btntest_Click(sender As System.Object, e As System.EventArgs)
        Save()

    End Sub

    Private Sub btnhelp_Click(sender As System.Object, e As System.EventArgs) Handles btnhelp.Click
        MyProg.Mdl_公共子程序.Show_Help("双屏收银机")
    End Sub

    Private Sub BtnSelectpicFile_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelectpicFile.Click
        Dim openFile1 As New OpenFileDialog
        openFile1.InitialDirectory = LOC_Str_default_File_Path
        openFile1.Filter = "图片文件|*.jpg;*.bmp;*.gif;*.png"
        openFile1.FilterIndex = 1
        ' Cancelling leaves the current picture file name unchanged.
        If openFile1.ShowDialog = DialogResult.OK Then
            txtgzpicfilename.Text = openFile1.FileName
            Exit Sub
        Else
            Exit Sub

        End If

    End Sub

    Private Sub btnsetdgv_Click(sender As System.Object, e As System.EventArgs) Handles btnsetdgv.Click
        Dim frm As New frmqt(True)
        Screen2.MdlScreen2.Disp_Screen2(frm, True)

    End Sub
End Class

' Edits up to five product-code settings, each a row of code textbox, info label, checkbox and
' percentage spinner, kept in shared LOA_ globals from the imported module. On Load, Read_sysinfo
' fills those globals and each row is copied into its controls. On Save, the controls are copied
' back into the globals and each value is persisted by key through write_sysinfo_simp_para. In
' between, each row's code is checked and described by Disp_Spinfo, called from its LostFocus
' handler and after a pick in the frmDoc_Find dialog. With Option Compare Text, string comparisons
' in this file ignore case.
Option Compare Text
Imports WindowsApplication1.MyProg

Public Class frmset_wmsp
    ''' <summary>
    ''' Single Class_SP instance that Disp_Spinfo reuses for existence checks and detail lookups.
    ''' </summary>
    Dim SP As New Class_SP
    Sub New()
        InitializeComponent()
        ' Save is enabled only if the current user passes the "更改商品" check. Every other control
        ' stays usable, so without that right edits can be made but never saved.
        btnsave.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("更改商品", False, "")
    End Sub

    ''' <summary>
    ''' Row 1 picker: opens frmDoc_Find modally, pre-filtered by whatever is already typed, and on
    ''' OK writes the chosen code back and refreshes the row's label. Rows 2 to 5 repeat this with
    ''' their own textbox and label.
    ''' </summary>
    Private Sub BtnSelect_sp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp1.Click
        Dim finDoc As New frmDoc_Find
        If finDoc Is Nothing OrElse finDoc.IsDisposed Then
        Else

            ' Single-selection mode must be set before ShowDialog, so that the dialog returns one
            ' code for Select_SP_2(0).
            finDoc.Set_Window_Work_State("单选")

            Dim txtSPBH As TextBox = Nothing  '需返回的输入商品编号的文本框指针
            txtSPBH = Me.txtspbh1
            ' With an empty box no filter is set and the dialog opens without it.
            If txtSPBH.Text <> "" Then
                ' The typed text is matched as a substring, and single quotes are doubled so they
                ' stay inside the SQL literal, e.g. A'1 becomes like '%A''1%'.
                finDoc.Set_Window_Findsql("新商品信息.[商品编号] like '%" & Replace(txtSPBH.Text, "'", "''") & "%'", False)
            End If

            finDoc.WindowState = FormWindowState.Normal
            If finDoc.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Takes the first selected code. Disp_Spinfo then verifies it and fills the label.
                txtSPBH.Text = finDoc.Select_SP_2(0)
                Disp_Spinfo(txtSPBH, lbspinfo1)
            End If

            ' A form shown with ShowDialog is not disposed on close, so it is released here
            ' whether or not OK was pressed.
            finDoc.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Clicking the info label opens the product view for whatever code is in the textbox, even an
    ''' unverified one.
    ''' </summary>
    Private Sub lbspinfo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbspinfo1.Click
        Dim curSP As New Class_SP
        Call curSP.OPEN_window_SP_Look(Me.txtspbh1.Text)
    End Sub

    ''' <summary>
    ''' Revalidates typed codes when focus leaves. An unknown code is cleared and its label emptied.
    ''' </summary>
    Private Sub txtspbh1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtspbh1.LostFocus
        Disp_Spinfo(CType(sender, TextBox), lbspinfo1)
    End Sub


    ''' <summary>
    ''' Same picker flow as row 1, bound to txtspbh2 and lbspinfo2.
    ''' </summary>
    Private Sub BtnSelect_sp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp2.Click
        Dim finDoc As New frmDoc_Find
        If finDoc Is Nothing OrElse finDoc.IsDisposed Then
        Else

            finDoc.Set_Window_Work_State("单选")

            Dim txtSPBH As TextBox = Nothing  '需返回的输入商品编号的文本框指针
            txtSPBH = Me.txtspbh2
            If txtSPBH.Text <> "" Then
                finDoc.Set_Window_Findsql("新商品信息.[商品编号] like '%" & Replace(txtSPBH.Text, "'", "''") & "%'", False)
            End If

            finDoc.WindowState = FormWindowState.Normal
            If finDoc.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtSPBH.Text = finDoc.Select_SP_2(0)
                Disp_Spinfo(txtSPBH, lbspinfo2)
            End If

            finDoc.Dispose()

        End If
    End Sub

    Private Sub txtspbh2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtspbh2.LostFocus
        Disp_Spinfo(CType(sender, TextBox), lbspinfo2)

    End Sub

    Private Sub lbspinfo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbspinfo2.Click
        Dim curSP As New Class_SP
        Call curSP.OPEN_window_SP_Look(Me.txtspbh2.Text)
    End Sub

    ''' <summary>
    ''' Same picker flow as row 1, bound to txtspbh3 and lbspinfo3.
    ''' </summary>
    Private Sub BtnSelect_sp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp3.Click
        Dim finDoc As New frmDoc_Find
        If finDoc Is Nothing OrElse finDoc.IsDisposed Then
        Else

            finDoc.Set_Window_Work_State("单选")

            Dim txtSPBH As TextBox = Nothing  '需返回的输入商品编号的文本框指针
            txtSPBH = Me.txtspbh3
            If txtSPBH.Text <> "" Then
                finDoc.Set_Window_Findsql("新商品信息.[商品编号] like '%" & Replace(txtSPBH.Text, "'", "''") & "%'", False)
            End If

            finDoc.WindowState = FormWindowState.Normal
            If finDoc.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtSPBH.Text = finDoc.Select_SP_2(0)
                Disp_Spinfo(txtSPBH, lbspinfo3)
            End If

            finDoc.Dispose()

        End If
    End Sub
    Private Sub txtspbh3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtspbh3.LostFocus
        Disp_Spinfo(CType(sender, TextBox), lbspinfo3)

    End Sub
    Private Sub lbspinfo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbspinfo3.Click
        Dim curSP As New Class_SP
        Call curSP.OPEN_window_SP_Look(Me.txtspbh3.Text)
    End Sub

    ''' <summary>
    ''' Same picker flow as row 1, bound to txtspbh4 and lbspinfo4.
    ''' </summary>
    Private Sub BtnSelect_sp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp4.Click
        Dim finDoc As New frmDoc_Find
        If finDoc Is Nothing OrElse finDoc.IsDisposed Then
        Else

            finDoc.Set_Window_Work_State("单选")

            Dim txtSPBH As TextBox = Nothing  '需返回的输入商品编号的文本框指针
            txtSPBH = Me.txtspbh4
            If txtSPBH.Text <> "" Then
                finDoc.Set_Window_Findsql("新商品信息.[商品编号] like '%" & Replace(txtSPBH.Text, "'", "''") & "%'", False)
            End If

            finDoc.WindowState = FormWindowState.Normal
            If finDoc.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtSPBH.Text = finDoc.Select_SP_2(0)
                Disp_Spinfo(txtSPBH, lbspinfo4)
            End If

            finDoc.Dispose()

        End If
    End Sub
    Private Sub txtspbh4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtspbh4.LostFocus
        Disp_Spinfo(CType(sender, TextBox), lbspinfo4)

    End Sub
    Private Sub lbspinfo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbspinfo4.Click
        Dim curSP As New Class_SP
        Call curSP.OPEN_window_SP_Look(Me.txtspbh4.Text)

    End Sub
    ''' <summary>
    ''' Same picker flow as row 1, bound to txtspbh5 and lbspinfo5.
    ''' </summary>
    Private Sub BtnSelect_sp5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp5.Click
        Dim finDoc As New frmDoc_Find
        If finDoc Is Nothing OrElse finDoc.IsDisposed Then
        Else

            finDoc.Set_Window_Work_State("单选")

            Dim txtSPBH As TextBox = Nothing  '需返回的输入商品编号的文本框指针
            txtSPBH = Me.txtspbh5
            If txtSPBH.Text <> "" Then
                finDoc.Set_Window_Findsql("新商品信息.[商品编号] like '%" & Replace(txtSPBH.Text, "'", "''") & "%'", False)
            End If

            finDoc.WindowState = FormWindowState.Normal
            If finDoc.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtSPBH.Text = finDoc.Select_SP_2(0)
                Disp_Spinfo(txtSPBH, lbspinfo5)
            End If

            finDoc.Dispose()

        End If
    End Sub
    Private Sub txtspbh5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtspbh5.LostFocus
        Disp_Spinfo(CType(sender, TextBox), lbspinfo5)

    End Sub
    Private Sub lbspinfo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbspinfo5.Click
        Dim curSP As New Class_SP
        Call curSP.OPEN_window_SP_Look(Me.txtspbh5.Text)

    End Sub

    ''' <summary>
    ''' Validates the code in CurTextbox and writes a one-line description into curLB. An empty code
    ''' gives an empty label. An unknown code shows a message, blanks the textbox and empties the
    ''' label. A known code has its name, spec and unit filled through ByRef arguments and its "零售价"
    ''' price fetched. If an exception is thrown, only a message is shown and the label keeps its
    ''' previous text.
    ''' </summary>
    Public Sub Disp_Spinfo(ByVal CurTextbox As TextBox, ByRef curLB As Label) '根据录入的商品编号,显示商品名称+规格+单位+单价
        Dim s_spinfo As String
        Dim s_spmc As String, s_ggxh As String, s_dw As String
        Dim s_cur_spbh As String, sng_dj As Decimal
        Try
            s_spinfo = ""
            s_cur_spbh = CurTextbox.Text
            s_spmc = "" : s_ggxh = "" : s_dw = ""
            sng_dj = 0
            If s_cur_spbh <> "" Then
                If SP.is_Exist_Spbh(s_cur_spbh) = False Then
                    ' Blanking the textbox means Save will store an empty code for this row unless
                    ' the user enters another.
                    MessageBox.Show("商品编号:" & s_cur_spbh & " 不存在，请检查！") : CurTextbox.Text = ""
                Else
                    ' Get_Sp_mc_ggxh_dw returns its three values through the ByRef strings
                    ' declared above.
                    Call SP.Get_Sp_mc_ggxh_dw(s_cur_spbh, s_spmc, s_ggxh, s_dw)
                    sng_dj = SP.Get_Sp_Dj(s_cur_spbh, "零售价")
                End If
            Else
            End If

            ' The label text depends only on the name being non-empty, so a product found with a
            ' blank name still shows nothing. For name X, spec Y, unit Z and price 2.5 the label
            ' reads 品名：X ， 规格：Y ， 单位：Z ， 单价：2.5, with the price formatted by LOA_Str_dj_xsd.
            If s_spmc = "" Then s_spinfo = "" Else s_spinfo = "品名：" & s_spmc & " ， 规格：" & s_ggxh & " ， 单位：" & s_dw & " ， 单价：" & sng_dj.ToString(LOA_Str_dj_xsd)

            curLB.Text = s_spinfo

        Catch ex As Exception
            MessageBox.Show("显示商品信息失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Clears only codes and labels. Checkboxes and spinners keep their values, and nothing is
    ''' persisted until Save.
    ''' </summary>
    Private Sub btncls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncls.Click
        txtspbh1.Text = "" : lbspinfo1.Text = ""
        txtspbh2.Text = "" : lbspinfo2.Text = ""
        txtspbh3.Text = "" : lbspinfo3.Text = ""
        txtspbh4.Text = "" : lbspinfo4.Text = ""
        txtspbh5.Text = "" : lbspinfo5.Text = ""
    End Sub

    ''' <summary>
    ''' Each row first updates its globals, so code elsewhere that reads them sees the new values,
    ''' and then writes them under its keys. Row 1 keys carry no suffix, while rows 2 to 5 append
    ''' the row number. Codes are saved as typed, with no further existence check here.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        '保存设置
        LOA_Str_wmsp = txtspbh1.Text

        ' The checkbox is stored as an integer mode, 1 for checked and 0 for unchecked. Load
        ' treats any nonzero value as checked.
        LOA_Int_wmsp_gdlll_mode = IIf(chkgdlll1.Checked = True, 1, 0)
        ' The spinner's Decimal value passes through OC_DbFiledVal_Ret_DecimalVal before storage.
        LOA_sng_wmsp_ll_bfb = OC_DbFiledVal_Ret_DecimalVal(nudmll1.Value)
        write_sysinfo_simp_para("无码商品", LOA_Str_wmsp)

        write_sysinfo_simp_para("无码商品的固定利润率", LOA_Int_wmsp_gdlll_mode.ToString)
        ' The percentage is persisted as text in the OC_format_Num format.
        write_sysinfo_simp_para("无码商品利润百分比", LOA_sng_wmsp_ll_bfb.ToString(OC_format_Num))
        '2
        LOA_Str_wmsp2 = txtspbh2.Text
        LOA_Int_wmsp_gdlll_mode2 = IIf(chkgdlll2.Checked = True, 1, 0)
        LOA_sng_wmsp_ll_bfb2 = OC_DbFiledVal_Ret_DecimalVal(nudmll2.Value)
        write_sysinfo_simp_para("无码商品2", LOA_Str_wmsp2)
        write_sysinfo_simp_para("无码商品的固定利润率2", LOA_Int_wmsp_gdlll_mode2.ToString)
        write_sysinfo_simp_para("无码商品利润百分比2", LOA_sng_wmsp_ll_bfb2.ToString(OC_format_Num))
        '3
        LOA_Str_wmsp3 = txtspbh3.Text
        LOA_Int_wmsp_gdlll_mode3 = IIf(chkgdlll3.Checked = True, 1, 0)
        LOA_sng_wmsp_ll_bfb3 = OC_DbFiledVal_Ret_DecimalVal(nudmll3.Value)
        write_sysinfo_simp_para("无码商品3", LOA_Str_wmsp3)
        write_sysinfo_simp_para("无码商品的固定利润率3", LOA_Int_wmsp_gdlll_mode3.ToString)
        write_sysinfo_simp_para("无码商品利润百分比3", LOA_sng_wmsp_ll_bfb3.ToString(OC_format_Num))
        '4
        LOA_Str_wmsp4 = txtspbh4.Text
        LOA_Int_wmsp_gdlll_mode4 = IIf(chkgdlll4.Checked = True, 1, 0)
        LOA_sng_wmsp_ll_bfb4 = OC_DbFiledVal_Ret_DecimalVal(nudmll4.Value)
        write_sysinfo_simp_para("无码商品4", LOA_Str_wmsp4)
        write_sysinfo_simp_para("无码商品的固定利润率4", LOA_Int_wmsp_gdlll_mode4.ToString)
        write_sysinfo_simp_para("无码商品利润百分比4", LOA_sng_wmsp_ll_bfb4.ToString(OC_format_Num))
        '5
        LOA_Str_wmsp5 = txtspbh5.Text
        LOA_Int_wmsp_gdlll_mode5 = IIf(chkgdlll5.Checked = True, 1, 0)
        LOA_sng_wmsp_ll_bfb5 = OC_DbFiledVal_Ret_DecimalVal(nudmll5.Value)
        write_sysinfo_simp_para("无码商品5", LOA_Str_wmsp5)
        write_sysinfo_simp_para("无码商品的固定利润率5", LOA_Int_wmsp_gdlll_mode5.ToString)
        write_sysinfo_simp_para("无码商品利润百分比5", LOA_sng_wmsp_ll_bfb5.ToString(OC_format_Num))

        MessageBox.Show("设置已保存!")

    End Sub

    ''' <summary>
    ''' Clears every row before reading, so a row whose stored code is empty shows blank controls.
    ''' Disp_Spinfo runs for each loaded code, so a stored code that no longer exists pops a message
    ''' and is blanked in the textbox, while the global keeps it until Save.
    ''' </summary>
    Private Sub frmset_wmsp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtspbh1.Text = "" : lbspinfo1.Text = ""
        txtspbh2.Text = "" : lbspinfo2.Text = ""
        txtspbh3.Text = "" : lbspinfo3.Text = ""
        txtspbh4.Text = "" : lbspinfo4.Text = ""
        txtspbh5.Text = "" : lbspinfo5.Text = ""

        ' Must run before the rows are filled, since everything below copies from the globals it
        ' sets.
        Call Read_sysinfo() '读取系统信息

        txtspbh1.Text = LOA_Str_wmsp : Disp_Spinfo(txtspbh1, lbspinfo1) : chkgdlll1.Checked = IIf(LOA_Int_wmsp_gdlll_mode = 0, False, True)
        ' Setting NumericUpDown.Value outside Minimum..Maximum throws, so the stored percentage is
        ' clamped first. If Maximum were 100, a stored 150 would become 100. The clamp also
        ' overwrites the global itself.
        If LOA_sng_wmsp_ll_bfb < Me.nudmll1.Minimum Then LOA_sng_wmsp_ll_bfb = Me.nudmll1.Minimum
        If LOA_sng_wmsp_ll_bfb > Me.nudmll1.Maximum Then LOA_sng_wmsp_ll_bfb = Me.nudmll1.Maximum

        nudmll1.Value = LOA_sng_wmsp_ll_bfb

        ' Rows 2 to 5 repeat row 1's load, clamp and assign sequence with their own globals and
        ' controls.
        txtspbh2.Text = LOA_Str_wmsp2 : Disp_Spinfo(txtspbh2, lbspinfo2) : chkgdlll2.Checked = IIf(LOA_Int_wmsp_gdlll_mode2 = 0, False, True)
        If LOA_sng_wmsp_ll_bfb2 < Me.nudmll2.Minimum Then LOA_sng_wmsp_ll_bfb2 = Me.nudmll2.Minimum
        If LOA_sng_wmsp_ll_bfb2 > Me.nudmll2.Maximum Then LOA_sng_wmsp_ll_bfb2 = Me.nudmll2.Maximum
        nudmll2.Value = LOA_sng_wmsp_ll_bfb2

        txtspbh3.Text = LOA_Str_wmsp3 : Disp_Spinfo(txtspbh3, lbspinfo3) : chkgdlll3.Checked = IIf(LOA_Int_wmsp_gdlll_mode3 = 0, False, True)
        If LOA_sng_wmsp_ll_bfb3 < Me.nudmll3.Minimum Then LOA_sng_wmsp_ll_bfb3 = Me.nudmll3.Minimum
        If LOA_sng_wmsp_ll_bfb3 > Me.nudmll3.Maximum Then LOA_sng_wmsp_ll_bfb3 = Me.nudmll3.Maximum
        nudmll3.Value = LOA_sng_wmsp_ll_bfb3


        txtspbh4.Text = LOA_Str_wmsp4 : Disp_Spinfo(txtspbh4, lbspinfo4) : chkgdlll4.Checked = IIf(LOA_Int_wmsp_gdlll_mode4 = 0, False, True)
        If LOA_sng_wmsp_ll_bfb4 < Me.nudmll4.Minimum Then LOA_sng_wmsp_ll_bfb4 = Me.nudmll4.Minimum
        If LOA_sng_wmsp_ll_bfb4 > Me.nudmll4.Maximum Then LOA_sng_wmsp_ll_bfb4 = Me.nudmll4.Maximum
        nudmll4.Value = LOA_sng_wmsp_ll_bfb4

        txtspbh5.Text = LOA_Str_wmsp5 : Disp_Spinfo(txtspbh5, lbspinfo5) : chkgdlll5.Checked = IIf(LOA_Int_wmsp_gdlll_mode5 = 0, False, True)
        If LOA_sng_wmsp_ll_bfb5 < Me.nudmll5.Minimum Then LOA_sng_wmsp_ll_bfb5 = Me.nudmll5.Minimum
        If LOA_sng_wmsp_ll_bfb5 > Me.nudmll5.Maximum Then LOA_sng_wmsp_ll_bfb5 = Me.nudmll5.Maximum
        nudmll5.Value = LOA_sng_wmsp_ll_bfb5

    End Sub


End Class

Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>商品编码自动创建规则：是否使用、前置编码、流水号长度与当前流水号，保存到系统设置。</summary>
Public Class frmset_sp_auto_creat_spbh
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkuse As New CheckBox
    Friend WithEvents txtstart As New TextBox
    Friend WithEvents txtlength As New TextBox
    Friend WithEvents txtcurr As New TextBox
    Friend WithEvents lbsamp As New Label
    Friend WithEvents BtnSave As New Button
    Friend WithEvents Btnclose As New Button

    ''' <summary>
    ''' Lays the form out in code, then fills it from the settings.
    ''' </summary>
    Public Sub New()
        Text = "商品编码自动创建规则"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(340, 230)
        chkuse.Text = "使用自动创建商品编码"
        chkuse.Location = New Point(20, 15)
        chkuse.AutoSize = True
        Controls.Add(chkuse)
        Dim Y As Integer = 50
        ' Each Tuple pairs a label text with its box. Rows are 32 px apart from Y=50, so the boxes
        ' sit at 50, 82 and 114 and the sample label at Y=146.
        For Each Pair In {Tuple.Create("前置编码:", txtstart), Tuple.Create("流水号长度:", txtlength), Tuple.Create("当前流水号:", txtcurr)}
            Controls.Add(New Label With {.Text = Pair.Item1, .Location = New Point(20, Y + 4), .AutoSize = True})
            Pair.Item2.Location = New Point(120, Y)
            Pair.Item2.Width = 180
            Controls.Add(Pair.Item2)
            Y += 32
        Next
        lbsamp.Location = New Point(20, Y + 4)
        lbsamp.AutoSize = True
        Controls.Add(lbsamp)
        BtnSave.Text = "&S 保存"
        BtnSave.Location = New Point(150, 190)
        Btnclose.Text = "&X 关闭"
        Btnclose.Location = New Point(240, 190)
        Btnclose.DialogResult = DialogResult.Cancel
        Controls.Add(BtnSave)
        Controls.Add(Btnclose)
        CancelButton = Btnclose

        ' chkuse comes from the in-memory flag only. The three boxes below prefer the value stored
        ' in the system settings and fall back to the in-memory one.
        chkuse.Checked = (LOA_Int_SP_Auto_Creat_spbh_use = 1)
        txtstart.Text = Read_sysinfo_simp_para("商品编号自动创建前置编码")
        ' An empty stored prefix falls back to the in-memory prefix.
        If txtstart.Text = "" Then txtstart.Text = LOA_Str_SP_Auto_Creat_spbh_start
        txtlength.Text = LOA_Int_SP_Auto_Creat_spbh_LSH_length.ToString
        ' The stored length replaces the in-memory one only when it converts to a number above 0.
        ' A stored "8" wins; an empty or "0" entry keeps the current value.
        If OC_DbFiledVal_Ret_IntegetVal(Read_sysinfo_simp_para("商品编号自动创建流水号长度")) > 0 Then txtlength.Text = Read_sysinfo_simp_para("商品编号自动创建流水号长度")
        ' These Text assignments raise TextChanged, which runs Disp_Samp, so the sample line is
        ' already filled when the form opens.
        txtcurr.Text = LOA_Int_SP_Auto_Creat_spbh_curr_LSH.ToString
        If OC_DbFiledVal_Ret_IntegetVal(Read_sysinfo_simp_para("商品编号自动创建当前流水号")) > 0 Then txtcurr.Text = Read_sysinfo_simp_para("商品编号自动创建当前流水号")
    End Sub

    ''' <summary>示例：前置编码 88、长度 6、流水号 42 生成 88000042。</summary>
    Private Sub Disp_Samp(ByVal sender As Object, ByVal e As EventArgs) Handles txtstart.TextChanged, txtlength.TextChanged, txtcurr.TextChanged
        ' PadLeft only adds zeros. A 流水号 already longer than the length, e.g. 1234567 with length
        ' 6, is shown whole.
        lbsamp.Text = "下一个商品编码:" & txtstart.Text & OC_DbFiledVal_Ret_IntegetVal(txtcurr.Text).ToString.PadLeft(OC_DbFiledVal_Ret_IntegetVal(txtlength.Text), "0"c)
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        Dim Length As Integer = OC_DbFiledVal_Ret_IntegetVal(txtlength.Text)
        Dim Curr As Integer = OC_DbFiledVal_Ret_IntegetVal(txtcurr.Text)
        ' The length must be a number from 3 to 12: 2 is refused, while 3 and 12 are accepted.
        ' IsNumeric tests the raw text as well as the converted value.
        If Not IsNumeric(txtlength.Text) OrElse Length <= 2 OrElse Length > 12 Then
            MessageBox.Show("流水号长度要求录入 3 至 12 之间的整数！")
            txtlength.Focus() : Exit Sub
        End If
        ' The current serial must be above 0. The same two-way test applies here.
        If Not IsNumeric(txtcurr.Text) OrElse Curr <= 0 Then
            MessageBox.Show("当前流水号要求录入大于0的整数！")
            txtcurr.Focus() : Exit Sub
        End If
        ' The prefix is passed through OC_Str_Rules and put back into the box, so the sample line
        ' and the saved value match.
        txtstart.Text = OC_Str_Rules(txtstart.Text)
        ' The in-memory settings change first, so code that reads them in this run sees the new
        ' rule. The four writes below store the same values, with the flag written as "1" or "0".
        LOA_Int_SP_Auto_Creat_spbh_use = IIf(chkuse.Checked, 1, 0)
        LOA_Str_SP_Auto_Creat_spbh_start = txtstart.Text
        LOA_Int_SP_Auto_Creat_spbh_LSH_length = Length
        LOA_Int_SP_Auto_Creat_spbh_curr_LSH = Curr
        write_sysinfo_simp_para("商品编号自动创建使用", LOA_Int_SP_Auto_Creat_spbh_use.ToString)
        write_sysinfo_simp_para("商品编号自动创建前置编码", LOA_Str_SP_Auto_Creat_spbh_start)
        write_sysinfo_simp_para("商品编号自动创建流水号长度", Length.ToString)
        write_sysinfo_simp_para("商品编号自动创建当前流水号", Curr.ToString)
        ' Closes the dialog with OK for the caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

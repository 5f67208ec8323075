Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>商品录入窗口的默认值：新增商品时商品档案先填上这些值（保存在 新商品信息默认值）。</summary>
Public Class frmDOC_Default_Val
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbLb As New ComboBox
    Friend WithEvents CmbDw As New ComboBox
    Friend WithEvents TxtGgxh As New TextBox
    Friend WithEvents Cmbcd As New ComboBox
    Friend WithEvents cmbpp As New ComboBox
    Friend WithEvents Cmbhjh As New ComboBox
    Friend WithEvents Txtlszk As New TextBox
    Friend WithEvents Txtkcxx As New TextBox
    Friend WithEvents Txtkcsx As New TextBox
    Friend WithEvents Chkjfsp_flag As New CheckBox
    Friend WithEvents Chkcxsp_flag As New CheckBox
    Friend WithEvents Chktjsp_flag As New CheckBox
    Friend WithEvents ChkDxsp_Flag As New CheckBox
    Friend WithEvents BtnSave As New Button
    Friend WithEvents Btnclose As New Button
    ''' <summary>
    ''' SP carries the SpDefault record: Load reads it into the controls, and Save writes the
    ''' controls back into it before saving.
    ''' </summary>
    Private SP As New Class_SP

    Public Sub New()
        Text = "设置商品录入窗口的默认值"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(380, 420)
        Dim Y As Integer = 15
        ' Nine label/control rows are stacked 30 pixels apart from Y = 15, leaving Y at 285. The
        ' check boxes below therefore sit at 290, at X = 20, 105, 190 and 275.
        For Each Pair In {Tuple.Create("类别:", CType(CmbLb, Control)), Tuple.Create("单位:", CType(CmbDw, Control)), Tuple.Create("规格型号:", CType(TxtGgxh, Control)),
                          Tuple.Create("产地:", CType(Cmbcd, Control)), Tuple.Create("品牌:", CType(cmbpp, Control)), Tuple.Create("货架号:", CType(Cmbhjh, Control)),
                          Tuple.Create("零售折扣:", CType(Txtlszk, Control)), Tuple.Create("库存下限:", CType(Txtkcxx, Control)), Tuple.Create("库存上限:", CType(Txtkcsx, Control))}
            Controls.Add(New Label With {.Text = Pair.Item1, .Location = New Point(20, Y + 4), .AutoSize = True})
            Pair.Item2.Location = New Point(110, Y)
            Pair.Item2.Width = 240
            Controls.Add(Pair.Item2)
            Y += 30
        Next
        Dim X As Integer = 20
        For Each Pair In {Tuple.Create("积分商品", Chkjfsp_flag), Tuple.Create("促销商品", Chkcxsp_flag), Tuple.Create("特价商品", Chktjsp_flag), Tuple.Create("代销商品", ChkDxsp_Flag)}
            Pair.Item2.Text = Pair.Item1
            Pair.Item2.Location = New Point(X, Y + 5)
            Pair.Item2.AutoSize = True
            Controls.Add(Pair.Item2)
            X += 85
        Next
        BtnSave.Text = "&S 保存"
        BtnSave.Location = New Point(190, 380)
        Btnclose.Text = "&X 关闭"
        Btnclose.Location = New Point(280, 380)
        ' Close ends the dialog with Cancel and never saves; CancelButton also maps Esc to it.
        ' BtnSave has no DialogResult, so it closes the dialog only when saving succeeds.
        Btnclose.DialogResult = DialogResult.Cancel
        Controls.Add(BtnSave)
        Controls.Add(Btnclose)
        CancelButton = Btnclose
    End Sub

    Private Sub frmDOC_Default_Val_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The lists are filled before the saved default is put into Text, so the drop-downs
        ' already offer existing values when the window shows.
        Fill_Splb(CmbLb)
        Mdl_填充.Fill_Dw(CmbDw)
        Mdl_填充.Fill_Cd(Cmbcd)
        Mdl_填充.Fill_Pp(cmbpp)
        For Each S As String In Mdl_填充.Read_Lb_List(Set_info_OR_LB_Val.Info_Sphjh_LC)
            Cmbhjh.Items.Add(S)
        Next
        SP.SP_Init(SP.SpDefault)
        SP.SP_Read_Deafult()
        With SP.SpDefault
            CmbLb.Text = .Lb
            CmbDw.Text = .Dw
            TxtGgxh.Text = .Ggxh
            Cmbcd.Text = .Cd
            cmbpp.Text = .Pp
            Cmbhjh.Text = .Hjh
            ' Numbers are shown in the program's discount and quantity formats, which the checks
            ' in BtnSave_Click must accept again on save.
            Txtlszk.Text = .Lszk.ToString(OC_format_ZK_Xsd)
            Txtkcxx.Text = .KcXx.ToString(OC_format_Num)
            Txtkcsx.Text = .KcSx.ToString(OC_format_Num)
            Chkjfsp_flag.Checked = .Jfsp_Flag
            Chkcxsp_flag.Checked = .Cxsp_Flag
            Chktjsp_flag.Checked = .Tjsp_Flag
            ChkDxsp_Flag.Checked = .Dxsp_Flag
        End With
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        ' All three numeric boxes are checked before SpDefault is touched. A failure focuses the
        ' bad box and leaves the record unchanged, and the CDec calls below rely on these checks
        ' having passed.
        If Not Check_TextBox_To_ZK(Txtlszk) Then Txtlszk.Focus() : Exit Sub
        If Not Check_TextBox_To_Decimal(Txtkcxx) Then Txtkcxx.Focus() : Exit Sub
        If Not Check_TextBox_To_Decimal(Txtkcsx) Then Txtkcsx.Focus() : Exit Sub
        With SP.SpDefault
            .Lb = OC_Str_Rules(CmbLb.Text)
            .Dw = OC_Str_Rules(CmbDw.Text)
            .Ggxh = OC_Str_Rules(TxtGgxh.Text)
            .Cd = OC_Str_Rules(Cmbcd.Text)
            .Pp = OC_Str_Rules(cmbpp.Text)
            .Hjh = OC_Str_Rules(Cmbhjh.Text)
            .Lszk = CDec(Txtlszk.Text)
            .KcXx = CDec(Txtkcxx.Text)
            .KcSx = CDec(Txtkcsx.Text)
            .Jfsp_Flag = Chkjfsp_flag.Checked
            .Cxsp_Flag = Chkcxsp_flag.Checked
            .Tjsp_Flag = Chktjsp_flag.Checked
            .Dxsp_Flag = ChkDxsp_Flag.Checked
        End With
        ' The dialog closes with OK only when SP_Save_Deafult returns True; otherwise it stays
        ' open with the edited values.
        If SP.SP_Save_Deafult() Then Me.DialogResult = DialogResult.OK
    End Sub
End Class

Option Compare Text

''' <summary>
''' 录入会员卡号: the POS asks for the member's card here (btnhyk, 更改会员密码). A partial card
''' (or with 前台零售会员卡号模糊查找 on, a name or phone) is looked up through Class_hy.Get_Simp_Hykh.
''' 确定 returns DialogResult.OK with the card in txthykh only for a card that may be used: an unknown
''' or stopped card is refused, and for 消费 also a card outside its 消费时间, with its 消费次数 used up,
''' or of another store; with Pass_Flag a member who has a password must type it.
''' </summary>
Public Class frmhyxx_GetHykh
    Inherits Form

    Public WithEvents txthykh As New TextBox With {.Width = 200}
    Public WithEvents txtpass As New TextBox With {.Width = 200, .PasswordChar = "*"c}
    Public lbinfo As New Label With {.AutoSize = True}
    Public WithEvents BtnSelect_hykh As New Button With {.Text = "查找", .Width = 60}
    Public WithEvents btnok As New Button With {.Text = "确定", .Width = 90}
    Public WithEvents btncancel As New Button With {.Text = "取消", .Width = 90}
    Private HY As New Class_hy
    Private Check_Flag As Boolean
    Private Ywlx As String
    Private Pass_Flag As Boolean
    Private Null_Allow As Boolean

    ''' <summary>
    ''' Check_Flag: check the card before returning it; Ywlx: what the card is used for (消费 adds the
    ''' member's spending limits); Pass_Flag: ask the password of a member who has one; Null_Allow:
    ''' an empty card is returned (the POS then drops the member).
    ''' </summary>
    Public Sub New(ByVal Check_Flag As Boolean, ByVal Ywlx As String, ByVal Pass_Flag As Boolean, ByVal Null_Allow As Boolean)
        Me.Check_Flag = Check_Flag
        Me.Ywlx = Ywlx
        Me.Pass_Flag = Pass_Flag
        Me.Null_Allow = Null_Allow
        Text = "录入会员卡号"
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(400, 170)
        Dim Pan As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 3, .Padding = New Padding(10)}
        Pan.Controls.Add(New Label With {.Text = "会员卡号:", .AutoSize = True, .Anchor = AnchorStyles.Left})
        Pan.Controls.Add(txthykh)
        Pan.Controls.Add(BtnSelect_hykh)
        Pan.Controls.Add(New Label With {.Text = "密码:", .AutoSize = True, .Anchor = AnchorStyles.Left, .Visible = Pass_Flag})
        Pan.Controls.Add(txtpass)
        Pan.Controls.Add(New Label)
        Pan.Controls.Add(lbinfo)
        Pan.SetColumnSpan(lbinfo, 3)
        txtpass.Visible = Pass_Flag
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Btn_Pan.Controls.AddRange(New Control() {btncancel, btnok})
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
        CancelButton = btncancel
    End Sub

    Private Sub frmhyxx_GetHykh_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Loc_Int_Sound_Use = 1 Then PlaySound_Text(Loc_Str_Soundext_Hy_input_hykh)
        txthykh.Focus()
    End Sub

    Private Sub BtnSelect_hykh_Click(sender As Object, e As EventArgs) Handles BtnSelect_hykh.Click
        txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, IIf(LOC_Int_QTLS_HYKH_find = 1, "综合查询", "卡号"))
        Disp_Hyxx()
        txthykh.Focus()
    End Sub

    ''' <summary>Shows the member of the card typed (the POS's member line), "" for none.</summary>
    Private Sub Disp_Hyxx()
        lbinfo.Text = HY.Get_Hy_Disp_Qtls_Info(txthykh.Text)
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        txthykh.Text = Trim(txthykh.Text)
        If txthykh.Text = "" Then
            If Null_Allow Then DialogResult = DialogResult.OK : Exit Sub
            MessageBox.Show("请录入会员卡号！")
            Exit Sub
        End If
        If Check_Flag Then
            If Not HY.is_Exist_hykh(txthykh.Text) Then
                txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, IIf(LOC_Int_QTLS_HYKH_find = 1, "综合查询", "卡号"))
            End If
            Disp_Hyxx()
            If Not Check_Hykh() Then
                txthykh.Focus()
                Exit Sub
            End If
        End If
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Whether the card in txthykh may be used, after a message when not.</summary>
    Private Function Check_Hykh() As Boolean
        If Not HY.HY_Read(txthykh.Text, True) Then Return False
        With HY.Hyxx
            If .Stop_Flag Then
                MessageBox.Show("会员卡号:" & .Hykh & " 已被停用，不可以使用！")
                Return False
            End If
            If Ywlx = "消费" Then
                If .Xfsj_Flag AndAlso (Now < .Xfsj_Start OrElse Now > .Xfsj_End) Then
                    MessageBox.Show("会员卡号:" & .Hykh & " 只能在 " & .Xfsj_Start.ToString(OC_format_DateTime) & " 至 " & .Xfsj_End.ToString(OC_format_DateTime) & " 之间消费！")
                    Return False
                End If
                If .Xfcs_Flag AndAlso .Xfcs_AlreadyUse >= .Xfcs Then
                    MessageBox.Show("会员卡号:" & .Hykh & " 的消费次数(" & .Xfcs & "次)已经用完！")
                    Return False
                End If
                If Not HY.HY_check_sotrename_allow_use(.Hykh, True) Then Return False
            End If
            If Pass_Flag AndAlso .Pass <> "" AndAlso .Pass_Check_Mode = HY.Hy_Pass_Check_Mode.Pass AndAlso txtpass.Text <> .Pass Then
                If Loc_Int_Sound_Use = 1 Then PlaySound_Text(Loc_Str_Soundext_Hy_input_pass_err)
                MessageBox.Show("会员卡密码验证失败！")
                txtpass.Text = ""
                Return False
            End If
        End With
        Return True
    End Function

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>Enter in the card box goes on to the password when the member has one, else confirms.</summary>
    Private Sub txthykh_KeyDown(sender As Object, e As KeyEventArgs) Handles txthykh.KeyDown, txtpass.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True
        If sender Is txthykh AndAlso txtpass.Visible AndAlso HY.HY_Read(txthykh.Text, False) AndAlso HY.Hyxx.Pass <> "" AndAlso HY.Hyxx.Pass_Check_Mode = HY.Hy_Pass_Check_Mode.Pass Then
            Disp_Hyxx()
            If Loc_Int_Sound_Use = 1 Then PlaySound_Text(Loc_Str_Soundext_Hy_input_pass)
            txtpass.Focus()
        Else
            btnok.PerformClick()
        End If
    End Sub
End Class

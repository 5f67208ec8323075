Option Compare Text

''' <summary>
''' 更改会员密码: the new password of a member card, typed twice; 确定 writes it to 会员信息.卡密码
''' when both agree and returns DialogResult.OK. The POS opens it for the card frmhyxx_GetHykh gave.
''' </summary>
Public Class frmhyxx_Input_New_Pass
    Inherits Form

    ''' <summary>
    ''' Shows the card number followed by the member's name.
    ''' </summary>
    Public lbhykh As New Label With {.AutoSize = True}
    Public WithEvents txtpass1 As New TextBox With {.Width = 200, .PasswordChar = "*"c}
    Public WithEvents txtpass2 As New TextBox With {.Width = 200, .PasswordChar = "*"c}
    Public WithEvents btnok As New Button With {.Text = "确定", .Width = 90}
    Public WithEvents btncancel As New Button With {.Text = "取消", .Width = 90}
    ''' <summary>
    ''' The card fixed at construction. The update and the log entry both use it.
    ''' </summary>
    Private Hykh As String

    Public Sub New(ByVal Hykh As String)
        Me.Hykh = Hykh
        Text = "更改会员密码"
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(360, 150)
        Dim Pan As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(10)}
        ' Each pair adds a label and then its control. With two columns, each pair fills one row.
        For Each P As Object() In {New Object() {"会员:", lbhykh}, New Object() {"新密码:", txtpass1}, New Object() {"再次录入新密码:", txtpass2}}
            Pan.Controls.Add(New Label With {.Text = P(0), .AutoSize = True, .Anchor = AnchorStyles.Left})
            Pan.Controls.Add(P(1))
        Next
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        ' With RightToLeft flow, btncancel is added first and lands at the far right, with btnok
        ' to its left.
        Btn_Pan.Controls.AddRange(New Control() {btncancel, btnok})
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
        ' Esc cancels. There is no AcceptButton, because Enter is handled in txtpass_KeyDown.
        CancelButton = btncancel
        ' HY_Read_xm supplies the name shown beside the card number.
        lbhykh.Text = Hykh & "  " & New Class_hy().HY_Read_xm(Hykh)
    End Sub

    ''' <summary>
    ''' The spoken prompt plays only when Loc_Int_Sound_Use is 1. The cursor starts in the first
    ''' box.
    ''' </summary>
    Private Sub frmhyxx_Input_New_Pass_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Loc_Int_Sound_Use = 1 Then PlaySound_Text(Loc_Str_Soundext_Hy_chgpass_1th)
        txtpass1.Focus()
    End Sub

    ''' <summary>Enter in the first box asks for the password again, in the second confirms.</summary>
    Private Sub txtpass_KeyDown(sender As Object, e As KeyEventArgs) Handles txtpass1.KeyDown, txtpass2.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Suppressing the key stops Enter from being processed further by the text box itself.
        e.SuppressKeyPress = True
        If sender Is txtpass1 Then
            If Loc_Int_Sound_Use = 1 Then PlaySound_Text(Loc_Str_Soundext_Hy_chgpass_2th)
            txtpass2.Focus()
        Else
            btnok.PerformClick()
        End If
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        ' Under Option Compare Text this comparison ignores case, so "Abc" and "abc" count as the
        ' same. Two empty boxes also agree, which writes an empty password.
        If txtpass1.Text <> txtpass2.Text Then
            If Loc_Int_Sound_Use = 1 Then PlaySound_Text(Loc_Str_Soundext_Hy_2th_pass_no_samp)
            MessageBox.Show("两次录入的新密码不一致，请重新录入！")
            txtpass1.Text = "" : txtpass2.Text = ""
            txtpass1.Focus()
            Exit Sub
        End If
        Try
            ' A result of 0 is taken to mean that no row has this card. A database exception is
            ' shown, and the dialog stays open in both cases.
            If CNmain.RunSql_Para("update 会员信息 set 卡密码=? where 会员卡号=?", txtpass1.Text, Hykh) = 0 Then
                MessageBox.Show("会员卡号:" & Hykh & " 不存在！")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("更改会员密码失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        ' The log entry and the success sound follow only a completed update.
        Sysrec_Add(Now, OC_Curr_Gh, "更改会员密码,会员卡号:" & Hykh)
        If Loc_Int_Sound_Use = 1 Then PlaySound_Text(Loc_Str_Soundext_Hy_chgpass_success)
        MessageBox.Show("会员密码已更改！")
        ' Setting OK closes the dialog and tells the caller that the password changed.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class

Option Compare Text
''' <summary>
''' 锁屏: covers the screen until the current employee (OC_Curr_Gh) enters his password; it can't be
''' closed otherwise.
''' </summary>
Public Class frmqt_LockScreen
    Inherits Form

    Public txtpass As New TextBox
    Public WithEvents btnok As New Button
    ''' <summary>
    ''' Set only after a correct password. Until then, the FormClosing handler cancels every close,
    ''' whether from Alt+F4, Close or anything else.
    ''' </summary>
    Private Unlock_Flag As Boolean = False

    Public Sub New()
        Me.Text = "锁屏"
        Me.FormBorderStyle = FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.BackColor = Color.Black
        Me.ForeColor = Color.White
        Dim Pan As New Panel With {.Size = New Size(360, 150), .Anchor = AnchorStyles.None}
        ' The prompt names the employee number whose password is asked, the same OC_Curr_Gh that
        ' btnok_Click looks up.
        Pan.Controls.Add(New Label With {.Text = "屏幕已锁定，请录入工号 " & OC_Curr_Gh & " 的密码解锁", .Location = New Point(10, 15), .Size = New Size(340, 24)})
        Pan.Controls.Add(New Label With {.Text = "密码:", .Location = New Point(10, 58), .AutoSize = True})
        txtpass.PasswordChar = "*"c
        txtpass.SetBounds(70, 55, 180, 24)
        btnok.Text = "解锁" : btnok.SetBounds(260, 52, 80, 28) : btnok.ForeColor = Color.Black : btnok.BackColor = SystemColors.Control
        Pan.Controls.AddRange(New Control() {txtpass, btnok})
        Me.Controls.Add(Pan)
        Me.AcceptButton = btnok
        ' The panel is centred in Shown because the maximized client size is known only then.
        ' Anchor None keeps it in the middle if the size changes later.
        AddHandler Me.Shown, Sub()
                                 Pan.Location = New Point((Me.ClientSize.Width - Pan.Width) \ 2, (Me.ClientSize.Height - Pan.Height) \ 2)
                                 txtpass.Focus()
                             End Sub
        ' Cancels any close while Unlock_Flag is False.
        AddHandler Me.FormClosing, Sub(s, e) e.Cancel = Not Unlock_Flag
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        ' The password is read for the current employee number through a parameter, not text
        ' joined into the SQL.
        Dim Pass As Object = CNmain.RunSql_Para_Scalar("select 密码 from 员工信息 where 工号=?", OC_Curr_Gh)
        ' A missing employee row (Nothing) and a different password are both refused. Under Option
        ' Compare Text this comparison ignores case.
        If Pass Is Nothing OrElse OC_DbFiledVal_Ret_StrVal(Pass) <> txtpass.Text Then
            MessageBox.Show("密码不正确！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtpass.Text = ""
            txtpass.Focus()
            Exit Sub
        End If
        ' The flag must be set before DialogResult, because setting DialogResult closes the form
        ' and FormClosing would otherwise cancel it.
        Unlock_Flag = True
        ' The unlock is logged under the employee number.
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-解除锁屏")
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

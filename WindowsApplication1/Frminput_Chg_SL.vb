Option Compare Text
''' <summary>
''' 调整单据表格中的数量：对全部行（OptRow_All）或选中行，把数量改为录入值（OptSL_New）、加上录入值
''' （OptSL_Add）或乘以录入值（OptSL_x）。录入值 TxtSL 必须是数字才返回 OK。
''' </summary>
Public Class Frminput_Chg_SL
    Inherits Form

    Friend OptRow_All As New RadioButton
    Friend OptRow_Sel As New RadioButton
    Friend OptSL_New As New RadioButton
    Friend OptSL_Add As New RadioButton
    Friend OptSL_x As New RadioButton
    Friend TxtSL As New TextBox
    Friend WithEvents Btnok As New Button
    Friend WithEvents Btncancel As New Button

    Sub New()
        Me.Text = "调整数量"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(360, 210)
        ' Each GroupBox is its own radio group, so one row choice and one mode are checked at a
        ' time. The defaults set below are selected rows and 改为.
        Dim GrpRow As New GroupBox With {.Text = "调整的行", .Bounds = New Rectangle(10, 10, 340, 50)}
        OptRow_Sel.Text = "选中的行" : OptRow_Sel.SetBounds(15, 20, 120, 22) : OptRow_Sel.Checked = True
        OptRow_All.Text = "全部行" : OptRow_All.SetBounds(170, 20, 120, 22)
        GrpRow.Controls.AddRange(New Control() {OptRow_Sel, OptRow_All})
        Dim GrpSL As New GroupBox With {.Text = "调整方式", .Bounds = New Rectangle(10, 65, 340, 50)}
        OptSL_New.Text = "改为" : OptSL_New.SetBounds(15, 20, 90, 22) : OptSL_New.Checked = True
        OptSL_Add.Text = "加上" : OptSL_Add.SetBounds(120, 20, 90, 22)
        OptSL_x.Text = "乘以" : OptSL_x.SetBounds(225, 20, 90, 22)
        GrpSL.Controls.AddRange(New Control() {OptSL_New, OptSL_Add, OptSL_x})
        Dim Lb As New Label With {.Text = "数量:", .AutoSize = True, .Location = New Point(15, 133)}
        TxtSL.SetBounds(70, 130, 150, 20)
        ' Btnok has no DialogResult of its own, so the dialog stays open until Btnok_Click accepts
        ' the text.
        Btnok.Text = "确定" : Btnok.SetBounds(150, 168, 90, 32)
        Btncancel.Text = "取消" : Btncancel.SetBounds(255, 168, 90, 32)
        Btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {GrpRow, GrpSL, Lb, TxtSL, Btnok, Btncancel})
        ' Enter runs Btnok_Click, so the numeric check applies there too. Esc returns Cancel
        ' without any check.
        Me.AcceptButton = Btnok
        Me.CancelButton = Btncancel
    End Sub

    Private Sub Btnok_Click(sender As Object, e As EventArgs) Handles Btnok.Click
        ' IsNumeric is the only check: "0", "-2" and "1.5" all pass, and empty text fails.
        If Not IsNumeric(TxtSL.Text) Then
            MsgBox("数量要求录入数字格式！")
            ' Focus goes back to the box so the value can be corrected and confirmed again.
            TxtSL.Focus()
            Exit Sub
        End If
        ' Setting OK closes the modal dialog. The caller then reads the checked options and TxtSL.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

Option Compare Text
''' <summary>
''' The transfer line's quantity dialogs (frmkczc_input_nojssl, frmkczc_input_recsl_jssl): a fixed
''' dialog with the line's description (lbspxx), OK and Cancel. OK closes it only while every
''' quantity box holds a number.
''' </summary>
Public Class frmkczc_input_dlg
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbspxx As New Label With {.AutoSize = True, .Location = New Point(12, 12)}
    Friend WithEvents btnok As New Button With {.Text = "确定", .Width = 75}
    Friend WithEvents btncancel As New Button With {.Text = "取消", .Width = 75, .DialogResult = DialogResult.Cancel}
    Private Sl_Boxes() As TextBox = {}

    ''' <summary>
    ''' Lays the dialog out: lbspxx, then Ctls, then OK at Ok_Pos and Cancel 90 to its right.
    ''' Sl_Txts are the boxes OK checks.
    ''' </summary>
    Protected Sub Init_Dlg(ByVal Title As String, ByVal Client As Size, ByVal Ok_Pos As Point, ByVal Ctls() As Control, ByVal Sl_Txts() As TextBox)
        Me.Text = Title
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = Client
        btnok.Location = Ok_Pos
        btncancel.Location = New Point(Ok_Pos.X + 90, Ok_Pos.Y)
        Me.Controls.Add(lbspxx)
        Me.Controls.AddRange(Ctls)
        Me.Controls.AddRange({btnok, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
        Sl_Boxes = Sl_Txts
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        For Each T As TextBox In Sl_Boxes
            If Not IsNumeric(T.Text) Then
                MsgBox("请录入正确的数量！")
                Exit Sub
            End If
        Next
        DialogResult = DialogResult.OK
    End Sub
End Class

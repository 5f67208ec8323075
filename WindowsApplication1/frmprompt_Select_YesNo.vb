Option Compare Text
''' <summary>
''' A question with 是 / 否 (and 帮助 when a help topic is given): the caller puts the question in
''' lbtext and reads DialogResult.Yes or No.
''' </summary>
Public Class frmprompt_Select_YesNo
    Inherits System.Windows.Forms.Form

    Private Help_Topic As String
    Friend lbtext As New Label
    Friend WithEvents BtnYes As New Button
    Friend WithEvents BtnNo As New Button
    Friend WithEvents BtnHelp As New Button

    Public Sub New(ByVal Help_Topic As String)
        Me.Help_Topic = Help_Topic
        Me.Text = "提示"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(460, 170)
        lbtext.SetBounds(15, 15, 430, 100)
        BtnHelp.Text = "帮助"
        BtnHelp.SetBounds(15, 128, 80, 28)
        BtnHelp.Visible = (Help_Topic <> "")
        BtnYes.Text = "&Y 是"
        BtnYes.SetBounds(270, 128, 85, 28)
        BtnYes.DialogResult = DialogResult.Yes
        BtnNo.Text = "&N 否"
        BtnNo.SetBounds(360, 128, 85, 28)
        BtnNo.DialogResult = DialogResult.No
        Me.Controls.AddRange({lbtext, BtnHelp, BtnYes, BtnNo})
        Me.AcceptButton = BtnYes
        Me.CancelButton = BtnNo
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        Show_Help(Help_Topic)
    End Sub
End Class

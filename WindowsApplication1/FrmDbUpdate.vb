Option Compare Text
''' <summary>Shown while Mdl_软件更新 upgrades the databases.</summary>
Public Class FrmDbUpdate
    Inherits System.Windows.Forms.Form
    Friend WithEvents Label1 As New System.Windows.Forms.Label

    ''' <summary>
    ''' With no control box and a fixed dialog border, the user cannot close or resize the window
    ''' from its title bar. The docked label keeps the text centred.
    ''' </summary>
    Public Sub New()
        Label1.Text = "正在升级数据库，请稍候..."
        Label1.Dock = DockStyle.Fill
        Label1.TextAlign = ContentAlignment.MiddleCenter
        Controls.Add(Label1)
        ClientSize = New Size(320, 80)
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "数据库升级"
    End Sub
End Class

''' <summary>
''' The first-run steps, opened after an import: a button for each setting to look at again, and
''' 完成. With Close_Exit_System_Flag the program ends when this window closes, so that it is
''' started again on the imported data.
''' </summary>
Public Class FrmFirstRun
    Inherits System.Windows.Forms.Form
    Public Close_Exit_System_Flag As Boolean = False
    Friend WithEvents btnset As New Button With {.Text = "系统设置", .Size = New Size(160, 36)}
    Friend WithEvents btnok As New Button With {.Text = "完成", .Size = New Size(160, 36)}

    Public Sub New()
        Text = "首次运行"
        ClientSize = New Size(520, 200)
        StartPosition = FormStartPosition.CenterScreen
        Dim Steps As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .Padding = New Padding(20)}
        Steps.Controls.AddRange({btnset, btnok})
        Controls.Add(Steps)
    End Sub

    Private Sub btnset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnset.Click
        Call New frmset().ShowDialog()
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        Close()
    End Sub

    Private Sub FrmFirstRun_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Close_Exit_System_Flag Then End
    End Sub
End Class

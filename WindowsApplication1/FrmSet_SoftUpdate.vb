Option Compare Text

''' <summary>
''' 软件更新: asks the update server set in the settings (软件更新地址, kept in the system
''' database) for the newest version of the program and tells whether it is newer than the one
''' running, with where to download it. Nothing is set by default.
''' </summary>
Public Class FrmSet_SoftUpdate
    Inherits Form

    Friend txturl As New TextBox
    Friend lbver As New Label With {.AutoSize = True}
    Friend lbinfo As New Label
    Friend WithEvents btncheck As New Button With {.Text = "检查更新"}
    Friend WithEvents btnclose As New Button With {.Text = "关闭"}

    Public Sub New()
        Me.Name = "FrmSet_SoftUpdate"
        Me.Text = "软件更新"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(460, 200)
        Me.Controls.Add(New Label With {.Text = "更新服务器:", .Location = New Point(12, 16), .AutoSize = True})
        txturl.SetBounds(90, 12, 356, 22)
        lbver.Location = New Point(12, 46)
        lbinfo.SetBounds(12, 72, 434, 80)
        btncheck.SetBounds(270, 160, 86, 28) : btnclose.SetBounds(362, 160, 86, 28)
        Me.Controls.AddRange(New Control() {txturl, lbver, lbinfo, btncheck, btnclose})
        Me.CancelButton = btnclose
        txturl.Text = Read_gsxx_simp_para("软件更新地址")
        lbver.Text = "当前版本: " & My.Application.Info.Version.ToString
    End Sub

    ''' <summary>
    ''' GETs the server's newest release (JSON ver, url, remark) for this version and compares it;
    ''' the address is kept in the settings when it answers.
    ''' </summary>
    Private Sub btncheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncheck.Click
        If Trim(txturl.Text) = "" Then
            lbinfo.Text = "没有设置软件更新服务器的地址！"
            Exit Sub
        End If
        Try
            Dim Json As String
            Using Wc As New Net.WebClient With {.Encoding = System.Text.Encoding.UTF8}
                Json = Wc.DownloadString(Trim(txturl.Text) & "?opertype=get_newver&ver=" & Uri.EscapeDataString(My.Application.Info.Version.ToString))
            End Using
            write_gsxx_simp_para("软件更新地址", Trim(txturl.Text))
            Dim J As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(Json)
            Dim New_Ver As New Version(J.Value(Of String)("ver"))
            If New_Ver > My.Application.Info.Version Then
                lbinfo.Text = "发现新版本: " & New_Ver.ToString & vbCrLf & J.Value(Of String)("remark") & vbCrLf & "下载地址: " & J.Value(Of String)("url")
            Else
                lbinfo.Text = "您使用的已是最新版本！"
            End If
        Catch ex As Exception
            lbinfo.Text = "检查更新失败！" & vbCrLf & ex.Message
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class

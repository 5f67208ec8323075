Option Compare Text

''' <summary>关于: the program's name and version, the database's version (版本表) and the company it is set up for.</summary>
Public Class frmabout
    Inherits Form

    Friend lbinfo As New Label
    Friend WithEvents btnok As New Button

    Public Sub New()
        Me.Name = "frmabout"
        Me.Text = "关于"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(380, 200)
        ' Db_Ver stays empty when the query fails. The empty Catch lets the window open anyway,
        ' for example with a database that has no 版本表.
        Dim Db_Ver As String = ""
        Try
            ' max(版本号) gives the highest version recorded, and a null result becomes text through
            ' OC_DbFiledVal_Ret_StrVal.
            Db_Ver = OC_DbFiledVal_Ret_StrVal(CNmain.RunSql_Para_Scalar("select max(版本号) from 版本表"))
        Catch ex As Exception
        End Try
        lbinfo.Text = My.Application.Info.Title & vbCrLf & vbCrLf &
            "程序版本: " & My.Application.Info.Version.ToString & vbCrLf &
            "数据库版本: " & Db_Ver & vbCrLf &
            "用户: " & LOC_Str_gsmc & vbCrLf & vbCrLf & My.Application.Info.Copyright
        lbinfo.SetBounds(20, 16, 340, 130)
        btnok.Text = "确定" : btnok.SetBounds(280, 160, 80, 28)
        Me.Controls.AddRange(New Control() {lbinfo, btnok})
        Me.AcceptButton = btnok
        ' The same button is both Accept and Cancel, so Enter and Esc both close the window.
        Me.CancelButton = btnok
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        Me.Close()
    End Sub
End Class

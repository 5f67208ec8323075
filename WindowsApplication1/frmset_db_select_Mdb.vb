Option Compare Text
Imports WindowsApplication1.MyVal
''' <summary>
''' Chooses the folder of the main Access database (wjjxc.mdb). OK stores the new settings with
''' write_gsxx once the database opens; panbak restores the main database from a backup file.
''' </summary>
Public Class frmset_db_select_Mdb
    ''' <summary>
    ''' Holds the database type passed in by the caller; it is copied into LOC_Str_DbType only after
    ''' the chosen main database opens.
    ''' </summary>
    Private New_DbType As String

    Public Sub New(ByVal NewDbType As String)
        InitializeComponent()
        New_DbType = NewDbType
        TxtDbPath.Text = LOC_Str_dbpath
    End Sub

    ''' <summary>
    ''' Trailing slashes or backslashes are trimmed before one backslash is added, so "C:\data\" and
    ''' "C:\data" both give "C:\data\" &amp; Main_Mdb_Filename.
    ''' </summary>
    Private Function Main_Mdb_PathFilename() As String
        Return TxtDbPath.Text.TrimEnd("\"c, "/"c) & "\" & Main_Mdb_Filename
    End Function

    Private Sub BtnSelectPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectPath.Click
        Dim dlg As New FolderBrowserDialog
        dlg.SelectedPath = TxtDbPath.Text
        ' Cancelling the folder dialog leaves the text box unchanged.
        If dlg.ShowDialog() = DialogResult.OK Then TxtDbPath.Text = dlg.SelectedPath
        dlg.Dispose()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' The test comes first, so a folder that fails leaves LOC_Str_DbType, LOC_Str_dbpath and
        ' the settings written by write_gsxx untouched.
        If Test_Link_Mdb(Main_Mdb_PathFilename) = False Then
            MessageBox.Show("打开主数据库失败，请检查是否存在此文件: " & vbCrLf & Main_Mdb_PathFilename(), "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        LOC_Str_DbType = New_DbType
        LOC_Str_dbpath = TxtDbPath.Text
        write_gsxx()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnrestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrestore.Click
        If Test_Link_Mdb(TxtBakFile.Text) = False Then
            MessageBox.Show("备份文件无法打开！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("恢复将覆盖当前的主数据库，您确认吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' The main connection is closed before the copy overwrites its file, and it is not
        ' reopened here.
        CNmain.Close()
        ' The target is built from the text box as it stands, even if OK was never pressed, and
        ' True lets Copy replace the existing file.
        IO.File.Copy(TxtBakFile.Text, Main_Mdb_PathFilename, True)
        MessageBox.Show("恢复成功！", "成功", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class

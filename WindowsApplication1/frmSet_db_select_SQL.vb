Option Compare Text
''' <summary>
''' Sets the SQL Server that holds the main database. OK stores the new settings with write_gsxx
''' once the server answers.
''' </summary>
Public Class frmSet_db_select_SQL
    ''' <summary>
    ''' The database type chosen by the caller reaches LOC_Str_DbType only after the connection test
    ''' passes.
    ''' </summary>
    Private New_DbType As String

    Public Sub New(ByVal NewDbType As String)
        InitializeComponent()
        New_DbType = NewDbType
        ' The boxes start with the current connection settings.
        TxtSQLServerName.Text = LOC_Str_SQLServerName
        TxtSQLDBname.Text = LOC_Str_SQLDBname
        TxtSQLUsername.Text = LOC_Str_SQLUsername
        TxtSQLPassword.Text = LOC_Str_SQLPassword
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' The values are tested as typed, without trimming. A failed test leaves every setting
        ' unchanged and keeps the dialog open.
        If Test_Link_SQL(TxtSQLServerName.Text, TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text) = False Then
            MessageBox.Show("SQL数据库连接失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The program's globals take the new values only after the test succeeds, and all five are
        ' set before write_gsxx is called.
        LOC_Str_DbType = New_DbType
        LOC_Str_SQLServerName = TxtSQLServerName.Text
        LOC_Str_SQLDBname = TxtSQLDBname.Text
        LOC_Str_SQLUsername = TxtSQLUsername.Text
        LOC_Str_SQLPassword = TxtSQLPassword.Text
        write_gsxx()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        ' Cancel leaves all settings as they were.
        DialogResult = DialogResult.Cancel
    End Sub
End Class

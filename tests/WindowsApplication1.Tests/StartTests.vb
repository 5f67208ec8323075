Option Compare Text
Imports System.IO
Imports WindowsApplication1.MyVal

''' <summary>The start's steps, on databases made from the shipped schema.</summary>
Public Class StartTests
    <Fact>
    Public Sub Start_opens_both_databases_and_reads_the_settings()
        ' Open_Dbs makes fresh system and main databases from the schema scripts in a new
        ' temporary folder and runs the start's steps, so both connections are open before
        ' anything is asserted.
        Open_Dbs()
        Assert.Equal(ConnectionState.Open, CNsys.State)
        Assert.Equal(ConnectionState.Open, CNmain.State)
        ' 公司名称 is not stored yet: the default is used.
        Assert.Equal("示例商行", LOC_Str_gsmc)
        ' The stored value reaches LOC_Str_gsmc only when read_gsxx loads the settings again,
        ' which is why the read comes between the write and the assert.
        Assert.True(write_gsxx_simp_para("公司名称", "东方超市"))
        read_gsxx()
        Assert.Equal("东方超市", LOC_Str_gsmc)
        Assert.Equal("零售单", YwDj_Type.Lsd)
    End Sub

    <Fact>
    Public Sub Database_open_failure_reports_and_returns_false()
        ' The file is in a folder that is never created, so DbSys_open fails; the asserts check
        ' that it returns False and that a message shown names the file.
        Mdl_全局常量.Sys_Mdb_PathFilename = Path.Combine(Path.GetTempPath(), "wj_missing", "wjsys.mdb")
        Using Answers As New Dialogs
            Assert.False(DbSys_open())
            Assert.Contains(Answers.Seen, Function(s) s.Contains("wjsys.mdb"))
        End Using
    End Sub

    <Fact>
    Public Sub Main_database_not_found_asks_for_its_folder_and_opens_it_there()
        Dim Folder As String = Open_Dbs()
        ' Points 数据库路径 at a subfolder that does not exist, so DbMain_open's first attempt fails
        ' and it falls back to asking for the folder.
        Assert.True(write_gsxx_simp_para("数据库路径", Path.Combine(Folder, "missing")))
        read_gsxx()
        Using Answers As New Dialogs
            ' Fill is handed each form that is shown; only the folder dialog gets the real folder
            ' and its OK press, and every other form is left untouched.
            Answers.Fill = Sub(F)
                               Dim Db_Select = TryCast(F, frmset_db_select_Mdb)
                               If Db_Select Is Nothing Then Return
                               Db_Select.TxtDbPath.Text = Folder
                               Db_Select.btnok.PerformClick()
                           End Sub
            Assert.True(DbMain_open())
            Assert.Contains(Answers.Seen, Function(s) s.Contains("主数据库连接失败"))
        End Using
        Assert.Equal(ConnectionState.Open, CNmain.State)
        ' The folder chosen is kept in the settings.
        Assert.Equal(Folder, Read_gsxx_simp_para("数据库路径"))
    End Sub

    <Fact>
    Public Sub Employee_signs_in_with_his_password_and_the_main_window_opens()
        Open_Dbs()
        Using Answers As New Dialogs
            ' A wrong password is refused and keeps the sign-in open.
            Dim Enter As New frmenter("")
            Enter.Show()
            Enter.TxtPass.Text = "wrong"
            Enter.btnok.PerformClick()
            ' A refusal leaves DialogResult unset, so the form stays open instead of closing as
            ' signed in.
            Assert.NotEqual(DialogResult.OK, Enter.DialogResult)
            Assert.Contains(Answers.Seen, Function(m) m.Contains("密码不正确"))
            Enter.Close()
        End Using
        Using Answers As New Dialogs
            ' Sign_In shows the form and Fill presses OK on it, so Sign_In's True result comes
            ' from the form's own check.
            Answers.Fill = Sub(F) DirectCast(F, frmenter).btnok.PerformClick()
            Assert.True(Sign_In(New frmenter("")))
        End Using
        Assert.Equal("0001", OC_Curr_Gh)
        Assert.True(Admin_Flag)
        Using Main As New frmmain
            Main.Show()
            ' Controls.Find with True searches nested containers, so the button is found wherever
            ' the main window places it.
            Assert.Contains("设置主数据库", Main.Controls.Find("btn设置主数据库", True).Select(Function(c) c.Text))
        End Using
    End Sub
End Class

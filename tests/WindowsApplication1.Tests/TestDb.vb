Option Compare Text
Imports System.IO
Imports WindowsApplication1.MyVal

' The program keeps its databases and settings in modules: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Makes the databases from the shipped schema scripts in a temporary folder and opens them the
''' way the start does, so each test begins on fresh databases.
''' </summary>
Public Module TestDb
    Public Function Make_Db(ByVal Name As String, ByVal Folder As String) As String
        Dim DbFile As String = Path.Combine(Folder, Name & ".mdb")
        Dim Info As New ProcessStartInfo("sqlite3", """" & DbFile & """") With {.RedirectStandardInput = True, .UseShellExecute = False}
        Using Sqlite3 As Process = Process.Start(Info)
            Sqlite3.StandardInput.Write(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Db", Name & ".sql")))
            Sqlite3.StandardInput.Close()
            Sqlite3.WaitForExit()
        End Using
        Return DbFile
    End Function

    ''' <summary>The start's steps up to the sign-in, with 数据库路径 set to the folder.</summary>
    Public Function Open_Dbs() As String
        ' The last tests' fonts and statements are finalized here, while no window draws and no
        ' command runs: libgdiplus and SQLite can corrupt the heap finalizing them beside that work.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "wj_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Mdl_全局常量.Sys_Mdb_PathFilename = Make_Db("wjsys", Folder)
        Make_Db("wjjxc", Folder)
        CNmain.Close()
        Assert.True(DbSys_open())
        Assert.True(write_gsxx_simp_para("数据库路径", Folder))
        read_gsxx()
        Assert.True(DbMain_open())
        Read_sysinfo()
        System_Init_Val()
        Return Folder
    End Function
End Module

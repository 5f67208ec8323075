''' <summary>
''' Shares global settings: database and backup file names, a backup folder path stamped once with
''' the time the module initializes, a command timeout, the SQL script path and a default database
''' name.
''' </summary>
Module Module1

    Public Main_Mdb_Filename As String = "wjjxc.mdb"   '主数据库名称
    Public Sys_Mdb_Filename As String = "wjsys.mdb"     '系统数据库名

    Public Main_Mdb_Bak_Fn As String = "wjjxc.bak"   '主数据库备份名称
    Public Sys_Mdb_Bak_Fn As String = "wjsys.bak" '系统数据库备份名

    Public MdbDb_Bak_Path As String = "c:\数据备份_" & Now.ToString("yyyy_MM_dd_HH_mm_ss")


    Public Con_CommandTimeout As Integer = 150

    Public New_Sql_FN As String = Application.StartupPath & "\creat_sqldb.sql"   '新的sql数据库脚本文件
    Public SQl_Default_DbName As String = "csjxc_net"

End Module

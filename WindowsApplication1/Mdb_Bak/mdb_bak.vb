' Backs up the main and system database files, either overwriting one fixed pair of .bak files or
' writing to a new timestamped subfolder, and then deletes timestamped subfolders older than a
' configured number of days. Auto_Bak is meant to be called repeatedly: it counts how many whole
' backup intervals have passed since Soft_Start_DateTime and calls Bak_Db once each time that
' count rises past Mdb_Bak_Already_work_Num. Option Compare Text makes the mode checks and the
' folder-name comparison ignore case.
Option Compare Text
Namespace Mdb_Bak
Module mdb_bak
    Public Function Bak_Db(ByVal BakPath As String) As Boolean

        Dim loc_str_filename As String
        Try

            ' The log entry is written before any copy, so it is recorded even when the backup
            ' then fails.
            MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "备份-" & LOC_Str_bak_mode)

            If Not System.IO.Directory.Exists(BakPath) Then System.IO.Directory.CreateDirectory(BakPath)
            ' In "覆盖" mode the same two files are overwritten on every run; every other mode value
            ' creates a new folder for each run.
            Select Case LOC_Str_bak_mode
                Case "覆盖"
                    System.IO.File.Copy(LOC_Str_dbpath & "\" & MyVal.Mdl_全局常量.Main_Mdb_Filename, BakPath & "\wjjxc.bak", True)
                    System.IO.File.Copy(MyVal.Mdl_全局常量.Sys_Mdb_PathFilename, BakPath & "\wjsys.bak", True)
                Case Else
                    '将原来的数据库, 复制备份
                    loc_str_filename = BakPath & "\" & "备份_" & Now.ToString("yyyyMMddHHmmss")
                    If Not System.IO.Directory.Exists(loc_str_filename) Then System.IO.Directory.CreateDirectory(loc_str_filename)
                    System.IO.File.Copy(LOC_Str_dbpath & "\" & MyVal.Mdl_全局常量.Main_Mdb_Filename, loc_str_filename & "\wjjxc.bak", True)
                    System.IO.File.Copy(MyVal.Mdl_全局常量.Sys_Mdb_PathFilename, loc_str_filename & "\wjsys.bak", True)
                    ' Del_bak_file only prunes when the mode is exactly "新增", so any other value
                    ' here keeps every folder.
                    Del_bak_file(BakPath)
            End Select
            Return True
        Catch ex As Exception
            ' Files copied before the error stay in place, and the caller receives False.
            MessageBox.Show("备份有误" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Private Function Del_bak_file(ByVal BakPath As String) As Boolean
        '删除大于配置天数前的文件
        Dim loc_timedir() As System.IO.DirectoryInfo
        Dim loc_Str_filename_compare As String
        '***********************************************************************
        Dim loc_int_i As Integer
        If LOC_Str_bak_mode <> "新增" Then Return True
        If LOC_Int_Bak_new_del_flag = 0 Then Return True

        If LOC_Int_Bak_new_del_day = 0 Then Return True

        Try
            loc_timedir = MyProg.Mdl_公共子程序.Get_ALL_Directory(BakPath, "备份_*")

            ' Folder names share the prefix and a fixed-width 14-digit stamp, so plain string
            ' order is time order, and any folder stamped earlier than N days before now sorts
            ' below this cutoff.
            loc_Str_filename_compare = "备份_" & Now.AddDays(LOC_Int_Bak_new_del_day * -1).ToString("yyyyMMddHHmmss")

            For loc_int_i = 0 To loc_timedir.GetUpperBound(0)
                If loc_timedir(loc_int_i).Name < loc_Str_filename_compare Then
                    System.IO.Directory.Delete(loc_timedir(loc_int_i).FullName, True)
                End If
            Next
            Return True

        Catch ex As Exception
            MessageBox.Show("删除早期的备份文件失败!" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Public Function Auto_Bak()
        Try
            Dim loc_long_work_num As Long
            Dim Loc_Long_MiniSecond As Long

            If LOC_Str_DbType <> "access" Then Return True

            If LOC_Int_Bak_auto_mode = 0 Then Return True

            ' This raises the shared setting itself to 10, so the minimum interval is 10 minutes
            ' for later calls as well.
            If LOC_Int_Bak_auto_time < 10 Then LOC_Int_Bak_auto_time = 10

            Loc_Long_MiniSecond = DateDiff(DateInterval.Minute, Soft_Start_DateTime, Now)

            ' Example: 35 minutes elapsed with a 10-minute interval gives Int(3.5) = 3; if the
            ' counter is 2, one backup runs and the counter becomes 3, and a call at 38 minutes
            ' gives 3 again, so it does nothing.
            loc_long_work_num = Int(Loc_Long_MiniSecond / LOC_Int_Bak_auto_time)

            If loc_long_work_num > Mdb_Bak_Already_work_Num Then
                ' The result of Bak_Db is ignored, so the counter advances even after a failed
                ' backup, and several missed intervals produce only one backup.
                Bak_Db(LOC_Str_bakdbpath)
                Mdb_Bak_Already_work_Num = loc_long_work_num
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("自动备份失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' This is the reference point for interval counting, set when the module's fields are first
    ''' initialized.
    ''' </summary>
    Public Soft_Start_DateTime As DateTime = Now
    Private Mdb_Bak_Already_work_Num As Integer = 0

End Module
End Namespace

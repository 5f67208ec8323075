' Holds the two shared connection objects, CNmain for business data and CNsys for the system
' Access file, and opens them. DbSys_open makes a single attempt. DbMain_open loops using labels:
' it tries to open, and on failure shows the Access or SQL settings dialog, then jumps back and
' retries with whatever settings are current. The loop ends on success, when the user declines to
' reconfigure, or when a dialog is cancelled, which ends the application.
Option Compare Text
Imports System
Imports Microsoft.VisualBasic
Module Mdl_数据库相关
    ''' <summary>
    ''' Other modules, such as the abnormal-settlement module, run their SQL through this
    ''' connection.
    ''' </summary>
    Public CNmain As New MyDB

    Public CNsys As New MyDB

    Public Function DbSys_open() As Boolean
        Try
            CNsys.OpenDb("access", MyVal.Mdl_全局常量.Sys_Mdb_PathFilename, "", MyRunTimes.Mdl_加密.Mdb_Pass, "")
            Return True
        Catch ex As Exception
            ' Only the path is shown here, not the exception text, and the caller receives False.
            MessageBox.Show("系统文件打开失败，请检测是否存在此文件: " & vbCrLf & MyVal.Mdl_全局常量.Sys_Mdb_PathFilename, "错误", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
    End Function

    Public Function DbMain_open() As Boolean
' Retry target: control comes back here after a settings dialog closes with OK.
Restart_Open:
        Try
            Select Case LOC_Str_DbType
                Case "access"
                    CNmain.OpenDb("access", LOC_Str_dbpath & "\" & MyVal.Mdl_全局常量.Main_Mdb_Filename, "", MyRunTimes.Mdl_加密.Mdb_Pass, "")
                Case Else
                    ' For non-Access types, server reachability is checked first; "No" returns
                    ' False without opening any dialog, and "Yes" goes straight to the settings
                    ' step.
                    If Not WindowsApplication1.OffLineSale.Mdl_断网销售.Check_Link_Dbsys_Server() Then
                        If MessageBox.Show("主数据库连接失败，您现在要重新设置服务器连接吗？", "连接", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            Return False
                        Else
                            GoTo Restart_Set
                        End If
                    End If
                    ' The argument order here is database name, user, password, server, unlike the
                    ' Access call, which passes the file path first.
                    CNmain.OpenDb(LOC_Str_DbType, LOC_Str_SQLDBname, LOC_Str_SQLUsername, LOC_Str_SQLPassword, LOC_Str_SQLServerName)
            End Select
            '********************************************************************************
            Return True
        Catch ex As Exception
            ' This block has no Return, so execution falls through to Restart_Set and offers
            ' reconfiguration.
            MessageBox.Show("主数据库连接失败，需要重新设置！" & vbCrLf & ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        '********************************************************************************

        '********************************************************************************

Restart_Set:
        Try
            Select Case LOC_Str_DbType
                Case "access"
                    ' Cancelling the dialog runs End, which terminates the whole application
                    ' instead of returning False to the caller.
                    If Mdb_Db_Select(False, False, LOC_Str_DbType) = False Then
                        End
                    Else
                        GoTo Restart_Open
                    End If
                Case Else
                    If SQL_Db_Select(LOC_Str_DbType) = False Then
                        End
                    Else
                        GoTo Restart_Open
                    End If
            End Select
            Return False
        Catch ex As Exception
            MessageBox.Show("重新设置连接失败！" & vbCrLf & ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Shows the Access settings dialog with optional backup-panel and restore-button visibility,
    ''' and returns True only when it closes with OK.
    ''' </summary>
    Public Function Mdb_Db_Select(ByVal PanBak_Show_Flag As Boolean, ByVal Btnrestore_Show_Flag As Boolean, ByVal NewDbType As String) As Boolean
        Dim frm As New frmset_db_select_Mdb(NewDbType)
        frm.btnclose.Visible = True
        frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        frm.panbak.Visible = PanBak_Show_Flag
        frm.btnrestore.Visible = Btnrestore_Show_Flag
        ' The height is cut at the top of panbak, so the area from that panel down stays out of
        ' view even when PanBak_Show_Flag is True.
        frm.Height = frm.panbak.Top
        frm.StartPosition = FormStartPosition.CenterScreen
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            frm.Close()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Works the same way for the SQL-server settings dialog, and returns True only on OK.
    ''' </summary>
    Function SQL_Db_Select(ByVal NewDbType As String) As Boolean
        Dim frm As New frmSet_db_select_SQL(NewDbType)
        frm.btnclose.Visible = True
        frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        frm.StartPosition = FormStartPosition.CenterScreen
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            frm.Close()
            Return True
        Else
            Return False
        End If
    End Function

End Module

' Reads and writes single named values in the 新系统信息 table through CNsys, matching rows by 参数名.
' Reading returns an empty string when no row matches or an error occurs. Writing tries an update
' first and inserts a row only when nothing was updated.
Option Compare Text
Imports System.Text
Partial Module Mdl_读系统表

    ''' <summary>
    ''' 读公司信息
    ''' </summary>
    ''' <param name="Para_name"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Read_gsxx_simp_para(ByVal Para_name As String) As String
        Dim DR As OleDb.OleDbDataReader = Nothing
        Try
            ' Doubling each single quote keeps the value inside the SQL literal, so a'b becomes
            ' a''b.
            CNsys.RunSql("select 参数名,值 from 新系统信息 where 参数名='" & Replace(Para_name, "'", "''") & "'", DR)
            ' An empty result here looks the same as a stored empty value or a caught error.
            If Not DR.HasRows Then
                Return ""
            End If
            ' Only the first matching row is read.
            DR.Read()
            Return OC_DbFiledVal_Ret_StrVal(DR("值"))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            ' DR is still Nothing if RunSql throws before filling it.
            If Not IsNothing(DR) Then
                DR.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' 写公司信息 - 新格式 2013.1
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function write_gsxx_simp_para(ByVal Para_name As String, ByVal Para_Val As String) As Boolean
        Dim R As Integer
        Dim Cmd As New OleDb.OleDbCommand

        Try
            SQLstr = New StringBuilder
            SQLstr.Append("update  [新系统信息] set 值 = '").Append(Replace(Para_Val, "'", "''")).Append("' where 参数名='").Append(Replace(Para_name, "'", "''")).Append("'")
            CNsys.RunSql(SQLstr.ToString, R)
            ' R below 1 means no row was updated, so the parameter is inserted as new.
            If R < 1 Then
                SQLstr = New StringBuilder
                SQLstr.Append("insert into  [新系统信息] (参数名,值) values ('").Append(Replace(Para_name, "'", "''")).Append("','").Append(Replace(Para_Val, "'", "''")).Append("')")
                CNsys.RunSql(SQLstr.ToString)
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
End Module

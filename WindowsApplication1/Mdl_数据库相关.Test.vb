Option Compare Text

Partial Module Mdl_数据库相关
    ''' <summary>Whether the Access file opens (it must exist; nothing is created). The connection is closed again.</summary>
    Public Function Test_Link_Mdb(ByVal FileName As String) As Boolean
        If FileName = "" OrElse Not IO.File.Exists(FileName) Then Return False
        Dim Db As New MyDB
        Try
            Db.OpenDb("access", FileName, "", MyRunTimes.Mdl_加密.Mdb_Pass, "")
            Return Db.State = ConnectionState.Open
        Catch ex As Exception
            Return False
        Finally
            Db.Close()
        End Try
    End Function

    ''' <summary>Whether the SQL Server database opens with this login. The connection is closed again.</summary>
    Public Function Test_Link_SQL(ByVal ServerName As String, ByVal DbName As String, ByVal UserName As String, ByVal Password As String) As Boolean
        Dim Db As New MyDB
        Try
            Db.OpenDb("sqlserveroledb", DbName, UserName, Password, ServerName)
            Return Db.State = ConnectionState.Open
        Catch ex As Exception
            Return False
        Finally
            Db.Close()
        End Try
    End Function
End Module

Option Compare Text
Namespace OffLineSale
    ''' <summary>
    ''' Selling while the database server can't be reached: the settings read by read_gsxx, the
    ''' current state and the test of the server link.
    ''' </summary>
    Partial Module Mdl_断网销售
        Public Cur_OffLine_State_Flag As Boolean = False
        Public Cur_OfflineSale_UploadingOR_Downing_Flag As Boolean = False
        Public LOC_Int_OffLineSale_Use As Integer = 0, LOC_Int_OffLineSale_Must As Integer = 0
        Public LOC_Int_OffLineSale_Down_frequency As Integer = 1
        Public LOC_Int_OffLineSale_Upload_Mode_ExitSystem As Integer = 1
        Public LOC_Int_OffLineSale_Upload_Mode_Sleep As Integer = 0, LOC_Int_OffLineSale_Upload_Mode_Sleep_Time As Integer = 10
        Public LOC_Int_Offline_Down_info_kcsl As Integer = 0, LOC_Int_Offline_Down_info_pic As Integer = 1
        Public LOC_Str_Offline_Down_Mode As String = "增量", LOC_Str_Offline_Down_Date As String = ""

        ''' <summary>True when the main database named in the settings (server or Access file) answers.</summary>
        Public Function Check_Link_Dbsys_Server() As Boolean
            Try
                Open_Server_Db().Close()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>True when this till sells offline: 启用断网销售, and 强制进行断网销售 or the server out of reach.</summary>
        Public Function OffLine_Due() As Boolean
            Return LOC_Int_OffLineSale_Use = 1 AndAlso (LOC_Int_OffLineSale_Must = 1 OrElse Not Check_Link_Dbsys_Server())
        End Function

        ''' <summary>
        ''' Sets the selling state: offline the main database (LOC_Str_DbType, LOC_Str_dbpath and
        ''' CNmain when it is open) is the local copy that Down_Info fills; back online it is the
        ''' one kept in the system database again.
        ''' </summary>
        Public Sub Set_OffLine_Info(ByVal OffLine_Flag As Boolean)
            Dim Changed As Boolean = OffLine_Flag <> Cur_OffLine_State_Flag
            If OffLine_Flag Then
                Open_Local_Db().Close()
                LOC_Str_DbType = "access"
                LOC_Str_dbpath = Offline_Db_Path
            ElseIf Cur_OffLine_State_Flag Then
                LOC_Str_DbType = IIf(Read_gsxx_simp_para("DbType") = "", "access", Read_gsxx_simp_para("DbType"))
                LOC_Str_dbpath = IIf(Read_gsxx_simp_para("数据库路径") = "", Application.StartupPath, Read_gsxx_simp_para("数据库路径"))
                LOC_Str_SQLDBname = Read_gsxx_simp_para("SQLDBname")
                LOC_Str_SQLUsername = Read_gsxx_simp_para("SQLUsername")
                LOC_Str_SQLPassword = Read_gsxx_simp_para("SQLPassword")
                LOC_Str_SQLServerName = Read_gsxx_simp_para("SQLServerName")
            End If
            Cur_OffLine_State_Flag = OffLine_Flag
            If Changed AndAlso CNmain.State = ConnectionState.Open Then DbMain_open()
        End Sub
    End Module
End Namespace

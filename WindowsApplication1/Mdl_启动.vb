Option Compare Text
''' <summary>
''' The start: the system database and its settings, the main database and its shared settings,
''' the schema upgrade (not of the local copy while selling offline), an employee's sign-in, then the main window.
''' With 启用断网销售, 启动软件时自动下载断网资料 refreshes the local copy at the start and
''' 退出时自动启动上传单据操作 uploads its sales when the main window closes.
''' </summary>
Module Mdl_启动
    Sub Main()
        Application.EnableVisualStyles()
        If Not DbSys_open() Then Return
        DbUpdate_Sys()
        read_gsxx()
        If OffLineSale.LOC_Int_OffLineSale_Use = 1 And OffLineSale.LOC_Int_OffLineSale_Down_frequency = 1 Then OffLineSale.Down_Info(True, False)
        If Not DbMain_open() Then Return
        If Not OffLineSale.Cur_OffLine_State_Flag Then DbUpdate_Main(LOC_Str_DbType)
        Read_sysinfo()
        System_Init_Val()
        If Not Sign_In(New frmenter("")) Then Return
        Application.Run(New frmmain)
        If OffLineSale.LOC_Int_OffLineSale_Use = 1 And OffLineSale.LOC_Int_OffLineSale_Upload_Mode_ExitSystem = 1 Then OffLineSale.Upload_Data(False, False)
    End Sub

    ''' <summary>Signs in the employee whom the sign-in form lets through.</summary>
    Public Function Sign_In(ByVal Enter As frmenter) As Boolean
        If Enter.ShowDialog() <> DialogResult.OK Then Return False
        OC_Curr_Gh = Enter.Cmbgh.Text
        Admin_Flag = OC_DbFiledVal_Ret_BooleanVal(CNmain.RunSql_Para_Scalar("select 管理员 from 员工信息 where 工号=?", OC_Curr_Gh))
        Return True
    End Function
End Module

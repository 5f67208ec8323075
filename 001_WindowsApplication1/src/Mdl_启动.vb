Option Compare Text
''' <summary>
''' The start: the system database and its settings, the main database and its shared settings,
''' the schema upgrade (not of the local copy while selling offline), an employee's sign-in, then the main window.
''' </summary>
Module Mdl_启动
    Sub Main()
        Application.EnableVisualStyles()
        If Not DbSys_open() Then Return
        DbUpdate_Sys()
        read_gsxx()
        If Not DbMain_open() Then Return
        If Not OffLineSale.Cur_OffLine_State_Flag Then DbUpdate_Main(LOC_Str_DbType)
        Read_sysinfo()
        System_Init_Val()
        If Not Sign_In(New frmenter("")) Then Return
        Application.Run(New frmmain)
    End Sub

    ''' <summary>Signs in the employee whom the sign-in form lets through.</summary>
    Public Function Sign_In(ByVal Enter As frmenter) As Boolean
        If Enter.ShowDialog() <> DialogResult.OK Then Return False
        OC_Curr_Gh = Enter.Cmbgh.Text
        Admin_Flag = OC_DbFiledVal_Ret_BooleanVal(CNmain.RunSql_Para_Scalar("select 管理员 from 员工信息 where 工号=?", OC_Curr_Gh))
        Return True
    End Function
End Module

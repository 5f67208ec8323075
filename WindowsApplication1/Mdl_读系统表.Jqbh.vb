Option Compare Text
Imports System.Data.OleDb

Partial Module Mdl_读系统表
    ''' <summary>
    ''' Reads this machine's row of 默认机器信息 (机器编号 = OC_Curr_jqbh): its store (OC_Curr_StoreName,
    ''' and OC_Curr_StoreBh from 门店信息) and its default retail, wholesale and purchase warehouses.
    ''' With no row for the machine, the values already held are kept.
    ''' </summary>
    Public Sub Read_Jqbh_Default_Info()
        Dim Rs As OleDbDataReader = Nothing
        Try
            Rs = CNmain.RunSql_Para_Reader("select 门店名称,零售仓库,批发仓库,进货仓库 from 默认机器信息 where 机器编号=?", OC_Curr_jqbh & "")
            If Rs.Read Then
                OC_Curr_StoreName = OC_DbFiledVal_Ret_StrVal(Rs("门店名称"))
                OC_Curr_CK_Default_LS = OC_DbFiledVal_Ret_StrVal(Rs("零售仓库"))
                OC_Curr_CK_Default_PF = OC_DbFiledVal_Ret_StrVal(Rs("批发仓库"))
                OC_Curr_CK_Default_JH = OC_DbFiledVal_Ret_StrVal(Rs("进货仓库"))
                OC_Curr_StoreBh = Read_StoreBh_Form_StoreName(OC_Curr_StoreName)
            End If
        Catch ex As Exception
            MsgBox("读取本机默认的门店与仓库时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Sub
End Module

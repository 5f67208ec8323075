Option Compare Text
Imports System.Data.OleDb

Namespace MyYgxx
    ''' <summary>
    ''' Employees and their rights. An employee is a row of 员工信息 (工号, 姓名, 密码, 门店名称,
    ''' 查看门店, 管理员, 停用); each right he holds is a row of 员工权限 (工号, 权限). An administrator
    ''' (管理员 true) holds every right and is barred by none of the 禁… and 只允许… rights.
    ''' </summary>
    Module Mdl_相关函数_员工

        ''' <summary>
        ''' Whether employee Gh ("" = the signed-in OC_Curr_Gh) holds the right Qx_Name; a stopped or
        ''' unknown employee holds none. With Prompt_Flag a refusal is shown to the user before
        ''' False is returned.
        ''' </summary>
        Public Function OC_Check_Ygqx(ByVal Qx_Name As String, Optional ByVal Prompt_Flag As Boolean = False, Optional ByVal Gh As String = "") As Boolean
            If Gh = "" Then Gh = OC_Curr_Gh & ""
            Dim Ret As Boolean = False
            Dim Rs As OleDbDataReader = Nothing
            Try
                Rs = CNmain.RunSql_Para_Reader("select 管理员,停用 from 员工信息 where 工号=?", Gh)
                If Rs.Read Then
                    If OC_DbFiledVal_Ret_BooleanVal(Rs("停用")) Then
                        Ret = False
                    ElseIf OC_DbFiledVal_Ret_BooleanVal(Rs("管理员")) Then
                        ' A 禁… or 只允许… right restricts; the administrator is restricted by nothing.
                        Ret = Not (Qx_Name.StartsWith("禁") OrElse Qx_Name.StartsWith("只允许"))
                    Else
                        Rs.Close()
                        Rs = CNmain.RunSql_Para_Reader("select 工号 from 员工权限 where 工号=? and 权限=?", Gh, Qx_Name & "")
                        Ret = Rs.Read
                    End If
                End If
            Catch ex As Exception
                MsgBox("读取员工权限时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
            If Not Ret AndAlso Prompt_Flag Then
                MsgBox("权限不够：您没有【" & Qx_Name & "】的权限！", MsgBoxStyle.Exclamation)
            End If
            Return Ret
        End Function

        ''' <summary>The store names of a 查看门店 value (separated by , ; or ，).</summary>
        Private Function Split_StoreName(ByVal Ckmd As String) As String()
            Return Ckmd.Split({","c, ";"c, "，"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) x.Trim).Where(Function(x) x <> "").ToArray
        End Function

        ''' <summary>
        ''' The stores employee Gh may view: his own store plus those listed in 查看门店. Nothing for
        ''' an administrator, meaning every store; an empty array for an unknown employee.
        ''' </summary>
        Public Function Get_Yg_Look_StoreName(ByVal Gh As String) As String()
            Dim Rs As OleDbDataReader = Nothing
            Try
                Rs = CNmain.RunSql_Para_Reader("select 门店名称,查看门店,管理员 from 员工信息 where 工号=?", Gh & "")
                If Not Rs.Read Then Return New String() {}
                If OC_DbFiledVal_Ret_BooleanVal(Rs("管理员")) Then Return Nothing
                Dim Ret As New List(Of String)
                Ret.Add(OC_DbFiledVal_Ret_StrVal(Rs("门店名称")))
                For Each S As String In Split_StoreName(OC_DbFiledVal_Ret_StrVal(Rs("查看门店")))
                    If Not Ret.Contains(S) Then Ret.Add(S)
                Next
                Return Ret.ToArray
            Catch ex As Exception
                MsgBox("读取员工信息时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return New String() {}
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
        End Function

        ''' <summary>
        ''' The 工号 of the employees who may view StoreName (it is their store, it is in their
        ''' 查看门店, or they are administrators), in 工号 order; stopped employees only with
        ''' Stop_Flag. Nothing when there is none.
        ''' </summary>
        Public Function Get_all_StoreName_Look_yg_arr(ByVal StoreName As String, ByVal Stop_Flag As Boolean) As String()
            Dim Rs As OleDbDataReader = Nothing
            Dim Ret As New List(Of String)
            Try
                Rs = CNmain.RunSql_Para_Reader("select 工号,门店名称,查看门店,管理员,停用 from 员工信息 order by 工号")
                Do While Rs.Read
                    If Not Stop_Flag AndAlso OC_DbFiledVal_Ret_BooleanVal(Rs("停用")) Then Continue Do
                    If OC_DbFiledVal_Ret_BooleanVal(Rs("管理员")) _
                        OrElse OC_DbFiledVal_Ret_StrVal(Rs("门店名称")) = StoreName _
                        OrElse Split_StoreName(OC_DbFiledVal_Ret_StrVal(Rs("查看门店"))).Contains(StoreName) Then
                        Ret.Add(OC_DbFiledVal_Ret_StrVal(Rs("工号")))
                    End If
                Loop
            Catch ex As Exception
                MsgBox("读取员工信息时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return Nothing
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
            If Ret.Count = 0 Then Return Nothing
            Return Ret.ToArray
        End Function

        ''' <summary>
        ''' Whether an 18-digit scanned code is a customer's mobile payment code: WeChat codes start
        ''' with 10 to 15, Alipay codes with 25 to 30.
        ''' </summary>
        Public Function Pay_check_code(ByVal Code As String) As Boolean
            Code = Code & ""
            If Code.Length <> 18 OrElse Not Code.All(Function(c) c >= "0"c And c <= "9"c) Then Return False
            Dim Head As Integer = CInt(Code.Substring(0, 2))
            Return (Head >= 10 And Head <= 15) Or (Head >= 25 And Head <= 30)
        End Function
    End Module
End Namespace

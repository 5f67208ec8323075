Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal

''' <summary>
''' The WeChat mini-program's customer and supplier sign-in accounts (微信小程序客户供应商登录) and
''' the merchant information shown in it (微信小程序商家信息: 序号 0 is the merchant's name, 1 to 10
''' are title/content lines).
''' </summary>
Module mdl_wxxcx_khgys
    ''' <summary>One sign-in account.</summary>
    Public Structure _Wxxcx_Khgys_Info
        ''' <summary>帐号</summary>
        Dim zh As String
        ''' <summary>呢称</summary>
        Dim nc As String
        ''' <summary>身份类型: 客户 or 供应商 (YwDj_DwType.Kh / Gys).</summary>
        Dim zhtype As String
        Dim dwbh As String
        Dim dwmc As String
        Dim Stop_Flag As Boolean
        ''' <summary>True when the account may sign in only between yxq_start and yxq_end.</summary>
        Dim Yxq_Flag As Boolean
        Dim yxq_start As Date
        Dim yxq_end As Date
    End Structure

    ''' <summary>One line of merchant information.</summary>
    Public Structure _Wxxcx_Sjxx
        Dim title As String
        Dim val As String
    End Structure

    ''' <summary>The accounts read by KhGys_Info_read, from index 0.</summary>
    Public Wxxcx_khgys_info_arr() As _Wxxcx_Khgys_Info = New _Wxxcx_Khgys_Info() {}
    ''' <summary>Merchant information lines 0 to 10, read by sjxx_read and written by sjxx_save.</summary>
    Public sjxx(10) As _Wxxcx_Sjxx

    ''' <summary>Reads account Zh ("" = every account, by 帐号) into Wxxcx_khgys_info_arr; returns how many were read.</summary>
    Public Function KhGys_Info_read(ByVal Zh As String) As Integer
        Dim Rs As OleDbDataReader = Nothing
        Dim Ret As New List(Of _Wxxcx_Khgys_Info)
        Try
            If Zh = "" Then
                Rs = CNmain.RunSql_Para_Reader("select * from 微信小程序客户供应商登录 order by 帐号")
            Else
                Rs = CNmain.RunSql_Para_Reader("select * from 微信小程序客户供应商登录 where 帐号=?", Zh)
            End If
            Do While Rs.Read
                Dim x As _Wxxcx_Khgys_Info
                x.zh = OC_DbFiledVal_Ret_StrVal(Rs("帐号"))
                x.nc = OC_DbFiledVal_Ret_StrVal(Rs("呢称"))
                x.zhtype = OC_DbFiledVal_Ret_StrVal(Rs("身份类型"))
                x.dwbh = OC_DbFiledVal_Ret_StrVal(Rs("单位编号"))
                x.dwmc = OC_DbFiledVal_Ret_StrVal(Rs("单位名称"))
                x.Stop_Flag = OC_DbFiledVal_Ret_BooleanVal(Rs("停用"))
                x.Yxq_Flag = Not OC_DbFiledVal_Ret_BooleanVal(Rs("帐号永久有效"))
                x.yxq_start = OC_DbFiledVal_Ret_DateVal(Rs("帐号有效时间起始"))
                x.yxq_end = OC_DbFiledVal_Ret_DateVal(Rs("帐号有效时间终止"))
                Ret.Add(x)
            Loop
        Catch ex As Exception
            MsgBox("读取小程序登录帐号时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
        Wxxcx_khgys_info_arr = Ret.ToArray
        Return Ret.Count
    End Function

    ''' <summary>Deletes sign-in account Zh; False, after a message, when it fails.</summary>
    Public Function KhGys_Info_del(ByVal Zh As String) As Boolean
        Try
            CNmain.RunSql_Para("delete from 微信小程序客户供应商登录 where 帐号=?", Zh & "")
            Sysrec_Add(Now, OC_Curr_Gh, "微信小程序-删除登录帐号:" & Zh)
            Return True
        Catch ex As Exception
            MsgBox("删除登录帐号【" & Zh & "】时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>Reads the merchant information into sjxx (lines missing from the table stay empty).</summary>
    Public Sub sjxx_read()
        Dim Rs As OleDbDataReader = Nothing
        For i As Integer = 0 To sjxx.GetUpperBound(0)
            sjxx(i).title = "" : sjxx(i).val = ""
        Next
        Try
            Rs = CNmain.RunSql_Para_Reader("select 序号,标题,内容 from 微信小程序商家信息 order by 序号")
            Do While Rs.Read
                Dim i As Integer = OC_DbFiledVal_Ret_IntegetVal(Rs("序号"))
                If i < 0 Or i > sjxx.GetUpperBound(0) Then Continue Do
                sjxx(i).title = OC_DbFiledVal_Ret_StrVal(Rs("标题"))
                sjxx(i).val = OC_DbFiledVal_Ret_StrVal(Rs("内容"))
            Loop
        Catch ex As Exception
            MsgBox("读取商家信息时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Sub

    ''' <summary>Writes sjxx back as the whole merchant information (one row per line, 序号 0 to 10).</summary>
    Public Function sjxx_save() As Boolean
        Try
            CNmain.BeginTransaction()
            CNmain.RunSql("delete from 微信小程序商家信息")
            For i As Integer = 0 To sjxx.GetUpperBound(0)
                CNmain.RunSql_Para("insert into 微信小程序商家信息 (序号,标题,内容) values (?,?,?)", i, OC_Str_Rules(sjxx(i).title), OC_Str_Rules(sjxx(i).val))
            Next
            CNmain.Commit()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("保存商家信息时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
End Module

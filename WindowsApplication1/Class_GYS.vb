Option Compare Text
Imports System.Data.OleDb

''' <summary>
''' 供应商 (supplier) records in 供应商信息: reading, adding, balances and serial numbers. Gysxx
''' holds the current record; Gys_Add writes it as a new supplier.
''' </summary>
Public Class Class_GYS

    ''' <summary>One contact person of a supplier.</summary>
    Public Structure _Lxr
        Dim Xm As String
    End Structure

    ''' <summary>A supplier record, one field per column of 供应商信息.</summary>
    Public Structure _Gysxx
        Dim gysbh As String         '供应商编号
        Dim gysmc As String         '供应商
        Dim Lb As String            '类别 (category name)
        ''' <summary>Contacts 联系人1..联系人3; GYS_Init sizes it 0 to 2.</summary>
        Dim Lxr() As _Lxr
        Dim Dh As String            '电话
        Dim Sj As String            '手机
        Dim Cz As String            '传真
        Dim Email As String
        Dim Http As String
        Dim qq As String
        Dim Yb As String            '邮编
        Dim Dz As String            '地址
        Dim Khh0, Khh1, Khh2, Khh3 As String '开户行1..4
        Dim Zh0, Zh1, Zh2, Zh3 As String     '帐号1..4
        Dim Sh As String            '税号
        ''' <summary>流水号: the supplier's last used serial number.</summary>
        Dim Lsh As Integer
        Dim Bz As String
        Dim Jsfs As String          '货款结算方式
        Dim Fhfs As String          '发货方式
        Dim Jyfw As String          '经营范围
        Dim Xydj As String          '信用等级
        Dim Zje As Decimal          '总金额
        Dim Zfk As Decimal          '总付款
        Dim Zyuf As Decimal         '总预付
        Dim Zql As Decimal          '总去零
        ''' <summary>应付账款: what is still owed to the supplier, 总金额 - 总付款 - 总预付 - 总去零 (not stored).</summary>
        Dim Zyif As Decimal
        ''' <summary>付款期限 in days after the purchase date.</summary>
        Dim Fkqx As Decimal
        Dim Stop_Flag As Boolean    '停用
    End Structure

    ''' <summary>The current supplier record.</summary>
    Public Gysxx As _Gysxx

    Private Const Col_List As String = "供应商编号,供应商,类别,联系人1,联系人2,联系人3,电话,手机,传真,email,http,qq,邮编,地址,开户行1,开户行2,开户行3,开户行4,帐号1,帐号2,帐号3,帐号4,税号,流水号,备注,货款结算方式,发货方式,经营范围,信用等级,总金额,总付款,总预付,总去零,付款期限,停用"

    ''' <summary>Clears a record: empty texts, zero amounts, three empty contacts.</summary>
    Public Sub GYS_Init(ByRef Gys As _Gysxx)
        Gys = New _Gysxx
        Gys.gysbh = "" : Gys.gysmc = "" : Gys.Lb = ""
        ReDim Gys.Lxr(2)
        For i As Integer = 0 To 2
            Gys.Lxr(i).Xm = ""
        Next
        Gys.Dh = "" : Gys.Sj = "" : Gys.Cz = "" : Gys.Email = "" : Gys.Http = "" : Gys.qq = "" : Gys.Yb = "" : Gys.Dz = ""
        Gys.Khh0 = "" : Gys.Khh1 = "" : Gys.Khh2 = "" : Gys.Khh3 = ""
        Gys.Zh0 = "" : Gys.Zh1 = "" : Gys.Zh2 = "" : Gys.Zh3 = ""
        Gys.Sh = "" : Gys.Bz = ""
        Gys.Lsh = 0
        Gys.Jsfs = "" : Gys.Fhfs = "" : Gys.Jyfw = "" : Gys.Xydj = ""
        Gys.Zje = 0 : Gys.Zfk = 0 : Gys.Zyuf = 0 : Gys.Zql = 0 : Gys.Zyif = 0
        Gys.Fkqx = 0
        Gys.Stop_Flag = False
    End Sub

    ''' <summary>
    ''' Inserts Gysxx as a new supplier and logs it with Czsm (e.g. 旧版导入). Shows a message and
    ''' returns False on any error.
    ''' </summary>
    Public Function Gys_Add(ByVal Czsm As String) As Boolean
        Try
            If IsNothing(Gysxx.Lxr) Then ReDim Gysxx.Lxr(2)
            Dim Lxr(2) As String
            For i As Integer = 0 To 2
                Lxr(i) = If(i <= Gysxx.Lxr.GetUpperBound(0), Nz(Gysxx.Lxr(i).Xm), "")
            Next
            With Gysxx
                CNmain.RunSql_Para_Insert("供应商信息", Col_List,
                    Nz(.gysbh), Nz(.gysmc), Nz(.Lb), Lxr(0), Lxr(1), Lxr(2), Nz(.Dh), Nz(.Sj), Nz(.Cz), Nz(.Email), Nz(.Http), Nz(.qq), Nz(.Yb), Nz(.Dz),
                    Nz(.Khh0), Nz(.Khh1), Nz(.Khh2), Nz(.Khh3), Nz(.Zh0), Nz(.Zh1), Nz(.Zh2), Nz(.Zh3), Nz(.Sh), .Lsh, Nz(.Bz),
                    Nz(.Jsfs), Nz(.Fhfs), Nz(.Jyfw), Nz(.Xydj), .Zje, .Zfk, .Zyuf, .Zql, .Fkqx, .Stop_Flag)
            End With
            Sysrec_Add(Now, OC_Curr_Gh, "供应商-新增(" & Czsm & "),供应商编号:" & Gysxx.gysbh & ",供应商:" & Gysxx.gysmc)
            Return True
        Catch ex As Exception
            MsgBox("增加供应商失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds one document's amounts to a supplier's totals: 总金额 += Je, 总付款 += Fkje, 总预付 +=
    ''' Yfje, 总去零 += Qlje, so what is owed grows by Je - Fkje - Yfje - Qlje. Voiding passes the
    ''' negated amounts. Runs inside the caller's transaction; False after a message on error.
    ''' </summary>
    Public Function Gys_Je_Chg(ByVal Gysbh As String, ByVal Je As Decimal, ByVal Fkje As Decimal, ByVal Yfje As Decimal, ByVal Qlje As Decimal) As Boolean
        Try
            CNmain.RunSql_Para("update 供应商信息 set 总金额=总金额+?,总付款=总付款+?,总预付=总预付+?,总去零=总去零+? where 供应商编号=?",
                               Je, Fkje, Yfje, Qlje, Nz(Gysbh))
            Return True
        Catch ex As Exception
            MsgBox("更改供应商的应付款出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>True when a supplier has this code.</summary>
    Public Function Check_Exist_Gysbh(ByVal Gysbh As String) As Boolean
        Try
            Return Not IsNothing(CNmain.RunSql_Para_Scalar("select 供应商编号 from 供应商信息 where 供应商编号=?", Nz(Gysbh)))
        Catch ex As Exception
            MsgBox("检查供应商编号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>True when a supplier has this name.</summary>
    Public Function Check_Exist_Gysmc(ByVal Gysmc As String) As Boolean
        Try
            Return Not IsNothing(CNmain.RunSql_Para_Scalar("select 供应商编号 from 供应商信息 where 供应商=?", Nz(Gysmc)))
        Catch ex As Exception
            MsgBox("检查供应商名称出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>The code of the supplier with this name, "" when there is none.</summary>
    Public Function Get_Gys_BH(ByVal Gysmc As String) As String
        Return Read_Val("select 供应商编号 from 供应商信息 where 供应商=?", Gysmc)
    End Function

    ''' <summary>The name of the supplier with this code, "" when there is none.</summary>
    Public Function Get_Gys_Mc(ByVal Gysbh As String) As String
        If Gysbh = "" Then Return ""
        Return Read_Val("select 供应商 from 供应商信息 where 供应商编号=?", Gysbh)
    End Function

    ''' <summary>The supplier's payment term 付款期限 in days (0 when unknown).</summary>
    Public Function Gys_Read_Fkqx(ByVal Gysbh As String) As Integer
        If Gysbh = "" Then Return 0
        Return OC_DbFiledVal_Ret_IntegetVal(Read_Val("select 付款期限 from 供应商信息 where 供应商编号=?", Gysbh))
    End Function

    ''' <summary>Every supplier's code and name, by code: the list SysVal_Gysinfo holds.</summary>
    Public Function Get_gysxx_To_structBhMc() As StructBhMc()
        Return Read_BhMc_List("select 供应商编号,供应商 from 供应商信息 order by 供应商编号", "读取供应商列表出错！")
    End Function

    ''' <summary>
    ''' The next serial number of this supplier without using it: 流水号 + 1, back to 1 after
    ''' LOA_Int_kh_gys_max_lsh, formatted with OC_format_Lsh.
    ''' </summary>
    Public Function Get_New_GysLsh(ByVal Gysbh As String) As String
        Return Next_Lsh(Gysbh).ToString(OC_format_Lsh)
    End Function

    ''' <summary>Takes the supplier's next serial number: stores it in 流水号 and returns it formatted.</summary>
    Public Function SetAndRet_New_GysLsh(ByVal Gysbh As String) As String
        Dim Lsh As Integer = Next_Lsh(Gysbh)
        Try
            CNmain.RunSql_Para("update 供应商信息 set 流水号=? where 供应商编号=?", Lsh, Nz(Gysbh))
        Catch ex As Exception
            MsgBox("保存供应商流水号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
        Return Lsh.ToString(OC_format_Lsh)
    End Function

    Private Function Next_Lsh(ByVal Gysbh As String) As Integer
        Dim Lsh As Integer = 0
        If Gysbh <> "" Then Lsh = OC_DbFiledVal_Ret_IntegetVal(Read_Val("select 流水号 from 供应商信息 where 供应商编号=?", Gysbh))
        Lsh += 1
        If LOA_Int_kh_gys_max_lsh > 0 AndAlso Lsh > LOA_Int_kh_gys_max_lsh Then Lsh = 1
        Return Lsh
    End Function

    ''' <summary>
    ''' The next daily serial number of purchase documents for the day of Rq: one more than the
    ''' highest of that day's 进货总表.当日流水号 and the 当日流水号 table's 进货当日流水号 (when its
    ''' 进货日期 is that day); back to 1 after LOA_Int_dr_max_lsh. Formatted with OC_format_Lsh.
    ''' </summary>
    Public Function Get_New_jhdrLsh(ByVal Rq As Date) As String
        Return Class_Kh.Next_Drlsh("进货总表", "进货当日流水号", "进货日期", Rq).ToString(OC_format_Lsh)
    End Function

    ''' <summary>
    ''' Shows the debt to the supplier on the purchase form: Lb_Sd gets what is left unpaid on the
    ''' supplier's last valid 进货单 other than Cur_Djbh, its Tag that document's number (a click
    ''' opens it); Lb_Zqk gets the whole debt (总金额 - 总付款 - 总预付 - 总去零). An empty supplier clears both.
    ''' </summary>
    Public Sub Get_Sqqk(ByVal Gysbh As String, ByVal Cur_Djbh As String, ByVal Lb_Sd As Label, ByVal Lb_Zqk As Label)
        Dim Dr As OleDbDataReader = Nothing
        Lb_Sd.Text = "" : Lb_Sd.Tag = ""
        Lb_Zqk.Text = "" : Lb_Zqk.Tag = ""
        If Gysbh = "" Then Exit Sub
        Try
            Dr = CNmain.RunSql_Para_Reader("select top 1 单据编号,合计金额,已付款,去零 from 进货总表 where 供应商编号=? and 单据编号<>? and 业务类型=? and 作废=? order by 日期 desc",
                                           Gysbh, Nz(Cur_Djbh), YwDj_Type.Jh_zsd, YwDj_Zt.YXDJ)
            If Dr.Read Then
                Dim Qk As Decimal = OC_DbFiledVal_Ret_DecimalVal(Dr("合计金额")) - OC_DbFiledVal_Ret_DecimalVal(Dr("已付款")) - OC_DbFiledVal_Ret_DecimalVal(Dr("去零"))
                Lb_Sd.Text = "上单欠款:" & Qk.ToString(LOA_Str_dj_xsd) & "元"
                Lb_Sd.Tag = OC_DbFiledVal_Ret_StrVal(Dr("单据编号"))
            End If
            Dr.Close() : Dr = Nothing
            Dim Yfzk As Decimal = OC_DbFiledVal_Ret_DecimalVal(Read_Val("select 总金额-总付款-总预付-总去零 from 供应商信息 where 供应商编号=?", Gysbh))
            Lb_Zqk.Text = "总欠款:" & Yfzk.ToString(LOA_Str_dj_xsd) & "元"
        Catch ex As Exception
            MsgBox("读取供应商欠款情况出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a supplier in the supplier search (frmgys_Find, single choice) and
    ''' returns its code; "" when cancelled.
    ''' </summary>
    Public Function Select_Bh() As String
        Dim Frm As New frmgys_Find
        Dim Bh As String = ""
        Frm.Set_Window_Work_State("单选")
        If Frm.ShowDialog() = DialogResult.OK Then Bh = Get_Gys_BH(Frm.Select_gysmc_2(0))
        Frm.Dispose()
        Return Bh
    End Function

    ''' <summary>A one-value select as text, "" when there is no row; a message on error.</summary>
    Private Function Read_Val(ByVal SqlStr As String, ByVal Val As String) As String
        Try
            Return OC_DbFiledVal_Ret_StrVal(CNmain.RunSql_Para_Scalar(SqlStr, Nz(Val)))
        Catch ex As Exception
            MsgBox("读取供应商信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try
    End Function

    Private Shared Function Nz(ByVal s As String) As String
        Return Class_Kh.Nz(s)
    End Function
End Class

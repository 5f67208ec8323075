Option Compare Text
Imports System.Data.OleDb

''' <summary>
''' 客户 (customer) records in 客户信息: reading, adding, balances and serial numbers. Khxx holds
''' the current record; KH_Read fills it and KH_Add writes it as a new customer.
''' </summary>
Public Class Class_Kh

    ''' <summary>One contact person of a customer or supplier.</summary>
    Public Structure _Lxr
        Dim Xm As String
    End Structure

    ''' <summary>A customer record, one field per column of 客户信息.</summary>
    Public Structure _Khxx
        Dim Khbh As String          '客户编号
        Dim Khmc As String          '客户
        Dim Lb As String            '类别 (category name)
        ''' <summary>Contacts 联系人1..联系人3; KH_Init sizes it 0 to 2.</summary>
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
        ''' <summary>流水号: the customer's last used serial number.</summary>
        Dim Lsh As Integer
        Dim Bz As String
        Dim Jsfs As String          '货款结算方式
        Dim Fhfs As String          '发货方式
        Dim Jyfw As String          '经营范围
        Dim Xydj As String          '信用等级
        Dim Zje As Decimal          '总金额
        Dim Zsk As Decimal          '总收款
        Dim ZyUs As Decimal         '总预收
        Dim Zql As Decimal          '总去零
        ''' <summary>应收账款: what the customer still owes, 总金额 - 总收款 - 总预收 - 总去零 (not stored).</summary>
        Dim Zyis As Decimal
        Dim Qkqx As Decimal         '欠款期限 (days)
        ''' <summary>欠款上限; 0 or less means no limit.</summary>
        Dim Qksx As Decimal
        Dim Dj_Val_type As String   '单价取值: 批发价1/2/3
        Dim Dj_Val_Yxjy As String   '优先使用记忆的单价: 是/否
        Dim Stop_Flag As Boolean    '停用
    End Structure

    ''' <summary>The current customer record.</summary>
    Public Khxx As _Khxx

    Private Const Col_List As String = "客户编号,客户,类别,联系人1,联系人2,联系人3,电话,手机,传真,email,http,qq,邮编,地址,开户行1,开户行2,开户行3,开户行4,帐号1,帐号2,帐号3,帐号4,税号,流水号,备注,货款结算方式,发货方式,经营范围,信用等级,总金额,总收款,总预收,总去零,欠款期限,欠款上限,单价取值,优先使用记忆的单价,停用"

    ''' <summary>Clears a record: empty texts, zero amounts, three empty contacts, the default price settings.</summary>
    Public Sub KH_Init(ByRef Kh As _Khxx)
        Kh = New _Khxx
        Kh.Khbh = "" : Kh.Khmc = "" : Kh.Lb = ""
        ReDim Kh.Lxr(2)
        For i As Integer = 0 To 2
            Kh.Lxr(i).Xm = ""
        Next
        Kh.Dh = "" : Kh.Sj = "" : Kh.Cz = "" : Kh.Email = "" : Kh.Http = "" : Kh.qq = "" : Kh.Yb = "" : Kh.Dz = ""
        Kh.Khh0 = "" : Kh.Khh1 = "" : Kh.Khh2 = "" : Kh.Khh3 = ""
        Kh.Zh0 = "" : Kh.Zh1 = "" : Kh.Zh2 = "" : Kh.Zh3 = ""
        Kh.Sh = "" : Kh.Bz = ""
        Kh.Lsh = 0
        Kh.Jsfs = "" : Kh.Fhfs = "" : Kh.Jyfw = "" : Kh.Xydj = ""
        Kh.Zje = 0 : Kh.Zsk = 0 : Kh.ZyUs = 0 : Kh.Zql = 0 : Kh.Zyis = 0
        Kh.Qkqx = 0 : Kh.Qksx = 0
        Kh.Dj_Val_type = IIf(LOA_Str_kh_dj_val_type = "", "批发价1", LOA_Str_kh_dj_val_type)
        Kh.Dj_Val_Yxjy = IIf(LOA_Int_kh_dj_val_yxjy = 1, "是", "否")
        Kh.Stop_Flag = False
    End Sub

    ''' <summary>
    ''' Inserts Khxx as a new customer and logs it with Czsm (e.g. 旧版导入). Shows a message and
    ''' returns False on any error.
    ''' </summary>
    Public Function KH_Add(ByVal Czsm As String) As Boolean
        Try
            If IsNothing(Khxx.Lxr) Then ReDim Khxx.Lxr(2)
            Dim Lxr(2) As String
            For i As Integer = 0 To 2
                Lxr(i) = If(i <= Khxx.Lxr.GetUpperBound(0), Nz(Khxx.Lxr(i).Xm), "")
            Next
            With Khxx
                CNmain.RunSql_Para_Insert("客户信息", Col_List,
                    Nz(.Khbh), Nz(.Khmc), Nz(.Lb), Lxr(0), Lxr(1), Lxr(2), Nz(.Dh), Nz(.Sj), Nz(.Cz), Nz(.Email), Nz(.Http), Nz(.qq), Nz(.Yb), Nz(.Dz),
                    Nz(.Khh0), Nz(.Khh1), Nz(.Khh2), Nz(.Khh3), Nz(.Zh0), Nz(.Zh1), Nz(.Zh2), Nz(.Zh3), Nz(.Sh), .Lsh, Nz(.Bz),
                    Nz(.Jsfs), Nz(.Fhfs), Nz(.Jyfw), Nz(.Xydj), .Zje, .Zsk, .ZyUs, .Zql, .Qkqx, .Qksx,
                    Nz(.Dj_Val_type), Nz(.Dj_Val_Yxjy), .Stop_Flag)
            End With
            Sysrec_Add(Now, OC_Curr_Gh, "客户-新增(" & Czsm & "),客户编号:" & Khxx.Khbh & ",客户:" & Khxx.Khmc)
            Return True
        Catch ex As Exception
            MsgBox("增加客户失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads a customer into Khxx, by code when Khbh is given, otherwise by name. Returns False
    ''' (Khxx cleared) when there is no such customer or on error.
    ''' </summary>
    Public Function KH_Read(ByVal Khbh As String, ByVal Khmc As String) As Boolean
        Dim Dr As OleDbDataReader = Nothing
        KH_Init(Khxx)
        Try
            If Khbh <> "" Then
                Dr = CNmain.RunSql_Para_Reader("select * from 客户信息 where 客户编号=?", Khbh)
            Else
                Dr = CNmain.RunSql_Para_Reader("select * from 客户信息 where 客户=?", Nz(Khmc))
            End If
            If Not Dr.Read() Then Return False
            With Khxx
                .Khbh = OC_DbFiledVal_Ret_StrVal(Dr("客户编号"))
                .Khmc = OC_DbFiledVal_Ret_StrVal(Dr("客户"))
                .Lb = OC_DbFiledVal_Ret_StrVal(Dr("类别"))
                .Lxr(0).Xm = OC_DbFiledVal_Ret_StrVal(Dr("联系人1"))
                .Lxr(1).Xm = OC_DbFiledVal_Ret_StrVal(Dr("联系人2"))
                .Lxr(2).Xm = OC_DbFiledVal_Ret_StrVal(Dr("联系人3"))
                .Dh = OC_DbFiledVal_Ret_StrVal(Dr("电话"))
                .Sj = OC_DbFiledVal_Ret_StrVal(Dr("手机"))
                .Cz = OC_DbFiledVal_Ret_StrVal(Dr("传真"))
                .Email = OC_DbFiledVal_Ret_StrVal(Dr("email"))
                .Http = OC_DbFiledVal_Ret_StrVal(Dr("http"))
                .qq = OC_DbFiledVal_Ret_StrVal(Dr("qq"))
                .Yb = OC_DbFiledVal_Ret_StrVal(Dr("邮编"))
                .Dz = OC_DbFiledVal_Ret_StrVal(Dr("地址"))
                .Khh0 = OC_DbFiledVal_Ret_StrVal(Dr("开户行1"))
                .Khh1 = OC_DbFiledVal_Ret_StrVal(Dr("开户行2"))
                .Khh2 = OC_DbFiledVal_Ret_StrVal(Dr("开户行3"))
                .Khh3 = OC_DbFiledVal_Ret_StrVal(Dr("开户行4"))
                .Zh0 = OC_DbFiledVal_Ret_StrVal(Dr("帐号1"))
                .Zh1 = OC_DbFiledVal_Ret_StrVal(Dr("帐号2"))
                .Zh2 = OC_DbFiledVal_Ret_StrVal(Dr("帐号3"))
                .Zh3 = OC_DbFiledVal_Ret_StrVal(Dr("帐号4"))
                .Sh = OC_DbFiledVal_Ret_StrVal(Dr("税号"))
                .Lsh = OC_DbFiledVal_Ret_IntegetVal(Dr("流水号"))
                .Bz = OC_DbFiledVal_Ret_StrVal(Dr("备注"))
                .Jsfs = OC_DbFiledVal_Ret_StrVal(Dr("货款结算方式"))
                .Fhfs = OC_DbFiledVal_Ret_StrVal(Dr("发货方式"))
                .Jyfw = OC_DbFiledVal_Ret_StrVal(Dr("经营范围"))
                .Xydj = OC_DbFiledVal_Ret_StrVal(Dr("信用等级"))
                .Zje = OC_DbFiledVal_Ret_DecimalVal(Dr("总金额"))
                .Zsk = OC_DbFiledVal_Ret_DecimalVal(Dr("总收款"))
                .ZyUs = OC_DbFiledVal_Ret_DecimalVal(Dr("总预收"))
                .Zql = OC_DbFiledVal_Ret_DecimalVal(Dr("总去零"))
                .Zyis = .Zje - .Zsk - .ZyUs - .Zql
                .Qkqx = OC_DbFiledVal_Ret_DecimalVal(Dr("欠款期限"))
                .Qksx = OC_DbFiledVal_Ret_DecimalVal(Dr("欠款上限"))
                .Dj_Val_type = OC_DbFiledVal_Ret_StrVal(Dr("单价取值"))
                .Dj_Val_Yxjy = OC_DbFiledVal_Ret_StrVal(Dr("优先使用记忆的单价"))
                .Stop_Flag = OC_DbFiledVal_Ret_BooleanVal(Dr("停用"))
            End With
            Return True
        Catch ex As Exception
            MsgBox("读取客户信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' One column of a customer, found by code (or by name when Khbh is ""), as text; "" when the
    ''' customer or the value is missing. E.g. KH_Read_Val("K001", "", "客户") gives the name.
    ''' </summary>
    Public Function KH_Read_Val(ByVal Khbh As String, ByVal Khmc As String, ByVal Field_Name As String) As String
        Try
            If Khbh <> "" Then
                Return OC_DbFiledVal_Ret_StrVal(CNmain.RunSql_Para_Scalar("select [" & Field_Name & "] from 客户信息 where 客户编号=?", Khbh))
            Else
                Return OC_DbFiledVal_Ret_StrVal(CNmain.RunSql_Para_Scalar("select [" & Field_Name & "] from 客户信息 where 客户=?", Nz(Khmc)))
            End If
        Catch ex As Exception
            MsgBox("读取客户信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Adds one document's amounts to a customer's totals: 总金额 += Je, 总收款 += Skje, 总预收 +=
    ''' Ysje, 总去零 += Qlje, so what is owed grows by Je - Skje - Ysje - Qlje. Voiding passes the
    ''' negated amounts. Runs inside the caller's transaction; False after a message on error.
    ''' </summary>
    Public Function Kh_Je_Chg(ByVal Khbh As String, ByVal Je As Decimal, ByVal Skje As Decimal, ByVal Ysje As Decimal, ByVal Qlje As Decimal) As Boolean
        Try
            CNmain.RunSql_Para("update 客户信息 set 总金额=总金额+?,总收款=总收款+?,总预收=总预收+?,总去零=总去零+? where 客户编号=?",
                               Je, Skje, Ysje, Qlje, Nz(Khbh))
            Return True
        Catch ex As Exception
            MsgBox("更改客户的应收款出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>True when a customer has this code.</summary>
    Public Function Check_Exist_Khbh(ByVal Khbh As String) As Boolean
        Try
            Return Not IsNothing(CNmain.RunSql_Para_Scalar("select 客户编号 from 客户信息 where 客户编号=?", Nz(Khbh)))
        Catch ex As Exception
            MsgBox("检查客户编号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>True when a customer has this name.</summary>
    Public Function Check_Exist_Khmc(ByVal Khmc As String) As Boolean
        Try
            Return Not IsNothing(CNmain.RunSql_Para_Scalar("select 客户编号 from 客户信息 where 客户=?", Nz(Khmc)))
        Catch ex As Exception
            MsgBox("检查客户名称出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>The code of the customer with this name, "" when there is none.</summary>
    Public Function Get_kh_BH(ByVal Khmc As String) As String
        Return KH_Read_Val("", Khmc, "客户编号")
    End Function

    ''' <summary>The name of the customer with this code, "" when there is none.</summary>
    Public Function Get_kh_Mc(ByVal Khbh As String) As String
        If Khbh = "" Then Return ""
        Return KH_Read_Val(Khbh, "", "客户")
    End Function

    ''' <summary>The customer's debt limit 欠款上限 (0 = no limit).</summary>
    Public Function Get_kh_qksx(ByVal Khbh As String) As Decimal
        If Khbh = "" Then Return 0
        Return OC_DbFiledVal_Ret_DecimalVal(KH_Read_Val(Khbh, "", "欠款上限"))
    End Function

    ''' <summary>What the customer owes now: 总金额 - 总收款 - 总预收 - 总去零.</summary>
    Public Function Get_kh_yszk(ByVal Khbh As String) As Decimal
        If Khbh = "" Then Return 0
        Try
            Return OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select 总金额-总收款-总预收-总去零 from 客户信息 where 客户编号=?", Khbh))
        Catch ex As Exception
            MsgBox("读取客户应收款出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function

    ''' <summary>Every customer's code and name, by code: the list SysVal_Khinfo holds.</summary>
    Public Function Get_Khxx_To_structBhMc() As StructBhMc()
        Return Read_BhMc_List("select 客户编号,客户 from 客户信息 order by 客户编号", "读取客户列表出错！")
    End Function

    ''' <summary>
    ''' The next serial number of this customer without using it: 流水号 + 1, back to 1 after
    ''' LOA_Int_kh_gys_max_lsh, formatted with OC_format_Lsh (e.g. "00008").
    ''' </summary>
    Public Function Get_New_KhLsh(ByVal Khbh As String) As String
        Return Next_Lsh(Khbh).ToString(OC_format_Lsh)
    End Function

    ''' <summary>Takes the customer's next serial number: stores it in 流水号 and returns it formatted.</summary>
    Public Function SetAndRet_New_KhLsh(ByVal Khbh As String) As String
        Dim Lsh As Integer = Next_Lsh(Khbh)
        Try
            CNmain.RunSql_Para("update 客户信息 set 流水号=? where 客户编号=?", Lsh, Nz(Khbh))
        Catch ex As Exception
            MsgBox("保存客户流水号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
        Return Lsh.ToString(OC_format_Lsh)
    End Function

    Private Function Next_Lsh(ByVal Khbh As String) As Integer
        Dim Lsh As Integer = 0
        If Khbh <> "" Then Lsh = OC_DbFiledVal_Ret_IntegetVal(KH_Read_Val(Khbh, "", "流水号"))
        Lsh += 1
        If LOA_Int_kh_gys_max_lsh > 0 AndAlso Lsh > LOA_Int_kh_gys_max_lsh Then Lsh = 1
        Return Lsh
    End Function

    ''' <summary>
    ''' The next daily serial number of wholesale documents for the day of Rq: one more than the
    ''' highest of that day's 批发总表.当日流水号 and the 当日流水号 table's 批发当日流水号 (when its
    ''' 批发日期 is that day); back to 1 after LOA_Int_dr_max_lsh. Formatted with OC_format_Lsh.
    ''' </summary>
    Public Function Get_New_pfdrLsh(ByVal Rq As Date) As String
        Return Next_Drlsh("批发总表", "批发当日流水号", "批发日期", Rq).ToString(OC_format_Lsh)
    End Function

    ''' <summary>Shared by the wholesale and purchase daily serial numbers (see Get_New_pfdrLsh).</summary>
    Friend Shared Function Next_Drlsh(ByVal ZbTable As String, ByVal LshCol As String, ByVal RqCol As String, ByVal Rq As Date) As Integer
        Dim Max As Integer = 0
        Dim Dr As OleDbDataReader = Nothing
        Try
            Dr = CNmain.RunSql_Para_Reader("select max(当日流水号) as maxlsh from " & ZbTable & " where 日期>=? and 日期<=?",
                                           Rq.ToString("yyyy-MM-dd") & " 00:00:00", Rq.ToString("yyyy-MM-dd") & " 23:59:59")
            If Dr.Read Then Max = OC_DbFiledVal_Ret_IntegetVal(Dr("maxlsh"))
            Dr.Close()
            Dr = CNmain.RunSql_Para_Reader("select " & LshCol & "," & RqCol & " from 当日流水号")
            If Dr.Read Then
                Dim TabRq As Date = OC_DbFiledVal_Ret_DateVal(Dr(RqCol))
                If TabRq.Date = Rq.Date Then Max = Math.Max(Max, OC_DbFiledVal_Ret_IntegetVal(Dr(LshCol)))
            End If
        Catch ex As Exception
            MsgBox("读取当日流水号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
        Max += 1
        If LOA_Int_dr_max_lsh > 0 AndAlso Max > LOA_Int_dr_max_lsh Then Max = 1
        Return Max
    End Function

    ''' <summary>
    ''' Shows the customer's debt on the wholesale form: Lb_Sd gets the debt left on the customer's
    ''' last valid 批发单 other than Cur_Djbh, its Tag that document's number (a click opens it);
    ''' Lb_Zqk gets the customer's whole debt (Get_kh_yszk). An empty customer clears both.
    ''' </summary>
    Public Sub Get_Sqqk(ByVal Khbh As String, ByVal Cur_Djbh As String, ByVal Lb_Sd As Label, ByVal Lb_Zqk As Label)
        Dim Dr As OleDbDataReader = Nothing
        Lb_Sd.Text = "" : Lb_Sd.Tag = ""
        Lb_Zqk.Text = "" : Lb_Zqk.Tag = ""
        If Khbh = "" Then Exit Sub
        Try
            Dr = CNmain.RunSql_Para_Reader("select top 1 单据编号,合计金额,已收款,去零 from 批发总表 where 客户编号=? and 单据编号<>? and 业务类型=? and 作废=? order by 日期 desc",
                                           Khbh, Nz(Cur_Djbh), YwDj_Type.Pf_zsd, YwDj_Zt.YXDJ)
            If Dr.Read Then
                Dim Qk As Decimal = OC_DbFiledVal_Ret_DecimalVal(Dr("合计金额")) - OC_DbFiledVal_Ret_DecimalVal(Dr("已收款")) - OC_DbFiledVal_Ret_DecimalVal(Dr("去零"))
                Lb_Sd.Text = "上单欠款:" & Qk.ToString(LOA_Str_dj_xsd) & "元"
                Lb_Sd.Tag = OC_DbFiledVal_Ret_StrVal(Dr("单据编号"))
            End If
            Dr.Close() : Dr = Nothing
            Lb_Zqk.Text = "总欠款:" & Get_kh_yszk(Khbh).ToString(LOA_Str_dj_xsd) & "元"
        Catch ex As Exception
            MsgBox("读取客户欠款情况出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a customer in the customer search (frmkh_Find, single choice) and
    ''' returns its code; "" when cancelled.
    ''' </summary>
    Public Function Select_Bh() As String
        Dim Frm As New frmkh_Find
        Dim Bh As String = ""
        Frm.Set_Window_Work_State("单选")
        If Frm.ShowDialog() = DialogResult.OK Then Bh = Get_kh_BH(Frm.Select_khmc_2(0))
        Frm.Dispose()
        Return Bh
    End Function

    ''' <summary>
    ''' Adds a customer in the customer form (frmkh). On success SysVal_Khinfo is reloaded and
    ''' True returned; False when cancelled.
    ''' </summary>
    Public Function OPEN_window_KH_Add() As Boolean
        Dim Frm As New frmkh("")
        Dim Ok As Boolean = (Frm.ShowDialog() = DialogResult.OK)
        Frm.Dispose()
        If Ok Then SysVal_Khinfo = Get_Khxx_To_structBhMc()
        Return Ok
    End Function

    ''' <summary>Shows one customer in the customer form (frmkh). False when there is no such customer.</summary>
    Public Function OPEN_window_KH_Look(ByVal Khbh As String) As Boolean
        If Khbh = "" OrElse Not Check_Exist_Khbh(Khbh) Then
            MessageBox.Show("请选择一个已存在的客户！")
            Return False
        End If
        Dim Frm As New frmkh(Khbh)
        Frm.ShowDialog()
        Frm.Dispose()
        Return True
    End Function

    ''' <summary>Nothing as "", so a text parameter is never NULL.</summary>
    Friend Shared Function Nz(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s
    End Function
End Class

''' <summary>The plain pick-a-row list used by Class_GYS.Select_Bh and by Class_hy.Get_Simp_Hykh.</summary>
Friend Module Mdl_Dwxx_Select
    ''' <summary>
    ''' Shows the rows of Dt in a read-only grid; Enter, a double-click or 确定 picks the current
    ''' row. Returns its RetCol value, "" when cancelled or when Dt is empty.
    ''' </summary>
    Friend Function Select_Dt_Row(ByVal Title As String, ByVal Dt As DataTable, ByVal RetCol As String) As String
        If Dt.Rows.Count = 0 Then
            MessageBox.Show("没有可以选择的记录！", Title)
            Return ""
        End If
        Using Frm As New Form, Dgv As New DataGridView, Pan As New Panel, BtnOk As New Button, BtnCancel As New Button
            Frm.Text = Title
            Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.Size = New Size(640, 420)
            Frm.KeyPreview = True
            Dgv.Dock = DockStyle.Fill
            Dgv.ReadOnly = True
            Dgv.AllowUserToAddRows = False
            Dgv.AllowUserToDeleteRows = False
            Dgv.MultiSelect = False
            Dgv.RowHeadersVisible = False
            Dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            Dgv.DataSource = Dt
            Pan.Dock = DockStyle.Bottom
            Pan.Height = 36
            BtnOk.Text = "确定"
            BtnOk.Location = New Point(430, 6)
            BtnOk.DialogResult = DialogResult.OK
            BtnCancel.Text = "取消"
            BtnCancel.Location = New Point(520, 6)
            BtnCancel.DialogResult = DialogResult.Cancel
            Pan.Controls.Add(BtnOk)
            Pan.Controls.Add(BtnCancel)
            Frm.Controls.Add(Dgv)
            Frm.Controls.Add(Pan)
            Frm.AcceptButton = BtnOk
            Frm.CancelButton = BtnCancel
            AddHandler Dgv.CellDoubleClick, Sub(s, e)
                                                If e.RowIndex >= 0 Then Frm.DialogResult = DialogResult.OK
                                            End Sub
            AddHandler Frm.Shown, Sub(s, e)
                                      ' The first row starts as the current one, so Enter or 确定 at once picks it.
                                      If Dgv.CurrentCell Is Nothing AndAlso Dgv.Rows.Count > 0 AndAlso Dgv.Columns.Count > 0 Then Dgv.CurrentCell = Dgv.Rows(0).Cells(0)
                                  End Sub
            AddHandler Frm.KeyDown, Sub(s, e)
                                        If e.KeyCode = Keys.Enter Then e.Handled = True : Frm.DialogResult = DialogResult.OK
                                    End Sub
            ' The value is taken while the form closes; a closed grid no longer has a current row.
            Dim Picked As String = ""
            AddHandler Frm.FormClosing, Sub(s, e)
                                            If Frm.DialogResult = DialogResult.OK AndAlso Dgv.CurrentRow IsNot Nothing Then
                                                Picked = OC_DbFiledVal_Ret_StrVal(Dgv.CurrentRow.Cells(RetCol).Value)
                                            End If
                                        End Sub
            If Frm.ShowDialog() <> DialogResult.OK Then Return ""
            Return Picked
        End Using
    End Function
End Module

Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal

''' <summary>
''' 会员 (member) records: 会员信息 (the member card), 会员积分表 (point changes), 会员充值记录表
''' (top-ups of the card balance) and 会员限购商品 (the products a restricted member may buy).
''' Hyxx holds the current member; HY_Read fills it and HY_Add writes it as a new member.
''' </summary>
Public Class Class_hy

    ''' <summary>业务 texts written to 会员积分表.业务 for each kind of point change.</summary>
    Public Structure Struct_Jf_Ywlx
        ''' <summary>Points added by hand or imported.</summary>
        Dim AddJf As String
        ''' <summary>Points earned (or taken back) by a retail sale, rebates to referrers included.</summary>
        Dim LsAddJf As String
        ''' <summary>Points spent: exchanged for goods, used to pay, or turned into card balance.</summary>
        Dim UseJf As String
    End Structure

    ''' <summary>
    ''' The 业务 values of 会员积分表, read as Class_hy.Jf_Add_Dec_Ywlx or through an instance. Only
    ''' AddJf and LsAddJf rows count towards 累计积分.
    ''' </summary>
    Public Shared Jf_Add_Dec_Ywlx As Struct_Jf_Ywlx = New Struct_Jf_Ywlx With {.AddJf = "增加积分", .LsAddJf = "零售增加积分", .UseJf = "使用积分"}

    ''' <summary>The values of 会员信息.密码验证方式 (Hyxx.Pass_Check_Mode).</summary>
    Public Structure Struct_Pass_Check_Mode
        ''' <summary>A member with a password types it before using the card.</summary>
        Dim Pass As String
        ''' <summary>No password is asked.</summary>
        Dim No_Check As String
    End Structure

    Public ReadOnly Hy_Pass_Check_Mode As Struct_Pass_Check_Mode = New Struct_Pass_Check_Mode With {.Pass = "密码", .No_Check = "不验证"}

    ''' <summary>A member record, one field per column of 会员信息.</summary>
    Public Structure _Hyxx
        Dim Hykh As String              '会员卡号
        Dim Xm As String                '姓名
        ''' <summary>折扣: the member's own discount (0..1), used under 会员计价方式 会员折扣.</summary>
        Dim Zk As Decimal
        Dim Zjh As String               '证件号
        ''' <summary>出生日期 as yyyy-MM-dd ("" when unknown); Sr_Year/Month/Day are its parts.</summary>
        Dim Sr_Disp As String
        Dim Sr_Year, Sr_Month, Sr_Day As Integer
        Dim Dh As String                '联系电话
        Dim Sj As String                '手机
        Dim Dz As String                '联系地址
        Dim Email As String
        Dim Qq As String
        Dim Lb As String                '会员类别
        Dim Pass As String              '卡密码
        Dim Stop_Flag As Boolean        '停用
        Dim Noyh_Flag As Boolean        '不享受优惠
        Dim Knye As Decimal             '卡内余额
        ''' <summary>零售未付欠款: what the member owes from retail sales on credit.</summary>
        Dim JE_LsWfQk As Decimal
        ''' <summary>透支金额: how far the card balance may go below zero.</summary>
        Dim JE_Allow_TzXf_Sx As Decimal
        Dim Bz As String                '备注
        Dim Creat_Rq As Date            '建卡日期
        ''' <summary>消费次数: the number of purchases made with the card.</summary>
        Dim Xfcs_AlreadyUse As Integer
        Dim NewSale_Rq As Date          '最新消费日期
        Dim SaleTotalJe As Decimal      '消费累计金额
        Dim MaxJe As Decimal            '最高消费金额 (largest single purchase)
        Dim FdspFdJe As Decimal         '返点商品返点累计金额
        Dim FdspSaleJe As Decimal       '返点商品消费累计金额
        ''' <summary>积分点数: the points the member can use now.</summary>
        Dim Jfds As Decimal
        ''' <summary>累计积分: all points ever earned (AddJf and LsAddJf changes).</summary>
        Dim Ljjf As Decimal
        Dim Xfcs_Flag As Boolean        '设有消费次数
        Dim Xfcs As Integer             '允许消费次数
        Dim Xfsj_Flag As Boolean        '设有消费时间
        Dim Xfsj_Start As Date          '起始消费时间
        Dim Xfsj_End As Date            '终止消费时间
        ''' <summary>密码验证方式: one of Hy_Pass_Check_Mode.</summary>
        Dim Pass_Check_Mode As String
        Dim wxhy As String              '微信会员: 是/否
        Dim wxopenid As String
        Dim fwh_openid As String
        ''' <summary>门店名称: the store the member belongs to; "所有门店" or "" for every store.</summary>
        Dim StoreName As String
        ''' <summary>推荐人: card number of the member who referred this one.</summary>
        Dim Tjr As String
    End Structure

    ''' <summary>A top-up of a member card (a row of 会员充值记录表).</summary>
    Public Structure _HYCZD
        Dim djbh As String          '单据编号
        Dim rq As Date              '日期
        Dim hykh As String          '会员卡号
        Dim Czje As Decimal         'amount paid in
        Dim Zsje As Decimal         'amount given free; 金额 = Czje + Zsje
        ''' <summary>结余: the card balance after the top-up (Hy_CZ fills it).</summary>
        Dim ye As Decimal
        Dim jsr As String           '经手人
        Dim zdr As String           '制单人
        Dim bz As String            '备注
        Dim StoreName As String     '门店名称
        Dim Jqbh As String          '机器编号
    End Structure

    ''' <summary>The current member.</summary>
    Public Hyxx As _Hyxx
    ''' <summary>The top-up being written (filled by the caller, passed to Hy_CZ).</summary>
    Public HYCZD As _HYCZD

    Public Const All_StoreName As String = "所有门店"

    Private Const Col_List As String = "会员卡号,姓名,折扣,证件号,出生日期,联系电话,手机,联系地址,email,qq,会员类别,卡密码,停用,不享受优惠,卡内余额,零售未付欠款,透支金额,备注,建卡日期,消费次数,最新消费日期,消费累计金额,最高消费金额,返点商品返点累计金额,返点商品消费累计金额,积分点数,累计积分,设有消费次数,允许消费次数,设有消费时间,起始消费时间,终止消费时间,密码验证方式,微信会员,wxopenid,fwh_openid,门店名称,推荐人"

#Region " 会员信息 "
    ''' <summary>Clears a record: empty texts, zero amounts, discount 1, created now, every store, password check.</summary>
    Public Sub HY_Init(ByRef Hy As _Hyxx)
        Hy = New _Hyxx
        Hy.Hykh = "" : Hy.Xm = "" : Hy.Zk = 1 : Hy.Zjh = ""
        Hy.Sr_Disp = "" : Hy.Sr_Year = 0 : Hy.Sr_Month = 0 : Hy.Sr_Day = 0
        Hy.Dh = "" : Hy.Sj = "" : Hy.Dz = "" : Hy.Email = "" : Hy.Qq = "" : Hy.Lb = "" : Hy.Pass = ""
        Hy.Stop_Flag = False : Hy.Noyh_Flag = False
        Hy.Knye = 0 : Hy.JE_LsWfQk = 0 : Hy.JE_Allow_TzXf_Sx = 0
        Hy.Bz = ""
        Hy.Creat_Rq = Now
        Hy.Xfcs_AlreadyUse = 0
        Hy.NewSale_Rq = OC_Min_Date
        Hy.SaleTotalJe = 0 : Hy.MaxJe = 0 : Hy.FdspFdJe = 0 : Hy.FdspSaleJe = 0
        Hy.Jfds = 0 : Hy.Ljjf = 0
        Hy.Xfcs_Flag = False : Hy.Xfcs = 0
        Hy.Xfsj_Flag = False : Hy.Xfsj_Start = OC_Min_Date : Hy.Xfsj_End = OC_Min_Date
        Hy.Pass_Check_Mode = Hy_Pass_Check_Mode.Pass
        Hy.wxhy = "否" : Hy.wxopenid = "" : Hy.fwh_openid = ""
        Hy.StoreName = All_StoreName
        Hy.Tjr = ""
    End Sub

    ''' <summary>
    ''' Inserts Hyxx as a new member and logs it with Czsm (e.g. 旧版导入). Shows a message and
    ''' returns False on any error.
    ''' </summary>
    Public Function HY_Add(ByVal Czsm As String) As Boolean
        Try
            With Hyxx
                CNmain.RunSql_Para_Insert("会员信息", Col_List,
                    Nz(.Hykh), Nz(.Xm), .Zk, Nz(.Zjh), Nz(.Sr_Disp), Nz(.Dh), Nz(.Sj), Nz(.Dz), Nz(.Email), Nz(.Qq), Nz(.Lb), Nz(.Pass),
                    .Stop_Flag, .Noyh_Flag, .Knye, .JE_LsWfQk, .JE_Allow_TzXf_Sx, Nz(.Bz), .Creat_Rq, .Xfcs_AlreadyUse, .NewSale_Rq,
                    .SaleTotalJe, .MaxJe, .FdspFdJe, .FdspSaleJe, .Jfds, .Ljjf, .Xfcs_Flag, .Xfcs, .Xfsj_Flag, .Xfsj_Start, .Xfsj_End,
                    Nz(.Pass_Check_Mode), Nz(.wxhy), Nz(.wxopenid), Nz(.fwh_openid), Nz(.StoreName), Nz(.Tjr))
            End With
            Sysrec_Add(Now, OC_Curr_Gh, "会员-新增(" & Czsm & "),会员卡号:" & Hyxx.Hykh & ",姓名:" & Hyxx.Xm)
            Return True
        Catch ex As Exception
            MsgBox("增加会员失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads a member into Hyxx. Returns False (Hyxx cleared) when the card does not exist, with a
    ''' message when Prompt_Flag is set, or on error.
    ''' </summary>
    Public Function HY_Read(ByVal Hykh As String, ByVal Prompt_Flag As Boolean) As Boolean
        Dim Dr As OleDbDataReader = Nothing
        HY_Init(Hyxx)
        Try
            Dr = CNmain.RunSql_Para_Reader("select * from 会员信息 where 会员卡号=?", Nz(Hykh))
            If Not Dr.Read() Then
                If Prompt_Flag Then MessageBox.Show("会员卡号:" & Hykh & " 不存在！")
                Return False
            End If
            With Hyxx
                .Hykh = OC_DbFiledVal_Ret_StrVal(Dr("会员卡号"))
                .Xm = OC_DbFiledVal_Ret_StrVal(Dr("姓名"))
                .Zk = OC_DbFiledVal_Ret_DecimalVal(Dr("折扣"))
                .Zjh = OC_DbFiledVal_Ret_StrVal(Dr("证件号"))
                .Sr_Disp = OC_DbFiledVal_Ret_StrVal(Dr("出生日期"))
                If IsDate(.Sr_Disp) Then
                    .Sr_Year = CDate(.Sr_Disp).Year
                    .Sr_Month = CDate(.Sr_Disp).Month
                    .Sr_Day = CDate(.Sr_Disp).Day
                End If
                .Dh = OC_DbFiledVal_Ret_StrVal(Dr("联系电话"))
                .Sj = OC_DbFiledVal_Ret_StrVal(Dr("手机"))
                .Dz = OC_DbFiledVal_Ret_StrVal(Dr("联系地址"))
                .Email = OC_DbFiledVal_Ret_StrVal(Dr("email"))
                .Qq = OC_DbFiledVal_Ret_StrVal(Dr("qq"))
                .Lb = OC_DbFiledVal_Ret_StrVal(Dr("会员类别"))
                .Pass = OC_DbFiledVal_Ret_StrVal(Dr("卡密码"))
                .Stop_Flag = OC_DbFiledVal_Ret_BooleanVal(Dr("停用"))
                .Noyh_Flag = OC_DbFiledVal_Ret_BooleanVal(Dr("不享受优惠"))
                .Knye = OC_DbFiledVal_Ret_DecimalVal(Dr("卡内余额"))
                .JE_LsWfQk = OC_DbFiledVal_Ret_DecimalVal(Dr("零售未付欠款"))
                .JE_Allow_TzXf_Sx = OC_DbFiledVal_Ret_DecimalVal(Dr("透支金额"))
                .Bz = OC_DbFiledVal_Ret_StrVal(Dr("备注"))
                .Creat_Rq = OC_DbFiledVal_Ret_DateVal(Dr("建卡日期"))
                .Xfcs_AlreadyUse = OC_DbFiledVal_Ret_IntegetVal(Dr("消费次数"))
                .NewSale_Rq = OC_DbFiledVal_Ret_DateVal(Dr("最新消费日期"))
                .SaleTotalJe = OC_DbFiledVal_Ret_DecimalVal(Dr("消费累计金额"))
                .MaxJe = OC_DbFiledVal_Ret_DecimalVal(Dr("最高消费金额"))
                .FdspFdJe = OC_DbFiledVal_Ret_DecimalVal(Dr("返点商品返点累计金额"))
                .FdspSaleJe = OC_DbFiledVal_Ret_DecimalVal(Dr("返点商品消费累计金额"))
                .Jfds = OC_DbFiledVal_Ret_DecimalVal(Dr("积分点数"))
                .Ljjf = OC_DbFiledVal_Ret_DecimalVal(Dr("累计积分"))
                .Xfcs_Flag = OC_DbFiledVal_Ret_BooleanVal(Dr("设有消费次数"))
                .Xfcs = OC_DbFiledVal_Ret_IntegetVal(Dr("允许消费次数"))
                .Xfsj_Flag = OC_DbFiledVal_Ret_BooleanVal(Dr("设有消费时间"))
                .Xfsj_Start = OC_DbFiledVal_Ret_DateVal(Dr("起始消费时间"))
                .Xfsj_End = OC_DbFiledVal_Ret_DateVal(Dr("终止消费时间"))
                .Pass_Check_Mode = OC_DbFiledVal_Ret_StrVal(Dr("密码验证方式"))
                .wxhy = OC_DbFiledVal_Ret_StrVal(Dr("微信会员"))
                .wxopenid = OC_DbFiledVal_Ret_StrVal(Dr("wxopenid"))
                .fwh_openid = OC_DbFiledVal_Ret_StrVal(Dr("fwh_openid"))
                .StoreName = OC_DbFiledVal_Ret_StrVal(Dr("门店名称"))
                .Tjr = OC_DbFiledVal_Ret_StrVal(Dr("推荐人"))
            End With
            Return True
        Catch ex As Exception
            MsgBox("读取会员信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>True when a member has this card number.</summary>
    Public Function is_Exist_hykh(ByVal Hykh As String) As Boolean
        If Hykh = "" Then Return False
        Try
            Return Not IsNothing(CNmain.RunSql_Para_Scalar("select 会员卡号 from 会员信息 where 会员卡号=?", Hykh))
        Catch ex As Exception
            MsgBox("检查会员卡号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>True when the member is stopped (停用). An unknown card reads as not stopped.</summary>
    Public Function Is_Stop_Flag(ByVal Hykh As String) As Boolean
        Return OC_DbFiledVal_Ret_BooleanVal(Read_Hy_Val(Hykh, "停用"))
    End Function

    ''' <summary>The member's name, "" for an unknown card.</summary>
    Public Function HY_Read_xm(ByVal Hykh As String) As String
        Return OC_DbFiledVal_Ret_StrVal(Read_Hy_Val(Hykh, "姓名"))
    End Function

    ''' <summary>The points the member can use now (积分点数); Con_NotVal for an unknown card or an error.</summary>
    Public Function HY_Read_jf_kyuse(ByVal Hykh As String) As Decimal
        Dim v As Object = Read_Hy_Val(Hykh, "积分点数")
        If IsNothing(v) Then Return Con_NotVal
        Return OC_DbFiledVal_Ret_DecimalVal(v)
    End Function

    ''' <summary>The card balance 卡内余额 (0 for an unknown card).</summary>
    Public Function HY_Read_knye(ByVal Hykh As String) As Decimal
        Return OC_DbFiledVal_Ret_DecimalVal(Read_Hy_Val(Hykh, "卡内余额"))
    End Function

    ''' <summary>What the member owes from retail sales on credit (零售未付欠款).</summary>
    Public Function HY_Read_LsWfJe(ByVal Hykh As String) As Decimal
        Return OC_DbFiledVal_Ret_DecimalVal(Read_Hy_Val(Hykh, "零售未付欠款"))
    End Function

    ''' <summary>
    ''' What the card can still pay: the balance plus the overdraft allowed (卡内余额 + 透支金额),
    ''' e.g. 30 + 100 = 130. 0 for an unknown card.
    ''' </summary>
    Public Function HY_Read_Sykyed(ByVal Hykh As String) As Decimal
        If Not HY_Read(Hykh, False) Then Return 0
        Return Hyxx.Knye + Hyxx.JE_Allow_TzXf_Sx
    End Function

    ''' <summary>
    ''' The member line shown on the retail screen: the items named in Loc_Str_QTLS_Disp_Hyxx
    ''' (e.g. "姓名,会员类别,") as "姓名:张三  会员类别:金卡". "" for an unknown card.
    ''' </summary>
    Public Function Get_Hy_Disp_Qtls_Info(ByVal Hykh As String) As String
        If Not HY_Read(Hykh, False) Then Return ""
        Dim Items As New List(Of String)
        For Each Item As String In Nz(Loc_Str_QTLS_Disp_Hyxx).Split(","c)
            Dim Val As String = Nothing
            Select Case Trim(Item)
                Case "姓名" : Val = Hyxx.Xm
                Case "出生日期" : Val = Hyxx.Sr_Disp
                Case "可用积分" : Val = Hyxx.Jfds.ToString(OC_format_Num)
                Case "累计积分" : Val = Hyxx.Ljjf.ToString(OC_format_Num)
                Case "卡内余额" : Val = Hyxx.Knye.ToString(LOA_Str_dj_xsd)
                Case "手机" : Val = Hyxx.Sj
                Case "联系电话" : Val = Hyxx.Dh
                Case "消费累计金额" : Val = Hyxx.SaleTotalJe.ToString(LOA_Str_dj_xsd)
                Case "会员类别" : Val = Hyxx.Lb
                Case "享受会员优惠" : Val = IIf(Hyxx.Noyh_Flag, "否", "是")
                Case "地址" : Val = Hyxx.Dz
            End Select
            If Not IsNothing(Val) Then Items.Add(Trim(Item) & ":" & Val)
        Next
        Return String.Join("  ", Items)
    End Function

    ''' <summary>
    ''' Looks a member up from what was typed: an existing card number comes back as it is;
    ''' otherwise the members whose card (and with Find_Mode "综合查询" also name, mobile or
    ''' phone) contain the text are listed, one match is returned directly and several are
    ''' offered in a list. Gives back Hykh unchanged when nothing is picked.
    ''' </summary>
    Public Function Get_Simp_Hykh(ByVal Hykh As String, ByVal Find_Mode As String) As String
        Try
            If Hykh <> "" AndAlso is_Exist_hykh(Hykh) Then Return Hykh
            Dim Like_Val As String = "%" & Nz(Hykh) & "%"
            Dim Dt As DataTable
            If Find_Mode = "综合查询" Then
                Dt = CNmain.RunSql_Para_Table("select 会员卡号,姓名,手机,联系电话,会员类别,卡内余额,积分点数 from 会员信息 where 会员卡号 like ? or 姓名 like ? or 手机 like ? or 联系电话 like ? order by 会员卡号",
                                      Like_Val, Like_Val, Like_Val, Like_Val)
            Else
                Dt = CNmain.RunSql_Para_Table("select 会员卡号,姓名,手机,联系电话,会员类别,卡内余额,积分点数 from 会员信息 where 会员卡号 like ? order by 会员卡号", Like_Val)
            End If
            If Dt.Rows.Count = 1 Then Return OC_DbFiledVal_Ret_StrVal(Dt.Rows(0)("会员卡号"))
            Dim Sel As String = Mdl_Dwxx_Select.Select_Dt_Row("选择会员", Dt, "会员卡号")
            Return IIf(Sel = "", Hykh, Sel)
        Catch ex As Exception
            MsgBox("查找会员出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return Hykh
        End Try
    End Function

    ''' <summary>
    ''' With 会员只限于归属门店使用 on (LOA_Int_hy_sale_storename_use = 1), a member whose 门店名称 is
    ''' neither empty, "所有门店" nor this computer's store (OC_Curr_StoreName) may not be used:
    ''' returns False, with a message when Prompt_Flag is set. True otherwise.
    ''' </summary>
    Public Function HY_check_sotrename_allow_use(ByVal Hykh As String, ByVal Prompt_Flag As Boolean) As Boolean
        If LOA_Int_hy_sale_storename_use <> 1 Then Return True
        Dim StoreName As String = OC_DbFiledVal_Ret_StrVal(Read_Hy_Val(Hykh, "门店名称"))
        If StoreName = "" OrElse StoreName = All_StoreName OrElse StoreName = Nz(OC_Curr_StoreName) Then Return True
        If Prompt_Flag Then MessageBox.Show("会员:" & Hykh & " 归属门店是【" & StoreName & "】，不可以在当前门店【" & OC_Curr_StoreName & "】使用！")
        Return False
    End Function

    ''' <summary>True when the member may only buy the products listed for him in 会员限购商品.</summary>
    Public Function Is_Xgsp_Flag(ByVal Hykh As String) As Boolean
        If Hykh = "" Then Return False
        Try
            Return Not IsNothing(CNmain.RunSql_Para_Scalar("select top 1 商品编号 from 会员限购商品 where 会员卡号=?", Hykh))
        Catch ex As Exception
            MsgBox("读取会员限购商品出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>True when the product is one the member may buy (listed for him in 会员限购商品).</summary>
    Public Function Check_Xgsp_spbh(ByVal Hykh As String, ByVal Spbh As String) As Boolean
        Try
            Return Not IsNothing(CNmain.RunSql_Para_Scalar("select 商品编号 from 会员限购商品 where 会员卡号=? and 商品编号=?", Nz(Hykh), Nz(Spbh)))
        Catch ex As Exception
            MsgBox("读取会员限购商品出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>Adds a member in the member form (frmhyxx). False when cancelled.</summary>
    Public Function OPEN_window_HY_Add() As Boolean
        Dim Frm As New frmhyxx("")
        Dim Ok As Boolean = (Frm.ShowDialog() = DialogResult.OK)
        Frm.Dispose()
        Return Ok
    End Function

    ''' <summary>Shows one member in the member form (frmhyxx). False for an unknown card.</summary>
    Public Function OPEN_window_HY_LOOK(ByVal Hykh As String) As Boolean
        If Not HY_Read(Hykh, True) Then Return False
        Dim Frm As New frmhyxx(Hykh)
        Frm.ShowDialog()
        Frm.Dispose()
        Return True
    End Function
#End Region

#Region " 价格与积分比率 "
    ''' <summary>
    ''' The member price of a product for this card under the 会员计价方式 setting (LOA_Str_hyjjfs):
    ''' 会员价[_零售折扣], 商品会员折扣[_零售折扣], 会员折扣, 会员类别折扣, 商品会员类别折扣,
    ''' 商品会员类别定价 or 商品打折 (by the member's 消费累计金额). Prices of the store that owns
    ''' warehouse Ck are used when per-store pricing is on. Returns False (Dj, Zk unchanged) when
    ''' there is no member price: no card, unknown, stopped or 不享受优惠 member, another store's
    ''' member, unknown product, or no price for this product.
    ''' </summary>
    Public Function Get_Sp_Hy_DjAndZk(ByVal Spbh As String, ByVal Ck As String, ByVal Hykh As String, ByRef Dj As Decimal, ByRef Zk As Decimal) As Boolean
        If Hykh = "" Then Return False
        If Not HY_Read(Hykh, False) Then Return False
        If Hyxx.Stop_Flag Or Hyxx.Noyh_Flag Then Return False
        If Not HY_check_sotrename_allow_use(Hykh, False) Then Return False

        Dim Lsj, Lszk, Sphyzk, Hyj As Decimal
        If Not Read_Sp_Jg(Spbh, Ck_StoreName(Ck), Lsj, Lszk, Sphyzk, Hyj) Then Return False
        Dim Ret_Dj As Decimal = Lsj
        Dim Ret_Zk As Decimal = 1
        Try
            Select Case Nz(LOA_Str_hyjjfs)
                Case "会员价"
                    Ret_Dj = Hyj
                Case "会员价_零售折扣"
                    Ret_Dj = Hyj : Ret_Zk = Lszk
                Case "商品会员折扣"
                    Ret_Zk = Sphyzk
                Case "商品会员折扣_零售折扣"
                    Ret_Zk = Sphyzk * Lszk
                Case "会员折扣"
                    Ret_Zk = Hyxx.Zk
                Case "会员类别折扣"
                    Dim v As Object = CNmain.RunSql_Para_Scalar("select 折扣 from 会员类别 where 类别名称=?", Nz(Hyxx.Lb))
                    If IsNothing(v) Then Return False
                    Ret_Zk = OC_DbFiledVal_Ret_DecimalVal(v)
                Case "商品会员类别折扣"
                    Dim v As Object = CNmain.RunSql_Para_Scalar("select 折扣 from sp会员折扣 where 商品编号=? and 会员类别=?", Nz(Spbh), Nz(Hyxx.Lb))
                    If IsNothing(v) OrElse OC_DbFiledVal_Ret_DecimalVal(v) = 0 Then Return False
                    Ret_Zk = OC_DbFiledVal_Ret_DecimalVal(v)
                Case "商品会员类别定价"
                    ' 折扣 holds the category's unit price here.
                    Dim v As Object = CNmain.RunSql_Para_Scalar("select 折扣 from sp会员折扣 where 商品编号=? and 会员类别=?", Nz(Spbh), Nz(Hyxx.Lb))
                    If IsNothing(v) OrElse OC_DbFiledVal_Ret_DecimalVal(v) = 0 Then Return False
                    Ret_Dj = OC_DbFiledVal_Ret_DecimalVal(v)
                Case "商品打折"
                    ' Tiers are sorted by spending, lowest first; the highest one reached wins.
                    Dim Found As Boolean = False
                    For i As Integer = 0 To 3
                        If LOA_Sng_hyjj_ljxf(i) > 0 AndAlso Hyxx.SaleTotalJe >= LOA_Sng_hyjj_ljxf(i) Then
                            Ret_Zk = LOA_Sng_hyjj_spzk(i) : Found = True
                        End If
                    Next
                    If Not Found Then Return False
                Case Else
                    Return False
            End Select
        Catch ex As Exception
            MsgBox("读取会员价格出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
        If Ret_Dj <= 0 OrElse Ret_Zk <= 0 Then Return False
        Dj = Ret_Dj
        Zk = Ret_Zk
        Return True
    End Function

    ''' <summary>The store a warehouse belongs to (SysVal_Ck_Info), else this computer's store.</summary>
    Private Function Ck_StoreName(ByVal Ck As String) As String
        If Not IsNothing(SysVal_Ck_Info) Then
            For Each c As Mdl_填充._Ck_Info In SysVal_Ck_Info
                If c.CkName = Ck AndAlso Nz(c.StoreName) <> "" Then Return c.StoreName
            Next
        End If
        Return Nz(OC_Curr_StoreName)
    End Function

    ''' <summary>
    ''' 零售价, 零售折扣, 会员折扣 and 会员价 of a product: from the store's valid 分店价格表 row
    ''' when per-store pricing is on (会员折扣 then 1), else from 新商品信息. False for an unknown product.
    ''' </summary>
    Private Function Read_Sp_Jg(ByVal Spbh As String, ByVal StoreName As String, ByRef Lsj As Decimal, ByRef Lszk As Decimal, ByRef Sphyzk As Decimal, ByRef Hyj As Decimal) As Boolean
        Dim Dr As OleDbDataReader = Nothing
        Try
            Sphyzk = 1
            If LOA_Int_FDJG_Use = 1 And StoreName <> "" Then
                Dr = CNmain.RunSql_Para_Reader("select 零售价,零售折扣,会员价 from 分店价格表 where 商品编号=? and 门店名称=? and 有效=?", Nz(Spbh), StoreName, True)
                If Dr.Read Then
                    Lsj = OC_DbFiledVal_Ret_DecimalVal(Dr("零售价"))
                    Lszk = OC_DbFiledVal_Ret_DecimalVal(Dr("零售折扣"))
                    Hyj = OC_DbFiledVal_Ret_DecimalVal(Dr("会员价"))
                    Return True
                End If
                Dr.Close() : Dr = Nothing
            End If
            Dr = CNmain.RunSql_Para_Reader("select 零售价,零售折扣,会员折扣,会员价 from 新商品信息 where 商品编号=?", Nz(Spbh))
            If Not Dr.Read Then Return False
            Lsj = OC_DbFiledVal_Ret_DecimalVal(Dr("零售价"))
            Lszk = OC_DbFiledVal_Ret_DecimalVal(Dr("零售折扣"))
            Sphyzk = OC_DbFiledVal_Ret_DecimalVal(Dr("会员折扣"))
            Hyj = OC_DbFiledVal_Ret_DecimalVal(Dr("会员价"))
            Return True
        Catch ex As Exception
            MsgBox("读取商品零售价、会员价出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' The spending needed for one point for this product's category (类别积分设置表, 项目 商品,
    ''' 类别编号 = the product's 类别); 0 when none is set.
    ''' </summary>
    Public Function Get_jfbl_spbh(ByVal Spbh As String) As Decimal
        Try
            Dim Lb As String = OC_DbFiledVal_Ret_StrVal(CNmain.RunSql_Para_Scalar("select 类别 from 新商品信息 where 商品编号=?", Nz(Spbh)))
            If Lb = "" Then Return 0
            Return OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select 积分比率 from 类别积分设置表 where 项目=? and 类别编号=?", "商品", Lb))
        Catch ex As Exception
            MsgBox("读取 类别积分设置表 出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The spending needed for one point for this member's category (类别积分设置表, 项目 会员,
    ''' 类别编号 = 会员类别); 0 when none is set.
    ''' </summary>
    Public Function Get_jfbl_hykh(ByVal Hykh As String) As Decimal
        Try
            Dim Lb As String = OC_DbFiledVal_Ret_StrVal(Read_Hy_Val(Hykh, "会员类别"))
            If Lb = "" Then Return 0
            Return OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select 积分比率 from 类别积分设置表 where 项目=? and 类别编号=?", "会员", Lb))
        Catch ex As Exception
            MsgBox("读取 类别积分设置表 出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function
#End Region

#Region " 积分 "
    ''' <summary>
    ''' Changes a member's points by Jf (negative to take off): 积分点数 += Jf, and 累计积分 += Jf for
    ''' the earning types (AddJf, LsAddJf); writes the change to 会员积分表 with Ywlx (one of
    ''' Jf_Add_Dec_Ywlx) and Bz. With Trans_Flag the writes run in their own transaction; pass
    ''' False when the caller has one open. False after a message for an unknown card or an error.
    ''' </summary>
    Public Function Jf_Add_Dec(ByVal Hykh As String, ByVal Jf As Decimal, ByVal Rq As Date, ByVal Ywlx As String, ByVal Bz As String, ByVal Trans_Flag As Boolean) As Boolean
        Dim In_Trans As Boolean = False
        Try
            If Trans_Flag Then CNmain.BeginTransaction() : In_Trans = True
            Dim Ljjf As Decimal = IIf(Ywlx = Jf_Add_Dec_Ywlx.AddJf Or Ywlx = Jf_Add_Dec_Ywlx.LsAddJf, Jf, 0)
            Dim n As Integer = CNmain.RunSql_Para("update 会员信息 set 积分点数=iif(isnull(积分点数),0,积分点数)+?,累计积分=iif(isnull(累计积分),0,累计积分)+? where 会员卡号=?",
                                                  Jf, Ljjf, Nz(Hykh))
            If n = 0 Then Throw New Exception("会员卡号:" & Hykh & " 不存在！")
            CNmain.RunSql_Para("insert into 会员积分表 (会员卡号,积分变化,日期,业务,门店名称,机器编号,备注) values (?,?,?,?,?,?,?)",
                               Nz(Hykh), Jf, Rq, Nz(Ywlx), Nz(OC_Curr_StoreName), Nz(OC_Curr_jqbh), Nz(Bz))
            Sysrec_Add(Now, OC_Curr_Gh, "会员积分-" & Ywlx & ",会员卡号:" & Hykh & ",积分:" & Jf.ToString(OC_format_Num))
            If In_Trans Then CNmain.Commit() : In_Trans = False
            Return True
        Catch ex As Exception
            If In_Trans Then CNmain.Rollback()
            MsgBox("更改会员积分失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With 积分自动换算充值 on (LOA_Int_JF_cz_use = 1), turns the member's points into card
    ''' balance at LOA_Sng_JF_cz_jebl points per yuan, to the cent: 250 points at 100 give 2.50
    ''' yuan and use all 250. The points go out as UseJf and the money comes in as a top-up
    ''' (会员充值单). Runs inside the caller's transaction. True when off or nothing to convert.
    ''' </summary>
    Public Function JF_TO_CZ(ByVal Hykh As String) As Boolean
        If LOA_Int_JF_cz_use <> 1 OrElse LOA_Sng_JF_cz_jebl <= 0 Then Return True
        Dim Jf As Decimal = HY_Read_jf_kyuse(Hykh)
        If Jf = Con_NotVal Then Return False
        Dim Bl As Decimal = CDec(LOA_Sng_JF_cz_jebl)
        Dim Je As Decimal = Math.Floor(Jf / Bl * 100) / 100
        If Je <= 0 Then Return True
        Dim Use_Jf As Decimal = Je * Bl
        If Not Jf_Add_Dec(Hykh, -Use_Jf, Now, Jf_Add_Dec_Ywlx.UseJf, "积分自动换算充值,使用积分:" & Use_Jf.ToString(OC_format_Num) & ",充值金额:" & Je.ToString(LOA_Str_dj_xsd), False) Then Return False
        Dim Czd As New _HYCZD
        Czd.djbh = ""
        Czd.rq = Now
        Czd.hykh = Hykh
        Czd.Czje = Je
        Czd.Zsje = 0
        Czd.ye = 0
        Czd.jsr = OC_Curr_Gh
        Czd.zdr = OC_Curr_Gh
        Czd.bz = "积分自动换算充值,使用积分:" & Use_Jf.ToString(OC_format_Num)
        Czd.StoreName = OC_Curr_StoreName
        Czd.Jqbh = OC_Curr_jqbh
        Return Hy_CZ(Czd, True, True) <> ""
    End Function

    ''' <summary>
    ''' Referrer rebates for Jf points earned by Hykh, with 会员推荐人返利 on: the member's 推荐人
    ''' gets Jf × LOA_Sng_Hy_JfFL_level_1 and that member's 推荐人 Jf × LOA_Sng_Hy_JfFL_level_2
    ''' (e.g. 100 points at 10% and 5% give 10 and 5). Returns the cards and points in Tjr_Kh and
    ''' Tjr_Jf (Nothing when there is no rebate); writes nothing.
    ''' </summary>
    Public Sub CMP_TJR_JfFl(ByVal Hykh As String, ByVal Jf As Decimal, ByRef Tjr_Kh() As String, ByRef Tjr_Jf() As Decimal)
        Tjr_Kh = Nothing
        Tjr_Jf = Nothing
        If LOA_Int_Hy_JfFL_use <> 1 OrElse Jf = 0 Then Exit Sub
        Dim Kh_List As New List(Of String)
        Dim Jf_List As New List(Of Decimal)
        Dim Tjr1 As String = OC_DbFiledVal_Ret_StrVal(Read_Hy_Val(Hykh, "推荐人"))
        If Tjr1 <> "" AndAlso Tjr1 <> Hykh AndAlso is_Exist_hykh(Tjr1) Then
            If LOA_Sng_Hy_JfFL_level_1 > 0 Then
                Kh_List.Add(Tjr1) : Jf_List.Add(Jf * LOA_Sng_Hy_JfFL_level_1)
            End If
            Dim Tjr2 As String = OC_DbFiledVal_Ret_StrVal(Read_Hy_Val(Tjr1, "推荐人"))
            If Tjr2 <> "" AndAlso Tjr2 <> Hykh AndAlso Tjr2 <> Tjr1 AndAlso is_Exist_hykh(Tjr2) AndAlso LOA_Sng_Hy_JfFL_level_2 > 0 Then
                Kh_List.Add(Tjr2) : Jf_List.Add(Jf * LOA_Sng_Hy_JfFL_level_2)
            End If
        End If
        If Kh_List.Count = 0 Then Exit Sub
        Tjr_Kh = Kh_List.ToArray
        Tjr_Jf = Jf_List.ToArray
    End Sub
#End Region

#Region " 金额 "
    ''' <summary>
    ''' Tops up a card (会员充值单): with New_Djbh_Flag (or an empty Czd.djbh) the document gets a
    ''' new number; with Knye_Add_Flag 卡内余额 grows by Czje + Zsje. Czd.ye gets the balance after,
    ''' and the row goes to 会员充值记录表 (金额 = Czje + Zsje). Runs inside the caller's
    ''' transaction. Returns the document number, "" after a message on failure.
    ''' </summary>
    Public Function Hy_CZ(ByRef Czd As _HYCZD, ByVal New_Djbh_Flag As Boolean, ByVal Knye_Add_Flag As Boolean) As String
        Try
            If New_Djbh_Flag OrElse Nz(Czd.djbh) = "" Then
                Czd.djbh = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Hycz, True, True)
                If Nz(Czd.djbh) = "" Then Return ""
            End If
            Dim Je As Decimal = Czd.Czje + Czd.Zsje
            If Knye_Add_Flag Then
                Dim n As Integer = CNmain.RunSql_Para("update 会员信息 set 卡内余额=iif(isnull(卡内余额),0,卡内余额)+? where 会员卡号=?", Je, Nz(Czd.hykh))
                If n = 0 Then Throw New Exception("会员卡号:" & Czd.hykh & " 不存在！")
            ElseIf Not is_Exist_hykh(Czd.hykh) Then
                Throw New Exception("会员卡号:" & Czd.hykh & " 不存在！")
            End If
            Czd.ye = HY_Read_knye(Czd.hykh)
            CNmain.RunSql_Para("insert into 会员充值记录表 (单据编号,会员卡号,备注,日期,金额,结余,经手人,制单人,门店名称,机器编号) values (?,?,?,?,?,?,?,?,?,?)",
                               Czd.djbh, Nz(Czd.hykh), Nz(Czd.bz), Czd.rq, Je, Czd.ye, Nz(Czd.jsr), Nz(Czd.zdr), Nz(Czd.StoreName), Nz(Czd.Jqbh))
            Sysrec_Add(Now, OC_Curr_Gh, "会员充值-单据编号:" & Czd.djbh & ",会员卡号:" & Czd.hykh & ",金额:" & Je.ToString(LOA_Str_dj_xsd))
            Return Czd.djbh
        Catch ex As Exception
            MsgBox("会员充值失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try
    End Function

    ''' <summary>Adds Je to the card balance (negative to pay with the card). False after a message for an unknown card.</summary>
    Public Function Hy_knye_Add(ByVal Hykh As String, ByVal Je As Decimal) As Boolean
        Return Add_Hy_Je(Hykh, "卡内余额", Je, "更改会员卡内余额失败！")
    End Function

    ''' <summary>Adds Je to what the member owes from retail sales on credit (零售未付欠款); negative settles it.</summary>
    Public Function Hy_LsWfQk_Add(ByVal Hykh As String, ByVal Je As Decimal) As Boolean
        Return Add_Hy_Je(Hykh, "零售未付欠款", Je, "更改会员零售欠款失败！")
    End Function

    ''' <summary>
    ''' Records a retail sale on the member: 最新消费日期 = Rq, 消费累计金额 += Hjje, 返点商品消费累计金额
    ''' += Fdsp_Hjje, 返点商品返点累计金额 += Fdje, 消费次数 + 1 (- 1 for a return, Hjje below 0),
    ''' and 最高消费金额 raised to Hjje when larger. False after a message for an unknown card.
    ''' </summary>
    Public Function Hy_Ls_Set_Val(ByVal Hykh As String, ByVal Rq As Date, ByVal Hjje As Decimal, ByVal Fdsp_Hjje As Decimal, ByVal Fdje As Decimal) As Boolean
        Try
            If Not HY_Read(Hykh, False) Then Throw New Exception("会员卡号:" & Hykh & " 不存在！")
            Dim Xfcs As Integer = Hyxx.Xfcs_AlreadyUse + IIf(Hjje < 0, -1, 1)
            If Xfcs < 0 Then Xfcs = 0
            CNmain.RunSql_Para("update 会员信息 set 最新消费日期=?,消费累计金额=?,返点商品消费累计金额=?,返点商品返点累计金额=?,消费次数=?,最高消费金额=? where 会员卡号=?",
                               Rq, Hyxx.SaleTotalJe + Hjje, Hyxx.FdspSaleJe + Fdsp_Hjje, Hyxx.FdspFdJe + Fdje, Xfcs, Math.Max(Hyxx.MaxJe, Hjje), Hykh)
            Return True
        Catch ex As Exception
            MsgBox("保存会员消费信息失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 会员类别自动升级: with upgrade by spending on (LOA_Int_hy_Vip_Up_use), the first tier (highest
    ''' first) whose 累计消费 is reached by 消费累计金额 or whose 单笔消费 by 最高消费金额 sets 会员类别;
    ''' otherwise with upgrade by points on (LOA_Int_hy_Vip_Up_ljjf_use) the first tier reached by
    ''' 累计积分. With 只升级不降级 (LOA_Int_Hylb_Up_Disa_dec) a member in a higher tier keeps it. No
    ''' tier reached leaves the category as it is. False only on error.
    ''' </summary>
    Public Function Hy_Lb_Up(ByVal Hykh As String) As Boolean
        Try
            If LOA_Int_hy_Vip_Up_use <> 1 And LOA_Int_hy_Vip_Up_ljjf_use <> 1 Then Return True
            If Not HY_Read(Hykh, False) Then Return True
            Dim Names() As String
            Dim New_Idx As Integer = -1
            If LOA_Int_hy_Vip_Up_use = 1 Then
                Names = LOA_Str_hy_vip_Up_name
                For i As Integer = 0 To 5
                    If Nz(Names(i)) = "" Then Continue For
                    If (LOA_Sng_hy_vip_Up_ljxf(i) > 0 AndAlso Hyxx.SaleTotalJe >= LOA_Sng_hy_vip_Up_ljxf(i)) OrElse
                       (LOA_Sng_hy_vip_Up_xfje(i) > 0 AndAlso Hyxx.MaxJe >= LOA_Sng_hy_vip_Up_xfje(i)) Then
                        New_Idx = i : Exit For
                    End If
                Next
            Else
                Names = LOA_Str_hy_vip_Up_ljjf_name
                For i As Integer = 0 To 5
                    If Nz(Names(i)) = "" Then Continue For
                    If LOA_Sng_hy_vip_Up_ljjf(i) > 0 AndAlso Hyxx.Ljjf >= LOA_Sng_hy_vip_Up_ljjf(i) Then
                        New_Idx = i : Exit For
                    End If
                Next
            End If
            If New_Idx < 0 Then Return True
            Dim New_Lb As String = Names(New_Idx)
            If New_Lb = Hyxx.Lb Then Return True
            If LOA_Int_Hylb_Up_Disa_dec = 1 Then
                ' Tiers run from the highest down, so a smaller index is a higher tier.
                Dim Cur_Idx As Integer = Array.FindIndex(Names, Function(n) Nz(n) <> "" AndAlso n = Hyxx.Lb)
                If Cur_Idx >= 0 AndAlso Cur_Idx < New_Idx Then Return True
            End If
            CNmain.RunSql_Para("update 会员信息 set 会员类别=? where 会员卡号=?", New_Lb, Hykh)
            Sysrec_Add(Now, OC_Curr_Gh, "会员类别自动升级,会员卡号:" & Hykh & ",由【" & Hyxx.Lb & "】变为【" & New_Lb & "】")
            Hyxx.Lb = New_Lb
            Return True
        Catch ex As Exception
            MsgBox("会员类别自动升级失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
#End Region

    Private Function Add_Hy_Je(ByVal Hykh As String, ByVal Col As String, ByVal Je As Decimal, ByVal Err_Text As String) As Boolean
        Try
            Dim n As Integer = CNmain.RunSql_Para("update 会员信息 set " & Col & "=iif(isnull(" & Col & "),0," & Col & ")+? where 会员卡号=?", Je, Nz(Hykh))
            If n = 0 Then Throw New Exception("会员卡号:" & Hykh & " 不存在！")
            Return True
        Catch ex As Exception
            MsgBox(Err_Text & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>One column of a member; Nothing for an unknown card or on error (after a message).</summary>
    Private Function Read_Hy_Val(ByVal Hykh As String, ByVal Col As String) As Object
        If Hykh = "" Then Return Nothing
        Try
            Return CNmain.RunSql_Para_Scalar("select [" & Col & "] from 会员信息 where 会员卡号=?", Hykh)
        Catch ex As Exception
            MsgBox("读取会员信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return Nothing
        End Try
    End Function

    Private Shared Function Nz(ByVal s As String) As String
        Return Class_Kh.Nz(s)
    End Function
End Class

Option Compare Text
''' <summary>
''' 代金券 (vouchers) at the front desk. A voucher (券号码) is worth 金额 and has 余额 left: a
''' 单次不找零 one is used up by one sale, a 累计扣款 one loses what each sale takes. It pays while
''' 正常 and between 有效期起始 and 有效期结束, on a sale of at least 最低消费金额, and only with a
''' member card when 仅限会员使用. 零售赠券 (代金券赠送) gives a sale of at least 消费金额 a new
''' voucher, numbered after the sale.
''' </summary>
Public Class Class_djj

    ''' <summary>The vouchers that sale Djbh gave, one line each; "" when none.</summary>
    Public Function Zjhd_Get_Lsd_Jinfo_To_Prn(ByVal Djbh As String) As String
        If Djbh = "" Then Return ""
        Dim Lines As New List(Of String)
        For Each R As DataRow In CNmain.RunSql_Para_Table("select 券号码,金额,有效期结束 from 代金券 where 来源单据编号=? order by id", Djbh).Rows
            Lines.Add("券号码:" & OC_DbFiledVal_Ret_StrVal(R("券号码")) & ",金额:" & OC_DbFiledVal_Ret_DecimalVal(R("金额")).ToString(LOA_Str_dj_xsd) &
                      ",有效期至:" & OC_DbFiledVal_Ret_DateVal(R("有效期结束")).ToString(OC_format_Date))
        Next
        Return String.Join(vbCrLf, Lines)
    End Function

    ''' <summary>
    ''' How much of the sale in Fqt voucher Jhm may pay: its 余额, at most the sale's amount; 0 when
    ''' the voucher is unknown or may not pay this sale.
    ''' </summary>
    Public Function Get_Qt_Dgv_Allow_Jsje(ByVal Fqt As frmqt, ByVal Jhm As String) As Decimal
        Dim R As DataRow = Read_Djj(Jhm)
        If R Is Nothing OrElse Not Djj_Valid(R, Fqt.lbhykh.Text) Then Return 0
        Dim Je As Decimal = 0
        For Each Row As DataGridViewRow In Fqt.DGV.Rows
            Je += OC_DbFiledVal_Ret_DecimalVal(Row.Cells("金额").Value)
        Next
        If Je < OC_DbFiledVal_Ret_DecimalVal(R("最低消费金额")) Then Return 0
        Return Math.Min(OC_DbFiledVal_Ret_DecimalVal(R("余额")), Je)
    End Function

    ''' <summary>
    ''' Voucher Jhm pays Je of sale Djbh (total Hjje, member Hykh); a negative Je (a return) gives it
    ''' back. Check_Flag first checks that the voucher may pay it; Use_Flag writes the use: 余额
    ''' goes down by Je (to 0 for 单次不找零), 状态 is 已使用 when nothing is left (正常 again when a
    ''' return gives some back), and 代金券使用记录 keeps it. False, after a message, when it may not.
    ''' </summary>
    Public Function Jhm_Check_Use(ByVal Check_Flag As Boolean, ByVal Use_Flag As Boolean, ByVal Jhm As String, ByVal Djbh As String,
                                  ByVal Hjje As Decimal, ByVal Je As Decimal, ByVal Hykh As String) As Boolean
        Dim R As DataRow = Read_Djj(Jhm)
        If R Is Nothing Then
            MessageBox.Show("代金券:【" & Jhm & "】不存在！")
            Return False
        End If
        Dim Ye As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("余额"))
        If Check_Flag AndAlso Je > 0 Then
            If Not Djj_Valid(R, Hykh) OrElse Hjje < OC_DbFiledVal_Ret_DecimalVal(R("最低消费金额")) OrElse Je > Ye Then
                MessageBox.Show("代金券:【" & Jhm & "】不可以用于本次交易！")
                Return False
            End If
        End If
        If Use_Flag Then
            If Je > 0 AndAlso OC_DbFiledVal_Ret_StrVal(R("使用方式")) = Djj_syfs.Simp Then Ye = 0 Else Ye -= Je
            CNmain.RunSql_Para("update 代金券 set 余额=?,状态=?,最近使用日期=? where 券号码=?", Ye, IIf(Ye <= 0, Djj_state.Used, Djj_state.Normal), Now, Jhm)
            CNmain.RunSql_Para_Insert("代金券使用记录", "券号码,单据编号,日期,金额,会员卡号", Jhm, Djbh, Now, Je, Hykh & "")
        End If
        Return True
    End Function

    ''' <summary>
    ''' 零售赠券: the sale in Fqt (not a return) gets a voucher from each 零售赠券 setting whose 消费金额
    ''' it reaches, numbered 单据编号-1, -2 ... and valid for the setting's 天数. Returns how many.
    ''' </summary>
    Public Function Zjhd_LSZJ_Get_Zssl(ByVal Fqt As frmqt) As Long
        If Fqt.TH_Flag Then Return 0
        Dim Hjje As Decimal = OC_DbFiledVal_Ret_DecimalVal(Fqt.txthjje.Text)
        Dim N As Long = 0
        For Each R As DataRow In CNmain.RunSql_Para_Table("select * from 代金券赠送 where 活动类型=? and 停用=? and 消费金额<=? order by id", djj_auto_add_hdtype.lszj, False, Hjje).Rows
            N += 1
            CNmain.RunSql_Para_Insert("代金券", "券号码,金额,余额,使用方式,状态,有效期起始,有效期结束,仅限会员使用,最低消费金额,添加日期,添加工号,来源,来源单据编号",
                                      Fqt.txtdjbh.Text & "-" & N.ToString, R("金额"), R("金额"), R("使用方式"), Djj_state.Normal, Today,
                                      Today.AddDays(OC_DbFiledVal_Ret_IntegetVal(R("天数"))), R("仅限会员使用"), R("最低消费金额"), Now, OC_Curr_Gh,
                                      Djj_creatsou.Ls_Zs, Fqt.txtdjbh.Text)
        Next
        Return N
    End Function

    Private Function Read_Djj(ByVal Jhm As String) As DataRow
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select * from 代金券 where 券号码=?", Jhm & "")
        If Dt.Rows.Count = 0 Then Return Nothing
        Return Dt.Rows(0)
    End Function

    ''' <summary>正常, in date, and with a member card when 仅限会员使用.</summary>
    Private Function Djj_Valid(ByVal R As DataRow, ByVal Hykh As String) As Boolean
        If OC_DbFiledVal_Ret_StrVal(R("状态")) <> Djj_state.Normal Then Return False
        If Now < OC_DbFiledVal_Ret_DateVal(R("有效期起始")) Then Return False
        Dim Jsrq As Date = OC_DbFiledVal_Ret_DateVal(R("有效期结束"))
        If Jsrq <> MyVal.OC_Min_Date AndAlso Now.Date > Jsrq.Date Then Return False
        If OC_DbFiledVal_Ret_BooleanVal(R("仅限会员使用")) AndAlso Hykh = "" Then Return False
        Return True
    End Function
End Class

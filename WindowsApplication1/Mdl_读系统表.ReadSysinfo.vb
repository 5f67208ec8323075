Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Partial Module Mdl_读系统表



    ''' <summary>
    ''' Reads every row of 新系统设置 into Para_Item_name/Para_Item_val, then fills each shared setting
    ''' from Get_para_val. Each setting falls back to its default when the result equals Con_NotStr.
    ''' Settings are assigned in order, so a failure part-way leaves a mix of new and old values.
    ''' </summary>
    Public Sub Read_sysinfo()
        ' Starts as Nothing so the Finally can tell whether RunSql ever produced a reader to
        ' close.
        Dim OleData As OleDbDataReader = Nothing
        ' Config_val is reused for every key in turn. Each setting reads it on the line right
        ' after its own Get_para_val call, so the text found for one key is never applied to a
        ' later setting.
        Dim Config_val As String

        ' A single Try covers the query, the row loop and every setting. The first exception of
        ' any kind, whether from the query, a conversion, decryption or a called routine, ends the
        ' whole pass in the Catch.
        Try
            '============读入所有系统参数
            CNmain.RunSql("select 参数名,值 from 新系统设置", OleData)
            ' i is not declared in this Sub. Its value after the loop is reused when the extra
            ' entry is appended further down.
            i = 0
            ' The query has no ORDER BY, so rows arrive in whatever order the provider returns.
            ' Slots start at 1, and a parameter name stored twice fills two slots.
            Do While OleData.Read
                ' Incrementing before storing puts the first row in slot 1, and slot 0 is never
                ' written here. With three rows, i ends at 3, slots 1 to 3 are filled, and
                ' Para_Item_n becomes 3.
                i = i + 1
                ' Columns are fetched by name, so the order of the select list does not matter.
                ' The name and value from one row always share the same index.
                Para_Item_name(i) = OleData.Item("参数名")
                Para_Item_val(i) = OleData.Item("值")
            Loop
            ' Para_Item_n equals the number of rows read and is 0 for an empty table. It is set
            ' before any Get_para_val call below.
            Para_Item_n = i

            '=================零借给全局系统变量

            Config_val = Get_para_val("去零金额")
            ' IIf always evaluates both arms, so CInt(Config_val) runs even when the lookup
            ' returns Con_NotStr. Any failed conversion jumps to the Catch and every later setting
            ' in this Sub is skipped. CInt rounds halves to even, so "2.5" becomes 2 and "3.5"
            ' becomes 4. Val then turns the result back into a number, so the target gets the
            ' integer or the default.
            LOA_Int_qlje = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))


            ' Each setting from here on follows the same two steps: look up one key by its literal
            ' text, then assign either the converted value or the default written inline. Because
            ' Option Compare Text is in effect, the comparison with Con_NotStr ignores case.
            Config_val = Get_para_val("销售库存不足提醒")
            ' Traced example: a stored "0" gives CInt 0 and then Val 0, and a missing key gives
            ' the default 1. A stored "abc" never reaches the assignment, because CInt throws
            ' first and the Catch takes over.
            LOA_Int_xskcbztx = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("自动填写转仓单")
            ' The default here is 0, unlike the two settings above, so a missing key leaves this
            ' flag at 0.
            LOA_Int_autowritezcd = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("已导出")
            LOA_Int_already_out = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("客户供应商最大流水号")
            ' CInt only covers the Int32 range. A stored count such as "3000000000" raises an
            ' overflow, which stops the load here and leaves this setting and every later one
            ' unchanged. A missing key gives 1000000.
            LOA_Int_kh_gys_max_lsh = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1000000))
            Config_val = Get_para_val("当日最大流水号")
            ' Same conversion and the same default of 1000000 as the setting above, read from its
            ' own key.
            LOA_Int_dr_max_lsh = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1000000))

            Config_val = Get_para_val("价格类型_进货")
            ' Text settings take the stored string unchanged, so they cannot raise a conversion
            ' error. Only the numeric and date settings can abort the load.
            LOA_Str_JgType_Jh = IIf(Config_val <> Con_NotStr, Config_val, "记忆价格")
            Config_val = Get_para_val("价格类型_批发")
            ' Like the purchase price type above, the stored text is taken as it is, and this Sub
            ' does not check it against any list of allowed values.
            LOA_Str_JgType_Pf = IIf(Config_val <> Con_NotStr, Config_val, "记忆价格")
            Config_val = Get_para_val("新增商品名称相同提醒")
            ' A flag with a default of 1. Any integer text is accepted, so a stored "5" is kept as
            ' 5 rather than limited to 0 or 1.
            LOA_Int_spmcxttx = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("新增条形码相同提醒")
            LOA_Int_txmxttx = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("期初建帐")
            ' Another default of 1. This setting and the two above it share the same CInt-then-Val
            ' path, so non-integer text in any of them ends the load at that point.
            LOA_Int_qcjz_flag = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("成本核算")
            ' A text setting with its own default. A stored value replaces the default even when
            ' it is an empty string, because only Con_NotStr selects the fallback.
            LOA_Str_cbhs = IIf(Config_val <> Con_NotStr, Config_val, "移动加权")
            Config_val = Get_para_val("单据未保存前可以打印")
            LOA_Int_dj_nosave_prn = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("前台累计金额小数位数")
            ' The default "0.0" stays text. Nothing in this Sub parses it or checks its form.
            LOA_Str_qtljje_xsd_DP = IIf(Config_val <> Con_NotStr, Config_val, "0.0")
            Config_val = Get_para_val("前台累计金额取值")
            LOA_Str_qtljje_xsd_45 = IIf(Config_val <> Con_NotStr, Config_val, "四舍五入")

            Config_val = Get_para_val("默认批发价")
            ' Integer flag with a default of 1, converted through CInt and Val like the flags
            ' above.
            LOA_Int_mrpfj = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("软件编号")
            ' Because the default "000" is text, its leading zeros are kept. A numeric conversion
            ' would reduce it to 0.
            LOA_Str_softcode = IIf(Config_val <> Con_NotStr, Config_val, "000")

            Config_val = Get_para_val("会员计价方式")
            ' A text setting. Its stored value is used unchanged, and the default applies only
            ' when the key is missing.
            LOA_Str_hyjjfs = IIf(Config_val <> Con_NotStr, Config_val, "会员价")

            Config_val = Get_para_val("消费累计1")
            ' The three CSng slots raise an error on non-numeric text and end the load, where Val
            ' alone would give 0.
            LOA_Sng_hyjj_ljxf(0) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("折扣1")
            ' Traced example: a stored "0.85" gives CSng 0.85, and the clamp on the next line
            ' leaves it unchanged. A stored "2" becomes 2 and is then reset to 1.
            LOA_Sng_hyjj_spzk(0) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            ' A discount outside 0..1 is reset to 1, so 1.5 or -0.2 both become 1. A missing 折扣
            ' key yields the default 0, which is inside the range and stays 0.
            If LOA_Sng_hyjj_spzk(0) < 0 Or LOA_Sng_hyjj_spzk(0) > 1 Then LOA_Sng_hyjj_spzk(0) = 1


            Config_val = Get_para_val("消费累计2")
            ' Tiers are indexed 0 to 3, and index k reads the keys with suffix k+1, so 消费累计2 and
            ' 折扣2 fill index 1.
            LOA_Sng_hyjj_ljxf(1) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("折扣2")
            LOA_Sng_hyjj_spzk(1) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            ' Each tier is clamped right after its own discount is read, so a bad discount in one
            ' tier never changes another tier.
            If LOA_Sng_hyjj_spzk(1) < 0 Or LOA_Sng_hyjj_spzk(1) > 1 Then LOA_Sng_hyjj_spzk(1) = 1

            Config_val = Get_para_val("消费累计3")
            LOA_Sng_hyjj_ljxf(2) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("折扣3")
            LOA_Sng_hyjj_spzk(2) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            If LOA_Sng_hyjj_spzk(2) < 0 Or LOA_Sng_hyjj_spzk(2) > 1 Then LOA_Sng_hyjj_spzk(2) = 1

            Config_val = Get_para_val("消费累计4")
            ' Unlike slots 1 to 3, there is no CSng here, so Val parses the leading number of the
            ' raw text and never throws. For example "0.9x" gives 0.9 and "abc" gives 0, where
            ' CSng would raise an error and abort the whole load.
            LOA_Sng_hyjj_ljxf(3) = Val(IIf(Config_val <> Con_NotStr, Config_val, 0))
            Config_val = Get_para_val("折扣4")
            ' The discount in the last tier also goes through Val alone. A stored "0.8" gives 0.8,
            ' while "abc" gives 0, which lies inside the range and survives the clamp below.
            LOA_Sng_hyjj_spzk(3) = Val(IIf(Config_val <> Con_NotStr, Config_val, 0))
            If LOA_Sng_hyjj_spzk(3) < 0 Or LOA_Sng_hyjj_spzk(3) > 1 Then LOA_Sng_hyjj_spzk(3) = 1


            Config_val = Get_para_val("促销类型")
            ' No Val wrapper here. The Object from IIf is converted only by the assignment itself,
            ' and CInt still runs on a missing value because IIf evaluates both arms.
            LOA_Int_spcxj_CX_TYPE = IIf(Config_val <> Con_NotStr, CInt(Config_val), 0)
            Config_val = Get_para_val("促销起始日期")
            ' CDate parses the text with the current culture's date rules, and text it cannot read
            ' aborts the load. OC_Min_Date is used only when the key is missing.
            LOA_DT_spcxj_start_date = If(Config_val <> Con_NotStr, CDate(Config_val), OC_Min_Date)
            Config_val = Get_para_val("促销终止日期")
            ' Here the If operator is used instead of IIf, and it evaluates only the arm it
            ' selects. CDate therefore runs only when the key was found. The start and end dates
            ' fall back to OC_Min_Date independently of each other.
            LOA_DT_spcxj_end_date = If(Config_val <> Con_NotStr, CDate(Config_val), OC_Min_Date)
            Config_val = Get_para_val("促销门店")
            ' The default includes its surrounding colons, and the text is stored exactly as
            ' written.
            LOA_Str_spcxj_StoreName = IIf(Config_val <> Con_NotStr, Config_val, ":所有门店:")
            Config_val = Get_para_val("含子类别")
            LOA_Int_in_sublb = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))
            Config_val = Get_para_val("退货一笔完成后自动恢复成销售")
            ' Integer flag with a default of 1. A stored "0" turns it off.
            LOA_Int_QTLS_thtoxs = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("使用会员积分")
            ' Integer flag with a default of 0.
            LOA_Int_hyjf_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))
            Config_val = Get_para_val("会员积分_金额")
            ' A missing key gives 0 here, whereas the fixed-ratio amount read next defaults to 1.
            ' Both go through CSng, so non-numeric text stops the load.
            LOA_Sng_hyjf_Hsmode = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员积分_固定比率_金额")
            LOA_Sng_hyjf_Hsmode_0_je = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 1))
            ' i still holds the row count from the loop, so this slot is the one just after the
            ' loaded rows. Para_Item_n is not changed here. The value stored is the one in effect
            ' as text, so a missing key is recorded as "1".
            i = i + 1
            Para_Item_name(i) = "会员积分_固定比率_金额"
            ' For a fractional value, ToString follows the current culture's decimal separator. In
            ' a culture that writes decimals with a comma, 0.5 would be stored as "0,5".
            Para_Item_val(i) = LOA_Sng_hyjf_Hsmode_0_je.ToString


            Config_val = Get_para_val("会员积分方式")
            ' A text setting with a default. The stored text is kept as it is.
            LOA_Str_hy_jffs = IIf(Config_val <> Con_NotStr, Config_val, "累计消费")

            Config_val = Get_para_val("使用Vip升级")
            ' Integer flag with a default of 0. A missing key leaves it off.
            LOA_Int_hy_Vip_Up_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            '=====0
            Config_val = Get_para_val("会员VIP消费金额")
            ' The six VIP levels, indexes 0 to 5, each read an amount, a running total and a name.
            ' The keys for level 0 have no suffix, and index k otherwise reads suffix k+1, so
            ' index 1 reads the keys ending in 2.
            LOA_Sng_hy_vip_Up_xfje(0) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP累计消费")
            LOA_Sng_hy_vip_Up_ljxf(0) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP升级名称")
            ' A level with no stored name gets an empty string, while its amounts default to 0.
            LOA_Str_hy_vip_Up_name(0) = IIf(Config_val <> Con_NotStr, Config_val, "")

            '=====1
            Config_val = Get_para_val("会员VIP消费金额2")
            LOA_Sng_hy_vip_Up_xfje(1) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP累计消费2")
            LOA_Sng_hy_vip_Up_ljxf(1) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP升级名称2")
            LOA_Str_hy_vip_Up_name(1) = IIf(Config_val <> Con_NotStr, Config_val, "")


            '=====2
            Config_val = Get_para_val("会员VIP消费金额3")
            LOA_Sng_hy_vip_Up_xfje(2) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP累计消费3")
            LOA_Sng_hy_vip_Up_ljxf(2) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP升级名称3")
            LOA_Str_hy_vip_Up_name(2) = IIf(Config_val <> Con_NotStr, Config_val, "")


            '=====3
            Config_val = Get_para_val("会员VIP消费金额4")
            LOA_Sng_hy_vip_Up_xfje(3) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP累计消费4")
            LOA_Sng_hy_vip_Up_ljxf(3) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP升级名称4")
            LOA_Str_hy_vip_Up_name(3) = IIf(Config_val <> Con_NotStr, Config_val, "")

            '=====4
            Config_val = Get_para_val("会员VIP消费金额5")
            ' A non-numeric amount at any level stops the load at that key. Levels before it
            ' already hold their new values, and later levels keep whatever they held before.
            LOA_Sng_hy_vip_Up_xfje(4) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))

            Config_val = Get_para_val("会员VIP累计消费5")
            LOA_Sng_hy_vip_Up_ljxf(4) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))

            Config_val = Get_para_val("会员VIP升级名称5")
            LOA_Str_hy_vip_Up_name(4) = IIf(Config_val <> Con_NotStr, Config_val, "")


            '=====5
            Config_val = Get_para_val("会员VIP消费金额6")
            LOA_Sng_hy_vip_Up_xfje(5) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP累计消费6")
            LOA_Sng_hy_vip_Up_ljxf(5) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))
            Config_val = Get_para_val("会员VIP升级名称6")
            LOA_Str_hy_vip_Up_name(5) = IIf(Config_val <> Con_NotStr, Config_val, "")

            '============================================
            Config_val = Get_para_val("使用累计积分升级")
            ' Integer flag with a default of 0, read before the six point thresholds that follow.
            LOA_Int_hy_Vip_Up_ljjf_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            '=====0
            Config_val = Get_para_val("会员达到累计积分")
            ' Point levels use the same index-to-suffix rule as the VIP levels: index 0 has no
            ' suffix and index k reads suffix k+1. Each level reads two keys, a threshold through
            ' CSng and a name as text.
            LOA_Sng_hy_vip_Up_ljjf(0) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))

            Config_val = Get_para_val("会员累计积分升级名称")
            LOA_Str_hy_vip_Up_ljjf_name(0) = IIf(Config_val <> Con_NotStr, Config_val, "")


            '=====1
            Config_val = Get_para_val("会员达到累计积分2")
            LOA_Sng_hy_vip_Up_ljjf(1) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))

            Config_val = Get_para_val("会员累计积分升级名称2")
            LOA_Str_hy_vip_Up_ljjf_name(1) = IIf(Config_val <> Con_NotStr, Config_val, "")


            '=====2
            Config_val = Get_para_val("会员达到累计积分3")
            LOA_Sng_hy_vip_Up_ljjf(2) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))


            Config_val = Get_para_val("会员累计积分升级名称3")
            LOA_Str_hy_vip_Up_ljjf_name(2) = IIf(Config_val <> Con_NotStr, Config_val, "")


            '=====3
            Config_val = Get_para_val("会员达到累计积分4")
            LOA_Sng_hy_vip_Up_ljjf(3) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))

            Config_val = Get_para_val("会员累计积分升级名称4")
            LOA_Str_hy_vip_Up_ljjf_name(3) = IIf(Config_val <> Con_NotStr, Config_val, "")


            '=====4
            Config_val = Get_para_val("会员达到累计积分5")
            LOA_Sng_hy_vip_Up_ljjf(4) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))

            Config_val = Get_para_val("会员累计积分升级名称5")
            LOA_Str_hy_vip_Up_ljjf_name(4) = IIf(Config_val <> Con_NotStr, Config_val, "")


            '=====5
            Config_val = Get_para_val("会员达到累计积分6")
            ' Index 5 is the last point level and reads suffix 6.
            LOA_Sng_hy_vip_Up_ljjf(5) = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 0))

            Config_val = Get_para_val("会员累计积分升级名称6")
            LOA_Str_hy_vip_Up_ljjf_name(5) = IIf(Config_val <> Con_NotStr, Config_val, "")

            '===前台零售
            Config_val = Get_para_val("前台零售使用业务员")
            ' Integer flag with a default of 0.
            LOA_Int_QTLS_useywy = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))
            Config_val = Get_para_val("积分取值")
            LOA_Str_hy_jfVal = IIf(Config_val <> Con_NotStr, Config_val, "零售价")

            Config_val = Get_para_val("前台_实收金额_最多可以少收")
            ' The default is 10 rather than 0, and any stored numeric text replaces it through
            ' CSng.
            LOA_Sng_QTLS_ssje_ss = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 10))


            Config_val = Get_para_val("批发欠款超上限")
            LOA_Str_PF_QKCSX_TX = IIf(Config_val <> Con_NotStr, Config_val, "不提醒")
            Config_val = Get_para_val("小单位成本价自动调")
            ' Integer flag with a default of 1.
            LOA_Int_SP_xsd_cbj_chg = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("使用积分换算充值")
            LOA_Int_JF_cz_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("积分换算充值比率")
            ' Traced example: a stored "50" gives 50, and a missing key gives the default 100.
            LOA_Sng_JF_cz_jebl = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 100))


            Config_val = Get_para_val("会员卡消费结算方式")
            ' The default text contains a full-width comma and is assigned exactly as written.
            LOA_Str_Hyczk_Jsfs = IIf(Config_val <> Con_NotStr, Config_val, "使用会员卡结算，从卡里扣款")

            Config_val = Get_para_val("特价商品不计积分")
            LOA_Int_JF_Tjsp_Nojf = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("折扣商品不计积分")
            LOA_Int_JF_Zksp_Nojf = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("LOA_Int_JF_lshdsp_Nojf")
            ' The key looked up here is the identifier's own text rather than a Chinese label.
            ' Several later settings are read the same way.
            LOA_Int_JF_lshdsp_Nojf = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("会员生日当天消费双倍积分")
            LOA_Int_Hy_SR_DoubleJF = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("会员结算金额不计积分")
            LOA_Int_JF_hyjs_Nojf = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("是否使用分店价格")
            ' Integer flag with a default of 0.
            LOA_Int_FDJG_Use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))
            Config_val = Get_para_val("单价小数点")

            ' The default "0.00" is text and is not parsed here.
            LOA_Str_dj_xsd = IIf(Config_val <> Con_NotStr, Config_val, "0.00")

            Config_val = Get_para_val("服务器密码")

            LOA_Str_reg_num = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("允许会员欠款消费")
            ' Integer flag with a default of 0.
            LOA_Int_HY_QK = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("显示备注")
            ' The raw text is assigned with no CInt or Val. Any conversion happens only through
            ' the assignment to the target's type, unlike the numeric settings around it.
            LOA_Int_Disp_DJBZ = IIf(Config_val <> Con_NotStr, Config_val, 0)

            Config_val = Get_para_val("显示公告信息")
            ' Same direct assignment as the flag above, but with a default of 1 instead of 0.
            LOA_Int_Disp_GGXX = IIf(Config_val <> Con_NotStr, Config_val, 1)


            Config_val = Get_para_val("公告信息")
            ' A text setting that defaults to an empty string.
            LOA_Str_GGXX = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("待审核单据存为正式单自动删除自已")
            ' Same as the display flags above: the stored text is assigned as is, and only the
            ' assignment converts it.
            LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = IIf(Config_val <> Con_NotStr, Config_val, 1)
            Config_val = Get_para_val("前台零售找零到会员的最大金额")
            ' A numeric amount through CSng with a default of 10.
            LOA_Sng_QTLS_zlTOhyk_Max_Je = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 10))

            Config_val = Get_para_val("批发销售单价低于利润点黄色显示提示")
            LOA_Int_Pf_DjLowCbj_Yelow_Prompt = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))
            Config_val = Get_para_val("批发销售单价低于利润点黄色显示利润值")
            ' The yellow threshold defaults to 10 and the red threshold below it defaults to 5.
            ' Each is read independently, so nothing here requires one to be larger than the
            ' other.
            LOA_Sng_Pf_DjLowCbj_Yelow_val = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 10))

            Config_val = Get_para_val("批发销售单价低于利润点红色显示提示")
            LOA_Int_Pf_DjLowCbj_Red_Prompt = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))
            Config_val = Get_para_val("批发销售单价低于利润点红色显示利润值")
            ' The red threshold uses its own key and default of 5. A stored value replaces it even
            ' when it is larger than the yellow one.
            LOA_Sng_Pf_DjLowCbj_Red_val = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 5))

            Config_val = Get_para_val("启用序列号管理功能")
            LOA_Int_XLH_Use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))
            Config_val = Get_para_val("折扣最大值")
            ' Defaults to 1. Unlike the tier discounts above, no range clamp follows, so a stored
            ' "1.5" stays 1.5.
            LOA_Sng_Zk_Max_Val = Val(IIf(Config_val <> Con_NotStr, CSng(Config_val), 1))


            Config_val = Get_para_val("提示")
            ' A text setting that defaults to an empty string.
            LOA_Str_Soft_Open_Prompt_Text = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("软件登陆的工号只列出有查看权限的员工")
            LOA_Int_Yg_OnlyDisp_MyStoreName = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("会员类别禁止降级")
            ' Integer flag with a default of 0.
            LOA_Int_Hylb_Up_Disa_dec = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("WXHYKAPPID")
            ' From here on, the values are written straight into WxPayAPI.WxPayConfig rather than
            ' into this module's own fields.
            WxPayAPI.WxPayConfig.Wxhyk_APPID = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("WXAPPSECRET")
            WxPayAPI.WxPayConfig.APPSECRET = IIf(Config_val <> Con_NotStr, Config_val, "")


            Config_val = Get_para_val("会员激活默认的会员类别")
            ' The default here is non-empty text, unlike the other string fields of WxPayConfig
            ' set in this block.
            WxPayAPI.WxPayConfig.WXHYK_ACTIVE_DEFAULT_HYLB = IIf(Config_val <> Con_NotStr, Config_val, "普通卡")

            Config_val = Get_para_val("会员激活赠送的积分数")
            ' A count parsed through CInt with a default of 0.
            WxPayAPI.WxPayConfig.WXHYK_ACTIVE_DEFAULT_JFS = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("微信会员卡启用")
            WxPayAPI.WxPayConfig.LOA_Int_Wx_hyk_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("微信会员卡url")
            WxPayAPI.WxPayConfig.LOA_Str_Wx_http = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信支付赠会员卡")
            ' Integer flag with a default of 0. The card id for it is read separately on the lines
            ' just below.
            WxPayAPI.WxPayConfig.LOA_Int_Wx_Sale_Zs_Hyk = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))
            Config_val = Get_para_val("微信支付赠会员卡card_id")
            WxPayAPI.WxPayConfig.LOA_Str_Wx_Sale_Zs_Hyk_Card_id = IIf(Config_val <> Con_NotStr, Config_val, "")

            '==========

            Config_val = Get_para_val("微信支付赠代金券")
            ' Integer flag with a default of 0. The two amounts and card ids that follow are read
            ' whatever this flag holds.
            WxPayAPI.WxPayConfig.LOA_Int_Wx_Sale_Zs_cash = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("微信支付赠代金券_消费金额1")
            ' CDec raises an error on text that is not a number. Val then returns the parsed
            ' amount as a Double.
            WxPayAPI.WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_1 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("微信支付赠代金券_card_id1")
            WxPayAPI.WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_1 = IIf(Config_val <> Con_NotStr, Config_val, "")


            Config_val = Get_para_val("微信支付赠代金券_消费金额2")
            ' The second amount follows the first: CDec, then Val, with a default of 0.
            WxPayAPI.WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_2 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("微信支付赠代金券_card_id2")
            WxPayAPI.WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_2 = IIf(Config_val <> Con_NotStr, Config_val, "")


            Config_val = Get_para_val("前台零售录入会员不存在提示新增快速创建")
            ' Integer flag with a default of 0.
            LOA_Int_Qtls_inputHYKH_noexist_creat = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("LOA_Int_Qtls_inputHYKH_noexist_open_hyxx")
            ' The key is the identifier text again, and the default is 0.
            LOA_Int_Qtls_inputHYKH_noexist_open_hyxx = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("IC卡读卡器类型")
            LOA_Str_IC_ReaderType = IIf(Config_val <> Con_NotStr, Config_val, "明华urf_r330")

            Config_val = Get_para_val("IC卡卡类型")
            ' A text default. Any stored text replaces it unchanged.
            LOA_Str_IC_CardType = IIf(Config_val <> Con_NotStr, Config_val, "M1")

            Config_val = Get_para_val("IC卡端口号")
            ' A port number through CInt with a default of 0. A stored "3" gives 3.
            LOA_Int_IC_PortNO = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("IC卡波特率")
            ' The default 115200 fits in Int32, so it passes CInt without overflow. A stored
            ' "9600" gives 9600.
            LOA_Int_IC_Baud = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 115200))

            Config_val = Get_para_val("IC卡卡号长度")
            ' A length with a default of 8. Non-integer text stops the load here.
            LOA_Int_IC_KH_Leng = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 8))

            Config_val = Get_para_val("前台零售启用预订功能")
            ' Integer flag with a default of 0.
            LOA_Int_Qtls_YD = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))


            Config_val = Get_para_val("前台零售公斤换算为斤打印小票")
            ' Integer flag with a default of 0.
            LOA_Int_Qtls_Kg_TO_2 = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("会员推荐人返利启用")
            LOA_Int_Hy_JfFL_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("会员推荐人返利1级百分比")
            ' CDec, then Val. A stored "12.5" ends up as the Double 12.5, and a missing key gives
            ' 0.
            LOA_Sng_Hy_JfFL_level_1 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("会员推荐人返利2级百分比")
            LOA_Sng_Hy_JfFL_level_2 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("会员推荐新会员注册启用")
            ' Integer flag with a default of 0. The start and end times that follow are read
            ' whether or not it is set.
            LOA_Int_Hy_JfFL_newhylogin_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("会员推荐新会员注册活动起始时间")
            ' An unset campaign start falls back to the time of loading, formatted with
            ' OC_format_DateTime.
            LOA_Str_Hy_JfFL_newhylogin_rq_start = IIf(Config_val <> Con_NotStr, Config_val, Now.ToString(OC_format_DateTime))

            Config_val = Get_para_val("会员推荐新会员注册活动结束时间")
            ' The end falls back the same way, so when neither is set both hold the load time and
            ' the campaign window has no length.
            LOA_Str_Hy_JfFL_newhylogin_rq_end = IIf(Config_val <> Con_NotStr, Config_val, Now.ToString(OC_format_DateTime))


            Config_val = Get_para_val("会员推荐新会员注册活动返利积分点数")
            ' A number through CDec and Val with a default of 0.
            LOA_Sng_Hy_JfFL_newhylogin_fl_jfds = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("微信小程序_会员_线上销售商品")
            ' From here on, the settings go into HY_wxxcx.mdl_wxxcx_hy_para. Each numeric one uses
            ' its own default, which is 1 for this one.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_online_all = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("微信小程序_会员_名称")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_name = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信小程序_会员_电话")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_gsxx_dh = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信小程序_会员_手机")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_gsxx_sj = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信小程序_会员_联系人")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_gsxx_lxr = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信小程序_会员_地址")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_gsxx_dz = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信小程序_会员_仓库")
            ' A text setting that defaults to an empty string.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_ckname = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信小程序_会员_库存检查")
            ' Integer flag with a default of 0. The four display settings after it each default to
            ' 1.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_kcsl_check = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))


            Config_val = Get_para_val("微信小程序_会员_类别取值")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_disp_lbname = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))


            Config_val = Get_para_val("微信小程序_会员_库存不足判断取库存数")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_disp_kcbz_get_kcsl = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("微信小程序_会员_库存不足的处理")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_disp_kcbz_sp = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("微信小程序_会员_库存是否显示")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_disp_kcsl_flag = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("微信小程序_会员_新增_默认类别")
            ' A text setting that defaults to an empty string.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_newhy_lb = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信小程序_会员_新增_默认折扣")
            ' A discount with a default of 1, read through CDec. No range check is applied to it
            ' here.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_newhy_zk = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 1))

            '=====================================
            '配送相关
            Config_val = Get_para_val("微信小程序_配送费_订单金额1")
            ' There are two tiers, each read as an order amount and a fee amount, all through CDec
            ' with a default of 0.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_psmoney_ddje1 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("微信小程序_配送费_配送金额1")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_psmoney_psje1 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("微信小程序_配送费_订单金额2")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_psmoney_ddje2 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("微信小程序_配送费_配送金额2")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_psmoney_psje2 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("微信小程序_pay_mch_id")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_pay_mch_id = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("微信小程序_pay_key")
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_pay_key = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("前台零售_有异常结算记录的_要求输入原由文字")
            ' Integer flag with a default of 0.
            LOA_Int_QTLS_abort_dj_save_input_remark = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            '=====================================
            '微信小程序
            '拼团相关
            Config_val = Get_para_val("微信小程序_拼团商品_包邮")
            ' CDec is used here even though the value looks like a flag. Unlike CInt, it keeps
            ' fractions, so "0.5" stays 0.5 instead of being rounded to 0.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_pt_baoyou = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 1))
            '=====================================

            Config_val = Get_para_val("微信小程序_会员_remark")
            ' The remark is assigned first and rewritten on the next line, so even the empty
            ' default passes through OC_Str_Rules_BZ_to_char.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_gsxx_remark = IIf(Config_val <> Con_NotStr, Config_val, "")
            '参数转换为回车换行
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_gsxx_remark = OC_Str_Rules_BZ_to_char(HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_gsxx_remark)

            Config_val = Get_para_val("商品编号自动创建使用")
            LOA_Int_SP_Auto_Creat_spbh_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("商品编号自动创建前置编码")
            ' The default "88" is text, so it keeps its exact characters.
            LOA_Str_SP_Auto_Creat_spbh_start = IIf(Config_val <> Con_NotStr, Config_val, "88")

            Config_val = Get_para_val("商品编号自动创建流水号长度")
            ' A length with a default of 6, read through CInt.
            LOA_Int_SP_Auto_Creat_spbh_LSH_length = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 6))

            Config_val = Get_para_val("商品编号自动创建当前流水号")
            ' A current serial number with a default of 1. Stored text above the Int32 range
            ' raises an overflow and stops the load.
            LOA_Int_SP_Auto_Creat_spbh_curr_LSH = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))


            Config_val = Get_para_val("微信小程序_在手机上显示商品的已销售数")
            ' CDec is used, so a fractional stored value survives. A missing key gives 1.
            HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_disp_total_salenum = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 1))


            Config_val = Get_para_val("LOA_Int_Qtls_Sysrec_ALL")
            ' The key is the identifier text, and the default is 1.
            LOA_Int_Qtls_Sysrec_ALL = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("LOA_Int_Qtls_djbh_datetime")
            LOA_Int_Qtls_djbh_datetime = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            'fwh_id,fwh_newaddhy_default_lbmc,fwh_model_message_id_hycz,fwh_model_message_id_hyxf,fwh_model_message_id_hytk,fwh_model_message_id_hyjfchg

            Config_val = Get_para_val("fwh_id")
            ' From here on, the fields of HY_fwh.mdl_fwh are set. Each is text and each defaults
            ' to an empty string.
            HY_fwh.mdl_fwh.fwh_id = IIf(Config_val <> Con_NotStr, Config_val, "")


            Config_val = Get_para_val("fwh_newaddhy_default_lbmc")
            HY_fwh.mdl_fwh.fwh_newaddhy_default_lbmc = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("fwh_model_message_id_hycz")
            HY_fwh.mdl_fwh.fwh_model_message_id_hycz = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("fwh_model_message_id_hyxf")
            HY_fwh.mdl_fwh.fwh_model_message_id_hyxf = IIf(Config_val <> Con_NotStr, Config_val, "")


            Config_val = Get_para_val("fwh_model_message_id_hytk")
            HY_fwh.mdl_fwh.fwh_model_message_id_hytk = IIf(Config_val <> Con_NotStr, Config_val, "")


            Config_val = Get_para_val("fwh_model_message_id_hyjfchg")
            HY_fwh.mdl_fwh.fwh_model_message_id_hyjfchg = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("LOA_Int_hy_sale_storename_use")
            ' Integer flag with a default of 0.
            LOA_Int_hy_sale_storename_use = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))


            '=============================================

            Config_val = Get_para_val("softid")
            ' Default is an empty string, which triggers the fallback from 图片列表softid below.
            Class_ocean.SOFTID = IIf(Config_val <> Con_NotStr, Config_val, "")

            ' tempcpath is local to this Sub and is used only for the SOFTID fallback below.
            Dim tempcpath As String
            Config_val = Get_para_val("图片列表softid")
            tempcpath = IIf(Config_val <> Con_NotStr, Config_val, "")
            ' SOFTID must be settled before the payment blocks below, because both pass it to
            ' Class_ocean. Because Option Compare Text applies to this file, these comparisons are
            ' case-insensitive. When only 图片列表softid has a value, it is adopted and handed to
            ' write_sysinfo_simp_para under the softid key during the load.
            If Class_ocean.SOFTID = "" And tempcpath <> "" Then
                Class_ocean.SOFTID = tempcpath
                write_sysinfo_simp_para("softid", Class_ocean.SOFTID)
            End If


            ' Alipay parameters are read here only when LOC_Int_Pay_Zfb_para_Only_me is 0.
            ' Otherwise sj_Zfbzh is left untouched and zfbzf_read_para is not called.
            If LOC_Int_Pay_Zfb_para_Only_me = 0 Then
                Config_val = Get_para_val("ZFBZH")
                ' A missing key sets sj_Zfbzh to an empty string, and zfbzf_read_para is still
                ' called with it on the next line.
                ZFB_config.Config.sj_Zfbzh = IIf(Config_val <> Con_NotStr, Config_val, "")
                Class_ocean.zfbzf_read_para(Class_ocean.SOFTID, ZFB_config.Config.sj_Zfbzh)
            End If


            ' The WeChat Pay merchant id is handled the same way. It is read and passed on with
            ' SOFTID only when LOC_Int_Pay_Wx_para_Only_me is 0.
            If LOC_Int_Pay_Wx_para_Only_me = 0 Then
                Config_val = Get_para_val("WXSUBMCHID")
                ' As with the Alipay account, a missing key leaves SUB_MCHID empty, and
                ' wxzf_read_para is still called with it.
                WxPayAPI.WxPayConfig.SUB_MCHID = IIf(Config_val <> Con_NotStr, Config_val, "")
                Class_ocean.wxzf_read_para(Class_ocean.SOFTID, WxPayAPI.WxPayConfig.SUB_MCHID)
            End If

            Config_val = Get_para_val("前台零售交易取单机器")
            ' A text setting with a non-empty default.
            LOA_Str_QTLS_Allow_JYTC_Computer = IIf(Config_val <> Con_NotStr, Config_val, "只限自已机器")


            Config_val = Get_para_val("上期结存计算方式")
            ' Integer flag with a default of 0.
            LOA_Int_sqjc_comput_mode = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("无码商品")
            ' Each of the five 无码商品 groups reads three keys: a text, a mode defaulting to 1, and a
            ' percentage through CDec defaulting to 0. The keys for group 1 have no suffix, and
            ' groups 2 to 5 append their digit.
            LOA_Str_wmsp = IIf(Config_val <> Con_NotStr, Config_val, "")
            Config_val = Get_para_val("无码商品的固定利润率")
            LOA_Int_wmsp_gdlll_mode = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))
            Config_val = Get_para_val("无码商品利润百分比")
            ' Traced example: a stored "15" gives CDec 15 and then Val 15, and a missing key gives
            ' 0.
            LOA_sng_wmsp_ll_bfb = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("无码商品2")
            LOA_Str_wmsp2 = IIf(Config_val <> Con_NotStr, Config_val, "")
            Config_val = Get_para_val("无码商品的固定利润率2")
            LOA_Int_wmsp_gdlll_mode2 = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))
            Config_val = Get_para_val("无码商品利润百分比2")
            LOA_sng_wmsp_ll_bfb2 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("无码商品3")
            LOA_Str_wmsp3 = IIf(Config_val <> Con_NotStr, Config_val, "")
            Config_val = Get_para_val("无码商品的固定利润率3")
            LOA_Int_wmsp_gdlll_mode3 = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))
            Config_val = Get_para_val("无码商品利润百分比3")
            LOA_sng_wmsp_ll_bfb3 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("无码商品4")
            LOA_Str_wmsp4 = IIf(Config_val <> Con_NotStr, Config_val, "")
            Config_val = Get_para_val("无码商品的固定利润率4")
            LOA_Int_wmsp_gdlll_mode4 = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))
            Config_val = Get_para_val("无码商品利润百分比4")
            LOA_sng_wmsp_ll_bfb4 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))

            Config_val = Get_para_val("无码商品5")
            LOA_Str_wmsp5 = IIf(Config_val <> Con_NotStr, Config_val, "")
            Config_val = Get_para_val("无码商品的固定利润率5")
            LOA_Int_wmsp_gdlll_mode5 = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))
            Config_val = Get_para_val("无码商品利润百分比5")
            ' Group 5 is the last one. An error in any earlier group leaves this group, and every
            ' later setting, unchanged.
            LOA_sng_wmsp_ll_bfb5 = Val(IIf(Config_val <> Con_NotStr, CDec(Config_val), 0))


            Config_val = Get_para_val("LOA_Int_qtls_xsj_low_cbj_prompt")
            ' Integer flag with a default of 0.
            LOA_Int_qtls_xsj_low_cbj_prompt = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("LOA_Str_kh_dj_val_type")
            ' A text setting with a non-empty default.
            LOA_Str_kh_dj_val_type = IIf(Config_val <> Con_NotStr, Config_val, "批发价1")
            Config_val = Get_para_val("LOA_Int_kh_dj_val_yxjy")
            ' Integer flag with a default of 1.
            LOA_Int_kh_dj_val_yxjy = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("LOA_Int_hy_jffb_flag")
            LOA_Int_hy_jffb_flag = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("LOA_Str_hy_jffb_mode")
            LOA_Str_hy_jffb_mode = IIf(Config_val <> Con_NotStr, Config_val, "month") '年=year,月=month，日=day,时分秒=sfm,

            Config_val = Get_para_val("LOA_Int_hy_jffb_mode_num")
            ' A count with a default of 1, read through CInt.
            LOA_Int_hy_jffb_mode_num = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 1))

            Config_val = Get_para_val("LOA_Str_hy_xfsz_bfb_js_xsd")
            ' The default "0" is kept as text, not as a number.
            LOA_Str_hy_xfsz_bfb_js_xsd = IIf(Config_val <> Con_NotStr, Config_val, "0")



            '===================

            Config_val = Get_para_val("LOA_Str_userlist")
            ASHX.mdl_ashx.LOA_Str_userlist = IIf(Config_val <> Con_NotStr, Config_val, "")
            ' These values are stored encrypted. An empty or missing value uses the built-in
            ' address without decryption. The second check covers text that decrypts to an empty
            ' string, which also falls back to the built-in address.
            If ASHX.mdl_ashx.LOA_Str_userlist = "" Then
                ASHX.mdl_ashx.LOA_Str_userlist = "https://www.shopsvc.example/xcx/userlist.ashx"
            Else
                ' Str_DecryptData runs only on non-empty stored text. Any exception it raises goes
                ' to the Catch and ends the load.
                ASHX.mdl_ashx.LOA_Str_userlist = Str_DecryptData(ASHX.mdl_ashx.LOA_Str_userlist)
            End If
            ' Only reached after decryption. An empty result means the stored text gave nothing
            ' usable, so the same built-in address applies.
            If ASHX.mdl_ashx.LOA_Str_userlist = "" Then
                ASHX.mdl_ashx.LOA_Str_userlist = "https://www.shopsvc.example/xcx/userlist.ashx"
            End If


            '===================

            Config_val = Get_para_val("LOA_Str_IMGlist_url_look_first")
            ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = IIf(Config_val <> Con_NotStr, Config_val, "")
            If ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = "" Then
                ' The same two-check fallback, applied to the image browse address.
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = "https://www.shopsvc.example/xcx_img/"
            Else
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = Str_DecryptData(ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first)
            End If
            If ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = "" Then
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = "https://www.shopsvc.example/xcx_img/"
            End If


            '===================

            Config_val = Get_para_val("LOA_Str_IMGlist_url_upload")
            ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = IIf(Config_val <> Con_NotStr, Config_val, "")
            If ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = "" Then
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = "https://www.shopsvc.example/xcx/wximg.ashx"
            Else
                ' Decryption runs only for a non-empty stored value. An empty result is caught by
                ' the second check just below.
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = Str_DecryptData(ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload)
            End If
            If ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = "" Then
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = "https://www.shopsvc.example/xcx/wximg.ashx"
            End If


            '===

            Config_val = Get_para_val("OCEAN_http_url")
            ' Same encrypted-with-fallback pattern, but this fallback is a bare host name with no
            ' scheme, unlike the https addresses used for the ASHX settings.
            OCEAN_http_url = IIf(Config_val <> Con_NotStr, Config_val, "")
            If OCEAN_http_url = "" Then
                OCEAN_http_url = "www.vendor.example"
            Else
                ' The stored value is decrypted here. An empty result falls back to the same host
                ' on the following lines.
                OCEAN_http_url = Str_DecryptData(OCEAN_http_url)
            End If
            If OCEAN_http_url = "" Then
                OCEAN_http_url = "www.vendor.example"
            End If

            '===========================


            Config_val = Get_para_val("OCEAN_ftp_ftppath")
            OCEAN_ftp_ftppath = IIf(Config_val <> Con_NotStr, Config_val, "")
            If OCEAN_ftp_ftppath = "" Then
                ' A missing or empty path uses the built-in default without decryption.
                OCEAN_ftp_ftppath = "ftp://vendor.example/httpdocs/progam/"
            Else
                OCEAN_ftp_ftppath = Str_DecryptData(OCEAN_ftp_ftppath)
            End If
            If OCEAN_ftp_ftppath = "" Then
                OCEAN_ftp_ftppath = "ftp://vendor.example/httpdocs/progam/"
            End If


            '----------------------
            Config_val = Get_para_val("OCEAN_ftp_userID")
            OCEAN_ftp_userid = IIf(Config_val <> Con_NotStr, Config_val, "")
            If OCEAN_ftp_userid = "" Then
                OCEAN_ftp_userid = "ftpuser"
            Else
                ' The user id is decrypted the same way as the addresses above.
                OCEAN_ftp_userid = Str_DecryptData(OCEAN_ftp_userid)
            End If
            If OCEAN_ftp_userid = "" Then
                OCEAN_ftp_userid = "ftpuser"
            End If


            Config_val = Get_para_val("OCEAN_ftp_ftppw")
            ' Same encrypted-with-fallback pattern as the addresses above. A stored value is
            ' decrypted before use, and an empty result takes the built-in value.
            OCEAN_ftp_ftppw = IIf(Config_val <> Con_NotStr, Config_val, "")
            If OCEAN_ftp_ftppw = "" Then
                OCEAN_ftp_ftppw = "YOUR_FTP_PASSWORD"
            Else
                OCEAN_ftp_ftppw = Str_DecryptData(OCEAN_ftp_ftppw)
            End If
            If OCEAN_ftp_ftppw = "" Then
                OCEAN_ftp_ftppw = "YOUR_FTP_PASSWORD"
            End If

            '=============
            Config_val = Get_para_val("LOA_Str_splib")
            ASHX.mdl_ashx.LOA_Str_splib = IIf(Config_val <> Con_NotStr, Config_val, "")
            If ASHX.mdl_ashx.LOA_Str_splib = "" Then
                ASHX.mdl_ashx.LOA_Str_splib = "https://www.shopsvc.example/xcx/splib.ashx"
            Else
                ' The same pattern again. The second check covers a stored value that decrypts to
                ' an empty string.
                ASHX.mdl_ashx.LOA_Str_splib = Str_DecryptData(ASHX.mdl_ashx.LOA_Str_splib)
            End If
            If ASHX.mdl_ashx.LOA_Str_splib = "" Then
                ASHX.mdl_ashx.LOA_Str_splib = "https://www.shopsvc.example/xcx/splib.ashx"
            End If

            '===========================

            Config_val = Get_para_val("hysale_modelmessage_send")
            ASHX.mdl_ashx.hysale_modelmessage_send = IIf(Config_val <> Con_NotStr, Config_val, "")
            If ASHX.mdl_ashx.hysale_modelmessage_send = "" Then
                ASHX.mdl_ashx.hysale_modelmessage_send = "https://www.shopsvc.example/wsctest/hysale_modelmessage_send.ashx"
            Else
                ' The stored text is decrypted before use, and an empty result takes the built-in
                ' address.
                ASHX.mdl_ashx.hysale_modelmessage_send = Str_DecryptData(ASHX.mdl_ashx.hysale_modelmessage_send)
            End If
            If ASHX.mdl_ashx.hysale_modelmessage_send = "" Then
                ASHX.mdl_ashx.hysale_modelmessage_send = "https://www.shopsvc.example/wsctest/hysale_modelmessage_send.ashx"
            End If


            '========================================================
            Config_val = Get_para_val("wsc_http")

            ASHX.mdl_ashx.wsc_http = IIf(Config_val <> Con_NotStr, Config_val, "")
            If ASHX.mdl_ashx.wsc_http = "" Then
                ASHX.mdl_ashx.wsc_http = "https://www.shopsvc.example/xcx/wsc.ashx"
            Else
                ' The same two-check fallback, applied to wsc_http.
                ASHX.mdl_ashx.wsc_http = Str_DecryptData(ASHX.mdl_ashx.wsc_http)
            End If
            If ASHX.mdl_ashx.wsc_http = "" Then
                ASHX.mdl_ashx.wsc_http = "https://www.shopsvc.example/xcx/wsc.ashx"
            End If

            '========================================================
            Config_val = Get_para_val("wsc_refund")

            ASHX.mdl_ashx.wsc_refund = IIf(Config_val <> Con_NotStr, Config_val, "")
            If ASHX.mdl_ashx.wsc_refund = "" Then
                ASHX.mdl_ashx.wsc_refund = "https://www.shopsvc.example/xcx/wsc_refund.ashx"
            Else
                ' The same fallback for wsc_refund. It is the last of the encrypted addresses read
                ' in this pass.
                ASHX.mdl_ashx.wsc_refund = Str_DecryptData(ASHX.mdl_ashx.wsc_refund)
            End If
            If ASHX.mdl_ashx.wsc_refund = "" Then
                ASHX.mdl_ashx.wsc_refund = "https://www.shopsvc.example/xcx/wsc_refund.ashx"
            End If


            Config_val = Get_para_val("LOA_Int_ywdjbh_rq_lsh_day_1")
            ' The remaining numeric settings are read with keys that repeat the identifier text.
            ' Each defaults to 0 and is parsed through CInt, so non-integer text stops the load at
            ' that key.
            LOA_Int_ywdjbh_rq_lsh_day_1 = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("LOA_Int_Qtls_js_wx_zfb_feng")
            LOA_Int_Qtls_js_wx_zfb_feng = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("LOA_int_enter_system_check_storename")
            LOA_int_enter_system_check_storename = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("loa_int_xcx_khenter_sp_kcsl_condition")
            LOA_int_xcx_khenter_sp_kcsl_condition = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("LOA_int_hy_use_jf_not_edit")
            LOA_int_hy_use_jf_not_edit = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))


            Config_val = Get_para_val("LOA_int_lshd_kbxs_autofill")
            LOA_int_lshd_kbxs_autofill = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))


            Config_val = Get_para_val("LOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表")
            ' The identifier contains Chinese characters, and the same text is used as the lookup
            ' key.
            LOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表 = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("LOA_Int_PF_useywy")
            LOA_Int_PF_useywy = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            Config_val = Get_para_val("loa_str_wxxcx_kh_enter_disp_kcsl_ckname")
            ' The key is written in lower case while the field name is not. Under Option Compare
            ' Text, the Con_NotStr comparison ignores case, but this Sub does not decide how the
            ' key itself is matched.
            LOA_Str_Wxxcx_kh_enter_disp_kcsl_ckname = IIf(Config_val <> Con_NotStr, Config_val, "")

            Config_val = Get_para_val("LOA_Int_hy_zk_qtls_input_pwd_check")
            ' This is the last setting. Reaching the next line means every setting above was
            ' assigned without an exception.
            LOA_Int_hy_zk_qtls_input_pwd_check = Val(IIf(Config_val <> Con_NotStr, CInt(Config_val), 0))

            ' These two calls run only after every setting above has been assigned without error.
            ' Any earlier exception skips both.
            Call Class_ocean.Ftp_re_set()
            ' Read_Jqbh_Default_Info runs last, after Ftp_re_set. Both run only after every
            ' OCEAN_ftp value has been set in this pass.
            Call Read_Jqbh_Default_Info()
        Catch ex As Exception
            ' Exit Sub still runs the Finally, so the reader is closed. Settings assigned before
            ' the failing line keep their new values. Everything after it keeps whatever it held
            ' before this call, not the defaults written here.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' The reader is Nothing when RunSql failed before handing one back. Only an actual
            ' reader is closed.
            If Not IsNothing(OleData) Then
                ' Closing the reader in the Finally releases it on the success path, the Catch
                ' path and the Exit Sub path alike.
                OleData.Close()
            End If
        End Try
    End Sub

End Module

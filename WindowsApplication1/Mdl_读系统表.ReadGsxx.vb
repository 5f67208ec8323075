Option Compare Text
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.OffLineSale

Partial Module Mdl_读系统表
    ''' <summary>
    ''' Reads every row of 新系统信息 into Para_Item_name and Para_Item_val, then assigns each setting in
    ''' turn. A lookup result equal to Con_NotStr selects the built-in default for that setting.
    ''' </summary>
    Public Sub read_gsxx()
        Dim rec As New OleDb.OleDbCommand
        ' Starting at Nothing is what lets the Finally block tell whether a reader was ever
        ' obtained. The reader is the only object this sub closes, and it stays open until Finally
        ' runs.
        Dim rd As OleDb.OleDbDataReader = Nothing
        ' Reused for every lookup below. After each assignment it holds only the raw text of the
        ' most recent key, so each setting is always taken from the lookup just before it.
        Dim strtmp As String = ""
        ' Ends as the number of rows read, and that count is copied to Para_Item_n once the loop
        ' finishes.
        Dim i As Integer
        Try
            ' rd is passed in while still Nothing and is used as a reader right after, so the
            ' reader reaches this sub through that argument. If it comes back Nothing, rd.Read
            ' raises an exception that lands in the Catch, and no setting is assigned.
            CNsys.RunSql("select 参数名,值 from 新系统信息", rd)
            ' Counts the rows read. i is incremented before it is used, so names and values are
            ' stored from index 1 upward and index 0 is never written.
            i = 0 '可能有键值的数目
            ' A table with more rows than Para_Item_name or Para_Item_val can hold raises an index
            ' exception. That exception skips every setting below.
            Do While rd.Read = True
                ' With three rows in the table, i becomes 1, 2 and 3 in turn, the pairs land in
                ' slots 1 to 3, and Para_Item_n ends as 3.
                i += 1 '需要读取的参数标识
                ' The column is fetched by name, so a result set without a column of that name
                ' makes the indexer throw, which again skips every setting. Name and value from
                ' the same row share one index, which keeps the two arrays paired slot by slot.
                Para_Item_name(i) = rd("参数名")
                ' Stored as read from the row, with no trimming or conversion here. Conversion
                ' happens later, one setting at a time.
                Para_Item_val(i) = rd("值")
            Loop
            ' Number of name/value pairs loaded, 0 when the table has no rows.
            Para_Item_n = i
            '------获取信息--------
            strtmp = Get_para_val("重码排序")
            ' This pattern is used throughout: only a lookup result equal to Con_NotStr picks the
            ' default, and any other text is taken as stored.
            LOC_Str_CM_sort = IIf(strtmp <> Con_NotStr, strtmp, "商品编号")
            ' Gets the same fallback column as the duplicate-code sort above, so both orders match
            ' unless either key is stored.
            strtmp = Get_para_val("辅助查询表排序")
            ' The <> test here and in every setting below runs under Option Compare Text. It
            ' compares case-insensitively, so a lookup result that differs from Con_NotStr only in
            ' letter case still selects the default.
            LOC_Str_FZCXB_sort = IIf(strtmp <> Con_NotStr, strtmp, "商品编号")

            ' Company details: only the name has non-empty fallback text, and every other field in
            ' this group falls back to an empty string.
            strtmp = Get_para_val("公司名称")
            LOC_Str_gsmc = IIf(strtmp <> Con_NotStr, strtmp, "示例商行")
            strtmp = Get_para_val("公司地址")
            LOC_Str_gsdz = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("联系人")
            LOC_Str_gslxr = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("电话")
            LOC_Str_gsdh = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("传真")
            LOC_Str_gscz = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("手机")
            LOC_Str_gssj = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("email")
            LOC_Str_gse_mail = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("http")
            LOC_Str_gshttp = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("帐号")
            LOC_Str_gszh = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("税号")
            LOC_Str_gssh = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("开户行")
            LOC_Str_gskhh = IIf(strtmp <> Con_NotStr, strtmp, "")

            ' Only the text is stored. Nothing here checks it against a list of database kinds, so
            ' any stored value passes through unchanged.
            strtmp = Get_para_val("DbType")
            LOC_Str_DbType = IIf(strtmp <> Con_NotStr, strtmp, "access")
            strtmp = Get_para_val("数据库路径")
            ' A missing key falls back to the folder the program started from.
            LOC_Str_dbpath = IIf(strtmp <> Con_NotStr, strtmp, Application.StartupPath)
            strtmp = Get_para_val("备份数据库路径")
            ' The fallback is a fixed drive root, not a folder taken from the startup path like
            ' the two other path settings.
            LOC_Str_bakdbpath = IIf(strtmp <> Con_NotStr, strtmp, ("c:\"))

            ' The four SQL Server connection fields all fall back to empty text. They are read
            ' whatever DbType holds.
            strtmp = Get_para_val("SQLServerName")
            LOC_Str_SQLServerName = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("SQLDBname")
            LOC_Str_SQLDBname = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("SQLUsername")
            LOC_Str_SQLUsername = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("SQLPassword")
            LOC_Str_SQLPassword = IIf(strtmp <> Con_NotStr, strtmp, "")


            strtmp = Get_para_val("备份方式")
            ' Text backup mode, defaulting to 覆盖. The next two settings hold an integer switch and
            ' a day count, and the count is 30 when the key is missing.
            LOC_Str_bak_mode = IIf(strtmp <> Con_NotStr, strtmp, "覆盖")
            strtmp = Get_para_val("删除早期备份文件")
            ' CInt throws on text that is not a number. The Catch then ends loading, so every
            ' setting below keeps the value it had before this sub ran. CInt also rounds halves to
            ' even: "1.5" gives 2 and "2.5" gives 2.
            LOC_Int_Bak_new_del_flag = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("删除早期备份文件_天数")
            ' IIf is an ordinary function, so CInt(strtmp) is evaluated before IIf picks a branch,
            ' whatever the comparison yields. The default 30 only takes effect once that
            ' conversion has returned.
            LOC_Int_Bak_new_del_day = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 30))

            strtmp = Get_para_val("钱箱")
            ' Cash-drawer group: an integer switch that defaults to 0, then a command text and a
            ' port text, which default to a receipt-printer command and LPT1.
            LOC_Int_useqx = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("开箱指令")
            LOC_Str_kxzl = IIf(strtmp <> Con_NotStr, strtmp, "指令1_适用接POS小票打印机")
            strtmp = Get_para_val("开箱端口")
            LOC_Str_kxdk = IIf(strtmp <> Con_NotStr, strtmp, "LPT1")

            strtmp = Get_para_val("打印零售单据")
            ' Receipt printing is an integer switch with default 0. The copy count that follows
            ' defaults to 1, and nothing here rejects 0 or negative counts.
            LOC_Int_prn_lsdj = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("零售单打印份数")
            LOC_Int_prn_lsd_copyies_Num = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("使用客显")
            ' There is no CInt here, so Val parses leading digits and never throws: "1" gives 1,
            ' "1x" gives 1 and "abc" gives 0.
            LOC_Int_pd_use = Val(IIf(strtmp <> Con_NotStr, strtmp, 0))
            strtmp = Get_para_val("客显类型")
            ' Customer-display type, port and display mode are plain text with fixed defaults.
            ' Only the on/off switch above is numeric.
            LOC_Str_pd_type = IIf(strtmp <> Con_NotStr, strtmp, "单行11位")
            strtmp = Get_para_val("客显端口")
            LOC_Str_pd_port = IIf(strtmp <> Con_NotStr, strtmp, "com1")
            strtmp = Get_para_val("客显显示方式")
            LOC_Str_pd_dispmode = IIf(strtmp <> Con_NotStr, strtmp, "零售时显示每个商品的单价")

            strtmp = Get_para_val("服务器密码")
            ' The 服务器密码 value is copied into LOC_Str_reg_num2 as text, with empty text as the
            ' fallback.
            LOC_Str_reg_num2 = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("首次运行")
            ' Integer flag with default 0, read through CInt and then Val like most switches here.
            LOC_Int_first_run = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("退货提醒")
            ' Defaults to 1.
            LOC_Int_thtx = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("显示tooltip")
            ' Val-only parse, as for 使用客显: non-numeric text becomes 0 and does not stop the load.
            LOC_Int_disptooltip = Val(IIf(strtmp <> Con_NotStr, strtmp, 1))

            strtmp = Get_para_val("默认零售折扣")
            ' CSng follows the current Windows number format, and text it cannot parse throws just
            ' as CInt does.
            LOC_Sng_mrlszk = Val(IIf(strtmp <> Con_NotStr, CSng(strtmp), 1))
            ' A discount outside 0..1 falls back to 1 and is not clipped to the nearest bound.
            ' 0.85 stays, while 1.2 and -0.1 both become 1.
            If LOC_Sng_mrlszk < 0 Or LOC_Sng_mrlszk > 1 Then LOC_Sng_mrlszk = 1

            strtmp = Get_para_val("默认客户类别")
            ' Default customer and supplier categories are kept as text and are empty when
            ' missing.
            LOC_Str_default_kh_lbbh = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("默认供应商类别")
            LOC_Str_default_gys_lbbh = IIf(strtmp <> Con_NotStr, strtmp, "")

            ' Four search fields follow, each with an on/off integer and a match-mode integer. All
            ' eight values default to 1.
            strtmp = Get_para_val("查找商品编号")
            LOC_Int_find_spbh = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("查找商品编号_匹配模式")
            LOC_Int_find_spbh_mode = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("查找商品名称")
            LOC_Int_find_name = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("查找商品名称_匹配模式")
            LOC_Int_find_name_mode = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("查找条形码")
            LOC_Int_find_txm = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("查找条形码_匹配模式")
            LOC_Int_find_txm_mode = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("查找名称拼音首字母")
            LOC_Int_find_py = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("查找名称拼音首字母_匹配模式")
            LOC_Int_find_py_mode = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))


            ' One integer per price kind shown in search: retail, three wholesale tiers and
            ' purchase. All five default to 0.
            strtmp = Get_para_val("查找商品价格_零售价")
            LOC_Int_find_Jg_lsj = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("查找商品价格_批发价1")
            LOC_Int_find_Jg_pfj1 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("查找商品价格_批发价2")
            LOC_Int_find_Jg_pfj2 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("查找商品价格_批发价3")
            LOC_Int_find_Jg_pfj3 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("查找商品价格_进货价")
            LOC_Int_find_Jg_jhj = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售跳到数量栏")
            ' Front-retail switches follow. Each is read as an integer, and its default is the
            ' last argument of its IIf, either 0 or 1.
            LOC_Int_QTLS_skip_num = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售必须录入零售单号才可以退货")
            LOC_Int_QTLS_TH_LSD = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售允许实收大于累计金额")
            LOC_Int_QTLS_ssje = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("批发进货创建临时文件")
            LOC_Int_pfjh_tempfile = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售后录入会员不影响单价")
            LOC_Int_QTLS_hy_backinput = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("会员生日提醒")
            ' The four 提醒 switches all default to 1.
            LOC_Int_Tx_hy_srtx = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("超期未结清提醒")
            LOC_Int_Tx_cqwjq = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("欠款超上限提醒")
            LOC_Int_Tx_qkcsx = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("库存超出下限提醒")
            LOC_Int_Tx_kc_lowtx = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("前台零售不显示零库存商品")
            LOC_Int_QTLS_nodisp_zerokc = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))


            strtmp = Get_para_val("前台零售不显示零库存商品_拆借商品正常显示")
            ' The 拆借 variant is read on its own and also defaults to 0. Nothing in this sub ties
            ' its value to the switch above.
            LOC_Int_QTLS_nodisp_zerokc_cjsp = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售显示图片")
            LOC_Int_QTLS_disppic = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售会员卡号查糊查找")
            LOC_Int_QTLS_HYKH_find = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("前台零售有交易挂起时进行提醒")
            LOC_Int_QTLS_jygq_exit_prompt = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("非销售时开钱箱需要密码验证")
            LOC_Int_QTLS_kx_pass = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("进货批发时显示折扣录入框")
            ' The discount-box switch defaults to 0 and the price-table switch below it to 1.
            LOC_Int_JH_PF_disp_input_zk = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("进货批发时显示价格表")
            LOC_Int_JH_PF_disp_jg_msf = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("前台零售商品金额精度")
            ' Defaults to 1. No range check is applied here, unlike the discount and the
            ' touch-screen count.
            LOC_Int_QTLS_spje_jd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("默认的批发结算方式")
            ' Default settlement methods for wholesale and purchase are text, empty when missing.
            LOC_Str_JSFS_Default_PF = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("默认的采购结算方式")
            LOC_Str_JSFS_Default_JH = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("默认导入导出文件所在的路径")
            ' Also falls back to the startup folder when the key is missing.
            LOC_Str_default_File_Path = IIf(strtmp <> Con_NotStr, strtmp, Application.StartupPath)

            strtmp = Get_para_val("商品录入时辅助显示的内容")
            ' Items are separated by colons, with a colon at each end of the list.
            LOC_Str_SP_Find_Disp_Item = IIf(strtmp <> Con_NotStr, strtmp, ":商品名称:规格型号:单位:")
            strtmp = Get_para_val("商品录入时辅助显示的方式")
            ' Display type text, falling back to 文本.
            LOC_Str_SP_Find_Disp_Type = IIf(strtmp <> Con_NotStr, strtmp, "文本")

            strtmp = Get_para_val("单据录入商品_批发单_单价取值")
            ' The unit-price source for each document kind is kept as descriptive text, and each
            ' of the three kinds has its own default.
            Loc_str_input_dj_pfd = IIf(strtmp <> Con_NotStr, strtmp, "按客户信息中设定的定价方式")
            strtmp = Get_para_val("单据录入商品_促销单_单价取值")
            Loc_str_input_dj_cxd = IIf(strtmp <> Con_NotStr, strtmp, "促销价")
            strtmp = Get_para_val("单据录入商品_进货单_单价取值")
            Loc_str_input_dj_jhd = IIf(strtmp <> Con_NotStr, strtmp, "进货价")
            strtmp = Get_para_val("单据录入商品_进货单_单价取值_优先取记忆价")
            ' Integer flag with default 1.
            Loc_int_input_dj_jhd_YXJY = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("单据录入商品_批发单_录入折扣")
            ' Discount entry for the three document kinds defaults to 1 each, while the remark
            ' entries further down default to 0 each.
            Loc_int_input_zk_pfd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("单据录入商品_促销单_录入折扣")
            Loc_int_input_zk_cxd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("单据录入商品_进货单_录入折扣")
            Loc_int_input_zk_jhd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("单据录入商品_录入货架号")
            ' Shelf number defaults to 0, date entry to 1, and both return-quantity prompts to 1.
            Loc_int_input_hjh = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("单据录入商品_录入日期")
            Loc_int_input_rq = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("单据录入商品_批发单_退货数超过可退数")
            Loc_int_input_SlUpThSL_Prompt_pfd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("单据录入商品_进货单_退货数超过可退数")
            Loc_int_input_SlUpThSL_Prompt_jhd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("单据录入商品_批发单_录入备注")
            Loc_int_input_bz_pfd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("单据录入商品_促销单_录入备注")
            Loc_int_input_bz_cxd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("单据录入商品_进货单_录入备注")
            Loc_int_input_bz_jhd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("单据录入商品_进货单_显示进货价格信息")
            ' The same key is read again further down with default 1, and that later assignment is
            ' the value left when this sub returns.
            Loc_int_input_jhjg_jhd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("单据录入商品_批发单_显示销售价格信息")
            ' Also overwritten by a later read of the same key, which has default 1.
            Loc_int_input_xsjg_pfd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("单据录入商品_录入序列号")
            ' Defaults to 0.
            Loc_int_input_XLH = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售会员卡号录入方式")
            ' Text with fallback 手工录入.
            LOC_Str_Qtls_hykh_input_mode = IIf(strtmp <> Con_NotStr, strtmp, "手工录入")

            strtmp = Get_para_val("前台零售会员卡号录入时间")
            ' Unlike most integer settings there is no Val wrapper. The CInt result or the default
            ' 500 is assigned straight from IIf and then range-checked below.
            LOC_Int_Qtls_hykh_input_time = IIf(strtmp <> Con_NotStr, CInt(strtmp), 500)
            ' Values of 1 or below, including 0 and negatives, become 500. Values of 2 and above
            ' are kept.
            If LOC_Int_Qtls_hykh_input_time <= 1 Then LOC_Int_Qtls_hykh_input_time = 500

            strtmp = Get_para_val("零售显示会员信息")
            ' A comma-separated list of member fields. The default names two fields.
            Loc_Str_QTLS_Disp_Hyxx = IIf(strtmp <> Con_NotStr, strtmp, "姓名,会员类别")

            strtmp = Get_para_val("零售编号条码空时回车的处理")
            ' Text fallback 不变.
            Loc_Str_QTLS_Bhtm_Enter_Proc = IIf(strtmp <> Con_NotStr, strtmp, "不变")

            strtmp = Get_para_val("零售窗口文字")
            ' Window caption text, with fallback 前台零售.
            Loc_Str_QTLS_Window_Text = IIf(strtmp <> Con_NotStr, strtmp, "前台零售")

            strtmp = Get_para_val("前台零售相同商品合并在一行显示")
            ' There is no CInt and no Val here. IIf returns either the stored text or the Integer
            ' 1 as an Object, so any conversion happens implicitly at this assignment and follows
            ' the target variable's type.
            LOC_Int_QTLS_Input_SampSp_HB = IIf(strtmp <> Con_NotStr, strtmp, 1)

            strtmp = Get_para_val("前台零售相同商品合并在一行打印")
            ' Read through CInt and Val as usual, with default 1. It is independent of the display
            ' switch above.
            LOC_Int_QTLS_Prn_SampSp_HB = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))


            strtmp = Get_para_val("打印格式文件_进货单")
            ' Print-template file names follow. Each default ends in .frx and is a bare name with
            ' no folder. Document templates default to A4 210x297 layouts, and retail slips to
            ' 48mm layouts.
            LOC_Str_PrnFile_jh = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_进货单_A4_210x297.frx")
            strtmp = Get_para_val("打印格式文件_进货退款单")
            ' Both 退款单 keys fall back to 差价调整单 templates, so the default file name does not repeat
            ' the key's wording.
            LOC_Str_PrnFile_jhtk = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_进货差价调整单_A4_210x297.frx")
            strtmp = Get_para_val("打印格式文件_进货退货单")
            LOC_Str_PrnFile_jhth = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_进货退货单_A4_210x297.frx")

            strtmp = Get_para_val("打印格式文件_批发单")
            LOC_Str_PrnFile_pf = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_批发单_A4_210x297.frx")
            strtmp = Get_para_val("打印格式文件_批发退款单")
            LOC_Str_PrnFile_pftk = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_销售差价调整单_A4_210x297.frx")
            strtmp = Get_para_val("打印格式文件_批发退货单")
            LOC_Str_PrnFile_pfth = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_批发退货单_A4_210x297.frx")

            strtmp = Get_para_val("打印格式文件_零售单")
            ' Retail and retail-return slips default to 48mm templates instead of A4.
            LOC_Str_PrnFile_ls = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_零售单_48mm.frx")
            strtmp = Get_para_val("打印格式文件_零售退货单")
            LOC_Str_PrnFile_lsth = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_零售退货单_48mm.frx")

            strtmp = Get_para_val("打印格式文件_转仓单")
            LOC_Str_PrnFile_zc = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_转仓单_A4_210x297.frx")

            strtmp = Get_para_val("打印格式文件_盘点单")
            LOC_Str_PrnFile_pd = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_盘点单_A4_210x297.frx")
            strtmp = Get_para_val("打印格式文件_报损单")
            LOC_Str_PrnFile_bs = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_报损单_A4_210x297.frx")
            strtmp = Get_para_val("打印格式文件_报溢单")
            LOC_Str_PrnFile_by = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_报溢单_A4_210x297.frx")
            strtmp = Get_para_val("打印格式文件_调拨单")
            LOC_Str_PrnFile_db = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_调拨单_A4_210x297.frx")

            strtmp = Get_para_val("打印格式文件_出金单")
            ' Cash-out, cash-in and the two top-up slips default to 小票 templates.
            LOC_Str_PrnFile_cj = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_出金_小票.frx")
            strtmp = Get_para_val("打印格式文件_入金单")
            LOC_Str_PrnFile_rj = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_入金_小票.frx")
            strtmp = Get_para_val("打印格式文件_会员充值单")
            LOC_Str_PrnFile_hycz = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_会员充值_小票.frx")
            strtmp = Get_para_val("打印格式文件_IC卡充值单")
            LOC_Str_PrnFile_ickcz = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_IC卡充值_小票.frx")

            strtmp = Get_para_val("打印格式文件_商品标签")
            ' The label templates have no paper size in their default names.
            LOC_Str_PrnFile_spbq = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_商品标签.frx")

            strtmp = Get_para_val("打印格式文件_报表")
            LOC_Str_PrnFile_report = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_报表_A4_210x297.frx")

            strtmp = Get_para_val("打印格式文件_其它收入")
            LOC_Str_PrnFile_qtsr = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_其它收入_A4_210x297.frx")
            strtmp = Get_para_val("打印格式文件_费用支出")
            LOC_Str_PrnFile_fyzc = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_费用支出_A4_210x297.frx")

            strtmp = Get_para_val("打印格式文件_积分使用")
            LOC_Str_PrnFile_JFUse = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_积分使用_48mm.frx")
            strtmp = Get_para_val("打印格式文件_交班报表")
            LOC_Str_PrnFile_Jbbb = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_交班报表_48mm.frx")

            strtmp = Get_para_val("打印格式文件_客户标签")
            LOC_Str_PrnFile_khbq = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_客户标签.frx")
            strtmp = Get_para_val("打印格式文件_表格输出小票")
            LOC_Str_PrnFile_dgv = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_表格打印小票_宽48mm_无限页长.frx")

            strtmp = Get_para_val("打印格式文件_预收款单")
            LOC_Str_PrnFile_yskd = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_预收款单_小票.frx")
            strtmp = Get_para_val("打印格式文件_预付款单")
            LOC_Str_PrnFile_yfkd = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_预付款单_小票.frx")

            strtmp = Get_para_val("进入软件后自动打开零售窗口")
            ' Start-up windows: retail defaults to 0, business reminders to 1 and the message
            ' centre to 0.
            LOC_Int_Auto_Open_LS = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("进入软件后自动打开业务提醒窗口")
            LOC_Int_Auto_Open_ywtx = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("进入软件后自动打开消息中心")
            LOC_Int_Auto_Open_msgcent = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("提示找不到商品的窗口只能按ESC关闭")
            ' Like the merge-display setting, this is assigned from IIf without CInt or Val.
            ' Stored text reaches the variable as is and is converted implicitly according to its
            ' type.
            LOC_Int_NoSP_Prompt_ESC_Key_Close = IIf(strtmp <> Con_NotStr, strtmp, 1)

            strtmp = Get_para_val("商品查询默认的排序_主")
            ' The main sort column falls back to 商品编号, the secondary column to empty text and the
            ' direction to 从小到大.
            LOC_Str_default_DOC_FIND_Sort_Main = IIf(strtmp <> Con_NotStr, strtmp, "商品编号")
            strtmp = Get_para_val("商品查询默认的排序_次")
            LOC_Str_default_DOC_FIND_Sort_Sec = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("商品查询默认的排序方向")
            LOC_Str_default_DOC_FIND_Sort_Fx = IIf(strtmp <> Con_NotStr, strtmp, "从小到大")


            strtmp = Get_para_val("前台零售出货仓库")
            ' Integer, 0 when missing.
            LOC_Int_QTLS_chck = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售允许更改单价")
            LOC_Int_QTLS_chgdj = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("前台零售功能按钮宽度")
            ' Button sizes default to 70 by 50 in normal mode. In touch mode they default to 100
            ' by 50 with font size 9, and product buttons to 150 by 70, also at font size 9. None
            ' of these is range-checked.
            LOC_Int_Qtls_Fun_Btn_Width = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 70))
            strtmp = Get_para_val("前台零售功能按钮高度")
            LOC_Int_Qtls_Fun_Btn_Heigh = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 50))

            strtmp = Get_para_val("前台零售功能按钮触屏模式宽度")
            LOC_Int_Qtls_Fun_Btn_TouchScreen_Width = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 100))
            strtmp = Get_para_val("前台零售功能按钮触屏模式高度")
            LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 50))
            strtmp = Get_para_val("前台零售功能按钮触屏模式字体尺寸")
            LOC_Int_Qtls_Fun_Btn_TouchScreen_fontsize = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 9))

            strtmp = Get_para_val("前台零售功能按钮触屏模式商品宽度")
            LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Width = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 150))
            strtmp = Get_para_val("前台零售功能按钮触屏模式商品高度")
            LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Heigh = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 70))
            strtmp = Get_para_val("前台零售功能按钮触屏模式商品字体尺寸")
            LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_fontsize = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 9))

            '-----零售时的结算方式--------
            strtmp = Get_para_val("前台零售的结算方式_非会员_1")
            ' Three settlement slots for non-members. Only slot 1 has non-empty fallback text, 现金.
            LOC_Str_Qtls_Jsfs_Mode_NoHY_1 = IIf(strtmp <> Con_NotStr, strtmp, "现金")
            strtmp = Get_para_val("前台零售的结算方式_非会员_2")
            LOC_Str_Qtls_Jsfs_Mode_NoHY_2 = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("前台零售的结算方式_非会员_3")
            LOC_Str_Qtls_Jsfs_Mode_NoHY_3 = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("前台零售的结算方式_会员_余额不足_1")
            ' The insufficient-balance member group mirrors the non-member group, with 现金 in slot
            ' 1 and empty slots 2 and 3.
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1 = IIf(strtmp <> Con_NotStr, strtmp, "现金")
            strtmp = Get_para_val("前台零售的结算方式_会员_余额不足_2")
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2 = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("前台零售的结算方式_会员_余额不足_3")
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3 = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("前台零售的结算方式_会员_余额足够_1")
            ' With enough balance, slot 1 falls back to 会员卡 instead of 现金.
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1 = IIf(strtmp <> Con_NotStr, strtmp, "会员卡")
            strtmp = Get_para_val("前台零售的结算方式_会员_余额足够_2")
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2 = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("前台零售的结算方式_会员_余额足够_3")
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3 = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("前台零售找零方式_会员消费低于指定金额的找零充值到卡")
            ' Integer switch with default 0. The amount read next goes with it.
            LOC_Int_Qtls_ZL_HySale_ToHYK = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("前台零售找零方式_会员销售_找零金额")
            ' Parsed with CDec, not CInt, so a fractional amount keeps its decimals. The default
            ' is 1.
            LOC_Sng_Qtls_ZL_HySale_ZLJe = Val(IIf(strtmp <> Con_NotStr, CDec(strtmp), 1))

            strtmp = Get_para_val("结算时允许空白金额完成交易")
            ' Defaults to 1.
            LOC_Int_Qtls_Empty_jywc = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("机器编号")
            ' Kept as text so the default "01" keeps its leading zero.
            OC_Curr_jqbh = IIf(strtmp <> Con_NotStr, strtmp, "01")

            strtmp = Get_para_val("启用断网销售")
            ' Offline-sale switches: the first two default to 0 and the download-on-start setting
            ' to 1.
            LOC_Int_OffLineSale_Use = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("强制进行断网销售")
            LOC_Int_OffLineSale_Must = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("启动软件时自动下载断网资料")
            LOC_Int_OffLineSale_Down_frequency = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("下载断网资料的日期")
            ' The fallback is OC_Min_Date written as yyyy-MM-dd, matching the format used on the
            ' next line.
            LOC_Str_Offline_Down_Date = IIf(strtmp <> Con_NotStr, strtmp, OC_Min_Date.ToString("yyyy-MM-dd"))
            ' Stored text that does not parse as a date is replaced with the value used for a
            ' missing key. Code that reads this string as a date therefore gets a valid date
            ' either way.
            If IsDate(LOC_Str_Offline_Down_Date) = False Then LOC_Str_Offline_Down_Date = OC_Min_Date.ToString("yyyy-MM-dd")

            strtmp = Get_para_val("退出时自动启动上传单据操作")
            LOC_Int_OffLineSale_Upload_Mode_ExitSystem = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("间隔时间点前的单据上传")
            LOC_Int_OffLineSale_Upload_Mode_Sleep = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            ' The value just read is discarded, so this setting is 0 on every run that gets this
            ' far. The CInt before it still runs, though, so non-numeric stored text for that key
            ' still ends loading.
            LOC_Int_OffLineSale_Upload_Mode_Sleep = 0
            strtmp = Get_para_val("启动上传单据操作的间隔时间")
            ' Interval with default 10.
            LOC_Int_OffLineSale_Upload_Mode_Sleep_Time = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 10))


            strtmp = Get_para_val("断网销售_下载模式")
            ' Download mode text falls back to 增量. The picture and stock download switches both
            ' default to 1.
            LOC_Str_Offline_Down_Mode = IIf(strtmp <> Con_NotStr, strtmp, "增量")
            strtmp = Get_para_val("断网销售_下载图片")
            LOC_Int_Offline_Down_info_pic = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("断网销售_下载库存")
            LOC_Int_Offline_Down_info_kcsl = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("前台零售找零窗口可以直接录入条形码")
            ' Defaults to 0.
            LOC_Int_qtls_ZL_input = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("条码称小数点取值")
            ' Two decimal-place settings for scale barcodes, both 2 when missing.
            LOC_Int_tmc_xsd_13_18 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 2))
            strtmp = Get_para_val("条码称重量小数点取值")
            LOC_Int_tmc_zlxsd_13_18 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 2))

            strtmp = Get_para_val("条码称识别码")
            ' First scale-barcode group defaults: identifier text "0", 6 number digits, 5 amount
            ' digits and a value setting of 0. The identifier stays text, so a stored value keeps
            ' any leading zeros.
            LOC_Str_tmc_sbm = IIf(strtmp <> Con_NotStr, strtmp, "0")
            strtmp = Get_para_val("条码称编号位数")
            LOC_Int_tmc_bhws = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 6))
            strtmp = Get_para_val("条码称金额位数")
            LOC_Int_tmc_jews = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 5))
            strtmp = Get_para_val("条码称取值")
            LOC_Int_tmc_val = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            ' Second barcode-scale group, with the _18 suffix. Unlike the first group it also
            ' carries a unit-price digit count.
            strtmp = Get_para_val("条码称识别码_18")
            ' Second group defaults: identifier "0", 6 number digits, 5 unit-price digits and 5
            ' amount digits. Its value setting defaults to 1, not to 0 as in the first group.
            LOC_Str_tmc_sbm_18 = IIf(strtmp <> Con_NotStr, strtmp, "0")
            strtmp = Get_para_val("条码称编号位数_18")
            LOC_Int_tmc_bhws_18 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 6))
            strtmp = Get_para_val("条码称单价位数_18")
            LOC_Int_tmc_djws_18 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 5))
            strtmp = Get_para_val("条码称金额位数_18")
            LOC_Int_tmc_jews_18 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 5))
            strtmp = Get_para_val("条码称取值_18")
            LOC_Int_tmc_val_18 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("条码称取值2_18")
            ' This extra value setting exists only in the second group and defaults to 0.
            LOC_Int_tmc_val2_18 = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))


            strtmp = Get_para_val("声音文件_录入商品成功")
            ' Sound file names default to empty text, and the sound switch below defaults to 0.
            Loc_Str_SoundFileName_SP_Input = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("声音文件_录入商品失败")
            Loc_Str_SoundFileName_SP_NoFind = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("声音文件_开钱箱")
            Loc_Str_SoundFileName_OpenCash = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("声音文件_交易完成")
            Loc_Str_SoundFileName_Qtls_Jywc = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("使用声音提醒")
            Loc_Int_Sound_Use = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("声音文本_录入会员")
            ' Spoken prompt texts, each with its own Chinese fallback text.
            Loc_Str_Soundext_Hy_input_hykh = IIf(strtmp <> Con_NotStr, strtmp, "请输入会员卡号")
            strtmp = Get_para_val("声音文本_录入会员密码")
            Loc_Str_Soundext_Hy_input_pass = IIf(strtmp <> Con_NotStr, strtmp, "请输入密码")
            strtmp = Get_para_val("声音文本_会员密码验证失败")
            Loc_Str_Soundext_Hy_input_pass_err = IIf(strtmp <> Con_NotStr, strtmp, "密码验证失败")

            strtmp = Get_para_val("声音文本_会员更改密码_录入新密码")
            ' Four password-change texts, each with its own fallback.
            Loc_Str_Soundext_Hy_chgpass_1th = IIf(strtmp <> Con_NotStr, strtmp, "请录入新密码")
            strtmp = Get_para_val("声音文本_会员更改密码_再次录入新密码")
            Loc_Str_Soundext_Hy_chgpass_2th = IIf(strtmp <> Con_NotStr, strtmp, "请再次录入新密码")
            strtmp = Get_para_val("声音文本_会员更改密码_两次比较不相同")
            Loc_Str_Soundext_Hy_2th_pass_no_samp = IIf(strtmp <> Con_NotStr, strtmp, "两次录入的密码不同 请确认")
            strtmp = Get_para_val("声音文本_会员更改密码_成功")
            Loc_Str_Soundext_Hy_chgpass_success = IIf(strtmp <> Con_NotStr, strtmp, "密码更改成功")

            strtmp = Get_para_val("使用声音微信支付宝收款提醒")
            ' Defaults to 1.
            Loc_Int_Sound_wxzfbsk_Use = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("声音文本_微信收款")
            ' The fallback holds the literal token {金额}. This sub stores it unchanged and
            ' substitutes nothing into it.
            Loc_Str_Soundext_wxsk = IIf(strtmp <> Con_NotStr, strtmp, "微信收款{金额}元")
            strtmp = Get_para_val("声音文本_支付宝收款")
            Loc_Str_Soundext_zfbsk = IIf(strtmp <> Con_NotStr, strtmp, "支付宝收款{金额}元")

            strtmp = Get_para_val("使用声音微商城提醒_新消息")
            ' Defaults to 1.
            Loc_Int_Sound_wsc_new_msg = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("重复打印小票只限当前门店")
            ' Defaults to 0.
            Loc_Int_QTLS_RePrn_OnlyCurStoreName = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            '-------------------
            strtmp = Get_para_val("前台零售显示库存数量")
            ' Defaults to 0. The all-warehouse variant further down defaults to 1.
            LOC_Int_QTLS_Disp_Kcsl = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))


            strtmp = Get_para_val("前台零售黑色背景")
            ' Defaults to 0.
            LOC_Int_QtLS_Color_Black = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("选择类别自动获取新商品编号")
            ' Defaults to 0.
            LOC_Int_Doc_Select_LB_Auto_Get_Spbh = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))


            strtmp = Get_para_val("mdb自动备份")
            ' The auto-backup switch defaults to 0 and the interval to 360. Nothing here checks
            ' the interval's range.
            LOC_Int_Bak_auto_mode = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("mdb自动备份间隔时间")
            LOC_Int_Bak_auto_time = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 360))

            strtmp = Get_para_val("单据录入商品检索出的商品多于指定数量则进行提醒")
            ' Threshold with default 100.
            LOC_Int_Find_Doc_Max_Prompt_Num = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 100))

            strtmp = Get_para_val("大华_计价称台称_启用")
            ' The scale switch defaults to 0 and the port to com1. The baud rate follows, and the
            ' type below is free text.
            LOC_Int_TaiChen_DaHua_JJC_Use = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("大华_计价称台称_端口")
            LOC_Str_TaiChen_DaHua_PortName = IIf(strtmp <> Con_NotStr, strtmp, "com1")
            strtmp = Get_para_val("大华_计价称台称_波特率")
            ' Defaults to 9600 when the key is missing.
            LOC_Int_TaiChen_DaHua_Baudrate = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 9600))

            strtmp = Get_para_val("台称_类型")
            LOC_Str_TaiChen_type = IIf(strtmp <> Con_NotStr, strtmp, "大华acs系列")

            strtmp = Get_para_val("触屏最大显示商品数")
            LOC_Int_TouchScreen_Max_Disp_RecNum = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 200))
            ' Clamped into 10..500: 5 becomes 10, 800 becomes 500 and 200 is kept.
            If LOC_Int_TouchScreen_Max_Disp_RecNum < 10 Then LOC_Int_TouchScreen_Max_Disp_RecNum = 10
            If LOC_Int_TouchScreen_Max_Disp_RecNum > 500 Then LOC_Int_TouchScreen_Max_Disp_RecNum = 500

            strtmp = Get_para_val("零售单打印机名称")
            ' Empty printer name when missing.
            LOC_Str_prn_lsd_printername = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("触屏商品显示方式")
            ' Integer display mode, 0 when missing.
            Loc_Int_UcDoc_Disp_Mode = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("零售显示总库存数")
            ' Defaults to 1.
            LOC_Int_QTLS_Disp_Kcsl_ALLCK = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("查找商品优先编号与条形码")
            ' Defaults to 0.
            Loc_Int_First_Find_bhANDtxm_samp = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("默认商品类别")
            ' Empty category when missing.
            Loc_Str_Default_SPLB = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("打印折扣小数点")
            ' Kept as text. The fallback is the string 0.00.
            LOC_Str_Prn_Zk_Xsd = IIf(strtmp <> Con_NotStr, strtmp, "0.00")

            strtmp = Get_para_val("单据录入商品_进货单_显示进货价格信息")
            ' Second read of this key. It overwrites the value set from the same key further up,
            ' so when the key is missing the result is 1, not the earlier default of 0.
            Loc_int_input_jhjg_jhd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("单据录入商品_进货单_显示进货价格_对象")
            ' Display target and mode texts, falling back to 所有 and 汇总.
            Loc_Str_input_jhjg_jhd_disp_object = IIf(strtmp <> Con_NotStr, strtmp, "所有")
            strtmp = Get_para_val("单据录入商品_进货单_显示进货价格_方式")
            Loc_Str_input_jhjg_jhd_disp_mode = IIf(strtmp <> Con_NotStr, strtmp, "汇总")

            strtmp = Get_para_val("单据录入商品_批发单_显示销售价格信息")
            ' Second read of this key. It overwrites the earlier assignment, so when the key is
            ' missing the result is 1, not 0.
            Loc_int_input_xsjg_pfd = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("单据录入商品_批发单_显示销售价格_对象")
            ' Same pair for the wholesale side, with the same fallbacks.
            Loc_Str_input_xsjg_pfd_disp_object = IIf(strtmp <> Con_NotStr, strtmp, "所有")
            strtmp = Get_para_val("单据录入商品_批发单_显示销售价格_方式")
            Loc_Str_input_xsjg_pfd_disp_mode = IIf(strtmp <> Con_NotStr, strtmp, "汇总")

            strtmp = Get_para_val("双屏启用")
            ' Second-screen defaults: the switch is 0, idle seconds before ads 3, seconds between
            ' pictures 3 and the picture folder empty.
            LOC_Int_Screen2_Disp = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("双屏空闲切换到显示广告秒数")
            LOC_Int_Screen2_formJqToDispGG = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 3))
            strtmp = Get_para_val("双屏广告图片切换显示间隔秒数")
            LOC_Int_Screen2_GGPicDispSPEED = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 3))
            strtmp = Get_para_val("双屏广告图片所在文件夹")
            LOC_Str_Screen2_picpath = IIf(strtmp <> Con_NotStr, strtmp, "")

            strtmp = Get_para_val("业务单据商品找不到提示新增")
            ' The default is a comma-separated list of two YwDj_Type values.
            LOC_Str_Ywdj_Input_NoFind_NewAdd = IIf(strtmp <> Con_NotStr, strtmp, YwDj_Type.Jh_zsd & "," & YwDj_Type.Pd_zsd)

            strtmp = Get_para_val("双屏图片显示方式")
            ' Picture mode text falls back to 动态, the fixed picture file to empty text and the
            ' compact-detail switch to 0.
            LOC_Str_Screen2_Pic_Disp_Mode = IIf(strtmp <> Con_NotStr, strtmp, "动态")
            strtmp = Get_para_val("双屏固定图片文件")
            LOC_Str_Screen2_Pic_Disp_gz_picfilename = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("双屏显示dgv明细的简洁方式")
            LOC_Int_Screen2_dgv_dispmode_jj = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("业务窗口新增商品简洁方式")
            ' Defaults to 1.
            LOC_Int_Doc_Yw_NewAdd_Simp = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))

            strtmp = Get_para_val("前台零售结算指定方式才开钱箱是否启用")
            ' The switch defaults to 0, followed by three settlement-method slots: 现金, then two
            ' empty slots.
            LOC_Int_Qtls_Jsfs_OpenCash_Use = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("前台零售结算指定方式才开钱箱_结算方式1")
            LOC_Str_Qtls_Jsfs_OpenCash_1 = IIf(strtmp <> Con_NotStr, strtmp, ("现金"))
            strtmp = Get_para_val("前台零售结算指定方式才开钱箱_结算方式2")
            LOC_Str_Qtls_Jsfs_OpenCash_2 = IIf(strtmp <> Con_NotStr, strtmp, (""))
            strtmp = Get_para_val("前台零售结算指定方式才开钱箱_结算方式3")
            LOC_Str_Qtls_Jsfs_OpenCash_3 = IIf(strtmp <> Con_NotStr, strtmp, (""))

            strtmp = Get_para_val("报表起始日期提前天数")
            ' Day count with default 0. There is no range check here.
            LOC_Int_Report_StartDay_BeforeNum = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("商品库下载默认分类")
            ' All four download category settings are text, including the flags, which are the
            ' strings "1" and "0" rather than numbers.
            LOC_Str_booklib_default_splb = IIf(strtmp <> Con_NotStr, strtmp, ("远程下载"))
            strtmp = Get_para_val("书库下载分类空值设置为默认类别")
            LOC_Str_booklib_lb_empty_set_default = IIf(strtmp <> Con_NotStr, strtmp, ("1"))
            strtmp = Get_para_val("书库下载分类固定设置为默认类别")
            LOC_Str_booklib_lb_set_local = IIf(strtmp <> Con_NotStr, strtmp, ("0"))
            strtmp = Get_para_val("书库下载分类无匹配时的处理")
            LOC_Str_booklib_lb_no_samp_proc = IIf(strtmp <> Con_NotStr, strtmp, ("newadd"))

            strtmp = Get_para_val("商品档案窗口尺寸_宽")
            ' Width and height both default to 0, and nothing here tells 0 apart from a stored
            ' size.
            LOC_Int_doc_windows_size_width = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("商品档案窗口尺寸_高")
            LOC_Int_doc_windows_size_height = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("Hy_wxxcx_order_list_auto_update")
            ' Written into Hy_wxxcx.mdl_wxxcx_hy_para, not into this module.
            Hy_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_order_list_auto_update = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 100))
            strtmp = Get_para_val("Hy_wxxcx_msgcent_list_auto_update")
            ' Also written into Hy_wxxcx.mdl_wxxcx_hy_para. The defaults are 50 here and 60 for
            ' the next setting.
            Hy_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_msgcent_list_auto_update = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 50))
            strtmp = Get_para_val("Hy_wxxcx_chat_auto_update")
            Hy_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_chat_auto_update = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 60))

            ' The key name is the same as the variable name.
            strtmp = Get_para_val("LOC_Int_Pay_Zfb_para_Only_me")
            LOC_Int_Pay_Zfb_para_Only_me = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("LOC_Int_Pay_Wx_para_Only_me")
            ' Must be assigned before the payment block at the end, which tests it.
            LOC_Int_Pay_Wx_para_Only_me = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            strtmp = Get_para_val("打印格式文件_零售单2")
            ' The default name is used exactly as written, including the space before "_2次", so
            ' the template file must carry the same name.
            LOC_Str_PrnFile_2ls = IIf(strtmp <> Con_NotStr, strtmp, "打印格式_零售单 _2次打印标签_宽40高30_单列.frx")
            strtmp = Get_para_val("打印零售单据2")
            ' Second receipt print: the switch defaults to 0, the printer name to empty text and
            ' the copy count to 1.
            LOC_Int_prn_2lsdj = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("零售单打印机名称2")
            LOC_Str_prn_lsd_2printername = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("零售单打印份数2")
            LOC_Int_prn_lsd_2copyies_Num = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("零售单2次打印分类")
            ' Colon-wrapped like the display-item list above. The default is a single entry.
            LOC_Str_prn_lsd_2print_splb = IIf(strtmp <> Con_NotStr, strtmp, "::所有商品::")

            strtmp = Get_para_val("LOC_str_zzsy_pic")
            ' Written into ZZSY.mdlzzsy, not into this module.
            ZZSY.mdlzzsy.LOC_str_zzsy_pic = IIf(strtmp <> Con_NotStr, strtmp, "")
            strtmp = Get_para_val("LOC_int_qtls_hykh_keep")
            ' Keys named after their variables. Each default is the last argument of its IIf.
            LOC_int_qtls_hykh_keep = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("LOC_int_uc_input_key_autoenter")
            LOC_int_uc_input_key_autoenter = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("LOC_Int_wxxcx_pfxsd_zdr_set_ywy")
            LOC_Int_wxxcx_pfxsd_zdr_set_ywy = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("LOC_int_Qtls_th_hyk_no_zero_thd_knye")
            ' This setting and the one after it default to 1, while the others in this group
            ' default to 0.
            LOC_int_Qtls_th_hyk_no_zero_thd_knye = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("LOC_int_Qtls_th_hyk_no_zero_thd_knye_check")
            LOC_int_Qtls_th_hyk_no_zero_thd_knye_check = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 1))
            strtmp = Get_para_val("LOC_Int_Screen2_dgv_width_add")
            LOC_Int_Screen2_dgv_width_add = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("LOC_int_doc_find_dt_save")
            LOC_int_doc_find_dt_save = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))
            strtmp = Get_para_val("LOC_Int_spmc_space_as_like")
            LOC_Int_spmc_space_as_like = Val(IIf(strtmp <> Con_NotStr, CInt(strtmp), 0))

            ' Relies on LOC_Int_Pay_Zfb_para_Only_me being assigned above. ZFBZH is read and
            ' passed to Class_ocean only when that flag is exactly 1.
            If LOC_Int_Pay_Zfb_para_Only_me = 1 Then
                strtmp = Get_para_val("ZFBZH")
                ' The value is stored into ZFB_config.Config.sj_Zfbzh first and then passed from
                ' there, so the call receives the text just assigned, or empty text when the key
                ' is missing.
                ZFB_config.Config.sj_Zfbzh = IIf(strtmp <> Con_NotStr, strtmp, "")
                ' Class_ocean.SOFTID is passed together with the account text.
                Class_ocean.zfbzf_read_para(Class_ocean.SOFTID, ZFB_config.Config.sj_Zfbzh)
            End If
            ' Relies on LOC_Int_Pay_Wx_para_Only_me being assigned above. WXSUBMCHID is read and
            ' passed on only when that flag is exactly 1.
            If LOC_Int_Pay_Wx_para_Only_me = 1 Then
                strtmp = Get_para_val("WXSUBMCHID")
                ' Same shape as the block above: the value is assigned to
                ' WxPayAPI.WxPayConfig.SUB_MCHID and then passed on with Class_ocean.SOFTID.
                WxPayAPI.WxPayConfig.SUB_MCHID = IIf(strtmp <> Con_NotStr, strtmp, "")
                Class_ocean.wxzf_read_para(Class_ocean.SOFTID, WxPayAPI.WxPayConfig.SUB_MCHID)
            End If

            ' Reached only when every read above succeeded. Any exception jumps to Catch and skips
            ' this call.
            If OffLineSale.OffLine_Due() Then
                ' Set_OffLine_Info receives True when OffLine_Due is true and False otherwise. The
                ' reader is still open during this call, because it is closed only in Finally.
                OffLineSale.Set_OffLine_Info(True)
            Else
                OffLineSale.Set_OffLine_Info(False)
            End If

        Catch ex As Exception
            ' Shows the error and returns. Settings not yet reached keep their previous values,
            ' and no default is applied to them.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' rd stays Nothing if RunSql fails before assigning it, and Close is then skipped.
            ' Otherwise the reader is closed on both success and error.
            If IsNothing(rd) = False Then rd.Close()
        End Try
    End Sub

End Module

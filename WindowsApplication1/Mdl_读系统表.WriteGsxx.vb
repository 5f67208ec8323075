' Gathers the current in-memory settings into two parallel arrays of parameter names and values,
' then writes each pair as one row of the [新系统信息] table. write_gsxx builds the list first by
' advancing the shared counter i once per entry, so Para_Item_name(k) and Para_Item_val(k) always
' describe the same setting. It then stores the final count in Para_Item_n and loops from 1 to
' that count, updating the row keyed by 参数名 and inserting it when no row matched. The arrays, the
' counter, SQLstr and the CNsys connection are shared state, so the list must be fully built
' before the write loop reads it. Option Compare Text makes string comparisons in this file
' case-insensitive; the only string operation here replaces apostrophes, which case does not
' affect.
Option Compare Text

Partial Module Mdl_读系统表
    ''' <summary>
    ''' Takes no arguments and returns nothing: all input comes from the module's LOC_ variables and
    ''' a few other modules' settings, and all output goes to the system table through CNsys.
    ''' Building the list happens outside the Try block, so an error there, such as an index past
    ''' the end of the arrays or ToString on a string that is Nothing, reaches the caller instead of
    ''' the message box shown by the write loop.
    ''' </summary>
    Public Sub write_gsxx()

        '写总表
        '默认参数
        i = 0

        ' i was reset to 0 just above, so the first entry lands at index 1 and slot 0 stays
        ' unused, which matches the write loop starting at j = 1. The name/value pattern repeats
        ' for every entry, so the arrays must be sized for the largest list this method can build.
        i = i + 1
        Para_Item_name(i) = "重码排序" : Para_Item_val(i) = LOC_Str_CM_sort
        i = i + 1
        Para_Item_name(i) = "辅助查询表排序" : Para_Item_val(i) = LOC_Str_FZCXB_sort
        i = i + 1
        Para_Item_name(i) = "公司名称" : Para_Item_val(i) = LOC_Str_gsmc
        i = i + 1
        Para_Item_name(i) = "公司地址" : Para_Item_val(i) = LOC_Str_gsdz
        i = i + 1
        Para_Item_name(i) = "联系人" : Para_Item_val(i) = LOC_Str_gslxr
        i = i + 1
        Para_Item_name(i) = "电话" : Para_Item_val(i) = LOC_Str_gsdh
        i = i + 1
        Para_Item_name(i) = "传真" : Para_Item_val(i) = LOC_Str_gscz
        i = i + 1
        Para_Item_name(i) = "手机" : Para_Item_val(i) = LOC_Str_gssj
        i = i + 1
        Para_Item_name(i) = "email" : Para_Item_val(i) = LOC_Str_gse_mail
        i = i + 1
        Para_Item_name(i) = "http" : Para_Item_val(i) = LOC_Str_gshttp
        i = i + 1
        Para_Item_name(i) = "帐号" : Para_Item_val(i) = LOC_Str_gszh
        i = i + 1
        Para_Item_name(i) = "税号" : Para_Item_val(i) = LOC_Str_gssh
        i = i + 1
        Para_Item_name(i) = "开户行" : Para_Item_val(i) = LOC_Str_gskhh
        i = i + 1
        ' The backup database path is written from the in-memory value on both branches below;
        ' only the six connection entries depend on the offline state.
        Para_Item_name(i) = "备份数据库路径" : Para_Item_val(i) = LOC_Str_bakdbpath
        ' Both branches add exactly six entries with the same names in the same order, so the
        ' position of every later entry in the arrays is the same whether or not offline sale is
        ' active.
        If OffLineSale.Cur_OffLine_State_Flag Then
            Dim Offline_Str_DbType As String = ""
            Dim Offline_Str_dbpath As String = ""
            Dim Offline_Str_SQLServerName As String = ""
            Dim Offline_Str_SQLDBname As String = ""
            Dim Offline_Str_SQLUsername As String = ""
            Dim Offline_Str_SQLPassword As String = ""
            ' While offline, the connection settings are read back through Read_gsxx_simp_para
            ' under the same parameter names instead of being taken from the LOC_ connection
            ' variables, so those in-memory values are not what gets written in this state.
            Offline_Str_DbType = Read_gsxx_simp_para("DbType")
            Offline_Str_dbpath = Read_gsxx_simp_para("数据库路径")
            Offline_Str_SQLServerName = Read_gsxx_simp_para("SQLServerName")
            Offline_Str_SQLDBname = Read_gsxx_simp_para("SQLDBname")
            Offline_Str_SQLUsername = Read_gsxx_simp_para("SQLUsername")
            Offline_Str_SQLPassword = Read_gsxx_simp_para("SQLPassword")
            i = i + 1
            ' These six entries reuse the names the values were just read under, so each stored
            ' connection row receives the value returned for it a few lines above.
            Para_Item_name(i) = "DbType" : Para_Item_val(i) = Offline_Str_DbType
            i = i + 1
            Para_Item_name(i) = "数据库路径" : Para_Item_val(i) = Offline_Str_dbpath
            i = i + 1
            Para_Item_name(i) = "SQLServerName" : Para_Item_val(i) = Offline_Str_SQLServerName
            i = i + 1
            Para_Item_name(i) = "SQLDBname" : Para_Item_val(i) = Offline_Str_SQLDBname
            i = i + 1
            Para_Item_name(i) = "SQLUsername" : Para_Item_val(i) = Offline_Str_SQLUsername
            i = i + 1
            Para_Item_name(i) = "SQLPassword" : Para_Item_val(i) = Offline_Str_SQLPassword
        Else
            ' When not offline, the connection entries come straight from the in-memory LOC_
            ' variables.
            i = i + 1
            Para_Item_name(i) = "DbType" : Para_Item_val(i) = LOC_Str_DbType
            i = i + 1
            Para_Item_name(i) = "数据库路径" : Para_Item_val(i) = LOC_Str_dbpath
            i = i + 1
            Para_Item_name(i) = "SQLServerName" : Para_Item_val(i) = LOC_Str_SQLServerName
            i = i + 1
            Para_Item_name(i) = "SQLDBname" : Para_Item_val(i) = LOC_Str_SQLDBname
            i = i + 1
            Para_Item_name(i) = "SQLUsername" : Para_Item_val(i) = LOC_Str_SQLUsername
            i = i + 1
            Para_Item_name(i) = "SQLPassword" : Para_Item_val(i) = LOC_Str_SQLPassword
        End If
        i = i + 1
        Para_Item_name(i) = "备份方式" : Para_Item_val(i) = LOC_Str_bak_mode
        i = i + 1
        ' Integer flags are stored as their decimal text, so a flag of 1 is written as "1" and a
        ' day count of 30 as "30"; every value column in the table is text.
        Para_Item_name(i) = "删除早期备份文件" : Para_Item_val(i) = LOC_Int_Bak_new_del_flag.ToString
        i = i + 1
        Para_Item_name(i) = "删除早期备份文件_天数" : Para_Item_val(i) = LOC_Int_Bak_new_del_day.ToString

        i = i + 1
        Para_Item_name(i) = "钱箱" : Para_Item_val(i) = LOC_Int_useqx.ToString
        i = i + 1
        Para_Item_name(i) = "开箱指令" : Para_Item_val(i) = LOC_Str_kxzl
        i = i + 1
        Para_Item_name(i) = "开箱端口" : Para_Item_val(i) = LOC_Str_kxdk
        i = i + 1
        Para_Item_name(i) = "打印零售单据" : Para_Item_val(i) = LOC_Int_prn_lsdj.ToString
        i = i + 1
        ' The copy count is written as text, like the other integer settings; nothing here checks
        ' its range, so zero or a negative number is written as it stands.
        Para_Item_name(i) = "零售单打印份数" : Para_Item_val(i) = LOC_Int_prn_lsd_copyies_Num.ToString
        i = i + 1
        Para_Item_name(i) = "使用客显" : Para_Item_val(i) = LOC_Int_pd_use.ToString
        i = i + 1
        Para_Item_name(i) = "客显类型" : Para_Item_val(i) = LOC_Str_pd_type
        i = i + 1
        Para_Item_name(i) = "客显端口" : Para_Item_val(i) = LOC_Str_pd_port
        i = i + 1
        Para_Item_name(i) = "客显显示方式" : Para_Item_val(i) = LOC_Str_pd_dispmode


        i = i + 1
        ' Stored under the same update-then-insert rule as every other entry, and written as plain
        ' text like the rest.
        Para_Item_name(i) = "服务器密码" : Para_Item_val(i) = LOC_Str_reg_num2

        i = i + 1
        Para_Item_name(i) = "首次运行" : Para_Item_val(i) = LOC_Int_first_run.ToString
        i = i + 1
        Para_Item_name(i) = "退货提醒" : Para_Item_val(i) = LOC_Int_thtx.ToString

        i = i + 1
        Para_Item_name(i) = "显示tooltip" : Para_Item_val(i) = LOC_Int_disptooltip.ToString

        '默认零售折扣
        i = i + 1
        ' Single.ToString formats with the current culture, so a discount of 0.9 becomes "0.9"
        ' where the decimal separator is a period and "0,9" where it is a comma.
        Para_Item_name(i) = "默认零售折扣" : Para_Item_val(i) = LOC_Sng_mrlszk.ToString
        '默认客户、供应商类别
        i = i + 1
        Para_Item_name(i) = "默认客户类别" : Para_Item_val(i) = LOC_Str_default_kh_lbbh
        i = i + 1
        Para_Item_name(i) = "默认供应商类别" : Para_Item_val(i) = LOC_Str_default_gys_lbbh
        '查找商品方式
        i = i + 1
        ' Each search field has a pair of entries, an on/off value and a match-mode value, written
        ' next to each other so the pair stays together in the list.
        Para_Item_name(i) = "查找商品编号" : Para_Item_val(i) = LOC_Int_find_spbh.ToString
        i = i + 1
        Para_Item_name(i) = "查找商品编号_匹配模式" : Para_Item_val(i) = LOC_Int_find_spbh_mode.ToString

        i = i + 1
        Para_Item_name(i) = "查找商品名称" : Para_Item_val(i) = LOC_Int_find_name.ToString
        i = i + 1
        Para_Item_name(i) = "查找商品名称_匹配模式" : Para_Item_val(i) = LOC_Int_find_name_mode.ToString

        i = i + 1
        Para_Item_name(i) = "查找条形码" : Para_Item_val(i) = LOC_Int_find_txm.ToString
        i = i + 1
        Para_Item_name(i) = "查找条形码_匹配模式" : Para_Item_val(i) = LOC_Int_find_txm_mode.ToString

        i = i + 1
        Para_Item_name(i) = "查找名称拼音首字母" : Para_Item_val(i) = LOC_Int_find_py.ToString
        i = i + 1
        Para_Item_name(i) = "查找名称拼音首字母_匹配模式" : Para_Item_val(i) = LOC_Int_find_py_mode.ToString

        i = i + 1
        ' Five separate price-search switches, one per price column, each stored as its integer
        ' text.
        Para_Item_name(i) = "查找商品价格_零售价" : Para_Item_val(i) = LOC_Int_find_Jg_lsj.ToString
        i = i + 1
        Para_Item_name(i) = "查找商品价格_批发价1" : Para_Item_val(i) = LOC_Int_find_Jg_pfj1.ToString
        i = i + 1
        Para_Item_name(i) = "查找商品价格_批发价2" : Para_Item_val(i) = LOC_Int_find_Jg_pfj2.ToString
        i = i + 1
        Para_Item_name(i) = "查找商品价格_批发价3" : Para_Item_val(i) = LOC_Int_find_Jg_pfj3.ToString
        i = i + 1
        Para_Item_name(i) = "查找商品价格_进货价" : Para_Item_val(i) = LOC_Int_find_Jg_jhj.ToString

        '前台零售跳到数量栏
        i = i + 1
        Para_Item_name(i) = "前台零售跳到数量栏" : Para_Item_val(i) = LOC_Int_QTLS_skip_num.ToString

        '前台零售必须录入零售单号才可以退货
        i = i + 1
        Para_Item_name(i) = "前台零售必须录入零售单号才可以退货" : Para_Item_val(i) = LOC_Int_QTLS_TH_LSD.ToString

        '前台零售允许 实收大于累计金额 才可以完成交易
        i = i + 1
        Para_Item_name(i) = "前台零售允许实收大于累计金额" : Para_Item_val(i) = LOC_Int_QTLS_ssje.ToString


        '批发进货创建临时文件
        i = i + 1
        Para_Item_name(i) = "批发进货创建临时文件" : Para_Item_val(i) = LOC_Int_pfjh_tempfile.ToString

        '前台零售后录入会员不影响单价
        i = i + 1
        Para_Item_name(i) = "前台零售后录入会员不影响单价" : Para_Item_val(i) = LOC_Int_QTLS_hy_backinput.ToString

        '前台零售会员生日提醒
        i = i + 1
        Para_Item_name(i) = "会员生日提醒" : Para_Item_val(i) = LOC_Int_Tx_hy_srtx.ToString
        '欠款超上限、库存不足提醒
        i = i + 1
        Para_Item_name(i) = "超期未结清提醒" : Para_Item_val(i) = LOC_Int_Tx_cqwjq.ToString
        i = i + 1
        Para_Item_name(i) = "欠款超上限提醒" : Para_Item_val(i) = LOC_Int_Tx_qkcsx.ToString
        i = i + 1
        Para_Item_name(i) = "库存超出下限提醒" : Para_Item_val(i) = LOC_Int_Tx_kc_lowtx.ToString

        '前台零售不显示零库存商品
        i = i + 1
        Para_Item_name(i) = "前台零售不显示零库存商品" : Para_Item_val(i) = LOC_Int_QTLS_nodisp_zerokc.ToString

        '前台零售不显示零库存商品_拆借商品正常显示
        i = i + 1
        Para_Item_name(i) = "前台零售不显示零库存商品_拆借商品正常显示" : Para_Item_val(i) = LOC_Int_QTLS_nodisp_zerokc_cjsp.ToString

        '前台零售显示图片
        i = i + 1
        Para_Item_name(i) = "前台零售显示图片" : Para_Item_val(i) = LOC_Int_QTLS_disppic.ToString

        '前台零售会员卡号查糊查找
        i = i + 1
        Para_Item_name(i) = "前台零售会员卡号查糊查找" : Para_Item_val(i) = LOC_Int_QTLS_HYKH_find.ToString

        '前台零售有交易挂起时进行提醒
        i = i + 1
        Para_Item_name(i) = "前台零售有交易挂起时进行提醒" : Para_Item_val(i) = LOC_Int_QTLS_jygq_exit_prompt.ToString
        '非销售时开钱箱需要密码验证

        i = i + 1
        Para_Item_name(i) = "非销售时开钱箱需要密码验证" : Para_Item_val(i) = LOC_Int_QTLS_kx_pass.ToString
        i = i + 1
        Para_Item_name(i) = "进货批发时显示折扣录入框" : Para_Item_val(i) = LOC_Int_JH_PF_disp_input_zk.ToString

        i = i + 1
        Para_Item_name(i) = "进货批发时显示价格表" : Para_Item_val(i) = LOC_Int_JH_PF_disp_jg_msf.ToString
        '前台零售商品金额精度
        i = i + 1
        ' The amount precision is stored as integer text; its meaning is decided by whatever code
        ' reads it back.
        Para_Item_name(i) = "前台零售商品金额精度" : Para_Item_val(i) = LOC_Int_QTLS_spje_jd.ToString


        i = i + 1
        Para_Item_name(i) = "默认的批发结算方式" : Para_Item_val(i) = LOC_Str_JSFS_Default_PF
        i = i + 1
        Para_Item_name(i) = "默认的采购结算方式" : Para_Item_val(i) = LOC_Str_JSFS_Default_JH

        i = i + 1
        Para_Item_name(i) = "默认导入导出文件所在的路径" : Para_Item_val(i) = LOC_Str_default_File_Path

        i = i + 1
        Para_Item_name(i) = "商品录入时辅助显示的内容" : Para_Item_val(i) = LOC_Str_SP_Find_Disp_Item
        i = i + 1
        Para_Item_name(i) = "商品录入时辅助显示的方式" : Para_Item_val(i) = LOC_Str_SP_Find_Disp_Type

        '单据录入商品时自动取值的字段名称_批发单
        i = i + 1
        ' These unit-price entries hold string values that are written without conversion, unlike
        ' the integer flags around them.
        Para_Item_name(i) = "单据录入商品_批发单_单价取值" : Para_Item_val(i) = Loc_str_input_dj_pfd

        '单据录入商品时自动取值的字段名称_促销单
        i = i + 1
        Para_Item_name(i) = "单据录入商品_促销单_单价取值" : Para_Item_val(i) = Loc_str_input_dj_cxd

        '单据录入商品时自动取值的字段名称_进货单
        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_单价取值" : Para_Item_val(i) = Loc_str_input_dj_jhd
        i = i + 1
        ' Integer companion of the purchase-order price entry just above, kept as its own
        ' parameter row.
        Para_Item_name(i) = "单据录入商品_进货单_单价取值_优先取记忆价" : Para_Item_val(i) = Loc_int_input_dj_jhd_YXJY.ToString

        '单据录入商品时_批发单_录入折扣
        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_录入折扣" : Para_Item_val(i) = Loc_int_input_zk_pfd.ToString

        '单据录入商品时_促销单_录入折扣
        i = i + 1
        Para_Item_name(i) = "单据录入商品_促销单_录入折扣" : Para_Item_val(i) = Loc_int_input_zk_cxd.ToString

        '单据录入商品时_进货单_录入折扣
        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_录入折扣" : Para_Item_val(i) = Loc_int_input_zk_jhd.ToString
        '单据录入商品时_录入货架号
        i = i + 1
        Para_Item_name(i) = "单据录入商品_录入货架号" : Para_Item_val(i) = Loc_int_input_hjh.ToString
        '单据录入商品时_录入日期
        i = i + 1
        Para_Item_name(i) = "单据录入商品_录入日期" : Para_Item_val(i) = Loc_int_input_rq.ToString

        '单据录入商品时_退货数量录入超过可退数，是否提醒
        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_退货数超过可退数" : Para_Item_val(i) = Loc_int_input_SlUpThSL_Prompt_pfd.ToString
        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_退货数超过可退数" : Para_Item_val(i) = Loc_int_input_SlUpThSL_Prompt_jhd.ToString

        '单据录入商品时_录入备注
        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_录入备注" : Para_Item_val(i) = Loc_int_input_bz_pfd.ToString
        '单据录入商品时_录入备注
        i = i + 1
        Para_Item_name(i) = "单据录入商品_促销单_录入备注" : Para_Item_val(i) = Loc_int_input_bz_cxd.ToString
        '单据录入商品时_录入备注
        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_录入备注" : Para_Item_val(i) = Loc_int_input_bz_jhd.ToString
        '单据录入商品时_录入序列号
        i = i + 1
        Para_Item_name(i) = "单据录入商品_录入序列号" : Para_Item_val(i) = Loc_int_input_XLH.ToString
        '单据录入商品时_显示进货价信息
        i = i + 1
        ' This name is written again further down with the same variable, so the second pass
        ' updates the row the first pass created with an identical value.
        Para_Item_name(i) = "单据录入商品_进货单_显示进货价格信息" : Para_Item_val(i) = Loc_int_input_jhjg_jhd.ToString
        '单据录入商品时_显示销售价信息
        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_显示销售价格信息" : Para_Item_val(i) = Loc_int_input_xsjg_pfd.ToString
        '零售会员卡号录入方式
        i = i + 1
        ' ToString on a String returns the same text, so this entry stores the value unchanged; if
        ' the variable were Nothing the call would throw before the write loop begins.
        Para_Item_name(i) = "前台零售会员卡号录入方式" : Para_Item_val(i) = LOC_Str_Qtls_hykh_input_mode.ToString

        '零售会员卡号录入时间
        i = i + 1
        Para_Item_name(i) = "前台零售会员卡号录入时间" : Para_Item_val(i) = LOC_Int_Qtls_hykh_input_time.ToString

        '零售显示会员信息
        i = i + 1
        Para_Item_name(i) = "零售显示会员信息" : Para_Item_val(i) = Loc_Str_QTLS_Disp_Hyxx.ToString
        '零售编码条码空时的回车处理
        i = i + 1
        Para_Item_name(i) = "零售编号条码空时回车的处理" : Para_Item_val(i) = Loc_Str_QTLS_Bhtm_Enter_Proc.ToString

        '零售窗口文字
        i = i + 1
        Para_Item_name(i) = "零售窗口文字" : Para_Item_val(i) = Loc_Str_QTLS_Window_Text.ToString

        '零售窗口录入相同商品合并在一行显示
        i = i + 1
        Para_Item_name(i) = "前台零售相同商品合并在一行显示" : Para_Item_val(i) = LOC_Int_QTLS_Input_SampSp_HB.ToString

        '零售窗口打印小票时相同商品合并在一行打印
        i = i + 1
        Para_Item_name(i) = "前台零售相同商品合并在一行打印" : Para_Item_val(i) = LOC_Int_QTLS_Prn_SampSp_HB.ToString
        '各种单据的自定义打印格式文件名称
        '进货单
        i = i + 1
        ' Print-layout file names follow, one entry per document type, all under the prefix
        ' 打印格式文件_ so the name alone says which document the file belongs to.
        Para_Item_name(i) = "打印格式文件_进货单" : Para_Item_val(i) = LOC_Str_PrnFile_jh.ToString

        '进货退款单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_进货退款单" : Para_Item_val(i) = LOC_Str_PrnFile_jhtk.ToString

        '进货退货单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_进货退货单" : Para_Item_val(i) = LOC_Str_PrnFile_jhth.ToString
        '批发单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_批发单" : Para_Item_val(i) = LOC_Str_PrnFile_pf.ToString
        '批发退款
        i = i + 1
        Para_Item_name(i) = "打印格式文件_批发退款单" : Para_Item_val(i) = LOC_Str_PrnFile_pftk.ToString
        '批发退货单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_批发退货单" : Para_Item_val(i) = LOC_Str_PrnFile_pfth.ToString
        '零售单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_零售单" : Para_Item_val(i) = LOC_Str_PrnFile_ls.ToString
        '零售退货单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_零售退货单" : Para_Item_val(i) = LOC_Str_PrnFile_lsth.ToString
        '转仓单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_转仓单" : Para_Item_val(i) = LOC_Str_PrnFile_zc.ToString
        '盘点单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_盘点单" : Para_Item_val(i) = LOC_Str_PrnFile_pd.ToString
        '报损单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_报损单" : Para_Item_val(i) = LOC_Str_PrnFile_bs.ToString
        '报溢单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_报溢单" : Para_Item_val(i) = LOC_Str_PrnFile_by.ToString
        '调拨单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_调拨单" : Para_Item_val(i) = LOC_Str_PrnFile_db.ToString
        '出金单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_出金单" : Para_Item_val(i) = LOC_Str_PrnFile_cj.ToString
        '入金单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_入金单" : Para_Item_val(i) = LOC_Str_PrnFile_rj.ToString
        '会员充值单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_会员充值单" : Para_Item_val(i) = LOC_Str_PrnFile_hycz.ToString
        'IC卡充值单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_IC卡充值单" : Para_Item_val(i) = LOC_Str_PrnFile_ickcz.ToString
        '商品标签
        i = i + 1
        Para_Item_name(i) = "打印格式文件_商品标签" : Para_Item_val(i) = LOC_Str_PrnFile_spbq.ToString
        '报表
        i = i + 1
        Para_Item_name(i) = "打印格式文件_报表" : Para_Item_val(i) = LOC_Str_PrnFile_report.ToString
        '其它收入
        i = i + 1
        Para_Item_name(i) = "打印格式文件_其它收入" : Para_Item_val(i) = LOC_Str_PrnFile_qtsr.ToString
        '费用支出
        i = i + 1
        Para_Item_name(i) = "打印格式文件_费用支出" : Para_Item_val(i) = LOC_Str_PrnFile_fyzc.ToString
        '积分使用
        i = i + 1
        Para_Item_name(i) = "打印格式文件_积分使用" : Para_Item_val(i) = LOC_Str_PrnFile_JFUse.ToString
        '交班报表
        i = i + 1
        Para_Item_name(i) = "打印格式文件_交班报表" : Para_Item_val(i) = LOC_Str_PrnFile_Jbbb.ToString
        '客户标签
        i = i + 1
        Para_Item_name(i) = "打印格式文件_客户标签" : Para_Item_val(i) = LOC_Str_PrnFile_khbq.ToString
        'dgv表格输出小票
        i = i + 1
        Para_Item_name(i) = "打印格式文件_表格输出小票" : Para_Item_val(i) = LOC_Str_PrnFile_dgv.ToString
        '预收款单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_预收款单" : Para_Item_val(i) = LOC_Str_PrnFile_yskd.ToString
        '预付款单
        i = i + 1
        Para_Item_name(i) = "打印格式文件_预付款单" : Para_Item_val(i) = LOC_Str_PrnFile_yfkd.ToString


        i = i + 1
        Para_Item_name(i) = "进入软件后自动打开零售窗口" : Para_Item_val(i) = LOC_Int_Auto_Open_LS.ToString

        i = i + 1
        Para_Item_name(i) = "进入软件后自动打开业务提醒窗口" : Para_Item_val(i) = LOC_Int_Auto_Open_ywtx.ToString

        i = i + 1
        Para_Item_name(i) = "进入软件后自动打开消息中心" : Para_Item_val(i) = LOC_Int_Auto_Open_msgcent.ToString

        i = i + 1
        Para_Item_name(i) = "提示找不到商品的窗口只能按ESC关闭" : Para_Item_val(i) = LOC_Int_NoSP_Prompt_ESC_Key_Close.ToString

        '商品查询默认排序
        i = i + 1
        Para_Item_name(i) = "商品查询默认的排序_主" : Para_Item_val(i) = LOC_Str_default_DOC_FIND_Sort_Main.ToString
        i = i + 1
        Para_Item_name(i) = "商品查询默认的排序_次" : Para_Item_val(i) = LOC_Str_default_DOC_FIND_Sort_Sec.ToString
        i = i + 1
        Para_Item_name(i) = "商品查询默认的排序方向" : Para_Item_val(i) = LOC_Str_default_DOC_FIND_Sort_Fx.ToString

        '零售窗口默认出货仓库
        i = i + 1
        Para_Item_name(i) = "前台零售出货仓库" : Para_Item_val(i) = LOC_Int_QTLS_chck.ToString
        '零售窗口允许更改单价
        i = i + 1
        Para_Item_name(i) = "前台零售允许更改单价" : Para_Item_val(i) = LOC_Int_QTLS_chgdj.ToString
        '前台零售功能按钮宽度、高度
        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮宽度" : Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_Width.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮高度" : Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_Heigh.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮触屏模式宽度" : Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_TouchScreen_Width.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮触屏模式高度" : Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮触屏模式字体尺寸" : Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_TouchScreen_fontsize.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮触屏模式商品宽度" : Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Width.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮触屏模式商品高度" : Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Heigh.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮触屏模式商品字体尺寸" : Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_fontsize.ToString


        '前台零售应收、实收和找零的 结算方式的默认显示列表
        '零售的，非会员:现金,微信,支付宝
        '零售的，会员
        i = i + 1
        ' Three numbered slots per customer group (non-member, member with short balance, member
        ' with enough balance) give nine settlement-method entries in all, each slot stored
        ' separately.
        Para_Item_name(i) = "前台零售的结算方式_非会员_1" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_NoHY_1.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_非会员_2" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_NoHY_2.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_非会员_3" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_NoHY_3.ToString


        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额不足_1" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额不足_2" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额不足_3" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额足够_1" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额足够_2" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额足够_3" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3.ToString

        '前台零售的找零方式
        '会员消费低于指定金额的找零充值到卡
        i = i + 1
        Para_Item_name(i) = "前台零售找零方式_会员消费低于指定金额的找零充值到卡" : Para_Item_val(i) = LOC_Int_Qtls_ZL_HySale_ToHYK.ToString

        '会员销售 找零金额
        i = i + 1
        ' The change amount is a Single and is formatted with the current culture, the same as the
        ' default retail discount.
        Para_Item_name(i) = "前台零售找零方式_会员销售_找零金额" : Para_Item_val(i) = LOC_Sng_Qtls_ZL_HySale_ZLJe.ToString

        i = i + 1
        Para_Item_name(i) = "结算时允许空白金额完成交易" : Para_Item_val(i) = LOC_Int_Qtls_Empty_jywc.ToString

        i = i + 1
        ' OC_Curr_jqbh is written as its text form under 机器编号.
        Para_Item_name(i) = "机器编号" : Para_Item_val(i) = OC_Curr_jqbh.ToString

        i = i + 1
        ' The offline-sale settings live in the OffLineSale module and are gathered here so they
        ' are stored in the same table as everything else.
        Para_Item_name(i) = "启用断网销售" : Para_Item_val(i) = OffLineSale.LOC_Int_OffLineSale_Use.ToString
        i = i + 1
        Para_Item_name(i) = "强制进行断网销售" : Para_Item_val(i) = OffLineSale.LOC_Int_OffLineSale_Must.ToString
        '离线是否需要自动更新最新的离线资料，还是手工更新
        i = i + 1
        Para_Item_name(i) = "启动软件时自动下载断网资料" : Para_Item_val(i) = OffLineSale.LOC_Int_OffLineSale_Down_frequency.ToString
        i = i + 1
        ' The download date is stored as whatever text the OffLineSale field holds; no date
        ' parsing or formatting happens here.
        Para_Item_name(i) = "下载断网资料的日期" : Para_Item_val(i) = OffLineSale.LOC_Str_Offline_Down_Date.ToString
        '是否在退出系统的时候自动启动上传单据操作
        i = i + 1
        Para_Item_name(i) = "退出时自动启动上传单据操作" : Para_Item_val(i) = OffLineSale.LOC_Int_OffLineSale_Upload_Mode_ExitSystem.ToString
        '是否在指定的间隔时间点启动间隔时间点前上传单据操作
        i = i + 1
        Para_Item_name(i) = "间隔时间点前的单据上传" : Para_Item_val(i) = OffLineSale.LOC_Int_OffLineSale_Upload_Mode_Sleep.ToString
        i = i + 1
        Para_Item_name(i) = "启动上传单据操作的间隔时间" : Para_Item_val(i) = OffLineSale.LOC_Int_OffLineSale_Upload_Mode_Sleep_Time.ToString


        '下载模式， 默认值equal ，可以设置为 大于等于
        i = i + 1
        ' The download mode is written as stored text; the comment above names equal as its
        ' default, and nothing in this method enforces that.
        Para_Item_name(i) = "断网销售_下载模式" : Para_Item_val(i) = OffLineSale.LOC_Str_Offline_Down_Mode.ToString


        '是否下载图片
        i = i + 1
        Para_Item_name(i) = "断网销售_下载图片" : Para_Item_val(i) = OffLineSale.LOC_Int_Offline_Down_info_pic.ToString
        '是否下载库存数量
        i = i + 1
        Para_Item_name(i) = "断网销售_下载库存" : Para_Item_val(i) = OffLineSale.LOC_Int_Offline_Down_info_kcsl.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售找零窗口可以直接录入条形码" : Para_Item_val(i) = LOC_Int_qtls_ZL_input.ToString


        '条码称小数点取值
        i = i + 1
        ' The two decimal-point entries for the barcode scale are followed by one group of entries
        ' for 13-digit codes and another for 18-digit codes.
        Para_Item_name(i) = "条码称小数点取值" : Para_Item_val(i) = LOC_Int_tmc_xsd_13_18.ToString

        i = i + 1
        Para_Item_name(i) = "条码称重量小数点取值" : Para_Item_val(i) = LOC_Int_tmc_zlxsd_13_18.ToString

        '条码称-13
        i = i + 1
        ' Settings for the 13-digit scale barcode: the identifier is a string, and the digit
        ' counts and value selector are integers converted to text.
        Para_Item_name(i) = "条码称识别码" : Para_Item_val(i) = LOC_Str_tmc_sbm
        i = i + 1
        Para_Item_name(i) = "条码称编号位数" : Para_Item_val(i) = LOC_Int_tmc_bhws.ToString
        i = i + 1
        Para_Item_name(i) = "条码称金额位数" : Para_Item_val(i) = LOC_Int_tmc_jews.ToString
        i = i + 1
        Para_Item_name(i) = "条码称取值" : Para_Item_val(i) = LOC_Int_tmc_val.ToString

        '条码称-18
        i = i + 1
        ' The 18-digit group repeats the 13-digit names with the suffix _18 and adds a unit-price
        ' digit count and a second value selector, so the two formats are kept as separate rows.
        Para_Item_name(i) = "条码称识别码_18" : Para_Item_val(i) = LOC_Str_tmc_sbm_18
        i = i + 1
        Para_Item_name(i) = "条码称编号位数_18" : Para_Item_val(i) = LOC_Int_tmc_bhws_18.ToString
        i = i + 1
        Para_Item_name(i) = "条码称单价位数_18" : Para_Item_val(i) = LOC_Int_tmc_djws_18.ToString
        i = i + 1
        Para_Item_name(i) = "条码称金额位数_18" : Para_Item_val(i) = LOC_Int_tmc_jews_18.ToString
        i = i + 1
        Para_Item_name(i) = "条码称取值_18" : Para_Item_val(i) = LOC_Int_tmc_val_18.ToString
        i = i + 1
        Para_Item_name(i) = "条码称取值2_18" : Para_Item_val(i) = LOC_Int_tmc_val2_18.ToString


        '声音文件.
        i = i + 1
        ' Sound-file names for product input success and failure, cash-drawer opening and sale
        ' completion are written as plain text.
        Para_Item_name(i) = "声音文件_录入商品成功" : Para_Item_val(i) = Loc_Str_SoundFileName_SP_Input.ToString

        i = i + 1
        Para_Item_name(i) = "声音文件_录入商品失败" : Para_Item_val(i) = Loc_Str_SoundFileName_SP_NoFind.ToString

        '零售-开钱箱
        i = i + 1
        Para_Item_name(i) = "声音文件_开钱箱" : Para_Item_val(i) = Loc_Str_SoundFileName_OpenCash.ToString

        '零售-交易完成
        i = i + 1
        Para_Item_name(i) = "声音文件_交易完成" : Para_Item_val(i) = Loc_Str_SoundFileName_Qtls_Jywc.ToString


        '录入商品时，是否播放声音。
        '录入商品成功时，播放Loc_Str_SoundFileName_SP_Input

        i = i + 1
        Para_Item_name(i) = "使用声音提醒" : Para_Item_val(i) = Loc_Int_Sound_Use.ToString


        '会员相关功能，需要使用到语音平台，电脑需要有声卡
        '使用文本提示信息，而不是使用声音文件
        i = i + 1
        ' These entries hold text to be spoken rather than file names, one entry per step of
        ' member input and password change.
        Para_Item_name(i) = "声音文本_录入会员" : Para_Item_val(i) = Loc_Str_Soundext_Hy_input_hykh.ToString
        '录入密码
        i = i + 1
        Para_Item_name(i) = "声音文本_录入会员密码" : Para_Item_val(i) = Loc_Str_Soundext_Hy_input_pass.ToString
        i = i + 1
        Para_Item_name(i) = "声音文本_会员密码验证失败" : Para_Item_val(i) = Loc_Str_Soundext_Hy_input_pass_err.ToString
        '更改密码
        i = i + 1
        Para_Item_name(i) = "声音文本_会员更改密码_录入新密码" : Para_Item_val(i) = Loc_Str_Soundext_Hy_chgpass_1th.ToString
        i = i + 1
        Para_Item_name(i) = "声音文本_会员更改密码_再次录入新密码" : Para_Item_val(i) = Loc_Str_Soundext_Hy_chgpass_2th.ToString
        i = i + 1
        Para_Item_name(i) = "声音文本_会员更改密码_两次比较不相同" : Para_Item_val(i) = Loc_Str_Soundext_Hy_2th_pass_no_samp.ToString
        i = i + 1
        Para_Item_name(i) = "声音文本_会员更改密码_成功" : Para_Item_val(i) = Loc_Str_Soundext_Hy_chgpass_success.ToString


        i = i + 1
        Para_Item_name(i) = "使用声音微信支付宝收款提醒" : Para_Item_val(i) = Loc_Int_Sound_wxzfbsk_Use.ToString


        i = i + 1
        Para_Item_name(i) = "声音文本_微信收款" : Para_Item_val(i) = Loc_Str_Soundext_wxsk.ToString
        i = i + 1
        Para_Item_name(i) = "声音文本_支付宝收款" : Para_Item_val(i) = Loc_Str_Soundext_zfbsk.ToString

        '微商城
        i = i + 1
        Para_Item_name(i) = "使用声音微商城提醒_新消息" : Para_Item_val(i) = Loc_Int_Sound_wsc_new_msg.ToString

        '重复打印小票只限当前门店
        i = i + 1
        Para_Item_name(i) = "重复打印小票只限当前门店" : Para_Item_val(i) = Loc_Int_QTLS_RePrn_OnlyCurStoreName.ToString

        '零售窗口显示库存数量
        i = i + 1
        Para_Item_name(i) = "前台零售显示库存数量" : Para_Item_val(i) = LOC_Int_QTLS_Disp_Kcsl.ToString


        '零售窗口采用黑色背景
        i = i + 1
        Para_Item_name(i) = "前台零售黑色背景" : Para_Item_val(i) = LOC_Int_QtLS_Color_Black.ToString
        '选择类别时自动获取新的商品编号
        i = i + 1
        Para_Item_name(i) = "选择类别自动获取新商品编号" : Para_Item_val(i) = LOC_Int_Doc_Select_LB_Auto_Get_Spbh.ToString

        '自动备份
        i = i + 1
        ' The automatic backup mode and its interval are stored as two separate integer entries.
        Para_Item_name(i) = "mdb自动备份" : Para_Item_val(i) = LOC_Int_Bak_auto_mode.ToString
        i = i + 1
        Para_Item_name(i) = "mdb自动备份间隔时间" : Para_Item_val(i) = LOC_Int_Bak_auto_time.ToString

        '查找商品时，如果检测到的商品数量超过 指定值，则进行提醒，而不再显示窗口，主要用于录入单据
        i = i + 1
        Para_Item_name(i) = "单据录入商品检索出的商品多于指定数量则进行提醒" : Para_Item_val(i) = LOC_Int_Find_Doc_Max_Prompt_Num.ToString


        i = i + 1
        ' Scale settings: an on/off flag, a port name and a baud rate, the last written as integer
        ' text.
        Para_Item_name(i) = "大华_计价称台称_启用" : Para_Item_val(i) = LOC_Int_TaiChen_DaHua_JJC_Use.ToString
        i = i + 1
        Para_Item_name(i) = "大华_计价称台称_端口" : Para_Item_val(i) = LOC_Str_TaiChen_DaHua_PortName.ToString
        i = i + 1
        Para_Item_name(i) = "大华_计价称台称_波特率" : Para_Item_val(i) = LOC_Int_TaiChen_DaHua_Baudrate.ToString


        '台称类型
        i = i + 1
        Para_Item_name(i) = "台称_类型" : Para_Item_val(i) = LOC_Str_TaiChen_type.ToString

        '触屏最大显示商品数
        i = i + 1
        Para_Item_name(i) = "触屏最大显示商品数" : Para_Item_val(i) = LOC_Int_TouchScreen_Max_Disp_RecNum.ToString

        '零售单打印机名称
        i = i + 1
        Para_Item_name(i) = "零售单打印机名称" : Para_Item_val(i) = LOC_Str_prn_lsd_printername.ToString

        '商品显示方式，标准为列表方式按单据的实际记录条数显示，还有一种显示方式为格子方式，一排多个
        i = i + 1
        Para_Item_name(i) = "触屏商品显示方式" : Para_Item_val(i) = Loc_Int_UcDoc_Disp_Mode.ToString
        i = i + 1
        Para_Item_name(i) = "零售显示总库存数" : Para_Item_val(i) = LOC_Int_QTLS_Disp_Kcsl_ALLCK.ToString
        i = i + 1
        Para_Item_name(i) = "查找商品优先编号与条形码" : Para_Item_val(i) = Loc_Int_First_Find_bhANDtxm_samp.ToString

        i = i + 1
        Para_Item_name(i) = "默认商品类别" : Para_Item_val(i) = Loc_Str_Default_SPLB.ToString
        i = i + 1
        Para_Item_name(i) = "打印折扣小数点" : Para_Item_val(i) = LOC_Str_Prn_Zk_Xsd.ToString

        i = i + 1
        ' Repeats the name written earlier for purchase-order price display, using the same
        ' variable, then adds its object and mode entries beside it.
        Para_Item_name(i) = "单据录入商品_进货单_显示进货价格信息" : Para_Item_val(i) = Loc_int_input_jhjg_jhd.ToString
        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_显示进货价格_对象" : Para_Item_val(i) = Loc_Str_input_jhjg_jhd_disp_object.ToString
        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_显示进货价格_方式" : Para_Item_val(i) = Loc_Str_input_jhjg_jhd_disp_mode.ToString


        i = i + 1
        ' Repeats the sales-price display name written earlier with the same variable; because the
        ' loop updates before inserting, the repeat finds the existing row and rewrites the same
        ' value.
        Para_Item_name(i) = "单据录入商品_批发单_显示销售价格信息" : Para_Item_val(i) = Loc_int_input_xsjg_pfd.ToString
        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_显示销售价格_对象" : Para_Item_val(i) = Loc_Str_input_xsjg_pfd_disp_object.ToString
        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_显示销售价格_方式" : Para_Item_val(i) = Loc_Str_input_xsjg_pfd_disp_mode.ToString


        '双屏客户显示

        i = i + 1
        Para_Item_name(i) = "双屏启用" : Para_Item_val(i) = LOC_Int_Screen2_Disp.ToString

        i = i + 1
        Para_Item_name(i) = "双屏空闲切换到显示广告秒数" : Para_Item_val(i) = LOC_Int_Screen2_formJqToDispGG.ToString


        i = i + 1
        Para_Item_name(i) = "双屏广告图片切换显示间隔秒数" : Para_Item_val(i) = LOC_Int_Screen2_GGPicDispSPEED.ToString

        i = i + 1
        Para_Item_name(i) = "双屏广告图片所在文件夹" : Para_Item_val(i) = LOC_Str_Screen2_picpath.ToString
        '业务单据的新增消息
        '业务单据录入2 商品找不到，是否提示新增
        i = i + 1
        Para_Item_name(i) = "业务单据商品找不到提示新增" : Para_Item_val(i) = LOC_Str_Ywdj_Input_NoFind_NewAdd.ToString

        '双屏显示图片方式
        i = i + 1
        Para_Item_name(i) = "双屏图片显示方式" : Para_Item_val(i) = LOC_Str_Screen2_Pic_Disp_Mode.ToString
        i = i + 1
        Para_Item_name(i) = "双屏固定图片文件" : Para_Item_val(i) = LOC_Str_Screen2_Pic_Disp_gz_picfilename.ToString
        '双屏显示dgv明细的简洁方式
        i = i + 1
        Para_Item_name(i) = "双屏显示dgv明细的简洁方式" : Para_Item_val(i) = LOC_Int_Screen2_dgv_dispmode_jj.ToString
        '业务窗口新增商品简洁方式 
        i = i + 1
        Para_Item_name(i) = "业务窗口新增商品简洁方式" : Para_Item_val(i) = LOC_Int_Doc_Yw_NewAdd_Simp.ToString

        '前台零售时，只有指定的方式才开钱箱，默认是有交易就开钱箱。
        i = i + 1
        Para_Item_name(i) = "前台零售结算指定方式才开钱箱是否启用" : Para_Item_val(i) = LOC_Int_Qtls_Jsfs_OpenCash_Use.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售结算指定方式才开钱箱_结算方式1" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_OpenCash_1.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售结算指定方式才开钱箱_结算方式2" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_OpenCash_2.ToString
        i = i + 1
        Para_Item_name(i) = "前台零售结算指定方式才开钱箱_结算方式3" : Para_Item_val(i) = LOC_Str_Qtls_Jsfs_OpenCash_3.ToString

        '报表起始日期=开始日期-n天,n默认为前7天，可以设置0
        i = i + 1
        ' The lead-day count is written as integer text; per the comment above, zero is a valid
        ' value.
        Para_Item_name(i) = "报表起始日期提前天数" : Para_Item_val(i) = LOC_Int_Report_StartDay_BeforeNum.ToString

        '默认的书库下载为 图书-连锁书城
        i = i + 1
        Para_Item_name(i) = "商品库下载默认分类" : Para_Item_val(i) = LOC_Str_booklib_default_splb.ToString
        '业务录入 书库-下载 分类为空的设置成 默认分类
        i = i + 1
        Para_Item_name(i) = "书库下载分类空值设置为默认类别" : Para_Item_val(i) = LOC_Str_booklib_lb_empty_set_default.ToString
        '业务录入 书库-下载 分类 设置成 默认分类,1代表是
        i = i + 1
        ' The book-library category flags are string variables holding coded values such as 1 or
        ' 0, written as they are.
        Para_Item_name(i) = "书库下载分类固定设置为默认类别" : Para_Item_val(i) = LOC_Str_booklib_lb_set_local.ToString
        '业务录入 书库-下载 分类 无匹配时的处理,0 不自动新建
        i = i + 1
        Para_Item_name(i) = "书库下载分类无匹配时的处理" : Para_Item_val(i) = LOC_Str_booklib_lb_no_samp_proc.ToString

        '商品档案窗口自定义宽度、高度
        i = i + 1
        Para_Item_name(i) = "商品档案窗口尺寸_宽" : Para_Item_val(i) = LOC_Int_doc_windows_size_width.ToString

        '商品档案窗口自定义宽度、高度 
        i = i + 1
        Para_Item_name(i) = "商品档案窗口尺寸_高" : Para_Item_val(i) = LOC_Int_doc_windows_size_height.ToString

        '微信小程序相关设置
        i = i + 1
        ' Three values come from HY_wxxcx.mdl_wxxcx_hy_para and are stored under names that match
        ' their field names.
        Para_Item_name(i) = "Hy_wxxcx_order_list_auto_update" : Para_Item_val(i) = HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_order_list_auto_update.ToString

        i = i + 1
        Para_Item_name(i) = "Hy_wxxcx_msgcent_list_auto_update" : Para_Item_val(i) = HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_msgcent_list_auto_update.ToString

        i = i + 1
        Para_Item_name(i) = "Hy_wxxcx_chat_auto_update" : Para_Item_val(i) = HY_wxxcx.mdl_wxxcx_hy_para.Hy_wxxcx_chat_auto_update.ToString


        i = i + 1
        ' These two flags are stored like the others, and they also decide below whether the
        ' payment configuration entries are added.
        Para_Item_name(i) = "LOC_Int_Pay_Zfb_para_Only_me" : Para_Item_val(i) = LOC_Int_Pay_Zfb_para_Only_me.ToString
        i = i + 1
        Para_Item_name(i) = "LOC_Int_Pay_Wx_para_Only_me" : Para_Item_val(i) = LOC_Int_Pay_Wx_para_Only_me.ToString
        '零售单2
        i = i + 1
        ' Second receipt printing has its own layout file, flag, printer name, copy count and
        ' category entries, each stored separately.
        Para_Item_name(i) = "打印格式文件_零售单2" : Para_Item_val(i) = LOC_Str_PrnFile_2ls.ToString
        i = i + 1
        Para_Item_name(i) = "打印零售单据2" : Para_Item_val(i) = LOC_Int_prn_2lsdj.ToString
        '零售单2
        i = i + 1
        Para_Item_name(i) = "零售单打印机名称2" : Para_Item_val(i) = LOC_Str_prn_lsd_2printername.ToString
        i = i + 1
        Para_Item_name(i) = "零售单打印份数2" : Para_Item_val(i) = LOC_Int_prn_lsd_2copyies_Num.ToString
        i = i + 1
        Para_Item_name(i) = "零售单2次打印分类" : Para_Item_val(i) = LOC_Str_prn_lsd_2print_splb.ToString


        '智助收银图片路径
        i = i + 1
        ' Value read from ZZSY.mdlzzsy and stored under the field's own name.
        Para_Item_name(i) = "LOC_str_zzsy_pic" : Para_Item_val(i) = ZZSY.mdlzzsy.LOC_str_zzsy_pic.ToString

        i = i + 1
        Para_Item_name(i) = "LOC_int_qtls_hykh_keep" : Para_Item_val(i) = LOC_int_qtls_hykh_keep.ToString


        '单据录入窗口录入编码完成后自动按回车
        i = i + 1
        Para_Item_name(i) = "LOC_int_uc_input_key_autoenter" : Para_Item_val(i) = LOC_int_uc_input_key_autoenter.ToString


        ' The account entry is added only when the flag is exactly 1; any other value, such as 0
        ' or 2, skips it and leaves any existing ZFBZH row untouched.
        If LOC_Int_Pay_Zfb_para_Only_me = 1 Then
            '支付宝接口配置
            i = i + 1
            Para_Item_name(i) = "ZFBZH" : Para_Item_val(i) = ZFB_config.Config.sj_Zfbzh.ToString
        End If
        ' Same rule for WXSUBMCHID: only a flag of exactly 1 adds it. With both flags set every
        ' later entry moves two positions further along; with one set it moves one; with neither
        ' it stays put.
        If LOC_Int_Pay_Wx_para_Only_me = 1 Then
            '微信接口配置
            i = i + 1
            Para_Item_name(i) = "WXSUBMCHID" : Para_Item_val(i) = WxPayAPI.WxPayConfig.SUB_MCHID.ToString

        End If


        ' Entries from here on sit at positions that depend on the two payment flags above; the
        ' write loop keys on names, so the shift does not change which row each value reaches.
        i = i + 1
        Para_Item_name(i) = "LOC_Int_wxxcx_pfxsd_zdr_set_ywy" : Para_Item_val(i) = LOC_Int_wxxcx_pfxsd_zdr_set_ywy.ToString


        i = i + 1
        Para_Item_name(i) = "LOC_int_Qtls_th_hyk_no_zero_thd_knye" : Para_Item_val(i) = LOC_int_Qtls_th_hyk_no_zero_thd_knye.ToString


        i = i + 1
        Para_Item_name(i) = "LOC_int_Qtls_th_hyk_no_zero_thd_knye_check" : Para_Item_val(i) = LOC_int_Qtls_th_hyk_no_zero_thd_knye_check.ToString

        i = i + 1
        Para_Item_name(i) = "LOC_Int_Screen2_dgv_width_add" : Para_Item_val(i) = LOC_Int_Screen2_dgv_width_add.ToString

        '档案查询时，是否保存时间记忆
        i = i + 1
        Para_Item_name(i) = "LOC_int_doc_find_dt_save" : Para_Item_val(i) = LOC_int_doc_find_dt_save.ToString

        i = i + 1
        Para_Item_name(i) = "LOC_Int_spmc_space_as_like" : Para_Item_val(i) = LOC_Int_spmc_space_as_like.ToString


        ' Records how many entries were built; the write loop runs exactly this many times, so any
        ' entry placed after this line would never be written.
        Para_Item_n = i

        ' One Try covers the whole loop, so the first failing statement ends it: entries before
        ' that point are already stored and entries after it are skipped.
        Try
            ' Runs once per collected entry in list order, starting at 1 to match the first index
            ' filled above.
            For j As Integer = 1 To Para_Item_n
                '写入系统表中
                SQLstr = New Text.StringBuilder
                ' Single quotes in the value are doubled so they survive inside the quoted SQL
                ' literal: a value of O'Neil is sent as 'O''Neil'. The parameter name is appended
                ' as it stands.
                SQLstr.Append("update  [新系统信息] set 值 = '").Append(Replace(Para_Item_val(j), "'", "''")).Append("' where 参数名='").Append(Para_Item_name(j)).Append("'")
                ' Starts at 0 and is passed to RunSql, which is expected to set it to the number
                ' of rows the update touched.
                Dim update_rows As Integer = 0
                ' Tries the update first so an existing row keeps its place and only its value
                ' changes.
                CNsys.RunSql(SQLstr.ToString, update_rows)
                ' No row matched, so the parameter is new to the table: on a fresh table every
                ' entry takes this path, and on later runs only newly added names do. A name that
                ' appears twice in the list is inserted on its first pass and updated on its
                ' second.
                If update_rows < 1 Then
                    SQLstr = New Text.StringBuilder
                    ' The insert applies the same apostrophe doubling as the update, so a value is
                    ' stored identically whichever path writes it.
                    SQLstr.Append("insert into  [新系统信息] (参数名,值) values ('").Append(Para_Item_name(j)).Append("','").Append(Replace(Para_Item_val(j), "'", "''")).Append("')")
                    CNsys.RunSql(SQLstr.ToString)
                End If

            Next
        Catch ex As Exception
            ' Shows the error text in a critical message box and returns normally, so the caller
            ' is not told that some entries were not written.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Module

' Keeps the program's shared settings and run-time state as module-level fields, so any code in
' the project can read and write one copy without passing it around. Most fields are flags,
' counts, strings or format patterns that get their starting values here the first time the module
' is touched. Fields without an initializer start as 0, False, Nothing or Date.MinValue until
' something assigns them. Structures that hold only Const members act as named groups of fixed
' text, while structures with Dim fields are value-type records, and the one method resets the
' shared input record. Option Compare Text makes string comparisons case-insensitive only inside
' this file, which performs none, so it does not change how other files compare these values.
Option Compare Text
''' <summary>
''' Module members are shared: there is one copy per running program, reachable by bare name from
''' every file. All field initializers run together, in the order written, the first time any member
''' is used.
''' </summary>
Module Mdl_全局变量
    ''' <summary>
    ''' A single DataTable is created when the module initializes and shared by every reader of this
    ''' field, so rows and columns put into it stay until code clears or replaces it.
    ''' </summary>
    Public doc_find_dt As New DataTable
    ''' <summary>
    ''' Starts at -1, which lies outside the valid DataTable row index range 0 to Rows.Count - 1, so
    ''' the starting value cannot be mistaken for row 0.
    ''' </summary>
    Public doc_find_rowIndex As Integer = -1
    ''' <summary>
    ''' Both start at -1 rather than 0, keeping the untouched value apart from a real width or node
    ''' count of 0.
    ''' </summary>
    Public doc_find_tree_width As Integer = -1, doc_find_tree_expand_nodes_num As Integer = -1
    ''' <summary>
    ''' Left as Nothing, not an empty array, so reading Length or looping over it before an array is
    ''' assigned throws NullReferenceException; test for Nothing first.
    ''' </summary>
    Public doc_find_tree_expand_nodes_name() As String = Nothing
    Public doc_find_tree_top_node_name As String = ""
    ''' <summary>
    ''' Position and size start at -1 like the tree values above, so a stored coordinate or size of
    ''' 0 stays distinguishable from the starting value.
    ''' </summary>
    Public doc_find_window_postion_x As Integer = -1, doc_find_window_postion_y As Integer = -1
    Public doc_find_window_width As Integer = -1, doc_find_window_heigh As Integer = -1
    Public LOC_int_doc_find_dt_save As Integer = 0
    Public Admin_Flag As Boolean = False
    Public Close_Window_Prompt_Flag As Boolean = True
    Public Soft_User_GMSG_Flag As Boolean = False
    ''' <summary>
    ''' In VB.NET one As clause covers every name before it, so both names are String and, with no
    ''' initializer, start as Nothing rather than an empty string.
    ''' </summary>
    Public OC_Curr_StoreName, OC_Curr_StoreBh As String
    Public OC_Curr_Gh As String = "" '当前登陆的员工号
    ''' <summary>
    ''' Nothing until assigned, so the same Nothing check as for the tree node names applies before
    ''' reading its length or indexing it.
    ''' </summary>
    Public OC_Curr_Gh_Qx() As String = Nothing
    Public OC_Curr_jqbh As String
    Public LOC_Str_CM_sort, LOC_Str_FZCXB_sort As String
    Public LOC_Int_NoSP_Prompt_ESC_Key_Close As Integer
    Public OC_Curr_CK_Default_LS As String = "", OC_Curr_CK_Default_PF As String = "", OC_Curr_CK_Default_JH As String = ""
    Public LOC_Str_JSFS_Default_PF As String = "", LOC_Str_JSFS_Default_JH As String = ""
    ''' <summary>
    ''' Each customer case has three slots. Only slot 1 is filled at start: 现金 here and on the next
    ''' line, and 会员卡 for the enjoyed case two lines down. Slots 2 and 3 start empty.
    ''' </summary>
    Public LOC_Str_Qtls_Jsfs_Mode_NoHY_1 As String = "现金", LOC_Str_Qtls_Jsfs_Mode_NoHY_2 As String = "", LOC_Str_Qtls_Jsfs_Mode_NoHY_3 As String = "" '不是会员方式
    Public LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1 As String = "现金", LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2 As String = "", LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3 As String = "" '是会员 未享受会员方式
    Public LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1 As String = "会员卡", LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2 As String = "", LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3 As String = "" '是会员 已享受会员方式
    Public LOC_Int_Qtls_Empty_jywc As Integer = 1
    Public LOC_Int_Qtls_ZL_HySale_ToHYK As Integer = 0
    ''' <summary>
    ''' The type is String holding "1", whatever the Sng in the name suggests, so arithmetic use
    ''' needs a conversion such as CSng or CDec, and a non-numeric text would make that conversion
    ''' throw.
    ''' </summary>
    Public LOC_Sng_Qtls_ZL_HySale_ZLJe As String = "1"
    ''' <summary>
    ''' Read once when the module initializes. Application.StartupPath gives the folder of the
    ''' running executable, so this default does not follow later changes of the working directory.
    ''' </summary>
    Public LOC_Str_default_File_Path As String = Application.StartupPath
    ''' <summary>
    ''' All eleven names share the final As String and start as Nothing.
    ''' </summary>
    Public LOC_Str_gsmc, LOC_Str_gsdz, LOC_Str_gslxr, LOC_Str_gsdh, LOC_Str_gscz, LOC_Str_gssj, LOC_Str_gse_mail, LOC_Str_gshttp, LOC_Str_gszh, LOC_Str_gssh, LOC_Str_gskhh As String
    Public LOC_Str_DbType As String
    Public LOC_Str_dbpath, LOC_Str_bakdbpath As String
    Public LOC_Str_SQLServerName, LOC_Str_SQLDBname, LOC_Str_SQLUsername, LOC_Str_SQLPassword As String
    Public LOC_Str_bak_mode As String
    Public LOC_Int_Bak_new_del_day As Integer = 10
    Public LOC_Int_Bak_new_del_flag As Integer
    Public LOC_Int_Bak_auto_mode As Integer = 0
    Public LOC_Int_Bak_auto_time As Integer = 360 '自动备份的时间
    Public LOC_Int_useqx As Integer 'useqx 功能控制运行时判断如果为0就不进行验证了 否则进行验证
    Public LOC_Str_kxzl, LOC_Str_kxdk As String
    Public LOA_Str_GGXX As String = ""
    ''' <summary>
    ''' The first As Integer covers both Integer names; the printer name after the next comma gets
    ''' its own As String. The next line is built the same way, with one more String at its end.
    ''' </summary>
    Public LOC_Int_prn_lsdj, LOC_Int_prn_lsd_copyies_Num As Integer, LOC_Str_prn_lsd_printername As String
    Public LOC_Int_prn_2lsdj, LOC_Int_prn_lsd_2copyies_Num As Integer, LOC_Str_prn_lsd_2printername As String, LOC_Str_prn_lsd_2print_splb As String
    Public LOC_Int_pd_use As Integer, LOC_Str_pd_type As String, LOC_Str_pd_port As String, LOC_Str_pd_dispmode As String
    Public LOC_Str_reg_num2 As String
    Public LOC_Int_first_run As Integer
    Public LOC_Int_thtx, LOC_Int_disptooltip As Integer
    ''' <summary>
    ''' Single is binary floating point, so a rate such as 0.95 is held only approximately, unlike
    ''' the Decimal fields elsewhere in this module.
    ''' </summary>
    Public LOC_Sng_mrlszk As Single
    Public LOA_Int_Disp_DJBZ As Integer
    Public LOA_Int_Disp_GGXX As Integer '值1时 如果已有零售单未完成 则在管理进入之前先显示公告信息
    Public LOC_Str_default_kh_lbbh As String
    Public LOC_Str_default_gys_lbbh As String
    Public LOC_Str_default_DOC_FIND_Sort_Main, LOC_Str_default_DOC_FIND_Sort_Sec, LOC_Str_default_DOC_FIND_Sort_Fx As String
    Public LOC_Int_find_spbh, LOC_Int_find_spbh_mode As Integer
    Public LOC_Int_find_txm, LOC_Int_find_txm_mode As Integer
    Public LOC_Int_find_name, LOC_Int_find_name_mode As Integer
    Public LOC_Int_find_py, LOC_Int_find_py_mode As Integer
    '-----------一站式零售
    Public LOC_Int_QTLS_TH_LSD As Integer '退货模式，值0时直接开零售单退货 值1时要求录入零售单号进退货
    Public LOC_Int_QTLS_Input_SampSp_HB As Integer '1代表使用重复商品的合并功能 默认是使用
    Public LOC_Int_QTLS_skip_num As Integer ' 零售录入时每输入N个数值向下，利于录入大量的零售时使用
    Public LOC_Int_QTLS_ssje As Integer '结算时是否自动显示实收金额
    Public LOC_Int_pfjh_tempfile As Integer '进入采购收货单 统一模式 值1时 利于Uc_doc中加载通用的文档模式 并且Uc_doc中使用数据库文件形式的加载方式
    Public LOC_Int_QTLS_hy_backinput As Integer '收银台完成业务后 是否回到会员卡输入 默认是值为1（好像带会员的情况就不能跑到输入的标签了）   1代表按照原来的模式 0代表按照记录的按键值
    Public LOC_Int_Tx_hy_srtx As Integer '1代表输入会员卡时 要求进行提醒查找 在输入框中如果找不到当前卡 则有提示卡号不存在
    Public LOC_Int_Tx_kc_lowtx As Integer '1代表库存低于安全库存量时要求提醒 进货时生成的数量为 安全库存量-当前库存量 如库存量为负数时 生成数量=安全库存量+abs（库存量）
    Public LOC_Int_Tx_qkcsx As Integer
    Public LOC_Int_Tx_cqwjq As Integer
    Public LOC_Int_QTLS_nodisp_zerokc As Integer '不显示单据中库存量为0的数据
    Public LOC_Int_QTLS_nodisp_zerokc_cjsp As Integer '不显示单据中库存量为0的数据-针对可以重新加载的商品
    Public LOC_Int_QTLS_disppic As Integer '显示图片
    Public LOC_Int_QTLS_HYKH_find As Integer '零售时 寻找会员卡号-全模糊 1代表使用模糊 0代表非模糊 只在卡号中找

    Public LOC_Int_QTLS_jygq_exit_prompt As Integer '使用键盘上的ESC退出时 是否要求进行提示 值0

    Public LOC_Int_QTLS_kx_pass As Integer '控制密码输入的

    Public LOC_Int_JH_PF_disp_input_zk As Integer '1时 显示 0不显示 进货
    Public LOC_Int_JH_PF_disp_jg_msf As Integer '1是 0否  进货
    Public LOC_Int_QTLS_spje_jd As Integer '销售的商品金额的精度
    Public LOC_Str_SP_Find_Disp_Type As String '"只限系统的 结尾员工的 所有的"
    Public LOC_Str_SP_Find_Disp_Item As String = ""
    Public LOC_Int_QTLS_chgdj As Integer  '1时允许修改销售单
    Public LOC_Int_QTLS_Disp_Kcsl As Integer '操作单据 选择商品时 是否显示当前商品的库存量 1是 0否
    Public LOA_Int_QTLS_useywy As Integer
    Public LOC_Str_Qtls_hykh_input_mode As String = "手工录入"
    Public LOC_Int_Qtls_hykh_input_time As Integer = 1
    Public LOA_Int_qlje As Integer
    Public LOA_Int_xskcbztx, LOA_Int_autowritezcd, LOA_Int_already_out, LOA_Int_kh_gys_max_lsh, LOA_Int_dr_max_lsh As Integer
    Public LOA_Str_JgType_Pf, LOA_Str_JgType_Jh, LOA_Str_dj_xsd As String
    Public LOA_Int_spmcxttx, LOA_Int_txmxttx As Integer
    Public LOA_Str_cbhs As String
    Public LOA_Int_dj_nosave_prn As Integer
    Public LOA_Str_qtljje_xsd_DP, LOA_Str_qtljje_xsd_45 As String
    Public LOA_Int_mrpfj As Integer
    Public LOA_Str_softcode, LOA_Str_hyjjfs As String
    Public LOC_Str_tmc_sbm As String
    Public LOC_Int_tmc_bhws, LOC_Int_tmc_jews, LOC_Int_tmc_val, LOC_Int_tmc_xsd_13_18, LOC_Int_tmc_zlxsd_13_18 As Integer
    Public LOC_Str_tmc_sbm_18 As String
    Public LOC_Int_tmc_bhws_18, LOC_Int_tmc_djws_18, LOC_Int_tmc_jews_18, LOC_Int_tmc_val_18, LOC_Int_tmc_val2_18 As Integer
    Public LOA_Int_spcxj_CX_TYPE As Integer
    ''' <summary>
    ''' Date fields without an initializer start at Date.MinValue, 1 January 0001 at midnight.
    ''' Testing for an unset date therefore means comparing with Date.MinValue, or with Nothing,
    ''' which VB turns into that same default for a Date.
    ''' </summary>
    Public LOA_DT_spcxj_start_date, LOA_DT_spcxj_end_date As Date
    Public LOA_Str_spcxj_StoreName As String
    Public LOA_Int_in_sublb, LOA_Int_QTLS_thtoxs As Integer
    Public LOA_Int_hyjf_use As Integer
    Public LOA_Str_hy_jffs As String
    Public LOA_Sng_hyjf_Hsmode, LOA_Sng_hyjf_Hsmode_0_je As Single
    Public LOA_Str_hy_jfVal As String
    Public LOA_Int_JF_cz_use As Integer
    Public LOA_Sng_JF_cz_jebl As Single
    Public LOA_Int_JF_Tjsp_Nojf, LOA_Int_JF_Zksp_Nojf, LOA_Int_JF_hyjs_Nojf As Integer
    Public LOA_Int_hy_Vip_Up_use, LOA_Int_hy_Vip_Up_ljjf_use As Integer
    Public LOA_Str_PF_QKCSX_TX As String
    Public LOA_Str_Hyczk_Jsfs, LOA_Str_reg_num As String
    Public LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd As Integer
    Public LOC_Int_Qtls_Fun_Btn_Width As Integer = 100
    Public LOC_Int_Qtls_Fun_Btn_Heigh As Integer = 35
    Public LOC_Int_Qtls_Fun_Btn_TouchScreen_Width As Integer = 100
    Public LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh As Integer = 50
    Public LOC_Int_Qtls_Fun_Btn_TouchScreen_fontsize As Integer = 9
    Public LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Width As Integer = 150
    Public LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Heigh As Integer = 70
    Public LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_fontsize As Integer = 9
    Public Loc_str_input_dj_pfd As String = "按客户信息中设定的定价方式"
    Public Loc_str_input_dj_cxd As String = "促销价"
    Public Loc_str_input_dj_jhd As String = "进货价"
    Public Loc_int_input_dj_jhd_YXJY As Integer = 1
    Public Loc_int_input_zk_pfd As Integer = 1
    Public Loc_int_input_zk_cxd As Integer = 1
    Public Loc_int_input_zk_jhd As Integer = 1
    Public Loc_int_input_hjh As Integer = 1
    Public Loc_int_input_rq As Integer = 2
    Public Loc_int_input_SlUpThSL_Prompt_pfd As Integer = 1
    Public Loc_int_input_SlUpThSL_Prompt_jhd As Integer = 1
    Public Loc_int_input_bz_pfd As Integer = 0
    Public Loc_int_input_bz_cxd As Integer = 0
    Public Loc_int_input_bz_jhd As Integer = 0
    Public Loc_int_input_jhjg_jhd As Integer = 1
    Public Loc_Str_input_jhjg_jhd_disp_object As String = "所有"
    Public Loc_Str_input_jhjg_jhd_disp_mode As String = "汇总"
    Public Loc_int_input_xsjg_pfd As Integer = 1
    Public Loc_Str_input_xsjg_pfd_disp_object As String = "所有"
    Public Loc_Str_input_xsjg_pfd_disp_mode As String = "汇总"
    Public Loc_int_input_XLH As Integer = 0 '容器 值1时出现序列号 0时不出现
    Public Loc_Str_QTLS_Disp_Hyxx As String = "姓名,会员类别"
    Public Loc_Str_QTLS_Bhtm_Enter_Proc As String = "结算"
    Public Loc_Str_QTLS_Window_Text As String = "零售"
    Public LOC_Int_QTLS_chck As Integer = 0
    '-----------一站式零售
    Public LOA_Int_qcjz_flag As Integer = 0
    ''' <summary>
    ''' An upper bound of 5 means six elements, indexes 0 to 5, each starting at 0; the array two
    ''' lines down has the same shape.
    ''' </summary>
    Public LOA_Sng_hyjj_ljxf(5) As Single '基金中的消费额
    Public LOA_Int_SP_xsd_cbj_chg As Integer
    Public LOA_Sng_hyjj_spzk(5) As Single '基金种的商品折扣
    ''' <summary>
    ''' An upper bound of 6 gives seven elements, indexes 0 to 6, in each of the five arrays below,
    ''' so they share one index range.
    ''' </summary>
    Public LOA_Sng_hy_vip_Up_xfje(6) As Single
    Public LOA_Sng_hy_vip_Up_ljxf(6) As Single
    Public LOA_Str_hy_vip_Up_name(6) As String
    Public LOA_Sng_hy_vip_Up_ljjf(6) As Single
    Public LOA_Str_hy_vip_Up_ljjf_name(6) As String
    Public LOA_Sng_QTLS_zlTOhyk_Max_Je As Single = 10
    Public LOA_Int_QTLS_abort_dj_save_input_remark As Integer = 0
    Public LOA_Int_FDJG_Use As Integer = 0
    ''' <summary>
    ''' Patterns for ToString. With this one, 0.85 prints as 0.8500. With the next, 0.8567 rounds to
    ''' 0.86. The percent pattern multiplies by 100, so 0.85 prints as 85.00%.
    ''' </summary>
    Public OC_format_ZK_Xsd As String = "0.0000"
    Public OC_format_ZK_Xsd_PrnPos As String = "0.00"
    Public OC_format_ZK_Xsd_Per As String = "0.00%"
    ''' <summary>
    ''' Capital HH is the 24-hour clock, so 3 pm prints as 15. Capital MM is the month and lower mm
    ''' the minutes, so swapping them prints the wrong field without any error.
    ''' </summary>
    Public OC_format_Time As String = "HH:mm:ss"
    Public OC_format_DateTime As String = "yyyy-MM-dd HH:mm:ss"
    Public OC_format_DT_MMddHHmm As String = "MM-dd HH:mm"
    Public OC_format_Date As String = "yyyy-MM-dd"
    Public OC_format_yyyy_MM As String = "yyyy-MM"
    ''' <summary>
    ''' Optional # digits drop trailing zeros: 3.50 prints as 3.5, 2 prints as 2, and 1.23456 rounds
    ''' to 1.2346.
    ''' </summary>
    Public OC_format_Num As String = "0.####"
    ''' <summary>
    ''' Zero-pads to at least five digits, so 42 prints as 00042, while 123456 prints in full.
    ''' </summary>
    Public OC_format_Lsh As String = "00000"
    ''' <summary>
    ''' Twenty-eight separate String fields share this one As clause, all Nothing until assigned.
    ''' </summary>
    Public LOC_Str_PrnFile_jh, LOC_Str_PrnFile_jhtk, LOC_Str_PrnFile_jhth, LOC_Str_PrnFile_pf, LOC_Str_PrnFile_pftk, LOC_Str_PrnFile_pfth, LOC_Str_PrnFile_ls, LOC_Str_PrnFile_2ls, LOC_Str_PrnFile_lsth, LOC_Str_PrnFile_zc, LOC_Str_PrnFile_pd, LOC_Str_PrnFile_bs, LOC_Str_PrnFile_by, LOC_Str_PrnFile_db, LOC_Str_PrnFile_cj, LOC_Str_PrnFile_rj, LOC_Str_PrnFile_hycz, LOC_Str_PrnFile_ickcz, LOC_Str_PrnFile_spbq, LOC_Str_PrnFile_report, LOC_Str_PrnFile_qtsr, LOC_Str_PrnFile_fyzc, LOC_Str_PrnFile_dgv, LOC_Str_PrnFile_yskd, LOC_Str_PrnFile_yfkd, LOC_Str_PrnFile_JFUse, LOC_Str_PrnFile_Jbbb, LOC_Str_PrnFile_khbq As String
    Public LOC_Int_Auto_Open_LS, LOC_Int_Auto_Open_ywtx, LOC_Int_Auto_Open_msgcent As Integer
    Public LOA_Str_QTLS_Allow_JYTC_Computer As String = "只限自已机器"
    ''' <summary>
    ''' Each field holds its own value-type copy whose String fields start as Nothing. Assigning
    ''' through the field, as in YwDj_Type.Jh_zsd = x, changes the shared copy. Copying it into a
    ''' local variable and changing that copy leaves the shared one untouched.
    ''' </summary>
    Public YwDj_Type As _YwDj_Type, YwDj_DwType As _YwDj_DwType

    Public LOA_Sng_QTLS_ssje_ss As Single ' 返回 实收金额  商品的销售金额 折扣后金额
    ''' <summary>
    ''' Dim members of a Structure are public per-instance fields; the one shared instance of this
    ''' structure is YwDj_Zt further down.
    ''' </summary>
    Structure _YwDj_Zt
        Dim YXDJ, ZFDJ As String
    End Structure
    'Structure里面有改动的时候--项目--所选零售报表添加文字
    Structure _Zc_rec_nojs
        ''' <summary>
        ''' Two Boolean flags sit beside the amount, time text and note they are declared with: one
        ''' group for the rec fields and one for the nojs fields. Quantities are Decimal, so they
        ''' stay exact.
        ''' </summary>
        Dim djbh As String
        Dim spbh As String
        Dim ZCSL As Decimal
        Dim recsl_Flag As Boolean
        Dim recsl As Decimal
        Dim recsj_text As String
        Dim recbz As String
        Dim nojssl_Flag As Boolean
        Dim nojssl As Decimal
        Dim nojssj_text As String
        Dim nojsbz As String
        Dim RecNojs_Gh As String
    End Structure
    ''' <summary>
    ''' When the array below is resized with ReDim, each new element gets every String as Nothing
    ''' and every number as 0, whereas Ret_Input_Val_TempSave_Init sets the Strings to empty text.
    ''' </summary>
    Structure _Ret_Input_Val
        Dim spbh As String
        Dim sl As Decimal
        Dim Dj As Decimal
        Dim Zk As Decimal
        Dim Bzq As Integer
        Dim BzqDw As String
        Dim Scrq As String
        Dim Dqrq As String
        Dim Hjh As String
        Dim Bz As String
        Dim XLH As String
        Dim PdqSL As Decimal '盘点前商品的库存量
        Dim Fdl As Decimal
        Dim Already_Sale_Num As Decimal '已批发或者零售给客户的数量，在批发退货中进行录入前自动检查
        Dim Sou_Text As String '记录额外的对应的信息
        Dim HDname As String
        Dim HDtype As String
        Dim thsl As Decimal '可退数量
        Dim thrq As String '可退日期
    End Structure
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until a ReDim or an assignment gives it
    ''' elements.
    ''' </summary>
    Public Ret_Input_Val() As _Ret_Input_Val
    Public Ret_Input_Val_TempSave As _Ret_Input_Val
    Public Zc_rec_nojs As _Zc_rec_nojs '记录转出商品的已接收数量和拒收的数量

    ''' <summary>
    ''' ddsj is a Date and dj and sl are Decimal; every other member is a String, so only those
    ''' three need converting from text before they are assigned.
    ''' </summary>
    Structure _Albb_DD_xls_info
        Dim ddbh As String
        Dim ddsj As Date
        Dim khbh As String
        Dim khmc As String
        Dim khdz As String
        Dim khdh As String
        Dim khsj As String
        Dim khlxr As String
        Dim spbh As String
        Dim dj As Decimal
        Dim sl As Decimal
        Dim bz As String
    End Structure
    ''' <summary>
    ''' Declared without bounds, like Ret_Input_Val, so check for Nothing before reading Length.
    ''' </summary>
    Public Albb_DD_xls_info() As _Albb_DD_xls_info
    Structure _HD_time_type
        Dim sjfw As String
        Dim day As String
        Dim week As String
        Dim month As String
    End Structure
    Structure _LSHD
        Dim DPZK As String
        Dim KBXS As String
        Dim MJJE As String
        Dim MJZK As String
        Dim GSPZSP As String
        Dim RXSPZH As String
        Dim GDZHXS As String
    End Structure
    ''' <summary>
    ''' Both shared instances start with all their String fields set to Nothing.
    ''' </summary>
    Public LSHD As _LSHD, HD_time_type As _HD_time_type
    ''' <summary>
    ''' Built once, while the module initializes, from whatever YwDj_Type holds at that moment,
    ''' which is its default value because nothing above assigns it. Later changes to YwDj_Type do
    ''' not rebuild this string.
    ''' </summary>
    Public LOC_Str_Ywdj_Input_NoFind_NewAdd As String = YwDj_Type.Jh_zsd & "," & YwDj_Type.Pd_zsd
    Public LOC_Int_Doc_Yw_NewAdd_Simp As Integer = 1
    Public LOC_Int_qt_disp_btn As Integer = 1, LOA_Int_Qtls_Sysrec_ALL As Integer = 1
    Public LOA_Int_Hylb_Up_Disa_dec As Integer = 0
    Public LOA_Int_Qtls_inputHYKH_noexist_creat As Integer = 1 '输入的会员卡号不存在时 自动创建一个
    Public LOA_Int_Qtls_inputHYKH_noexist_open_hyxx As Integer = 0 '输入不存在的会员信息 直接弹出会员管理 不需要再次点击一下 代价是要该头加载程序
    Public LOA_Str_IC_ReaderType As String = "明华urf_r330"
    Public LOA_Str_IC_CardType As String = "M1"
    Public LOA_Int_IC_PortNO As Integer = 0
    Public LOA_Int_IC_Baud As Integer = 0
    Public LOA_Int_IC_KH_Leng As Integer = 8
    ''' <summary>
    ''' Short holds -32768 to 32767, so assigning a larger number here throws OverflowException
    ''' under VB's default overflow checks.
    ''' </summary>
    Public LOC_Int_IC_Port As Short, LOC_Int_IC_baud As Integer
    Public LOA_Int_JF_lshdsp_Nojf As Integer
    Public LOA_Int_PF_useywy As Integer
    Public LOC_Int_IC_Data_Start As Integer = 0
    Public LOC_Int_IC_Data_Len As Integer = 16
    Public LOC_Int_Qtls_Jsfs_OpenCash_Use As Integer = 0
    Public LOC_Str_Qtls_Jsfs_OpenCash_1 As String = "现金", LOC_Str_Qtls_Jsfs_OpenCash_2 As String = "", LOC_Str_Qtls_Jsfs_OpenCash_3 As String = ""
    Public LOA_Int_Qtls_YD As Integer = 0
    Public LOA_Int_Qtls_Kg_TO_2 As Integer = 0
    Public LOC_Int_Report_StartDay_BeforeNum As Integer = 0
    Public LOA_Int_Hy_JfFL_use As Integer = 0
    ''' <summary>
    ''' Decimal literals with the D suffix, 0.1 and 0.02, are stored exactly; the type is Decimal
    ''' whatever the Sng in the names suggests.
    ''' </summary>
    Public LOA_Sng_Hy_JfFL_level_1 As Decimal = 0.1D
    Public LOA_Sng_Hy_JfFL_level_2 As Decimal = 0.02D
    Public LOA_Int_Hy_JfFL_newhylogin_use As Integer = 0
    ''' <summary>
    ''' Now is read at module initialization, so both fields start at roughly the moment of first
    ''' use. They depend on OC_format_DateTime being declared above: moved higher, they would see
    ''' Nothing and fall back to the default date format.
    ''' </summary>
    Public LOA_Str_Hy_JfFL_newhylogin_rq_start As String = Now.ToString(OC_format_DateTime)
    Public LOA_Str_Hy_JfFL_newhylogin_rq_end As String = Now.ToString(OC_format_DateTime)
    Public LOA_Sng_Hy_JfFL_newhylogin_fl_jfds As Decimal = 0
    Public LOC_Int_Pay_Wx_para_Only_me As Integer = 0
    Public LOC_Int_Pay_Zfb_para_Only_me As Integer = 0
    Public LOA_Int_Hy_SR_DoubleJF As Integer = 0
    ''' <summary>
    ''' The values that look like numbers, "1" and "0", are Strings, so they compare as text unless
    ''' converted.
    ''' </summary>
    Public LOC_Str_booklib_default_splb As String = "远程下载"
    Public LOC_Str_booklib_lb_empty_set_default As String = "1"
    Public LOC_Str_booklib_lb_set_local As String = "0"
    Public LOC_Str_booklib_lb_no_samp_proc As String = "newadd"
    Public LOC_Int_doc_windows_size_width As Integer = 0
    Public LOC_Int_doc_windows_size_height As Integer = 0
    Public LOA_Int_SP_Auto_Creat_spbh_use As Integer = 0
    Public LOA_Str_SP_Auto_Creat_spbh_start As String = "88"
    Public LOA_Int_SP_Auto_Creat_spbh_LSH_length As Integer = 6
    Public LOA_Int_SP_Auto_Creat_spbh_curr_LSH As Integer = 1
    Public LOA_Int_hy_sale_storename_use As Integer = 0
    Public LOA_Int_sqjc_comput_mode As Integer = 0
    ''' <summary>
    ''' Five numbered sets, each with a String, an Integer mode starting at 1 and a Decimal starting
    ''' at 0. They are separate fields rather than an array, so picking a set by its number means
    ''' naming each field.
    ''' </summary>
    Public LOA_Str_wmsp As String = "", LOA_Int_wmsp_gdlll_mode As Integer = 1, LOA_sng_wmsp_ll_bfb As Decimal = 0
    Public LOA_Str_wmsp2 As String = "", LOA_Int_wmsp_gdlll_mode2 As Integer = 1, LOA_sng_wmsp_ll_bfb2 As Decimal = 0
    Public LOA_Str_wmsp3 As String = "", LOA_Int_wmsp_gdlll_mode3 As Integer = 1, LOA_sng_wmsp_ll_bfb3 As Decimal = 0
    Public LOA_Str_wmsp4 As String = "", LOA_Int_wmsp_gdlll_mode4 As Integer = 1, LOA_sng_wmsp_ll_bfb4 As Decimal = 0
    Public LOA_Str_wmsp5 As String = "", LOA_Int_wmsp_gdlll_mode5 As Integer = 1, LOA_sng_wmsp_ll_bfb5 As Decimal = 0
    Public LOA_Int_qtls_xsj_low_cbj_prompt As Integer = 0
    Public LOA_Str_kh_dj_val_type As String = "批发价1"
    Public LOA_Int_kh_dj_val_yxjy As Integer = 1
    Public LOC_Int_qtls_ZL_input As Integer = 0
    Public LOC_Int_QTLS_Prn_SampSp_HB As Integer = 1
    Public LOC_Int_find_Jg_lsj As Integer = 0, LOC_Int_find_Jg_pfj1 As Integer = 0, LOC_Int_find_Jg_pfj2 As Integer = 0, LOC_Int_find_Jg_pfj3 As Integer = 0, LOC_Int_find_Jg_jhj As Integer = 0
    Public oc_text_y As String = "洋"
    Public oc_text_5 As String = "5"
    Public oc_text_9 As String = "9"
    Public oc_text_r As String = "软"
    Public oc_text_0 As String = "0"
    Public oc_text_7 As String = "7"
    Public Loc_Int_Sound_Use As Integer = 0
    Public Loc_Str_SoundFileName_OpenCash As String = "", Loc_Str_SoundFileName_SP_Input As String = "", Loc_Str_SoundFileName_SP_NoFind As String = "", Loc_Str_SoundFileName_Qtls_Jywc As String = ""
    Public Loc_Str_Soundext_Hy_input_hykh As String = "", Loc_Str_Soundext_Hy_input_pass As String = "", Loc_Str_Soundext_Hy_input_pass_err As String = "", Loc_Str_Soundext_Hy_chgpass_1th As String = "", Loc_Str_Soundext_Hy_chgpass_2th As String = "", Loc_Str_Soundext_Hy_2th_pass_no_samp As String = "", Loc_Str_Soundext_Hy_chgpass_success As String = ""
    Public Loc_Int_Sound_wxzfbsk_Use As Integer = 1, Loc_Str_Soundext_wxsk As String = "", Loc_Str_Soundext_zfbsk As String = "", Loc_Int_Sound_wsc_new_msg As Integer = 0
    Public Loc_Int_QTLS_RePrn_OnlyCurStoreName As Integer = 0
    ''' <summary>
    ''' Decimal thresholds of 10 here and 5 on the next line, each paired with an Integer switch
    ''' that starts at 0.
    ''' </summary>
    Public LOA_Int_Pf_DjLowCbj_Yelow_Prompt As Integer = 0, LOA_Sng_Pf_DjLowCbj_Yelow_val As Decimal = 10
    Public LOA_Int_Pf_DjLowCbj_Red_Prompt As Integer = 0, LOA_Sng_Pf_DjLowCbj_Red_val As Decimal = 5
    Public LOA_Int_XLH_Use As Integer = 1
    Public LOA_Sng_Zk_Max_Val As Decimal = 1
    Public LOC_Int_QtLS_Color_Black As Integer = 0

    Public YwDj_Zt As _YwDj_Zt
    Public LOA_Str_Soft_Open_Prompt_Text As String = "", LOC_Int_Doc_Select_LB_Auto_Get_Spbh As Integer = 0
    Public LOC_Int_Find_Doc_Max_Prompt_Num As Integer = 50
    ''' <summary>
    ''' The baud rate is a 64-bit Long, though 9600 also fits an Integer; the port name is stored as
    ''' the text com1.
    ''' </summary>
    Public LOC_Int_TaiChen_DaHua_JJC_Use As Integer = 0, LOC_Str_TaiChen_DaHua_PortName As String = "com1", LOC_Int_TaiChen_DaHua_Baudrate As Long = 9600, LOC_Str_TaiChen_type As String = ""
    ''' <summary>
    ''' Const members are implicitly Shared, so they are read as Djj_creatsou.Ls_Zs without any
    ''' instance; this structure and the similar ones below only group fixed text.
    ''' </summary>
    Public Structure Djj_creatsou
        Const Ls_Zs As String = "零售赠送"
        Const add As String = "手工添加"
    End Structure
    Public Structure Djj_state
        Const Normal As String = "正常"
        Const Disable As String = "停用"
        Const Used As String = "已使用"
    End Structure
    Public Structure Djj_syfs
        Const Simp As String = "单次不找零"
        Const Mult As String = "累计扣款"
    End Structure
    ''' <summary>
    ''' The text of only_my_jqbh equals the default given to LOA_Str_QTLS_Allow_JYTC_Computer
    ''' earlier, so that field starts on this choice.
    ''' </summary>
    Public Structure QTLS_Allow_JYTC_Computer
        Const ALL As String = "所有机器"
        Const only_my_jqbh As String = "只限自已机器"
        Const samp_storename As String = "同一个门店所有机器"
    End Structure
    Public Structure djj_auto_add_hdtype
        Const lszj As String = "零售赠券"
        Const hyczzj As String = "会员充值赠券"
    End Structure
    Public LOA_Int_HY_QK As Integer = 0
    ''' <summary>
    ''' The counter starts at 0. The four arrays below each have an upper bound of 1000, giving 1001
    ''' slots with indexes 0 to 1000, and index 1001 throws IndexOutOfRangeException.
    ''' </summary>
    Public ColName_num As Integer = 0
    Public ColName(1000) As String
    Public ColName_Alig(1000) As String
    Public ColName_format(1000) As String
    ''' <summary>
    ''' Widths are kept as Strings, like the alignment and format entries, so numeric use needs a
    ''' conversion.
    ''' </summary>
    Public ColName_width(1000) As String
    Public LOC_Int_TouchScreen_Max_Disp_RecNum As Integer = 200
    Public Loc_Int_UcDoc_Disp_Mode As Integer = 0
    ''' <summary>
    ''' The statement continues after the trailing comma onto the next line, so all three fields
    ''' form one declaration.
    ''' </summary>
    Public LOA_Int_hy_jffb_flag As Integer = 0,
        LOA_Str_hy_jffb_mode As String = "week", LOA_Int_hy_jffb_mode_num As Integer = 1
    Public Loc_Int_First_Find_bhANDtxm_samp As Integer = 1 '在前台录入时，根据读的条码或者序列号是否区分大小写
    Public LOC_int_qtls_hykh_keep As Integer = 0
    Public LOC_Int_QTLS_Disp_Kcsl_ALLCK As Integer = 1
    Public Loc_Str_Default_SPLB As String = ""
    Public LOC_int_uc_input_key_autoenter As Integer = 0
    Public LOA_Int_ywdjbh_rq_lsh_day_1 As Integer = 0
    Public LOC_Int_wxxcx_pfxsd_zdr_set_ywy As Integer = 0
    Public LOC_Str_Screen2_Pic_Disp_Mode As String = "动态", LOC_Str_Screen2_Pic_Disp_gz_picfilename As String = ""
    Public LOC_Int_Screen2_dgv_dispmode_jj As Integer = 0
    Public LOC_Int_Screen2_dgv_width_add As Integer = 0
    Public LOC_Int_Screen2_Disp As Integer = 1
    Public LOA_Int_Qtls_djbh_datetime As Integer = 0
    Public LOC_Int_Screen2_formJqToDispGG As Integer = 3
    Public LOC_Int_Screen2_GGPicDispSPEED As Integer = 3
    ''' <summary>
    ''' The default is a fixed absolute folder path, used as it is until something assigns another
    ''' value.
    ''' </summary>
    Public LOC_Str_Screen2_picpath As String = "D:\360安全浏览器下载\pic1"
    ''' <summary>
    ''' The type is Boolean, whatever the int in the name suggests; it starts False.
    ''' </summary>
    Public LOC_int_Qtls_Is_TouchScreen As Boolean = False
    Public LOA_Int_Qtls_js_wx_zfb_feng As Integer = 1
    Public LOC_int_Qtls_th_hyk_no_zero_thd_knye As Integer = 1
    Public LOC_int_Qtls_th_hyk_no_zero_thd_knye_check As Integer = 1
    Public LOC_Str_Prn_Zk_Xsd As String = "0.00"
    Public LOA_Int_Yg_OnlyDisp_MyStoreName As Integer = 0
    Public LOA_int_enter_system_check_storename As Integer = 0
    Public LOA_int_xcx_khenter_sp_kcsl_condition As Integer = 0
    Public LOA_Str_hy_xfsz_bfb_js_xsd As String = "0"
    Public LOA_int_hy_use_jf_not_edit As Integer = 0
    Public LOA_int_lshd_kbxs_autofill As Integer = 0
    Public LOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表 As Integer = 0
    Public LOA_Str_Wxxcx_kh_enter_disp_kcsl_ckname As String = "所有仓库"
    Public LOA_Int_hy_zk_qtls_input_pwd_check As Integer = 0
    Public LOC_Int_spmc_space_as_like As Integer = 0
    ''' <summary>
    ''' Puts the shared input record back to empty text and zero before reuse. Zk, thsl and thrq are
    ''' not reset, so they keep whatever the previous use left in them.
    ''' </summary>
    Public Sub Ret_Input_Val_TempSave_Init()
        Ret_Input_Val_TempSave.spbh = ""
        Ret_Input_Val_TempSave.Dj = 0
        Ret_Input_Val_TempSave.sl = 0
        Ret_Input_Val_TempSave.Bzq = 0
        Ret_Input_Val_TempSave.BzqDw = ""
        Ret_Input_Val_TempSave.Scrq = ""
        Ret_Input_Val_TempSave.Dqrq = ""
        Ret_Input_Val_TempSave.Hjh = ""
        Ret_Input_Val_TempSave.Bz = ""
        Ret_Input_Val_TempSave.XLH = ""
        Ret_Input_Val_TempSave.PdqSL = 0
        Ret_Input_Val_TempSave.Fdl = 0
        Ret_Input_Val_TempSave.Already_Sale_Num = 0
        Ret_Input_Val_TempSave.Sou_Text = ""
        Ret_Input_Val_TempSave.HDname = ""
        Ret_Input_Val_TempSave.HDtype = ""
    End Sub
    ''' <summary>
    ''' Two groups of fixed text read by type name: first the Info_ names, then after a blank line
    ''' the LB_ names together with SysRead_Yg.
    ''' </summary>
    Public Structure Set_info_OR_LB_Val
        Const Info_jsfs As String = "结算方式"
        Const Info_Ck As String = "仓库"
        Const Info_StoreName As String = "门店名称"
        Const Info_Jqbh As String = "机器编号"
        Const Info_Spdw As String = "商品单位"
        Const Info_Sphjh_LC As String = "货架楼层"
        Const Info_Sphjh_PS As String = "货架排数"
        Const Info_Sphjh_LS As String = "货架列数"
        Const Info_Spcd As String = "商品产地"
        Const Info_Sppp As String = "商品品牌"
        Const Info_Xydj As String = "信用等级"
        Const Info_Jyfw As String = "经营范围"
        Const Info_Hkjsfs As String = "货款结算方式"
        Const Info_Fhfs As String = "发货方式"
        Const Info_Ywdjbz As String = "业务单据的备注"
        Const Info_send_gs As String = "物流公司"

        Const LB_CYL As String = "常用类"
        Const SysRead_Yg As String = "员工"
        Const LB_Sp As String = "商品"
        Const LB_Kh As String = "客户"
        Const LB_Gys As String = "供应商"
        Const LB_Sr As String = "收入"
        Const LB_Fy As String = "费用"
        Const LB_Hylb As String = "会员类别"
        Const LB_Qtsx1 As String = "其它属性1"
        Const LB_Qtsx2 As String = "其它属性2"
    End Structure
    ''' <summary>
    ''' All seven fields start as Nothing in the shared YwDj_DwType and hold text only after code
    ''' assigns it.
    ''' </summary>
    Structure _YwDj_DwType
        Dim Qtsr As String
        Dim Lsd As String
        Dim Kh As String
        Dim Qcjz As String
        Dim Fyzc As String
        Dim Gys As String
        Dim Gs As String
    End Structure
    ''' <summary>
    ''' Blank lines group related fields, such as the _zsd and _ydd pairs. Every field is a String
    ''' that is Nothing in the shared YwDj_Type until assigned, which is also what the initializer
    ''' reading Jh_zsd and Pd_zsd sees.
    ''' </summary>
    Structure _YwDj_Type
        Dim Bs_zsd As String
        Dim Bs_ydd As String

        Dim By_zsd As String
        Dim By_ydd As String

        Dim Pd_zsd As String
        Dim Pd_ydd As String

        Dim Zc_zsd As String
        Dim Zc_ydd As String

        Dim Jh_cjtzd As String
        Dim Jh_zsd As String
        Dim Jh_ydd As String

        Dim pf_cjtzd As String
        Dim Pf_zsd As String
        Dim Pf_ydd As String

        Dim Lsd As String
        Dim Lsthd As String
        Dim Skd As String
        Dim Yskd As String
        Dim Fkd As String
        Dim Yfkd As String
        Dim Hycz As String
        Dim Cj As String
        Dim Rj As String
        Dim Qtsr As String
        Dim Fyzc As String
        Dim Qcjz As String
        Dim Use_Ysje As String
        Dim Ysje As String
        Dim Use_Yfje As String
        Dim Yfje As String
        Dim Cxd As String
        Dim Db_zsd As String
        Dim Db_ydd As String
        Dim ICcz As String
        Dim Dj_hd As String
    End Structure
    ''' <summary>
    ''' Already_wc, Already_wc_all and Already_wc_js are three different texts, so an equality test
    ''' against Already_wc matches neither of the other two.
    ''' </summary>
    Public Structure Zcd_State
        Const Temp As String = "临时单据"
        Const Wait_rec As String = "等待接收"
        Const Already_wc As String = "完成"
        Const Already_wc_all As String = "完成_全部接收"
        Const Already_wc_js As String = "完成_有拒收"
    End Structure

    ''' <summary>
    ''' Three fixed texts, read by type name like the other Const-only structures.
    ''' </summary>
    Public Structure _Thjd
        Const wait As String = "待提货"
        Const bfth As String = "部分提货"
        Const wc As String = "已提货"
    End Structure
End Module

Option Compare Text
Imports WindowsApplication1.MyVal

Namespace MyProg
    Partial Module Mdl_公共子程序
        ''' <summary>
        ''' The tables holding goods, customers, suppliers, members and every document: Cls_ALL_data
        ''' empties them. The set-up (stores, warehouses, machines, payment methods, categories and
        ''' lists, staff, settings) is kept.
        ''' </summary>
        Private ReadOnly Cls_Data_Tables As String() = {
            "新商品信息", "新商品图片", "wj仓库", "wj批发单价", "wj进货单价", "分店价格表", "sp会员折扣", "序列号", "关联商品", "商品调拨数", "会员限购商品",
            "单据", "库存动态表", "结帐表_商品", "转仓单", "转仓待审核单", "盘点单", "盘点待审核单", "报损单", "报损待审核单", "报溢单", "报溢待审核单",
            "调拨单", "调拨待审核单", "盘点过商品清单", "进货总表", "进货明细表", "进货待审核单总表", "进货待审核单明细表", "批发总表", "批发明细表",
            "批发待审核单总表", "批发待审核单明细表", "提货进度表", "收款单", "收款单明细", "付款单", "付款单明细", "费用支出", "其它收入",
            "客户信息", "供应商信息", "零售总表", "零售明细表", "出入金记录", "挂单总表", "挂单明细表", "零售预订单", "异常结算单据", "IC卡",
            "商品促销单总表", "商品促销单明细表", "赠品总表", "赠品清单", "会员信息", "会员积分表", "会员充值记录表",
            "微信小程序客户供应商登录", "微信小程序会员登录", "单据待处理导入汇总", "单据待处理导入明细", "微商城_订单总表", "书单总表", "书单明细表",
            "单据操作记录"}

        ''' <summary>
        ''' Clears all business data after two confirmations: goods, stock, customers, suppliers,
        ''' members and documents, in one transaction; document counters start again at 0 and the
        ''' opening-balance period (期初建帐) begins anew. The in-memory lists are reloaded.
        ''' </summary>
        Public Sub Cls_ALL_data()
            If MsgBox("此操作将清空所有的商品、库存、客户、供应商、会员及所有单据数据，并且不可恢复！" & vbCrLf & vbCrLf & "请先做好备份，您确认要清空吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) <> MsgBoxResult.Yes Then Exit Sub
            If MsgBox("再次确认：您真的要清空所有数据吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) <> MsgBoxResult.Yes Then Exit Sub
            Try
                CNmain.BeginTransaction()
                For Each T As String In Cls_Data_Tables
                    If CNmain.DB_Table_Check_exist(T) Then CNmain.RunSql("delete from [" & T & "]")
                Next
                CNmain.RunSql("update 单据编号定义 set 当前流水号=0")
                CNmain.RunSql_Para("update 当日流水号 set 进货当日流水号=0,批发当日流水号=0,进货日期=?,批发日期=?", OC_Min_Date.ToString(OC_format_DateTime), OC_Min_Date.ToString(OC_format_DateTime))
                CNmain.Commit()
            Catch ex As Exception
                CNmain.Rollback()
                MsgBox("清空数据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
            LOA_Int_qcjz_flag = 1
            write_sysinfo_simp_para("期初建帐", "1")
            Sysrec_Add(Now, OC_Curr_Gh, "清空所有数据")
            SysVal_read("")
            MsgBox("所有数据已清空！", MsgBoxStyle.Information)
        End Sub
    End Module
End Namespace

' Holds the parameter name/value tables and fills the fixed label text used for time ranges,
' promotion kinds, document types, document status and counterpart types. System_Init_Val first
' calls SysVal_read with an empty string, then assigns the default labels. Get_para_val searches
' the parameter tables by name.
Option Compare Text

Imports System.Data.OleDb
Imports System.Text


Partial Module Mdl_读系统表
    ''' <summary>
    ''' Parallel arrays: the name at an index pairs with the value at the same index, and only slots
    ''' 1 to Para_Item_n are searched, so slot 0 is never read.
    ''' </summary>
    Private Para_Item_name(500) As String, Para_Item_val(500) As String
    Private Para_Item_n As Long, SQLparam As OleDbParameter = New OleDbParameter, SQLapt As OleDbDataAdapter = New OleDbDataAdapter
    Private SQLstr As StringBuilder, i As Integer, pass_str As String = "PASSWORD_PLACEHOLDER"

    ''' <summary>
    ''' SysVal_read runs before the labels are assigned.
    ''' </summary>
    Public Sub System_Init_Val()
        SysVal_read("")
        System_Default_init()
    End Sub

    ''' <summary>
    ''' Assigns fixed text to each field, overwriting whatever those fields held before.
    ''' </summary>
    Public Sub System_Default_init()

        HD_time_type.sjfw = "sjfw"
        HD_time_type.day = "day"
        HD_time_type.week = "week"
        HD_time_type.month = "month"

        LSHD.DPZK = "单品折扣"
        LSHD.KBXS = "捆绑销售"
        LSHD.MJJE = "满就减金额"
        LSHD.MJZK = "满就再打折"
        LSHD.GSPZSP = "购指定商品赠送商品"
        LSHD.RXSPZH = "任选商品组合"
        LSHD.GDZHXS = "固定组合销售"

        '---------------------------------------
        YwDj_Type.Bs_zsd = "报损单"
        YwDj_Type.Bs_ydd = "报损待审核单"
        YwDj_Type.By_zsd = "报溢单"
        YwDj_Type.By_ydd = "报溢待审核单"
        YwDj_Type.Pd_zsd = "盘点单"
        YwDj_Type.Pd_ydd = "盘点待审核单"
        YwDj_Type.Zc_zsd = "转仓单"
        YwDj_Type.Zc_ydd = "转仓待审核单"
        YwDj_Type.Jh_cjtzd = "进货差价调整单"
        YwDj_Type.Jh_zsd = "进货单"
        YwDj_Type.Jh_ydd = "进货待审核单"
        YwDj_Type.pf_cjtzd = "销售差价调整单"
        YwDj_Type.Pf_zsd = "批发单"
        YwDj_Type.Pf_ydd = "批发待审核单"
        YwDj_Type.Lsd = "零售单"
        YwDj_Type.Lsthd = "零售退货单"
        YwDj_Type.Skd = "收款单"
        YwDj_Type.Yskd = "预收款单"
        YwDj_Type.Fkd = "付款单"
        YwDj_Type.Yfkd = "预付款单"
        YwDj_Type.Hycz = "会员充值单"
        YwDj_Type.Cj = "出金"
        YwDj_Type.Rj = "入金"
        YwDj_Type.Qtsr = "其它收入"
        YwDj_Type.Fyzc = "费用支出"
        YwDj_Type.Qcjz = "期初建帐"
        YwDj_Type.Use_Ysje = "使用预收金额"
        YwDj_Type.Ysje = "预收金额"
        YwDj_Type.Use_Yfje = "使用预付金额"
        YwDj_Type.Yfje = "预付金额"
        YwDj_Type.Cxd = "促销单"
        YwDj_Type.Db_zsd = "调拨单"
        YwDj_Type.Db_ydd = "调拨待审核单"
        YwDj_Type.ICcz = "IC卡充值"
        YwDj_Type.Dj_hd = "单据核对"

        YwDj_Zt.YXDJ = "有效"
        YwDj_Zt.ZFDJ = "作废"

        YwDj_DwType.Qtsr = "其它收入"
        YwDj_DwType.Qcjz = "期初建帐"
        YwDj_DwType.Lsd = "零售单"
        YwDj_DwType.Kh = "客户"
        YwDj_DwType.Fyzc = "费用支出"
        YwDj_DwType.Gys = "供应商"
        YwDj_DwType.Gs = "公司"

    End Sub

    Private Function Get_para_val(ByVal find_name As String) As String
        ' Linear search, case-insensitive through ToUpper. With duplicate names the lowest index
        ' wins. When Para_Item_n is 0 the loop is skipped and the not-found value is returned.
        For i As Integer = 1 To CInt(Para_Item_n)
            If Para_Item_name(i).ToUpper = find_name.ToUpper() Then
                Return Para_Item_val(i)
            End If
        Next i
        ' Returned when no name matches.
        Return MyVal.Mdl_全局常量.Con_NotStr
    End Function


End Module

Option Compare Text
Imports DGVPrinterHelper
Imports System.Drawing.Printing
Imports System.Data.OleDb
Namespace MyHD
Partial Module Mdl_零售活动

#Region "营业员挂牌"
    ''' <summary>
    ''' Activity settings record. OnlyHY_Flagaa takes 0, 1 or 2 with the meanings in its summary.
    ''' </summary>
    Public Structure _HD_RXSPZH
        ''' <summary>
        ''' 活动名称
        ''' </summary>
        ''' <remarks></remarks>
        Dim mc As String
        ''' <summary>
        ''' 备注
        ''' </summary>
        ''' <remarks></remarks>
        Dim bz As String
        ''' <summary>
        ''' 活动时间
        ''' </summary>
        ''' <remarks></remarks>
        Dim hdtime As _HD_time
        ''' <summary>
        ''' 参加活动的分店
        ''' </summary>
        ''' <remarks></remarks>
        Dim HdStoreName As String
        ''' <summary>
        ''' 活动要求设置
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDYQ As Long
        ''' <summary>
        ''' 0 一次只能交易一种会员参加 1 未用 2 非会员只能活动一次
        ''' </summary>
        ''' <remarks></remarks>
        Dim OnlyHY_Flagaa As Integer
        ''' <summary>
        ''' 活动条件内容: 购物品种大于等于
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDspzl As Decimal
        ''' <summary>
        ''' 活动条件内容: 赠品的折扣单价要小于该价格
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDdj As Decimal
        ''' <summary>
        ''' 活动条件内容: 赠品折扣
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDZK As Decimal
        ''' <summary>
        ''' 活动条件内容: 赠品的折扣单价要小于该价格,(该活动是折扣单价最低的)
        ''' </summary>
        ''' <remarks></remarks>
        Dim HD_zslowdjsp As String
        ''' <summary>
        ''' 活动条件内容: 赠品数量
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDsl As Decimal
        ''' <summary>
        ''' 活动条件内容: 赠送商品编号集合
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDspbh() As String
        ''' <summary>
        ''' 停止
        ''' </summary>
        ''' <remarks></remarks>
        Dim Stop_flag As Boolean
    End Structure
#End Region

#Region "促销赠促品"
    ''' <summary>
    ''' The gift check below uses this record. SaleSPbh and SaleSPsl set how much of one item must
    ''' be bought. HDspbh and HDspsl give the gift item and the amount given for each full multiple
    ''' bought. OnlyHY_Flagaa values 1 and 2 are handled before any counting.
    ''' </summary>
    Public Structure _HD_GSPZSP
        ''' <summary>
        ''' 活动名称
        ''' </summary>
        ''' <remarks></remarks>
        Dim mc As String
        ''' <summary>
        ''' 备注
        ''' </summary>
        ''' <remarks></remarks>
        Dim bz As String
        ''' <summary>
        ''' 活动时间
        ''' </summary>
        ''' <remarks></remarks>
        Dim hdtime As _HD_time
        ''' <summary>
        ''' 参加活动的分店
        ''' </summary>
        ''' <remarks></remarks>
        Dim HdStoreName As String
        ''' <summary>
        ''' 活动要求设置
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDYQ As Long
        ''' <summary>
        ''' 活动条件内容: 销售满x   购结
        ''' </summary>
        ''' <remarks></remarks>
        Dim SaleSPbh As String
        ''' <summary>
        ''' 活动条件内容: 满的数量
        ''' </summary>
        ''' <remarks></remarks>
        Dim SaleSPsl As Decimal
        ''' <summary>
        ''' 活动条件内容: 赠送商品编号
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDspbh As String
        ''' <summary>
        ''' 活动条件内容: 赠送数量
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDspsl As Decimal
        ''' <summary>
        ''' 0 一次只能交易一种会员参加 1 未用 2 非会员只能活动一次
        ''' </summary>
        ''' <remarks></remarks>
        Dim OnlyHY_Flagaa As Integer
        ''' <summary>
        ''' 停止
        ''' </summary>
        ''' <remarks></remarks>
        Dim Stop_flag As Boolean
    End Structure
#End Region

#Region "连购其他赠品活动"
    Public Structure _HD_JQHG
        ''' <summary>
        ''' 活动名称
        ''' </summary>
        ''' <remarks></remarks>
        Dim mc As String
        ''' <summary>
        ''' 备注
        ''' </summary>
        ''' <remarks></remarks>
        Dim bz As String
        ''' <summary>
        ''' 活动时间
        ''' </summary>
        ''' <remarks></remarks>
        Dim hdtime As _HD_time
        ''' <summary>
        ''' 参加活动的分店
        ''' </summary>
        ''' <remarks></remarks>
        Dim HdStoreName As String
        ''' <summary>
        ''' 活动要求设置
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDYQ As Long
        ''' <summary>
        ''' 活动条件内容: 销售满x   购结
        ''' </summary>
        ''' <remarks></remarks>
        Dim SaleJe As Decimal
        ''' <summary>
        ''' 活动条件内容: 加价
        ''' </summary>
        ''' <remarks></remarks>
        Dim AddJe As Decimal
        ''' <summary>
        ''' 活动条件内容: 赠送商品编号
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDspbh As String
        ''' <summary>
        ''' 活动条件内容: 赠送数量
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDspsl As Decimal
        ''' <summary>
        ''' 停止
        ''' </summary>
        ''' <remarks></remarks>
        Dim Stop_flag As Boolean
    End Structure
#End Region

#Region "名场折扣活动"
    Public Structure _HD_MJZK
        ''' <summary>
        ''' 活动名称
        ''' </summary>
        ''' <remarks></remarks>
        Dim mc As String
        ''' <summary>
        ''' 备注
        ''' </summary>
        ''' <remarks></remarks>
        Dim bz As String
        ''' <summary>
        ''' 活动时间
        ''' </summary>
        ''' <remarks></remarks>
        Dim hdtime As _HD_time
        ''' <summary>
        ''' 参加活动的分店
        ''' </summary>
        ''' <remarks></remarks>
        Dim HdStoreName As String
        ''' <summary>
        ''' 活动要求设置
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDYQ As Long
        ''' <summary>
        ''' 活动条件内容:35.8
        ''' </summary>
        ''' <remarks></remarks>
        Dim SaleJe As Decimal
        ''' <summary>
        ''' 活动条件内容:0.9
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDZK As Decimal
        ''' <summary>
        ''' 停止
        ''' </summary>
        ''' <remarks></remarks>
        Dim Stop_flag As Boolean
    End Structure
#End Region

#Region "满减金额活动"
    Public Structure _HD_MJJE
        ''' <summary>
        ''' 活动名称
        ''' </summary>
        ''' <remarks></remarks>
        Dim mc As String
        ''' <summary>
        ''' 备注
        ''' </summary>
        ''' <remarks></remarks>
        Dim bz As String
        ''' <summary>
        ''' 活动时间
        ''' </summary>
        ''' <remarks></remarks>
        Dim hdtime As _HD_time
        ''' <summary>
        ''' 参加活动的分店
        ''' </summary>
        ''' <remarks></remarks>
        Dim HdStoreName As String
        ''' <summary>
        ''' 活动要求设置
        ''' </summary>
        ''' <remarks></remarks>
        Dim HDYQ As Long
        ''' <summary>
        ''' 活动条件内容:满x  购结
        ''' </summary>
        ''' <remarks></remarks>
        Dim SaleJe As Decimal
        ''' <summary>
        ''' 活动条件内容:减y 购结
        ''' </summary>
        ''' <remarks></remarks>
        Dim DecJe As Decimal
        ''' <summary>
        ''' 活动条件内容:条件 金额条件
        ''' </summary>
        ''' <remarks></remarks>
        Dim Salesp_fl_name As Long
        ''' <summary>
        ''' 活动条件内容:商品类别
        ''' </summary>
        ''' <remarks></remarks>
        Dim Salesplb As String
        ''' <summary>
        ''' 活动条件内容:金额活动是单品满金额累加
        ''' </summary>
        ''' <remarks></remarks>
        Dim Bs_Flag As Boolean
        ''' <summary>
        ''' 活动条件内容:0 一次只能交易一种会员参加 1 未用 2 非会员只能活动一次
        ''' </summary>
        ''' <remarks></remarks>
        Dim OnlyHY_Flag As Integer
        ''' <summary>
        ''' 停止
        ''' </summary>
        ''' <remarks></remarks>
        Dim Stop_flag As Boolean
    End Structure
#End Region

#Region "跨不限数量同款式组合"

    ''' <summary>
    ''' Values are implicit: NoYq 0, NoSampTypeHd 1, NoAllHd 2. Reordering or inserting members
    ''' renumbers them.
    ''' </summary>
    Public Enum _HD_Yq
        NoYq
        NoSampTypeHd
        NoAllHd
    End Enum
    Public Structure _HD_KBXS
        Dim mc As String
        Dim bz As String
        Dim hdtime As _HD_time
        Dim HdStoreName As String '参加活动的分店
        Dim HDYQ As Long
        Dim HDhjje As Decimal '活动条件内容: 合计金额 11,12,13
        Dim HDhjsl As Decimal '活动条件内容: 合计数量
        Dim HDspbh() As String '活动条件内容: 参与活动商品的编号 766,878,87
        Dim HDspsl() As Decimal
        Dim HDspdj() As Decimal
        Dim HDspzk() As Decimal
        Dim OnlyHY_Flagaa As Integer
        ''' <summary>
        ''' 停止
        ''' </summary>
        ''' <remarks></remarks>
        Dim Stop_flag As Boolean
    End Structure

#End Region

#Region "连购搭赠活动"
    Public Structure _HD_GDZHXS
        Dim BH As String
        Dim bz As String
        Dim hdtime As _HD_time
        Dim HdStoreName As String '参加活动的分店
        Dim HDYQ As Long
        Dim HDhjje As Decimal '活动条件内容: 合计金额 11,12,13
        Dim HDhjsl As Decimal '活动条件内容: 合计数量
        Dim HDspbh() As String '活动条件内容: 参与活动商品的编号 766,878,87
        Dim HDspsl() As Decimal
        Dim HDspdj() As Decimal
        Dim HDspzk() As Decimal
        Dim OnlyHY_Flagaa As Integer
        ''' <summary>
        ''' 停止
        ''' </summary>
        ''' <remarks></remarks>
        Dim Stop_flag As Boolean
    End Structure

#End Region

    ''' <summary>
    ''' The month_zxrq pair is Integer while the other ranges are Date, so those two are compared as
    ''' numbers, not dates.
    ''' </summary>
    Public Structure _HD_time
        Dim hdtype As String
        Dim mc As String
        Dim hdzxtype As String

        '------------------------------------
        Dim sjfw_sj_start As Date
        Dim sjfw_sj_end As Date
        '-------------------------------------- 
        Dim day_cxrq_start As Date
        Dim day_cxrq_end As Date
        '---
        Dim day_mtsj_start As Date
        Dim day_mtsj_end As Date
        '-----------------------------------------------
        Dim week_cxrq_start As Date
        Dim week_cxrq_end As Date
        Dim week_num As String
        '---
        Dim week_mtsj_start As Date
        Dim week_mtsj_end As Date
        '-----------------------------------------------
        Dim month_cxrq_start As Date
        Dim month_cxrq_end As Date
        '---
        Dim month_zxrq_start As Integer
        Dim month_zxrq_end As Integer
        '---
        Dim month_mtsj_start As Date
        Dim month_mtsj_end As Date
        '-----------------------------------------------
        Dim readme As String
    End Structure

#Region "所有项目的优惠活动"
    Public Structure _LS_HD_Table
        Dim HDType As String
        Dim mc As String
        Dim bz As String
        Dim hdtime As _HD_time
        Dim HdStoreName As String '参加活动的分店
        Dim HDYQ As Long
        Dim SaleJe As Decimal
        Dim Salespbh As String
        Dim Salespsl As Decimal

        Dim HdJe As Decimal '行的是优惠的金额

        Dim Hdzk As Decimal '折扣

        Dim HDspbh As String '活动条件内容: 商品编号,满赠时送 
        Dim HDspsl As Decimal ' 数量
        Dim Splb As String
        Dim Stop_flag As Boolean
    End Structure
#End Region

#Region "商品折扣"
    Public Structure _HD_DPZK
        Dim mc As String
        Dim bz As String
        Dim hdtime As _HD_time
        Dim HdStoreName As String
        Dim HDYQ As Long
        Dim HDspzl As Decimal
        Dim HDspbh() As String
        Dim HDspdj() As Decimal
        Dim HDspzk() As Decimal
        Dim HDsplb() As String
        Dim OnlyHY_Flagaa As Integer
        Dim Stop_flag As Boolean
    End Structure

#End Region

#Region "连锁人员挂指定货柜 ,配货率,品牌采购连锁门店的计算基数"
    Public Structure _LS_HD_KBXS_Table
        Dim mc As String
        Dim HDspbh() As String
        Dim HDspsl() As Decimal
        Dim HDspdj() As Decimal
        Dim HDspzk() As Decimal
        Dim HDsplb() As String
    End Structure
#End Region
#Region "促销品单独订单"
    '促销品单独订单

#End Region

#Region "gengduoac"
    Public Structure _zpqd
        Dim spbh As String
        Dim sl As Decimal
        Dim dj As Decimal
        Dim je As Decimal
    End Structure
#End Region

    Public Structure _DGVSPinfo
        Dim HjSL As Decimal
        Dim DGVRowNum() As Integer
        Dim UseSL() As Decimal
    End Structure

    Public Structure _qtdgv_bk
        Dim spbh As String
        Dim sl As Decimal
    End Structure

#Region "kb 不要用啦"
#End Region

#Region "促销赠促品"
    Private Function oem_赠品活动弹窗及相关报表_CheckHD_GspZsp_prompt_mode(ByRef Fqt As frmqt, ByVal HD_GspZsp As _HD_GSPZSP, ByRef ret_zssp_spbh As String, ByRef ret_zssp_sl As Decimal) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim spbh As String

        Dim bs As Decimal
        Dim zszssl As Decimal  '赠送赠品数量

        Try

            '   促销赠促品活动判断类型
            Dim OneKpFlag As Boolean
            '   函数默认返回值
            ret_zssp_spbh = ""
            ' Reset first so that every early return and the catch leave "no gift" in the ByRef
            ' outputs.
            ret_zssp_sl = 0

            Dim hdlx = LSHD.GSPZSP

            OneKpFlag = False

            Dim SJ_SaleSPsl As Decimal

            '--------------------------------------------------------------------------------------------------------
            If Fqt.lbhykh.Text = "" And HD_GspZsp.OnlyHY_Flagaa = 1 Then
                '如果进会员卡是非会员不能参与活动时: 直接返回 is samp
                Return False
            ElseIf Fqt.lbhykh.Text <> "" And HD_GspZsp.OnlyHY_Flagaa = 2 Then
                '会员一次消费只能参与一种活动(满赠)---非会员一次只能参加一次满赠活动
                '说明:  a 根据活动1 先累加上计算出来的商品,然后再选择计算另一种活动
                '       b 否则不允许选择另一种活动
                '因为非会员只能参加一次消费,所以把满赠的都清空,意味着满赠只能参加一次
                Fqt.Clear_Hdmc_Samp_Row(HD_GspZsp.mc)
                ' When a card number is showing and OnlyHY_Flagaa is 2, rows tagged with this
                ' activity's name are cleared and no gift is returned.
                Return False
            End If

            '--------------------------------------------------------------------------------------------------------

            '加入还未添加的商品到dgv列表中
            creat_qtdgv(Fqt)
            '检测参与活动的销售商品是否有效
            If check_hdspbh_exist(HD_GspZsp.SaleSPbh, HD_GspZsp.SaleSPsl) = False Then
                ' The sale item or threshold failed validation, so no gift is given and the ticket
                ' rows are not scanned.
                Return False
            End If

            ' Quantities of the sale item are summed over every matching row, so the same item
            ' scanned on several lines counts together.
            Dim shuliang As Decimal = 0
            SJ_SaleSPsl = 0
            For j = 0 To Fqt.DGV.Rows.Count - 1
                ' Rows already carrying an activity type are skipped, so goods counted toward
                ' another promotion cannot trigger this one too.
                If Fqt.DGV.Rows(j).Cells("活动类型").Value.ToString = "" Then
                    '只要是单品满赠
                    spbh = Fqt.DGV.Rows(j).Cells("商品编号").Value.ToString
                    '-----------------------------------------------
                    If HD_GspZsp.SaleSPbh = spbh Then
                        shuliang += Fqt.DGV.Rows(j).Cells("数量").Value
                    End If
                End If
            Next
            '-----------------------------------------------------------------------
            If shuliang <= 0 Then
                ' A total of zero or less, for example a ticket that nets out returns, gives no
                ' gift.
                Return OneKpFlag
            Else
                ' Int floors, so only full multiples count. For example, 7 bought with a threshold
                ' of 3 gives bs = 2. A SaleSPsl of 0 throws here and ends in the catch.
                bs = Int(shuliang / HD_GspZsp.SaleSPsl)
                ' Continuing the example, 2 multiples times HDspsl 1 gives 2 gifts.
                zszssl = bs * HD_GspZsp.HDspsl
                ret_zssp_spbh = HD_GspZsp.HDspbh
                ret_zssp_sl = zszssl
                ' The gift is passed back only through ret_zssp_spbh and ret_zssp_sl. OneKpFlag is
                ' still False at this point.
                Return OneKpFlag

            End If
        Catch ex As Exception
            ' The message names the activity. Any exception before 796 leaves the outputs at ""
            ' and 0.
            MessageBox.Show("参加活动:" & HD_GspZsp.mc & " 失败！" & vbNewLine & ex.Message)
            Return False
        End Try
    End Function
#End Region

End Module
End Namespace

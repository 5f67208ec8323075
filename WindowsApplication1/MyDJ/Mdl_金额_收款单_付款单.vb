Option Compare Text

Namespace MyDJ
    ''' <summary>
    ''' 业务单据的记录结构 (one structure per document header or line) and, in
    ''' Mdl_金额_收款单_付款单.Add.vb, the functions that write them into their tables.
    ''' Amounts are signed as the callers pass them (a return is already negative).
    ''' </summary>
    Partial Module Mdl_金额_收款单_付款单

#Region "零售单 (零售总表 / 零售明细表)"
        ''' <summary>零售总表 row.</summary>
        Public Structure _DJStruct_Lsd_ZB
            ''' <summary>
            ''' Fields declared with Dim in a Structure are Public, and a New value starts with
            ''' Strings as Nothing, Decimals and Integers at 0, Booleans False and Dates at
            ''' Date.MinValue, so any field a caller leaves unset holds those defaults. As a
            ''' Structure it is copied on assignment: setting a field through an array element
            ''' changes the stored value, while setting it on a copy held in another variable
            ''' changes only that copy.
            ''' </summary>
            Dim djbh As String
            Dim rq As Date
            Dim ck As String
            ''' <summary>"销售" or "退货".</summary>
            Dim Th As String
            Dim hykh As String
            Dim jsfs As String
            Dim ywy As String
            Dim gh As String
            Dim StoreName As String
            Dim Jqbh As String
            Dim hjlsjje As Decimal
            Dim hjje As Decimal
            Dim hjyhje As Decimal
            Dim hjsl As Decimal
            Dim hjspzl As Decimal
            Dim hjcbje As Decimal
            Dim hjfdje As Decimal
            Dim HjDxje As Decimal
            Dim hjfdsphjje As Decimal
            Dim hjmlje As Decimal
            Dim hjmll As Decimal
            Dim khgf As Decimal
            Dim zlje As Decimal
            Dim ZL_Mode As String
            Dim ZL_Hykh As String
            Dim djbz As String
            Dim Hdtype As String
            Dim Hdname As String
            ''' <summary>Sold on the member's credit (会员欠款).</summary>
            Dim HY_QK_Flag As Boolean
            Dim Prn_Flag As Boolean
            Dim Prn_DateTime_Str As String
        End Structure

        ''' <summary>零售明细表 row.</summary>
        Public Structure _DJStruct_Lsd_MX
            ''' <summary>
            ''' Like _DJStruct_Pfd_MX, _DJStruct_Jhd_MX and _DJStruct_CXD_MX, this line structure
            ''' opens with djbh, spbh, sl, dj, zk, zkdj and je in that order.
            ''' </summary>
            Dim djbh As String
            Dim spbh As String
            Dim sl As Decimal
            Dim dj As Decimal
            Dim zk As Decimal
            Dim zkdj As Decimal
            Dim je As Decimal
            Dim Hdname As String
            Dim Hdtype As String
            Dim cbdj As Decimal
            Dim cbje As Decimal
            Dim Xlh As String
            Dim fdl As Decimal
            Dim fdje As Decimal
            Dim Dxds As Decimal
            Dim Dxje As Decimal
            Dim mlje As Decimal
            Dim mll As Decimal
            Dim lsj As Decimal
            Dim lsjje As Decimal
            Dim yhje As Decimal
            Dim Already_Thsl As Decimal
        End Structure
#End Region

#Region "批发单 (批发总表 / 批发明细表, 批发待审核单总表 / 批发待审核单明细表)"
        Public Structure _DJStruct_Pfd_ZB
            ''' <summary>
            ''' The fields match _DJStruct_Jhd_ZB, with khbh, khlsh, hjysje, hjyszk and skqx_date
            ''' where that structure has gysbh, gyslsh, hjyfje, hjyfzk and fkqx_date. Only this
            ''' structure has ywy, hjcbje, hjfdje, HjDxje, hjmlje, hjmll and thjd.
            ''' </summary>
            Dim djbh As String
            ''' <summary>业务类型: 批发单 or 销售差价调整单.</summary>
            Dim Dj_Type As String
            Dim khbh As String
            Dim khlsh As Integer
            Dim drlsh As Integer
            Dim rq As Date
            Dim ck As String
            Dim djbz As String
            Dim gh As String
            Dim ywy As String
            Dim hjsl As Decimal
            Dim hjje As Decimal
            Dim hjql As Decimal
            Dim hjysje As Decimal
            Dim hjyszk As Decimal
            ''' <summary>
            ''' skqx_date is a Date, unlike the String Skqx on _DJStruct_Skd_mx, so it cannot hold
            ''' "" for no date; if it is left unset it is Date.MinValue.
            ''' </summary>
            Dim skqx_date As Date
            Dim hjcbje As Decimal
            Dim hjfdje As Decimal
            Dim HjDxje As Decimal
            Dim hjmlje As Decimal
            Dim hjmll As Decimal
            Dim jsfs As String
            ''' <summary>"销售" or "退货".</summary>
            Dim th As String
            ''' <summary>"有效" or "作废".</summary>
            Dim zf As String
            Dim JgType As String
            Dim StoreName As String
            Dim Jqbh As String
            Dim Prn_times As Integer
            Dim Prn_DateTime_Str As String
            ''' <summary>提货进度 (待提货, 部分提货, 已提货).</summary>
            Dim thjd As String
        End Structure

        Public Structure _DJStruct_Pfd_MX
            Dim djbh As String
            Dim spbh As String
            Dim sl As Decimal
            Dim dj As Decimal
            Dim zk As Decimal
            Dim zkdj As Decimal
            Dim je As Decimal
            Dim bz As String
            Dim Xlh As String
            Dim cbdj As Decimal
            Dim cbje As Decimal
            Dim fdl As Decimal
            Dim fdje As Decimal
            Dim Dxds As Decimal
            Dim Dxje As Decimal
            Dim mlje As Decimal
            Dim mll As Decimal
            ''' <summary>提货数量 and 提货日期.</summary>
            Dim thsl As Decimal
            ''' <summary>
            ''' thrq is a String, not a Date like rq on the header, so it can be left empty and its
            ''' text is not parsed as a date here.
            ''' </summary>
            Dim thrq As String
        End Structure
#End Region

#Region "进货单 (进货总表 / 进货明细表, 进货待审核单总表 / 进货待审核单明细表)"
        Public Structure _DJStruct_Jhd_ZB
            Dim djbh As String
            ''' <summary>业务类型: 进货单 or 进货差价调整单.</summary>
            Dim Dj_Type As String
            Dim gysbh As String
            Dim gyslsh As Integer
            Dim drlsh As Integer
            Dim rq As Date
            Dim ck As String
            Dim djbz As String
            Dim gh As String
            Dim hjsl As Decimal
            Dim hjje As Decimal
            Dim hjql As Decimal
            Dim hjyfje As Decimal
            Dim hjyfzk As Decimal
            ''' <summary>
            ''' fkqx_date is a Date, unlike the String Fkqx on _DJStruct_Fkd_mx, so there is no ""
            ''' for no date; if it is left unset it is Date.MinValue.
            ''' </summary>
            Dim fkqx_date As Date
            Dim jsfs As String
            ''' <summary>"进货" or "退货".</summary>
            Dim th As String
            ''' <summary>"有效" or "作废".</summary>
            Dim zf As String
            Dim JgType As String
            Dim StoreName As String
            Dim Jqbh As String
            Dim Prn_times As Integer
            Dim Prn_DateTime_Str As String
        End Structure

        Public Structure _DJStruct_Jhd_MX
            Dim djbh As String
            Dim spbh As String
            Dim sl As Decimal
            Dim dj As Decimal
            Dim zk As Decimal
            Dim zkdj As Decimal
            Dim je As Decimal
            ''' <summary>存放货架号.</summary>
            Dim hjh As String
            Dim bz As String
            Dim Xlh As String
            ''' <summary>生产日期 and 到期日期 as typed ("" when none).</summary>
            Dim scrq As String
            Dim Dqrq As String
            ''' <summary>
            ''' Bzq is an Integer while Bzqdw and BzqANDdw are Strings, so the number and its text
            ''' are held separately and nothing here keeps BzqANDdw in step with the other two.
            ''' </summary>
            Dim Bzq As Integer
            Dim Bzqdw As String
            Dim BzqANDdw As String
        End Structure
#End Region

#Region "收款单 / 付款单 / 出入金记录"
        ''' <summary>收款单 header; djbh "" lets Skd_Add number it.</summary>
        Public Structure _DJStruct_Skd_ZB
            Dim djbh As String
            Dim Rq As Date
            Dim DjType As String
            Dim DjType_djbh As String
            Dim DwType As String
            Dim DwType_Dwbh As String
            Dim DjJe As Decimal
            Dim Skje As Decimal
            Dim Qlje As Decimal
            ''' <summary>从预收款中扣除.</summary>
            Dim Dec_YSkje As Decimal
            Dim Jsfs As String
            Dim Jsr As String
            Dim Bz As String
            Dim StoreName As String
            Dim Jqbh As String
            ''' <summary>作废: YwDj_Zt.YXDJ or ZFDJ.</summary>
            Dim ZF_state As String
            ''' <summary>操作说明.</summary>
            Dim cz_bz As String
        End Structure

        Public Structure _DJStruct_Skd_mx
            Dim djbh As String
            Dim Xh As Integer
            Dim Rq As Date
            ''' <summary>收款期限, "" when none.</summary>
            Dim Skqx As String
            Dim Zje As Decimal
            Dim Sou_Qkje As Decimal
            Dim Bcskje As Decimal
            Dim BcQlje As Decimal
            Dim New_Qkje As Decimal
            Dim Ywlx As String
            Dim Ywlx_djbh As String
        End Structure

        ''' <summary>付款单 header; djbh "" lets Fkd_Add number it.</summary>
        Public Structure _DJStruct_Fkd_ZB
            ''' <summary>
            ''' The fields match _DJStruct_Skd_ZB one for one, with Fkje and Dec_YFkje in the places
            ''' of Skje and Dec_YSkje.
            ''' </summary>
            Dim djbh As String
            Dim Rq As Date
            Dim DjType As String
            Dim DjType_djbh As String
            Dim DwType As String
            Dim DwType_Dwbh As String
            Dim DjJe As Decimal
            Dim Fkje As Decimal
            Dim Qlje As Decimal
            ''' <summary>从预付款中扣除.</summary>
            Dim Dec_YFkje As Decimal
            Dim Jsfs As String
            Dim Jsr As String
            Dim Bz As String
            Dim StoreName As String
            Dim Jqbh As String
            Dim ZF_state As String
            Dim cz_bz As String
        End Structure

        Public Structure _DJStruct_Fkd_mx
            ''' <summary>
            ''' The fields match _DJStruct_Skd_mx, with Fkqx and BcFkje in the places of Skqx and
            ''' Bcskje.
            ''' </summary>
            Dim djbh As String
            Dim Xh As Integer
            Dim Rq As Date
            ''' <summary>付款期限, "" when none.</summary>
            Dim Fkqx As String
            Dim Zje As Decimal
            Dim Sou_Qkje As Decimal
            Dim BcFkje As Decimal
            Dim BcQlje As Decimal
            Dim New_Qkje As Decimal
            Dim Ywlx As String
            Dim Ywlx_djbh As String
        End Structure

        ''' <summary>出入金记录 row: money in (positive je) or out (negative je) by one payment method.</summary>
        Public Structure _DJStruct_Crjjr
            ''' <summary>
            ''' This structure has no djbh of its own. DjType and DjType_djbh are the same pair of
            ''' fields that _DJStruct_Skd_ZB and _DJStruct_Fkd_ZB carry.
            ''' </summary>
            Dim DjType As String
            Dim DjType_djbh As String
            Dim Rq As Date
            Dim gh As String
            Dim Ywy As String
            Dim Hykh As String
            Dim Jsfs As String
            Dim je As Decimal
            Dim Bz As String
            Dim Jsr As String
            Dim StoreName As String
            Dim Jqbh As String
        End Structure
#End Region

#Region "费用支出 / 其它收入"
        ''' <summary>费用支出 row; the rows of one document share djbh and the header fields.</summary>
        Public Structure _DJStruct_FYZCD
            Dim djbh As String
            Dim rq As Date
            Dim zdr As String
            Dim jsr As String
            Dim StoreName As String
            Dim Jqbh As String
            Dim hjje As Decimal
            Dim je As Decimal
            Dim jsfs As String
            Dim fpdh As String
            Dim djbz As String
            Dim zclb As String
            Dim bz As String
        End Structure

        ''' <summary>其它收入 row; the rows of one document share djbh and the header fields.</summary>
        Public Structure _DJStruct_QTSLd
            ''' <summary>
            ''' The fields are the same as _DJStruct_FYZCD, with sllb in the place of zclb.
            ''' </summary>
            Dim djbh As String
            Dim rq As Date
            Dim zdr As String
            Dim jsr As String
            Dim StoreName As String
            Dim Jqbh As String
            Dim hjje As Decimal
            Dim je As Decimal
            Dim jsfs As String
            Dim fpdh As String
            Dim djbz As String
            Dim sllb As String
            Dim bz As String
        End Structure
#End Region

#Region "促销单 / 盘点单"
        ''' <summary>商品促销单总表 row.</summary>
        Public Structure _DJStruct_CXD_ZB
            Dim djbh As String
            Dim rq As Date
            ''' <summary>
            ''' Rq_Start and Rq_End are both Date, so a range left unset runs from Date.MinValue to
            ''' Date.MinValue rather than being empty.
            ''' </summary>
            Dim Rq_Start As Date
            Dim Rq_End As Date
            Dim spzl As Decimal
            Dim hjsl As Decimal
            Dim hjje As Decimal
            Dim djbz As String
            Dim gh As String
            ''' <summary>促销门店, e.g. ":所有门店:".</summary>
            Dim Cx_StoreName As String
            ''' <summary>有效.</summary>
            Dim djzt_Flag As Boolean
            Dim Hj_Already_Sale_SL As Decimal
            Dim StoreName As String
            Dim Jqbh As String
            ''' <summary>只限会员参加.</summary>
            Dim Only_Hy_Flag As Boolean
        End Structure

        ''' <summary>商品促销单明细表 row.</summary>
        Public Structure _DJStruct_CXD_MX
            Dim djbh As String
            Dim spbh As String
            Dim sl As Decimal
            Dim dj As Decimal
            Dim zk As Decimal
            Dim zkdj As Decimal
            Dim je As Decimal
            Dim bz As String
            Dim Already_Sale_Num As Decimal
        End Structure

        ''' <summary>One line of a 盘点单 with the document's totals (written by Class_SP.PDD_ADD).</summary>
        Public Structure _DJStruct_PDD
            ''' <summary>
            ''' Because the line fields and the totals share one structure, every value written for
            ''' the same 盘点单 must carry the same djbh and the same Hj fields.
            ''' </summary>
            Dim djbh As String
            Dim Djzt As String
            Dim Rq As Date
            Dim Ck As String
            Dim PD_MODE As String
            Dim Gh As String
            Dim StoreName As String
            Dim Jqbh As String
            Dim DjBz As String
            Dim Hjsl As Decimal
            Dim Hjje As Decimal
            Dim HjPdqsl As Decimal
            Dim HjPdqje As Decimal
            Dim HjYksl As Decimal
            Dim HjYkje As Decimal
            Dim Spbh As String
            Dim Cbdj As Decimal
            Dim sl As Decimal
            Dim je As Decimal
            Dim Pdqsl As Decimal
            Dim Pdqje As Decimal
            Dim Yksl As Decimal
            Dim Ykje As Decimal
            Dim bz As String
        End Structure
#End Region

    End Module
End Namespace

Option Compare Text

''' <summary>
''' 付款单: money a supplier is paid against the unpaid 进货总表 documents (Frm_Sfk_Dj). Saving writes
''' one 付款单 with a line per document paid, the documents' 已付款 / 应付款 and the supplier's 总付款.
''' </summary>
Public Class frmfk
    Inherits Frm_Sfk_Dj

    ''' <summary>
    ''' The supplier picker. It reaches the base class wrapped in Dj_Dw, which supplies the supplier
    ''' code as Bh.
    ''' </summary>
    Public WithEvents Uc_Gys1 As New Uc_Gys
    Public WithEvents txtfkje As New TextBox With {.Width = 120}

    Public Sub New()
        ' Init_Sfk receives the title, the supplier wrapper, the amount box, its caption and the
        ' column caption for the amount paid now.
        Init_Sfk("付款单", New Dj_Dw(Uc_Gys1), txtfkje, "付款金额", "本次付款")
    End Sub

    Protected Overrides ReadOnly Property Djtype As String
        Get
            Return YwDj_Type.Fkd
        End Get
    End Property

    ''' <summary>
    ''' Lists only valid (YXDJ) purchase documents of this supplier that still owe money, oldest
    ''' first. For example, 合计金额 100, 已付款 30 and 去零 0 give 欠款金额 70.
    ''' </summary>
    Protected Overrides Function Qk_Table(ByVal Bh As String) As DataTable
        Return CNmain.RunSql_Para_Table("select 单据编号,日期,业务类型,合计金额,已付款,去零,合计金额-已付款-去零 as 欠款金额 from 进货总表 where 供应商编号=? and 作废=? and 合计金额-已付款-去零>0 order by 日期,单据编号",
                                        Bh, YwDj_Zt.YXDJ)
    End Function

    Protected Overrides Function Dj_Add(ByVal Djbh As String, ByVal Bh As String, ByVal Hj As Decimal, ByVal Paid As List(Of KeyValuePair(Of DataRow, Decimal))) As Boolean
        Dim MX As New List(Of _DJStruct_Fkd_mx)
        For Each P As KeyValuePair(Of DataRow, Decimal) In Paid
            Dim R As DataRow = P.Key, Qk As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("欠款金额"))
            ' Lines are numbered from 1 in Paid order. New_Qkje is the debt after this payment;
            ' paying 50 against 70 leaves 20.
            MX.Add(New _DJStruct_Fkd_mx With {.Xh = MX.Count + 1, .Rq = R("日期"), .Fkqx = "", .Zje = OC_DbFiledVal_Ret_DecimalVal(R("合计金额")), .Sou_Qkje = Qk,
                                             .BcFkje = P.Value, .New_Qkje = Qk - P.Value, .Ywlx = R("业务类型").ToString, .Ywlx_djbh = R("单据编号").ToString})
        Next
        Dim ZB As New _DJStruct_Fkd_ZB With {.djbh = Djbh, .Rq = DTPrq.Value, .DjType = YwDj_Type.Fkd, .DjType_djbh = Djbh, .DwType = YwDj_DwType.Gys, .DwType_Dwbh = Bh,
            .DjJe = Hj, .Fkje = Hj, .Jsfs = cmbjsfs.Text, .Jsr = OC_Curr_Gh, .Bz = cmbdjbz.Text, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh, .ZF_state = YwDj_Zt.YXDJ, .cz_bz = ""}
        ' The documents are updated only after the 付款单 is written and the supplier's totals accept
        ' Hj. If either step fails, the method returns False before any document changes.
        If Fkd_Add(ZB, MX.ToArray) = "" OrElse Not New Class_GYS().Gys_Je_Chg(Bh, 0, Hj, 0, 0) Then Return False
        For Each M As _DJStruct_Fkd_mx In MX
            ' 已付款 rises and 应付款 falls by the same amount, so their sum stays unchanged.
            CNmain.RunSql_Para("update 进货总表 set 已付款=已付款+?,应付款=应付款-? where 单据编号=?", M.BcFkje, M.BcFkje, M.Ywlx_djbh)
        Next
        Return True
    End Function
End Class

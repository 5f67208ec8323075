Option Compare Text

''' <summary>
''' 收款单: money a customer pays against his unpaid 批发总表 documents (Frm_Sfk_Dj). Saving writes
''' one 收款单 with a line per document paid, the documents' 已收款 / 应收款 and the customer's 总收款.
''' </summary>
Public Class frmsk
    Inherits Frm_Sfk_Dj

    Public WithEvents Uc_kh1 As New Uc_kh
    Public WithEvents txtskje As New TextBox With {.Width = 120}

    Public Sub New()
        ' Hands the base form the customer picker, the amount box and its captions. The base form
        ' relies on Qk_Table and Dj_Add below to list the debts and to save.
        Init_Sfk("收款单", New Dj_Dw(Uc_kh1), txtskje, "收款金额", "本次收款")
    End Sub

    Protected Overrides ReadOnly Property Djtype As String
        Get
            Return YwDj_Type.Skd
        End Get
    End Property

    Protected Overrides Function Qk_Table(ByVal Bh As String) As DataTable
        ' Lists the customer's valid 批发总表 documents that still owe money, oldest first. For
        ' example, 合计金额 1000, 已收款 300 and 去零 5 give 欠款金额 695, so the row is shown; a document
        ' fully paid or rounded off gives 0 and is left out.
        Return CNmain.RunSql_Para_Table("select 单据编号,日期,业务类型,合计金额,已收款,去零,合计金额-已收款-去零 as 欠款金额 from 批发总表 where 客户编号=? and 作废=? and 合计金额-已收款-去零>0 order by 日期,单据编号",
                                        Bh, YwDj_Zt.YXDJ)
    End Function

    Protected Overrides Function Dj_Add(ByVal Djbh As String, ByVal Bh As String, ByVal Hj As Decimal, ByVal Paid As List(Of KeyValuePair(Of DataRow, Decimal))) As Boolean
        Dim MX As New List(Of _DJStruct_Skd_mx)
        For Each P As KeyValuePair(Of DataRow, Decimal) In Paid
            ' Each entry in Paid holds a document row and the amount paid on it.
            Dim R As DataRow = P.Key, Qk As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("欠款金额"))
            ' Xh counts from 1 because MX.Count is read before the Add. New_Qkje is what stays
            ' owed, e.g. 695 − 200 = 495.
            MX.Add(New _DJStruct_Skd_mx With {.Xh = MX.Count + 1, .Rq = R("日期"), .Skqx = "", .Zje = OC_DbFiledVal_Ret_DecimalVal(R("合计金额")), .Sou_Qkje = Qk,
                                             .Bcskje = P.Value, .New_Qkje = Qk - P.Value, .Ywlx = R("业务类型").ToString, .Ywlx_djbh = R("单据编号").ToString})
        Next
        Dim ZB As New _DJStruct_Skd_ZB With {.djbh = Djbh, .Rq = DTPrq.Value, .DjType = YwDj_Type.Skd, .DjType_djbh = Djbh, .DwType = YwDj_DwType.Kh, .DwType_Dwbh = Bh,
            .DjJe = Hj, .Skje = Hj, .Jsfs = cmbjsfs.Text, .Jsr = OC_Curr_Gh, .Bz = cmbdjbz.Text, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh, .ZF_state = YwDj_Zt.YXDJ, .cz_bz = ""}
        ' OrElse means the customer's totals change only after Skd_Add has returned a document
        ' number. A failure of either call returns False before any 批发总表 row is touched.
        If Skd_Add(ZB, MX.ToArray) = "" OrElse Not New Class_Kh().Kh_Je_Chg(Bh, 0, Hj, 0, 0) Then Return False
        For Each M As _DJStruct_Skd_mx In MX
            ' Each paid document gets 已收款 raised and 应收款 lowered by the same amount, so its 欠款金额
            ' drops by what was paid.
            CNmain.RunSql_Para("update 批发总表 set 已收款=已收款+?,应收款=应收款-? where 单据编号=?", M.Bcskje, M.Bcskje, M.Ywlx_djbh)
        Next
        Return True
    End Function
End Class

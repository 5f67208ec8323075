Option Compare Text

''' <summary>
''' 预收款单: money a customer pays in advance (Frm_Yk_Dj). Saving writes the 收款单 (单据类型
''' 预收款单) with its line and 出入金记录, and adds the amount to the customer's 总预收, so what the
''' customer owes drops by it.
''' </summary>
Public Class frmsk_ys
    Inherits Frm_Yk_Dj

    Public WithEvents Uc_kh1 As New Uc_kh

    ''' <summary>Check_Qx_Flag: the employee must hold 销售收款, else the window closes.</summary>
    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        Init_Yk("预收款单", New Dj_Dw(Uc_kh1), "预收金额", "应收账款", "销售收款", Check_Qx_Flag)
    End Sub

    Protected Overrides ReadOnly Property Djtype As String
        Get
            Return YwDj_Type.Yskd
        End Get
    End Property

    Protected Overrides ReadOnly Property Prn_File As String
        Get
            Return LOC_Str_PrnFile_yskd
        End Get
    End Property

    Protected Overrides Function Dw_Qk(ByVal Bh As String) As Decimal
        Return OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select 总金额-总收款-总预收-总去零 from 客户信息 where 客户编号=?", Bh))
    End Function

    Protected Overrides Function Dj_Add(ByVal Djbh As String, ByVal Bh As String, ByVal Je As Decimal) As Boolean
        Dim ZB As New _DJStruct_Skd_ZB With {.djbh = Djbh, .Rq = DTPrq.Value, .DjType = YwDj_Type.Yskd, .DjType_djbh = Djbh, .DwType = YwDj_DwType.Kh, .DwType_Dwbh = Bh,
            .DjJe = Je, .Skje = Je, .Jsfs = cmbjsfs.Text, .Jsr = OC_Curr_Gh, .Bz = cmbdjbz.Text, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh, .ZF_state = YwDj_Zt.YXDJ, .cz_bz = ""}
        Dim MX As New _DJStruct_Skd_mx With {.Xh = 1, .Rq = ZB.Rq, .Skqx = "", .Zje = Je, .Bcskje = Je, .Ywlx = YwDj_Type.Yskd, .Ywlx_djbh = Djbh}
        Return Skd_Add(ZB, {MX}) <> "" AndAlso New Class_Kh().Kh_Je_Chg(Bh, 0, 0, Je, 0)
    End Function
End Class

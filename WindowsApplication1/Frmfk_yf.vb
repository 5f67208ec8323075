Option Compare Text

''' <summary>
''' 预付款单: money a supplier is paid in advance (Frm_Yk_Dj). Saving writes the 付款单 (单据类型
''' 预付款单) with its line and 出入金记录, and adds the amount to the supplier's 总预付, so what is
''' owed to the supplier drops by it.
''' </summary>
Public Class Frmfk_yf
    Inherits Frm_Yk_Dj

    Public WithEvents Uc_Gys1 As New Uc_Gys

    ''' <summary>Check_Qx_Flag: the employee must hold 采购付款, else the window closes.</summary>
    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        Init_Yk("预付款单", New Dj_Dw(Uc_Gys1), "预付金额", "应付账款", "采购付款", Check_Qx_Flag)
    End Sub

    Protected Overrides ReadOnly Property Djtype As String
        Get
            Return YwDj_Type.Yfkd
        End Get
    End Property

    Protected Overrides ReadOnly Property Prn_File As String
        Get
            Return LOC_Str_PrnFile_yfkd
        End Get
    End Property

    Protected Overrides Function Dw_Qk(ByVal Bh As String) As Decimal
        Return OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select 总金额-总付款-总预付-总去零 from 供应商信息 where 供应商编号=?", Bh))
    End Function

    Protected Overrides Function Dj_Add(ByVal Djbh As String, ByVal Bh As String, ByVal Je As Decimal) As Boolean
        Dim ZB As New _DJStruct_Fkd_ZB With {.djbh = Djbh, .Rq = DTPrq.Value, .DjType = YwDj_Type.Yfkd, .DjType_djbh = Djbh, .DwType = YwDj_DwType.Gys, .DwType_Dwbh = Bh,
            .DjJe = Je, .Fkje = Je, .Jsfs = cmbjsfs.Text, .Jsr = OC_Curr_Gh, .Bz = cmbdjbz.Text, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh, .ZF_state = YwDj_Zt.YXDJ, .cz_bz = ""}
        Dim MX As New _DJStruct_Fkd_mx With {.Xh = 1, .Rq = ZB.Rq, .Fkqx = "", .Zje = Je, .BcFkje = Je, .Ywlx = YwDj_Type.Yfkd, .Ywlx_djbh = Djbh}
        Return Fkd_Add(ZB, {MX}) <> "" AndAlso New Class_GYS().Gys_Je_Chg(Bh, 0, 0, Je, 0)
    End Function
End Class

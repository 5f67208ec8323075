Option Compare Text
Namespace HY_wxxcx
    ''' <summary>The members' mini program settings, read and written with the shared settings.</summary>
    Module mdl_wxxcx_hy_para
        Public Hy_wxxcx_online_all As Integer = 1, Hy_wxxcx_name As String = ""
        Public Hy_wxxcx_gsxx_dh As String = "", Hy_wxxcx_gsxx_sj As String = "", Hy_wxxcx_gsxx_lxr As String = "", Hy_wxxcx_gsxx_dz As String = ""
        Public Hy_wxxcx_gsxx_remark As String = "", Hy_wxxcx_ckname As String = ""
        Public Hy_wxxcx_kcsl_check As Integer = 0, Hy_wxxcx_disp_lbname As Integer = 1
        Public Hy_wxxcx_disp_kcbz_get_kcsl As Integer = 1, Hy_wxxcx_disp_kcbz_sp As Integer = 1, Hy_wxxcx_disp_kcsl_flag As Integer = 1
        Public Hy_wxxcx_newhy_lb As String = "", Hy_wxxcx_newhy_zk As Decimal = 1
        Public Hy_wxxcx_psmoney_ddje1 As Decimal = 0, Hy_wxxcx_psmoney_psje1 As Decimal = 0
        Public Hy_wxxcx_psmoney_ddje2 As Decimal = 0, Hy_wxxcx_psmoney_psje2 As Decimal = 0
        Public Hy_wxxcx_pay_mch_id As String = "", Hy_wxxcx_pay_key As String = ""
        Public Hy_wxxcx_pt_baoyou As Decimal = 1, Hy_wxxcx_disp_total_salenum As Decimal = 1
        Public Hy_wxxcx_chat_auto_update As Integer = 0, Hy_wxxcx_msgcent_list_auto_update As Integer = 0, Hy_wxxcx_order_list_auto_update As Integer = 0
    End Module
End Namespace

' Stand-in for the WeChat Pay and Alipay SDKs' settings (payment services). They hold the values
' that the settings give them; nothing here reaches a payment service.
Namespace WxPayAPI
    Public Class WxPayConfig
        Public Shared SUB_MCHID As String = "", Wxhyk_APPID As String = "", APPSECRET As String = ""
        Public Shared WXHYK_ACTIVE_DEFAULT_HYLB As String = "", WXHYK_ACTIVE_DEFAULT_JFS As Integer = 0
        Public Shared LOA_Int_Wx_hyk_use As Integer = 0, LOA_Str_Wx_http As String = ""
        Public Shared LOA_Int_Wx_Sale_Zs_Hyk As Integer = 0, LOA_Str_Wx_Sale_Zs_Hyk_Card_id As String = ""
        Public Shared LOA_Int_Wx_Sale_Zs_cash As Integer = 0
        Public Shared LOA_Sng_Wx_Sale_Zs_cash_Je_1 As Single = 0, LOA_Str_Wx_Sale_Zs_cash_Card_id_1 As String = ""
        Public Shared LOA_Sng_Wx_Sale_Zs_cash_Je_2 As Single = 0, LOA_Str_Wx_Sale_Zs_cash_Card_id_2 As String = ""
    End Class

    ''' <summary>
    ''' The WeChat member card and payment calls of the retail sale. The WeChat service is not
    ''' reachable from here and the member card needs the merchant account, which is refused: no
    ''' card is read or updated, and no WeChat payment gives a transaction number.
    ''' </summary>
    Partial Public Class WxPayApi
        Public Shared Wxzf_transaction_id As String = ""

        ''' <summary>Reads the member's class and points for the WeChat card ("before" / "after" a sale).</summary>
        Public Shared Sub WxHyk_Read_Hylb_AND_JF(ByVal Hykh As String, ByVal Mode As String)
        End Sub

        ''' <summary>Tells the WeChat card of a finished sale of Je (negative for a return).</summary>
        Public Shared Sub Wxhyk_Wxzf_JYWC_proc(ByVal Hykh As String, ByVal Je As Decimal)
        End Sub
    End Class
End Namespace

Namespace ZFB_config
    Public Class Config
        Public Shared sj_Zfbzh As String = ""
        ''' <summary>The Alipay trade number of the last Alipay payment; none is ever made here.</summary>
        Public Shared Zfbzf_TradeNo As String = ""
    End Class
End Namespace

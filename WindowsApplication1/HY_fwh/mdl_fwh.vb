Option Compare Text
Namespace HY_fwh
    ''' <summary>The service account's settings: its id, new members' class and the message templates.</summary>
    Module mdl_fwh
        Public fwh_id As String = "", fwh_newaddhy_default_lbmc As String = ""
        Public fwh_model_message_id_hycz As String = "", fwh_model_message_id_hyxf As String = ""
        Public fwh_model_message_id_hytk As String = "", fwh_model_message_id_hyjfchg As String = ""

        ''' <summary>
        ''' The service account's template messages to a member after a sale (消费), a return (退款)
        ''' and a change of points (积分变动). They go out through the WeChat platform with the
        ''' account's id and templates, which the refused merchant account never gives: nothing is sent.
        ''' </summary>
        Public Sub modelmessage_hyxf(ByVal Hykh As String, ByVal StoreName As String, ByVal Je As String, ByVal Djbh As String)
        End Sub

        Public Sub modelmessage_hytk(ByVal Hykh As String, ByVal StoreName As String, ByVal Je As String, ByVal Djbh As String)
        End Sub

        Public Sub modelmessage_hyjfchg(ByVal Hykh As String, ByVal StoreName As String, ByVal Sm As String, ByVal Jf As Long)
        End Sub
    End Module
End Namespace

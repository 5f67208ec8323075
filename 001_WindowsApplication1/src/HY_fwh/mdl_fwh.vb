Option Compare Text
Namespace HY_fwh
    ''' <summary>The service account's settings: its id, new members' class and the message templates.</summary>
    Module mdl_fwh
        Public fwh_id As String = "", fwh_newaddhy_default_lbmc As String = ""
        Public fwh_model_message_id_hycz As String = "", fwh_model_message_id_hyxf As String = ""
        Public fwh_model_message_id_hytk As String = "", fwh_model_message_id_hyjfchg As String = ""
    End Module
End Namespace

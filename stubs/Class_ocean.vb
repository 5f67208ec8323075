' Stand-in for Class_ocean, the vendor's merchant account and licence service (software id, lock
' state, mini program licence, payment parameters, picture quota, FTP account). It always refuses:
' the software is locked, no feature is enabled and no merchant number is given.
Public Class Class_ocean
    Public Shared SOFTID As String = ""
    Public Shared retval_is_lock As Integer = 1
    Public Shared retval_sjxcx_use_flag As Integer = 0
    Public Shared retval_maximgnum As Integer = 0

    ''' <summary>Gives no Alipay merchant number.</summary>
    Public Shared Sub zfbzf_read_para(ByVal softid As String, ByRef zfbzh As String)
        zfbzh = ""
    End Sub

    ''' <summary>Gives no WeChat Pay merchant number.</summary>
    Public Shared Sub wxzf_read_para(ByVal softid As String, ByRef sub_mchid As String)
        sub_mchid = ""
    End Sub

    ''' <summary>Sets no FTP account.</summary>
    Public Shared Sub Ftp_re_set()
    End Sub
End Class

Option Compare Text

Partial Module Mdl_读系统表
    ''' <summary>
    ''' Encrypts the text with Simple3Des keyed by pass_str; any exception gives an empty string
    ''' instead of being raised.
    ''' </summary>
    Public Function Str_EncryptData(ByVal 要加密锁字符串 As String) As String
        Try
            Dim des As New EncryptDataStr.Simple3Des(pass_str)
            '要加密的数据
            Dim message As String = 要加密锁字符串
            Return des.EncryptData(message)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Decrypts with the same Simple3Des key as Str_EncryptData; any exception gives an empty
    ''' string, so a failure looks the same as an empty result.
    ''' </summary>
    Public Function Str_DecryptData(ByVal 要解密的字符串 As String) As String
        Try
            Dim des As New EncryptDataStr.Simple3Des(pass_str)
            '要解密的数据
            Dim message As String = 要解密的字符串
            Return des.DecryptData(message)
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Module

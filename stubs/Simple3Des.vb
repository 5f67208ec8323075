' Stand-in for EncryptDataStr.Simple3Des, the code's string encryption. The code's hidden settings
' stay hidden: it encodes and decodes nothing, so Str_DecryptData gives "" and the code falls back
' to its built-in values.
Namespace Global.EncryptDataStr
    Public Class Simple3Des
        Public Sub New(ByVal key As String)
        End Sub

        Public Function EncryptData(ByVal plaintext As String) As String
            Throw New NotSupportedException("Simple3Des")
        End Function

        Public Function DecryptData(ByVal encryptedtext As String) As String
            Throw New NotSupportedException("Simple3Des")
        End Function
    End Class
End Namespace

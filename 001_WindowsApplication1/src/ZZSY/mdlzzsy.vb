Option Compare Text
Namespace ZZSY
    ''' <summary>Self-service checkout: whether it is in use and its picture.</summary>
    Module mdlzzsy
        Public Zzsy_use_flag As Boolean = False
        Public LOC_str_zzsy_pic As String = ""
    End Module
End Namespace

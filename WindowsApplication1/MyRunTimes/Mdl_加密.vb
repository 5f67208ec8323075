Option Compare Text
Namespace MyRunTimes
    Module Mdl_加密
        ''' <summary>The Access databases' password; the databases here have none.</summary>
        Public Mdb_Pass As String = ""
    End Module
End Namespace

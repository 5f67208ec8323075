Option Compare Text
Namespace MyTempSave
    ''' <summary>One row of a document kept in 临时单据 while it is being written.</summary>
    Public Structure _TempSave
        Public Djbh_RQ As String, dwmc As String, Ywlx As String, Ck As String
        Public RowNum As Integer, Spbh As String
        Public SL As Decimal, Dj As Decimal, ZK As Decimal
        Public TH_Flag As Boolean
    End Structure
End Namespace

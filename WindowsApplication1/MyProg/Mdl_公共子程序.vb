Option Compare Text
Imports WindowsApplication1.MyVal
Namespace MyProg
    ''' <summary>
    ''' The shared helpers. The OC_DbFiledVal_Ret_* readers turn a field's value, DBNull or Nothing
    ''' included, into a plain value: "" for text, 0 for numbers, OC_Min_Date for dates, False for
    ''' flags, and the same for a value that does not convert.
    ''' </summary>
    Partial Module Mdl_公共子程序
        Public Function OC_DbFiledVal_Ret_StrVal(ByVal FieldVal As Object) As String
            If IsDBNull(FieldVal) OrElse IsNothing(FieldVal) Then Return ""
            Return CStr(FieldVal)
        End Function

        Public Function OC_DbFiledVal_Ret_DecimalVal(ByVal FieldVal As Object) As Decimal
            If IsDBNull(FieldVal) OrElse IsNothing(FieldVal) Then Return 0
            If TypeOf FieldVal Is Boolean Then Return IIf(FieldVal, 1, 0)
            If Not IsNumeric(FieldVal) Then Return 0
            Return CDec(FieldVal)
        End Function

        Public Function OC_DbFiledVal_Ret_LongVal(ByVal FieldVal As Object) As Long
            Return CLng(OC_DbFiledVal_Ret_DecimalVal(FieldVal))
        End Function

        Public Function OC_DbFiledVal_Ret_IntegetVal(ByVal FieldVal As Object) As Integer
            Return CInt(OC_DbFiledVal_Ret_DecimalVal(FieldVal))
        End Function

        Public Function OC_DbFiledVal_Ret_BooleanVal(ByVal FieldVal As Object) As Boolean
            If IsDBNull(FieldVal) OrElse IsNothing(FieldVal) Then Return False
            If TypeOf FieldVal Is Boolean Then Return FieldVal
            If IsNumeric(FieldVal) Then Return CDec(FieldVal) <> 0
            Return CStr(FieldVal) = "True"
        End Function

        Public Function OC_DbFiledVal_Ret_DateVal(ByVal FieldVal As Object) As Date
            If IsDBNull(FieldVal) OrElse IsNothing(FieldVal) OrElse Not IsDate(FieldVal) Then Return OC_Min_Date
            Return CDate(FieldVal)
        End Function

        ''' <summary>Line breaks in a remark are kept in the database as the text \r\n.</summary>
        Public Function OC_Str_Rules_BZ_to_zy(ByVal Str As String) As String
            Return Str.Replace("\", "\\").Replace(vbCr, "\r").Replace(vbLf, "\n")
        End Function

        ''' <summary>Turns a remark read from the database back into its line breaks.</summary>
        Public Function OC_Str_Rules_BZ_to_char(ByVal Str As String) As String
            Return System.Text.RegularExpressions.Regex.Replace(Str, "\\[\\rn]", Function(m) If(m.Value = "\r", vbCr, If(m.Value = "\n", vbLf, "\")))
        End Function
    End Module
End Namespace

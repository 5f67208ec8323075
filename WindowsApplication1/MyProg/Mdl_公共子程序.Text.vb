Option Compare Text
Imports System.Text
Imports WindowsApplication1.MyVal

Namespace MyProg
    ''' <summary>
    ''' Text, number and date helpers that need no database: the input rule for typed text,
    ''' pinyin initials, amounts in Chinese capitals, margins, check digits and the default dates.
    ''' </summary>
    Partial Module Mdl_公共子程序

#Region " 文字规则 "
        ''' <summary>
        ''' The rule for text typed or imported into a field before it is stored, compared or put
        ''' into SQL: surrounding blanks are trimmed, line breaks and tabs are dropped, and the
        ''' quotes that break the code's SQL literals become the typographic quotes U+2019 and U+201D.
        ''' </summary>
        Public Function OC_Str_Rules(ByVal Str As String) As String
            If Str Is Nothing Then Return ""
            Str = Str.Replace(vbCr, "").Replace(vbLf, "").Replace(vbTab, "")
            Str = Str.Replace("'", ChrW(&H2019)).Replace("""", ChrW(&H201D))
            Return Str.Trim()
        End Function

        ''' <summary>
        ''' Old-version member card passwords are kept scrambled: each character is XORed with the
        ''' next value of VB's random sequence seeded by Rnd(-916). XOR again gives the plain text.
        ''' </summary>
        Public Function EDcode(ByVal CharString As String) As String
            Try
                If Len(CharString) = 0 Then Return ""
                Rnd(-916)
                Dim Ret As New StringBuilder
                For Each C As Char In CharString
                    Dim Mask As Integer = CInt(Int(256 * Rnd())) And 127
                    Ret.Append(Chr(Asc(C) Xor Mask))
                Next
                Return Ret.ToString
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>The next code after Bh: its trailing number plus 1 keeping its width ("A0099" → "A0100", "SP" → "SP1").</summary>
        Public Function OC_Bh_Add_1(ByVal Bh As String) As String
            Bh = Bh & ""
            Dim i As Integer = Bh.Length
            Do While i > 0 AndAlso Char.IsDigit(Bh(i - 1))
                i -= 1
            Loop
            Dim Head As String = Bh.Substring(0, i)
            Dim Num As String = Bh.Substring(i)
            If Num = "" Then Return Head & "1"
            Dim NewNum As String = (Decimal.Parse(Num) + 1).ToString
            Return Head & NewNum.PadLeft(Num.Length, "0"c)
        End Function

        ''' <summary>The EAN-13 check digit of the first 12 digits of Txm, as text; "" when those are not 12 digits.</summary>
        Public Function cmp_txm_12_to_13jym(ByVal Txm As String) As String
            Txm = Txm & ""
            If Txm.Length < 12 OrElse Not Txm.Substring(0, 12).All(Function(c) c >= "0"c And c <= "9"c) Then
                MsgBox("请先录入12位数字的编码！", MsgBoxStyle.Information)
                Return ""
            End If
            Dim Sum As Integer = 0
            For i As Integer = 0 To 11
                Dim d As Integer = AscW(Txm(i)) - AscW("0"c)
                ' Positions 2, 4 ... 12 (counted from 1) weigh 3.
                Sum += IIf(i Mod 2 = 1, d * 3, d)
            Next
            Return ((10 - Sum Mod 10) Mod 10).ToString
        End Function
#End Region

#Region " 拼音首字母 "
        ''' <summary>GB2312 codes where each initial's level-1 characters begin, A to Z (I, U and V have none).</summary>
        Private ReadOnly Py_Start_Code As Integer() = {&HB0A1, &HB0C5, &HB2C1, &HB4EE, &HB6EA, &HB7A2, &HB8C1, &HB9FE, &HBBF7, &HBBF7, &HBFA6, &HC0AC, &HC2E8, &HC4C3, &HC5B6, &HC5BE, &HC6DA, &HC8BB, &HC8F6, &HCBFA, &HCDDA, &HCDDA, &HCEF4, &HD1B9, &HD4D1, &HD7FA}
        Private Py_Encoding As Encoding = Nothing

        ''' <summary>
        ''' The pinyin initials of Text in capitals ("可口可乐500ml" → "KKKL500ML"): a GB2312 level-1
        ''' character gives its initial, letters and digits stay, anything else is left out.
        ''' </summary>
        Public Function Get_Py(ByVal Text As String) As String
            Dim Ret As New StringBuilder
            If Py_Encoding Is Nothing Then
                Try
                    Py_Encoding = Encoding.GetEncoding("GB2312")
                Catch ex As Exception
                    Py_Encoding = Encoding.ASCII
                End Try
            End If
            For Each C As Char In (Text & "")
                If C < ChrW(128) Then
                    If Char.IsLetterOrDigit(C) Then Ret.Append(Char.ToUpperInvariant(C))
                    Continue For
                End If
                Dim B() As Byte = Py_Encoding.GetBytes(C.ToString)
                If B.Length <> 2 Then Continue For
                Dim Code As Integer = CInt(B(0)) * 256 + B(1)
                If Code < Py_Start_Code(0) OrElse Code >= Py_Start_Code(25) Then Continue For
                For k As Integer = 25 To 0 Step -1
                    If Code >= Py_Start_Code(k) Then
                        Ret.Append(ChrW(AscW("A"c) + k))
                        Exit For
                    End If
                Next
            Next
            Return Ret.ToString
        End Function
#End Region

#Region " 金额 "
        ''' <summary>Gross margin rate: margin / amount (4 decimals), 0 when the amount is 0. DBNull counts as 0.</summary>
        Public Function Cmp_Mll(ByVal Je As Object, ByVal Mlje As Object) As Decimal
            Dim J As Decimal = OC_DbFiledVal_Ret_DecimalVal(Je)
            If J = 0 Then Return 0
            Return Math.Round(OC_DbFiledVal_Ret_DecimalVal(Mlje) / J, 4)
        End Function

        ''' <summary>An amount in Chinese capitals, rounded to fen: 1203.5 → "壹仟贰佰零叁元伍角整", 0 → "零元整", negatives start with 负.</summary>
        Public Function RMB_DX(ByVal Je As Decimal) As String
            Dim Digit() As String = {"零", "壹", "贰", "叁", "肆", "伍", "陆", "柒", "捌", "玖"}
            Dim Unit() As String = {"", "拾", "佰", "仟"}
            Dim Group() As String = {"", "万", "亿", "万亿"}
            Dim Neg As Boolean = Je < 0
            Je = Math.Round(Math.Abs(Je), 2, MidpointRounding.AwayFromZero)
            Dim Yuan As Decimal = Decimal.Truncate(Je)
            Dim Jiao As Integer = CInt(Decimal.Truncate((Je - Yuan) * 10))
            Dim Fen As Integer = CInt(Decimal.Truncate((Je - Yuan) * 100)) Mod 10
            Dim Ret As New StringBuilder
            If Yuan > 0 Then
                Dim S As String = Yuan.ToString("0")
                Dim Zero As Boolean = False
                For i As Integer = 0 To S.Length - 1
                    Dim Pos As Integer = S.Length - 1 - i
                    Dim d As Integer = AscW(S(i)) - AscW("0"c)
                    If d = 0 Then
                        Zero = True
                    Else
                        If Zero AndAlso Ret.Length > 0 Then Ret.Append(Digit(0))
                        Zero = False
                        Ret.Append(Digit(d)).Append(Unit(Pos Mod 4))
                    End If
                    ' A group of four digits ends: add its unit unless the whole group was zero.
                    If Pos Mod 4 = 0 AndAlso Pos > 0 Then
                        Dim GroupStart As Integer = Math.Max(0, i - 3)
                        If S.Substring(GroupStart, i - GroupStart + 1).Trim("0"c) <> "" Then Ret.Append(Group(Pos \ 4))
                    End If
                Next
                Ret.Append("元")
            End If
            If Jiao = 0 AndAlso Fen = 0 Then
                If Ret.Length = 0 Then Ret.Append("零元")
                Ret.Append("整")
            Else
                If Jiao > 0 Then
                    Ret.Append(Digit(Jiao)).Append("角")
                ElseIf Ret.Length > 0 Then
                    Ret.Append(Digit(0))
                End If
                If Fen > 0 Then Ret.Append(Digit(Fen)).Append("分") Else Ret.Append("整")
            End If
            Return IIf(Neg, "负", "") & Ret.ToString
        End Function
#End Region

#Region " 日期 "
        ''' <summary>Today at 00:00:00.</summary>
        Public Function Get_CurToday_DateAndTime000000() As Date
            Return Today
        End Function

        ''' <summary>Today at 23:59:59.</summary>
        Public Function Get_CurToday_DateAndTime235959() As Date
            Return Today.AddDays(1).AddSeconds(-1)
        End Function

        ''' <summary>The first day of last month at 00:00:00.</summary>
        Public Function Get_UpMonth_First_Date000000() As Date
            Return New Date(Today.Year, Today.Month, 1).AddMonths(-1)
        End Function

        ''' <summary>A report's default start: today less the 报表起始日期提前天数 setting, at 00:00:00.</summary>
        Public Function Get_ReportFind_Start_Date() As Date
            Return Today.AddDays(-LOC_Int_Report_StartDay_BeforeNum)
        End Function

        ''' <summary>A report's default end: today at 23:59:59.</summary>
        Public Function Get_ReportFind_End_Date() As Date
            Return Get_CurToday_DateAndTime235959()
        End Function
#End Region

    End Module
End Namespace

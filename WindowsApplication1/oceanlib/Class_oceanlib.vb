' Looks up and saves product records in a remote product library through url-encoded HTTP form
' posts. get_bk posts a barcode with the device serial and program kind, parses the JSON reply and
' copies each returned item into the instance's DataTable, whose columns the constructor defines.
' add_bk maps a Class_SP._SP onto the _spinfo shape and posts it for saving. Both send to
' ASHX.mdl_ashx.LOA_Str_splib, escape values with form_enc and branch on the reply's retval, which
' Option Compare Text compares without regard to case.
Option Compare Text

Namespace oceanlib
    Module Mdl_oceanlib
        ' The kind of program the library lookup names: "cs", the desktop program, as add_bk sends.
        Public check_softtype As String = "cs"
    End Module
    Public Class Class_oceanlib
        ''' <summary>
        ''' The constructor replaces this table with one holding the ten result columns. get_bk
        ''' returns this same object every time, so a table a caller kept from an earlier lookup is
        ''' cleared and refilled by the next successful one.
        ''' </summary>
        Dim Dt As DataTable = New DataTable
        ''' <summary>
        ''' Newtonsoft fills these fields by matching JSON property names, so they must keep the key
        ''' names of the reply's datalist items. Every field is a String, so numeric values such as
        ''' no need converting before use.
        ''' </summary>
        Structure _spinfo
            Dim no As String
            Dim id As String
            Dim txm As String
            Dim mc As String
            Dim lb As String
            Dim dw As String
            Dim dj As String
            Dim spjj As String
            Dim bk_cbs As String
            Dim bk_zz As String
            Dim bk_ys As String
            Dim bk_cbrq As String
            Dim cs_ggxh As String
            Dim cs_cd As String
            Dim cs_pp As String
        End Structure
        ''' <summary>
        ''' Columns are serial number (Integer), barcode, name, unit, unit price (Decimal),
        ''' spec/model, category, origin, brand and brief. get_bk writes to them by these exact
        ''' names, so renaming one here means renaming it there too.
        ''' </summary>
        Sub New()

            Dt = New DataTable
            Dt.Columns.Add("序号", GetType(Integer))
            Dt.Columns.Add("条形码", GetType(String))
            Dt.Columns.Add("品名", GetType(String))
            Dt.Columns.Add("单位", GetType(String))
            Dt.Columns.Add("单价", GetType(System.Decimal))
            Dt.Columns.Add("规格型号", GetType(String))

            Dt.Columns.Add("类别", GetType(String))
            Dt.Columns.Add("产地", GetType(String))
            Dt.Columns.Add("品牌", GetType(String))
            Dt.Columns.Add("简介", GetType(String))
        End Sub
        ''' <summary>
        ''' Returns Nothing when retval is "1", when retval is "2" (errmsg is then copied into
        ''' ret_errmsg), when the record count is zero or not numeric, and on any exception, in
        ''' which case ret_errmsg stays empty.
        ''' </summary>
        Function get_bk(ByVal txm As String, ByRef ret_errmsg As String) As DataTable
            ret_errmsg = ""
            Try
                ' This library id is fixed, while add_bk sends Class_ocean.SOFTID.
                Dim youxiao As String = "lib_testsoft_cs"
                Dim putstring As String = ""
                putstring = "opertype=api_libget_list"
                putstring = putstring + "&dogser=" + MyLiv.living.DOG_Serieal_NO
                putstring = putstring + "&libuid=" + youxiao
                putstring += "&softtype=" + oceanlib.check_softtype
                ' Of the values in this body, only the barcode goes through form_enc.
                putstring += "&txm=" + form_enc(txm)
                Dim request As System.Net.HttpWebRequest
                request = System.Net.WebRequest.Create(ASHX.mdl_ashx.LOA_Str_splib)
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                Dim encoding As New System.Text.UTF8Encoding()
                Dim bytedata As Byte() = encoding.GetBytes(putstring)
                ' The length is the UTF-8 byte count, not the character count, so a
                ' three-character Chinese value adds nine bytes.
                request.ContentLength = bytedata.Length
                Dim newstream As System.IO.Stream = request.GetRequestStream()
                newstream.Write(bytedata, 0, bytedata.Length)
                newstream.Close()
                Dim response As System.Net.HttpWebResponse = request.GetResponse
                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(response.GetResponseStream, System.Text.Encoding.UTF8)
                Dim test As String = sr.ReadToEnd
                sr.Close()
                response.Close()
                Debug.Print(test)
                Dim jo As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(test)
                ' A reply without retval or errmsg makes ToString fail on Nothing, and the Catch
                ' then returns Nothing.
                Dim retval As String = jo("retval").ToString
                Dim errmsg As String = jo("errmsg").ToString
                Dim num As Integer
                ' num stays 0 when retrecnum is missing-valued or not numeric, for example "abc",
                ' so that case ends in the num <= 0 branch.
                If IsNumeric(jo("retrecnum").ToString) Then
                    num = CInt(jo("retrecnum").ToString)
                End If
                If retval = "1" Then
                    get_bk = Nothing
                ElseIf retval = "2" Then
                    ret_errmsg = errmsg
                    get_bk = Nothing
                ElseIf num <= 0 Then
                    get_bk = Nothing
                Else
                    ' The number of rows comes from the datalist length; retrecnum only decides
                    ' whether this branch runs.
                    Dim spclassLIST As List(Of _spinfo) = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of _spinfo))(jo("datalist").ToString())
                    Dim spcount As Integer = spclassLIST.Count

                    ' Cleared first so rows from a previous lookup do not remain beside the new
                    ' ones.
                    Dt.Clear()
                    Dim li As Integer = 0
                    For li = 0 To spcount - 1
                        Dim row As DataRow = Dt.NewRow()
                        ' A non-numeric no makes CInt throw, and the call then returns Nothing,
                        ' leaving Dt cleared and only partly filled.
                        row("序号") = CInt(spclassLIST(li).no)
                        row("条形码") = spclassLIST(li).txm
                        row("品名") = spclassLIST(li).mc
                        row("单位") = spclassLIST(li).dw
                        row("单价") = spclassLIST(li).dj
                        row("规格型号") = spclassLIST(li).cs_ggxh
                        row("类别") = spclassLIST(li).lb
                        row("产地") = spclassLIST(li).cs_cd
                        row("品牌") = spclassLIST(li).cs_pp
                        row("简介") = spclassLIST(li).spjj
                        Dt.Rows.Add(row)
                    Next
                    get_bk = Dt
                End If
            Catch ex As Exception
                get_bk = Nothing

            End Try
        End Function
        ''' <summary>
        ''' Returns True only when the reply's retval is "0". It returns False when neither code
        ''' qualifies, for any other retval and on any exception.
        ''' </summary>
        Function add_bk(ByVal SPxx As Class_SP._SP) As Boolean
            Try
                Dim spinfo As _spinfo
                ' These values become the strings "0" and "1" and are not posted.
                spinfo.id = 0
                spinfo.no = 1
                ' And evaluates both sides, so a Txm of Nothing throws here and the method returns
                ' False. Example: Txm "12345" is too short, so a 13-digit Spbh is used instead.
                If SPxx.Txm.Length >= 10 And IsNumeric(SPxx.Txm) Then
                    spinfo.txm = SPxx.Txm
                ElseIf SPxx.Spbh.Length >= 10 And IsNumeric(SPxx.Spbh) Then
                    spinfo.txm = SPxx.Spbh
                Else
                    Return False
                End If
                spinfo.mc = SPxx.Spmc
                spinfo.lb = SPxx.Lb
                spinfo.dw = SPxx.Dw
                spinfo.dj = SPxx.Lsj.ToString
                spinfo.spjj = SPxx.SPjj
                ' A 150-character brief is posted as its first 120 characters. A brief of Nothing
                ' throws here and ends in False.
                If spinfo.spjj.Length > 120 Then
                    spinfo.spjj = spinfo.spjj.Substring(0, 120)
                End If
                spinfo.bk_cbs = ""
                spinfo.bk_zz = ""
                spinfo.bk_ys = ""
                spinfo.bk_cbrq = ""
                spinfo.cs_ggxh = SPxx.Ggxh
                spinfo.cs_cd = SPxx.Cd
                spinfo.cs_pp = SPxx.Pp

                Dim putstring As String = ""
                putstring = "opertype=api_libsave"
                putstring = putstring + "&dogser=" + MyLiv.living.DOG_Serieal_NO
                ' softtype is sent as the literal "cs" here rather than read from check_softtype.
                putstring = putstring + "&libuid=" + Class_ocean.SOFTID
                putstring += "&softtype=cs"
                putstring += "&txm=" + form_enc(spinfo.txm)
                putstring += "&mc=" + form_enc(spinfo.mc)
                putstring += "&lb=" + form_enc(spinfo.lb)
                putstring += "&dw=" + form_enc(spinfo.dw)
                putstring += "&dj=" + form_enc(spinfo.dj)
                putstring += "&spjj=" + form_enc(spinfo.spjj)
                putstring += "&bk_cbs=" + spinfo.bk_cbs
                putstring += "&bk_zz=" + spinfo.bk_zz
                putstring += "&bk_ys=" + spinfo.bk_ys
                putstring += "&bk_cbrq=" + spinfo.bk_cbrq
                putstring += "&cs_ggxh=" + form_enc(spinfo.cs_ggxh)
                putstring += "&cs_cd=" + form_enc(spinfo.cs_cd)
                putstring += "&cs_pp=" + form_enc(spinfo.cs_pp)
                Dim request As System.Net.HttpWebRequest
                request = System.Net.WebRequest.Create(ASHX.mdl_ashx.LOA_Str_splib)
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                Dim encoding As New System.Text.UTF8Encoding()
                Dim bytedata As Byte() = encoding.GetBytes(putstring)
                request.ContentLength = bytedata.Length
                Dim newstream As System.IO.Stream = request.GetRequestStream()
                newstream.Write(bytedata, 0, bytedata.Length)
                newstream.Close()
                Dim response As System.Net.HttpWebResponse = request.GetResponse
                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(response.GetResponseStream, System.Text.Encoding.UTF8)
                Dim test As String = sr.ReadToEnd
                sr.Close()
                response.Close()
                Debug.Print(test)
                Dim jo As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(test)
                Dim retval As String = jo("retval").ToString
                If retval = "0" Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception

                Return False
            End Try
        End Function

        ''' <summary>
        ''' Nothing becomes empty, and other values are percent-encoded as UTF-8, so "a b&amp;c"
        ''' becomes "a%20b%26c" and an &amp; or = inside a value cannot split the form fields.
        ''' </summary>
        Private Function form_enc(ByVal s As String) As String
            If s Is Nothing Then Return ""
            Return Uri.EscapeDataString(s)
        End Function


    End Class
End Namespace

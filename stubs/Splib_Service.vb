' Stand-in for the vendor's cloud product library service (splib.ashx), which oceanlib.Class_oceanlib
' posts to: get_bk looks a barcode up (opertype=api_libget_list), add_bk uploads a product
' (opertype=api_libsave). A small HTTP server on 127.0.0.1 at a free port, over its own data file (a
' JSON array of the library's products, the fields of oceanlib's _spinfo). Whoever starts it points
' ASHX.mdl_ashx.LOA_Str_splib at its Url. Lookups are answered for any caller; an upload needs the
' dongle's serial number (dogser) and the software's id (libuid), and is refused without them.
Option Compare Text
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json.Linq

Public Class Splib_Service
    Inherits Loopback_Json_Service
    Private ReadOnly Data_File As String
    Private Shared ReadOnly Fields() As String = {"txm", "mc", "lb", "dw", "dj", "spjj", "bk_cbs", "bk_zz", "bk_ys", "bk_cbrq", "cs_ggxh", "cs_cd", "cs_pp"}

    Public Sub New(ByVal Data_File As String)
        MyBase.New("xcx", "splib.ashx")
        Me.Data_File = Data_File
    End Sub

    Protected Overrides Function Answer(ByVal Request As HttpListenerRequest, ByVal Response As HttpListenerResponse) As JObject
        Dim Body As String
        Using Rd As New StreamReader(Request.InputStream, Text.Encoding.UTF8)
            Body = Rd.ReadToEnd
        End Using
        Dim Para As Specialized.NameValueCollection = Web.HttpUtility.ParseQueryString(Body, Text.Encoding.UTF8)
        Select Case Para("opertype")
            Case "api_libget_list"
                Return Get_List(Para)
            Case "api_libsave"
                Return Save(Para)
            Case Else
                Return Reply("2", "不支持的操作：" & Para("opertype"))
        End Select
    End Function

    Private Function Read_Items() As JArray
        If Not File.Exists(Data_File) Then Return New JArray
        Return JArray.Parse(File.ReadAllText(Data_File, Text.Encoding.UTF8))
    End Function

    Private Shared Function Reply(ByVal Retval As String, ByVal Errmsg As String, Optional ByVal List As JArray = Nothing) As JObject
        If List Is Nothing Then List = New JArray
        Return New JObject(New JProperty("retval", Retval), New JProperty("errmsg", Errmsg),
                           New JProperty("retrecnum", List.Count.ToString), New JProperty("datalist", List))
    End Function

    ''' <summary>The library's products with the barcode asked for, numbered from 1; retval 1 when there are none.</summary>
    Private Function Get_List(ByVal Para As Specialized.NameValueCollection) As JObject
        If String.IsNullOrEmpty(Para("txm")) Then Return Reply("2", "条形码不能为空！")
        Dim List As New JArray
        For Each Item As JObject In Read_Items()
            If CStr(Item("txm")) <> Para("txm") Then Continue For
            Dim Found As New JObject(New JProperty("no", (List.Count + 1).ToString), New JProperty("id", (List.Count + 1).ToString))
            For Each F As String In Fields
                Found(F) = If(CStr(Item(F)), "")
            Next
            List.Add(Found)
        Next
        If List.Count = 0 Then Return Reply("1", "资料库中没有此条码的商品。")
        Return Reply("0", "", List)
    End Function

    ''' <summary>Adds the product, or replaces the one with its barcode; refused without dongle serial and software id.</summary>
    Private Function Save(ByVal Para As Specialized.NameValueCollection) As JObject
        If String.IsNullOrEmpty(Para("dogser")) Then Return Reply("2", "没有加密狗序列号，不能上传商品资料！")
        If String.IsNullOrEmpty(Para("libuid")) Then Return Reply("2", "软件没有注册，不能上传商品资料！")
        If String.IsNullOrEmpty(Para("txm")) Then Return Reply("2", "条形码不能为空！")
        Dim Items As JArray = Read_Items()
        For Each Item As JObject In Items.ToList()
            If CStr(Item("txm")) = Para("txm") Then Item.Remove()
        Next
        Dim Added As New JObject
        For Each F As String In Fields
            Added(F) = If(Para(F), "")
        Next
        Items.Add(Added)
        File.WriteAllText(Data_File, Items.ToString, Text.Encoding.UTF8)
        Return Reply("0", "")
    End Function
End Class

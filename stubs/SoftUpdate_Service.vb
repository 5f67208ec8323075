' Stand-in for the vendor's software update server, which FrmSet_SoftUpdate asks for the newest
' release (GET ?opertype=get_newver&ver=<running version>, answer JSON ver, url, remark). A small
' HTTP server on 127.0.0.1 at a free port over its own list of releases; it holds only the release
' given to it (by default the running program's own version), so it never has anything newer.
' Whoever starts it puts its Url in the settings (软件更新地址).
Option Compare Text
Imports System.Net
Imports Newtonsoft.Json.Linq

Public Class SoftUpdate_Service
    Inherits Loopback_Json_Service
    Private ReadOnly Releases As New List(Of Version)

    Public Sub New(Optional ByVal Release As Version = Nothing)
        MyBase.New("update", "softupdate.ashx")
        Releases.Add(If(Release, My.Application.Info.Version))
    End Sub

    Protected Overrides Function Answer(ByVal Request As HttpListenerRequest, ByVal Response As HttpListenerResponse) As JObject
        Dim Ret As New JObject
        If Request.QueryString("opertype") = "get_newver" Then
            Dim Newest As Version = Releases.Max
            Ret("ver") = Newest.ToString
            Ret("url") = Url.Replace("softupdate.ashx", "setup_" & Newest.ToString & ".exe")
            Ret("remark") = ""
        Else
            Response.StatusCode = 400
        End If
        Return Ret
    End Function
End Class

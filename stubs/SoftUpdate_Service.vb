' Stand-in for the vendor's software update server, which FrmSet_SoftUpdate asks for the newest
' release (GET ?opertype=get_newver&ver=<running version>, answer JSON ver, url, remark). A small
' HTTP server on 127.0.0.1 at a free port over its own list of releases; it holds only the release
' given to it (by default the running program's own version), so it never has anything newer.
' Whoever starts it puts its Url in the settings (软件更新地址).
Option Compare Text
Imports System.Net
Imports Newtonsoft.Json.Linq

Public Class SoftUpdate_Service
    Implements IDisposable
    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Releases As New List(Of Version)
    ''' <summary>The address to put in the settings' 软件更新地址.</summary>
    Public ReadOnly Url As String

    Public Sub New(Optional ByVal Release As Version = Nothing)
        Releases.Add(If(Release, My.Application.Info.Version))
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/update/")
        Url = "http://127.0.0.1:" & Port & "/update/softupdate.ashx"
        Listener.Start()
        Dim Worker As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        Worker.Start()
    End Sub

    Private Sub Serve()
        While Listener.IsListening
            Dim Ctx As HttpListenerContext
            Try
                Ctx = Listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim Ret As New JObject
            If Ctx.Request.QueryString("opertype") = "get_newver" Then
                Dim Newest As Version = Releases.Max
                Ret("ver") = Newest.ToString
                Ret("url") = Url.Replace("softupdate.ashx", "setup_" & Newest.ToString & ".exe")
                Ret("remark") = ""
            Else
                Ctx.Response.StatusCode = 400
            End If
            Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes(Ret.ToString)
            Ctx.Response.ContentType = "application/json; charset=utf-8"
            Ctx.Response.ContentLength64 = Bytes.Length
            Ctx.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Ctx.Response.Close()
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class

' What the stand-ins for the vendor's web services (stubs/SoftUpdate_Service, stubs/Splib_Service)
' share: a small HTTP server on 127.0.0.1 at a free port, answering each request on a background
' thread with the JSON that the service makes of it, until disposed.
Option Compare Text
Imports System.Net
Imports Newtonsoft.Json.Linq

Public MustInherit Class Loopback_Json_Service
    Implements IDisposable
    Private ReadOnly Listener As New HttpListener
    ''' <summary>The address of the service's page.</summary>
    Public ReadOnly Url As String

    ''' <summary>Starts serving http://127.0.0.1:port/Folder/; Url is its page Page.</summary>
    Protected Sub New(ByVal Folder As String, ByVal Page As String)
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/" & Folder & "/")
        Url = "http://127.0.0.1:" & Port & "/" & Folder & "/" & Page
        Listener.Start()
        Dim Worker As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        Worker.Start()
    End Sub

    ''' <summary>The JSON answer to Request (Response for its status code), made one request at a time.</summary>
    Protected MustOverride Function Answer(ByVal Request As HttpListenerRequest, ByVal Response As HttpListenerResponse) As JObject

    Private Sub Serve()
        While Listener.IsListening
            Dim Ctx As HttpListenerContext
            Try
                Ctx = Listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim Ret As JObject
            SyncLock Listener
                Ret = Answer(Ctx.Request, Ctx.Response)
            End SyncLock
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

' Stand-in for System.IO.Ports.SerialPort (the DaHua scale's port, the pole display, the cash
' drawer). Mono's own cannot be used here: it never raises DataReceived (the scale's reply is only
' read in that event), and on current Linux kernels its Open fails on a pseudo-terminal (its
' DTR/RTS ioctl is refused). This one opens the device through libc, sets it raw at the baud rate,
' reads it on a thread of its own and raises DataReceived as the real port does. Called members only.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Threading

Namespace Global.System.IO.Ports
    ''' <summary>
    ''' Open hands the open descriptor to a background reader that polls it every 20 ms and fills a
    ''' byte queue; BytesToRead, ReadByte and DiscardInBuffer share that queue under one lock. Close
    ''' resets the descriptor under the same lock, so the reader leaves its loop on its next pass.
    ''' Write stays on the caller's thread, retrying every 10 ms until every byte is written or
    ''' WriteTimeout has passed.
    ''' </summary>
    Public Class SerialPort
        Inherits Component

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property DataBits As Integer = 8
        Public Property StopBits As Global.System.IO.Ports.StopBits = Global.System.IO.Ports.StopBits.One
        Public Property Parity As Global.System.IO.Ports.Parity = Global.System.IO.Ports.Parity.None
        Public Property WriteTimeout As Integer = -1
        ''' <summary>Raised on a thread of its own when bytes have come, one at a time; e is Nothing.</summary>
        Public Event DataReceived As SerialDataReceivedEventHandler

        Private Fd As Integer = -1
        Private ReadOnly Lock As New Object
        Private ReadOnly Received As New Queue(Of Byte)
        Private Reader As Thread
        Private In_Event As Boolean

        Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100, O_NONBLOCK As Integer = &H800
        <DllImport("libc", EntryPoint:="open", SetLastError:=True)> Private Shared Function Sys_open(ByVal path As String, ByVal flags As Integer) As Integer
        End Function
        <DllImport("libc", EntryPoint:="close")> Private Shared Function Sys_close(ByVal fd As Integer) As Integer
        End Function
        <DllImport("libc", EntryPoint:="read", SetLastError:=True)> Private Shared Function Sys_read(ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
        End Function
        <DllImport("libc", EntryPoint:="write", SetLastError:=True)> Private Shared Function Sys_write(ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
        End Function
        <DllImport("libc")> Private Shared Function tcgetattr(ByVal fd As Integer, ByVal termios() As Byte) As Integer
        End Function
        <DllImport("libc")> Private Shared Function tcsetattr(ByVal fd As Integer, ByVal action As Integer, ByVal termios() As Byte) As Integer
        End Function
        <DllImport("libc")> Private Shared Sub cfmakeraw(ByVal termios() As Byte)
        End Sub
        <DllImport("libc")> Private Shared Function cfsetspeed(ByVal termios() As Byte, ByVal speed As UInteger) As Integer
        End Function

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub New(ByVal portName As String, ByVal baudRate As Integer, ByVal parity As Global.System.IO.Ports.Parity, ByVal dataBits As Integer, ByVal stopBits As Global.System.IO.Ports.StopBits)
            Me.PortName = portName : Me.BaudRate = baudRate : Me.Parity = parity : Me.DataBits = dataBits : Me.StopBits = stopBits
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Fd >= 0
            End Get
        End Property

        ''' <summary>Opens the device named PortName (a port that does not exist throws IOException), raw, 8 bits, at BaudRate.</summary>
        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            Dim f As Integer = Sys_open(PortName, O_RDWR Or O_NOCTTY Or O_NONBLOCK)
            If f < 0 Then Throw New IOException("The port '" & PortName & "' does not exist or cannot be opened (errno " & Marshal.GetLastWin32Error() & ").")
            Dim T(63) As Byte
            If tcgetattr(f, T) = 0 Then
                cfmakeraw(T)
                cfsetspeed(T, CUInt(BaudRate))
                ' DataBits, Parity and StopBits are never applied to the device, unlike .NET,
                ' whose Open sets them on the port; cfmakeraw leaves 8 data bits and no parity
                ' whatever those properties hold.
                tcsetattr(f, 0, T)
            End If
            Received.Clear()
            Fd = f
            Reader = New Thread(AddressOf Read_Loop) With {.IsBackground = True}
            Reader.Start()
        End Sub

        Public Sub Close()
            SyncLock Lock
                If Fd < 0 Then Exit Sub
                Sys_close(Fd)
                Fd = -1
            End SyncLock
            If Reader IsNot Nothing AndAlso Reader IsNot Thread.CurrentThread Then Reader.Join(1000)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>Takes what the device sends into the buffer, and raises DataReceived while none is being handled.</summary>
        Private Sub Read_Loop()
            Dim Buf(255) As Byte
            Do
                Dim n As Integer
                SyncLock Lock
                    If Fd < 0 Then Exit Do
                    n = Sys_read(Fd, Buf, New IntPtr(Buf.Length)).ToInt32
                    If n > 0 Then
                        For i As Integer = 0 To n - 1
                            Received.Enqueue(Buf(i))
                        Next
                    End If
                    If Received.Count > 0 And Not In_Event Then
                        In_Event = True
                        ThreadPool.QueueUserWorkItem(Sub()
                                                         Try
                                                             RaiseEvent DataReceived(Me, Nothing)
                                                         Finally
                                                             In_Event = False
                                                         End Try
                                                     End Sub)
                    End If
                End SyncLock
                If n <= 0 Then Thread.Sleep(20)
            Loop
        End Sub

        Private Sub Check_Open()
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                Check_Open()
                SyncLock Lock
                    Return Received.Count
                End SyncLock
            End Get
        End Property

        ''' <summary>The next byte received, waiting for one if none has come.</summary>
        Public Function ReadByte() As Integer
            Do
                Check_Open()
                SyncLock Lock
                    If Received.Count > 0 Then Return Received.Dequeue()
                End SyncLock
                Thread.Sleep(10)
            Loop
        End Function

        Public Sub DiscardInBuffer()
            Check_Open()
            SyncLock Lock
                Received.Clear()
            End SyncLock
        End Sub

        Public Sub Write(ByVal text As String)
            Dim Data() As Byte = Global.System.Text.Encoding.ASCII.GetBytes(text)
            Write(Data, 0, Data.Length)
        End Sub

        Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            Check_Open()
            Dim Data(count - 1) As Byte
            Array.Copy(buffer, offset, Data, 0, count)
            Dim Done As Integer = 0
            Dim Until As Date = Now.AddMilliseconds(If(WriteTimeout < 0, Integer.MaxValue, WriteTimeout))
            Do While Done < count
                Dim Rest(count - Done - 1) As Byte
                Array.Copy(Data, Done, Rest, 0, Rest.Length)
                Dim n As Integer = Sys_write(Fd, Rest, New IntPtr(Rest.Length)).ToInt32
                If n > 0 Then
                    Done += n
                ElseIf Now > Until Then
                    Throw New TimeoutException("The write timed out.")
                Else
                    Thread.Sleep(10)
                End If
            Loop
        End Sub
    End Class
End Namespace

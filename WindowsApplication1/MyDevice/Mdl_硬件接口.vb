Option Compare Text
' 硬件接口 — the device interface. The customer pole display (客显) is a serial device: its bytes go
' to the port set in 客显端口 through System.IO.Ports.SerialPort, as the real display expects them.
' With no display attached (no such port, port busy) nothing is shown and the sale goes on.

Imports System.IO.Ports
Imports System.Text

Namespace MyDevice
    Module Mdl_硬件接口

        ''' <summary>
        ''' Shows the sale on the customer display when 使用客显 is on. Disp_Type "商品" shows the
        ''' item's price Dj (or the running total Hjje when 客显显示方式 does not ask for each item's
        ''' price), "总计" the total Hjje, "找零" the change Zlje. A "单行" display (客显类型 单行11位)
        ''' shows the amount with its 单价/总计/找零 light; a two-line display shows the text on the
        ''' first line (the item's name Spmc, or the word) and the amount on the second.
        ''' </summary>
        Public Sub Pd_Disp(ByVal Disp_Type As String, ByVal Spmc As String, ByVal Dj As Decimal, ByVal Hjje As Decimal, Optional ByVal Zlje As Decimal = 0)
            If LOC_Int_pd_use <> 1 Then Exit Sub
            Try
                Dim Je As Decimal, Light As Char, Line1 As String
                Select Case Disp_Type
                    Case "商品"
                        If LOC_Str_pd_dispmode.Contains("单价") Then
                            Je = Dj : Light = "1"c : Line1 = Spmc
                        Else
                            Je = Hjje : Light = "2"c : Line1 = "总计"
                        End If
                    Case "找零"
                        Je = Zlje : Light = "4"c : Line1 = "找零"
                    Case Else
                        Je = Hjje : Light = "2"c : Line1 = "总计"
                End Select
                Pd_Send(Pd_Bytes(LOC_Str_pd_type, Light, If(Line1, ""), Je.ToString("0.00")))
            Catch ex As Exception
                ' The display is only an aid to the customer: a missing or busy port is ignored.
            End Try
        End Sub

        ''' <summary>
        ''' The display's command bytes. Single-line LED displays: ESC @ (reset), ESC s n (light
        ''' n: 1 单价, 2 总计, 3 收款, 4 找零), ESC Q A amount CR. Two-line displays: form feed
        ''' (clear), ESC Q A line 1 CR, ESC Q B line 2 CR, text in GB2312.
        ''' </summary>
        Private Function Pd_Bytes(ByVal Pd_Type As String, ByVal Light As Char, ByVal Line1 As String, ByVal Amount As String) As Byte()
            Const ESC As Char = ChrW(27)
            Dim Cmd As String
            If Pd_Type.Contains("单行") Then
                Cmd = ESC & "@" & ESC & "s" & Light & ESC & "QA" & Amount & vbCr
                Return Encoding.ASCII.GetBytes(Cmd)
            End If
            Cmd = ChrW(12) & ESC & "QA" & Line1 & vbCr & ESC & "QB" & Amount & vbCr
            Dim Enc As Encoding
            Try
                Enc = Encoding.GetEncoding(936)
            Catch ex As Exception
                Enc = Encoding.Default
            End Try
            Return Enc.GetBytes(Cmd)
        End Function

        ''' <summary>
        ''' Writes the bytes to the display's port (客显端口, e.g. com1 or /dev/ttyS0) at 2400 baud,
        ''' 8N1. A port that exists but takes no line settings (a pseudo-terminal standing in for the
        ''' display) gets the bytes written to it directly.
        ''' </summary>
        Private Sub Pd_Send(ByVal Data() As Byte)
            Try
                Using Port As New SerialPort(LOC_Str_pd_port, 2400, Parity.None, 8, StopBits.One)
                    Port.WriteTimeout = 500
                    Port.Open()
                    Port.Write(Data, 0, Data.Length)
                End Using
            Catch ex As IO.IOException When IO.File.Exists(LOC_Str_pd_port)
                Using Dev As New IO.FileStream(LOC_Str_pd_port, IO.FileMode.Open, IO.FileAccess.Write)
                    Dev.Write(Data, 0, Data.Length)
                End Using
            End Try
        End Sub

        ''' <summary>
        ''' Opens the cash drawer: Kxzl is its command as byte values (e.g. "27,112,0,60,255", ESC p),
        ''' written to port Kxdk (a serial port such as com1, or a device such as lpt1 or /dev/usb/lp0).
        ''' The settings' default 指令1_适用接POS小票打印机 is ESC p for a drawer on the receipt printer.
        ''' With no drawer attached nothing happens.
        ''' </summary>
        Public Sub Qx_Open(ByVal Kxzl As String, ByVal Kxdk As String)
            Try
                If Kxzl.StartsWith("指令1") Then Kxzl = "27,112,0,60,255"
                Dim Data() As Byte = Kxzl.Split({","c, " "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) CByte(Val(s))).ToArray
                If Data.Length = 0 Then Exit Sub
                If Kxdk.ToUpper.StartsWith("COM") Then
                    Using Port As New SerialPort(Kxdk, 9600, Parity.None, 8, StopBits.One)
                        Port.WriteTimeout = 500
                        Port.Open()
                        Port.Write(Data, 0, Data.Length)
                    End Using
                Else
                    Using Dev As New IO.FileStream(Kxdk, IO.FileMode.Open, IO.FileAccess.Write)
                        Dev.Write(Data, 0, Data.Length)
                    End Using
                End If
            Catch ex As Exception
                ' No drawer on that port: the sale goes on.
            End Try
        End Sub

    End Module
End Namespace

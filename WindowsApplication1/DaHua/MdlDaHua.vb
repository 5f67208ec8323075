' Drives a serial-connected scale. Serial_Open first calls Serial_init to apply the port name and
' baud rate from the LOC_ settings with 8 data bits, no parity and one stop bit, and then opens
' the port. send_data writes a command. Receive_data waits briefly, reads the reply and decodes a
' decimal weight from fixed byte positions. The module-wide Prompt_Flag turns on step-by-step
' message boxes. Failures are always shown, except in Receive_data, which quietly returns 0.
Option Compare Text

Namespace DaHua
Module MdlDaHua
    ''' <summary>
    ''' Shared by every helper here. When True, each one reports its steps in a message box.
    ''' </summary>
    Public Prompt_Flag As Boolean = False

    ''' <summary>
    ''' Only sets port properties and never opens the port. Any exception, such as a bad port name,
    ''' shows a message and yields False.
    ''' </summary>
    Private Function Serial_init(ByRef SerialPort_Dahua As System.IO.Ports.SerialPort) As Boolean

        Try
            Dim PortName As String, Baudrate As Long
            PortName = LOC_Str_TaiChen_DaHua_PortName
            Baudrate = LOC_Int_TaiChen_DaHua_Baudrate
            '设置串口名称
            SerialPort_Dahua.PortName = PortName
            '设置波特率
            SerialPort_Dahua.BaudRate = Baudrate
            '设置数据位
            SerialPort_Dahua.DataBits = 8
            '设置停止位：1
            SerialPort_Dahua.StopBits = IO.Ports.StopBits.One
            '设置奇偶校验：无
            SerialPort_Dahua.Parity = IO.Ports.Parity.None
            If Prompt_Flag Then
                MessageBox.Show("串口初始化成功！")
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("连接称的串口初始化失败！" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns False only when Serial_init fails or Open throws. A port that is still closed after
    ''' Open still returns True.
    ''' </summary>
    Public Function Serial_Open(ByRef SerialPort_Dahua As System.IO.Ports.SerialPort) As Boolean
        Try
            'config1_打印端口
            If Serial_init(SerialPort_Dahua) = False Then
                Return False
            End If
            SerialPort_Dahua.Open()
            If SerialPort_Dahua.IsOpen = True Then
                If Prompt_Flag Then
                    MessageBox.Show("串口已打开！")
                End If
            Else
                If Prompt_Flag Then
                    MessageBox.Show("串口打开失败了！")
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("连接称的串口打开失败，请在【系统设置--外接设置】窗口检查端口设置是否正确！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    Public Function Serial_Close(ByRef SerialPort_Dahua As System.IO.Ports.SerialPort) As Boolean
        Try
            SerialPort_Dahua.Close()
            If SerialPort_Dahua.IsOpen = False Then
            End If
            If Prompt_Flag Then
                MessageBox.Show("串口关闭成功！")
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("串口关闭失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the string as is, with no terminator added. Any framing the scale expects must
    ''' already be in sendtext.
    ''' </summary>
    Public Function send_data(ByRef SerialPort_Dahua As System.IO.Ports.SerialPort, ByVal sendtext As String) As Boolean
        Try
            SerialPort_Dahua.Write(sendtext)
            If Prompt_Flag Then
                MessageBox.Show("发送了文字:" & sendtext)
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("发送失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when nothing is waiting, when the decoded text is not numeric, or on any
    ''' exception. A real zero reading looks the same to the caller.
    ''' </summary>
    Public Function Receive_data(ByRef SerialPort_Dahua As System.IO.Ports.SerialPort) As Decimal
        Dim bytes() As Byte
        Dim output As String = ""
        Try

            If Prompt_Flag Then
                MessageBox.Show("开始接收:")
            End If

            ' Gives the scale time to answer a preceding send_data before the buffer is checked.
            System.Threading.Thread.Sleep(100)
            If SerialPort_Dahua.BytesToRead > 0 Then
                ' ReDim n gives n+1 slots. If no further bytes arrive, the extra last slot stays
                ' 0.
                ReDim bytes(SerialPort_Dahua.BytesToRead)

                Dim b As Integer = SerialPort_Dahua.ReadByte
                bytes(0) = b

                ' The bound is read once, after the first byte is taken, so this reads the rest of
                ' what was waiting, up to the last slot of the array.
                For i As Integer = 1 To Math.Min(SerialPort_Dahua.BytesToRead, bytes.GetUpperBound(0))
                    b = SerialPort_Dahua.ReadByte
                    bytes(i) = b
                Next
                ' Drops anything that arrived after the count was taken, so the next call starts
                ' on a fresh reply.
                SerialPort_Dahua.DiscardInBuffer()

                Dim temp() As String
                temp = Split(BitConverter.ToString(bytes), "-", -1, CompareMethod.Text)
                Dim temp2(temp.Length - 1) As String

                ' Copies every hex pair except the last into temp2. The final array slot's pair is
                ' therefore never decoded.
                For i As Integer = 0 To temp.Length - 2
                    temp2(i) = temp(i)
                Next

                output = output & Join(temp2, " ")
                If Prompt_Flag Then
                    MessageBox.Show("接收到:" & output)
                End If

                Dim str() As String = output.Split(" ")
                Dim result As String = ""
                ' Example reply bytes 02 2B 30 31 2E 32 35 30: pair 3 "31" gives "1", pair 4 adds
                ' ".", and pairs 5–7 "32 35 30" give "250", so result is "1.250".
                For i As Integer = 0 To str.GetUpperBound(0)
                    Select Case i
                        Case 3
                            ' The second hex character of an ASCII digit byte (0x30–0x39) is the
                            ' digit itself.
                            result &= str(i).Substring(1, 1)
                        Case 4
                            result &= "."
                        Case 5, 6, 7
                            result &= str(i).Substring(1, 1)
                    End Select
                Next
                If IsNumeric(result) Then
                    Receive_data = result
                Else
                    Receive_data = 0
                End If
            Else
                If Prompt_Flag Then
                    MessageBox.Show("没有接收到返回值")
                End If
                Return 0
            End If
        Catch ex As Exception
            ' Any error ends here without a message, unlike the other helpers.
            Return 0
        End Try
    End Function

End Module
End Namespace

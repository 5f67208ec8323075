' Reads one weight through the native SensorDll functions: getweight opens the given serial port
' at the given baud rate, asks once for a reading, closes the port and parses the reply text.
Option Compare Text

Namespace TCDj
Module Mdl_TCDj
    Public Prompt_Flag As Boolean = False

    Delegate Sub SensorInfo(ByVal NetWeight As Double, ByVal Tare As Double, ByVal Grossweight As Double, ByVal Mode As Integer, ByVal DecimalDigit As Integer, ByVal UnitChar As Integer, ByVal OldAd As Integer, ByVal FilterAd As Integer, ByVal ZeroAd As Integer, ByVal WeightAd As Integer, ByVal flag As Integer)
    Delegate Sub IS1Info(ByVal status As String, ByVal sign As String, ByVal Weight As String, ByVal fUnit As String, ByVal flag As Integer)

    Public Declare Function __Open Lib "SensorDll.dll" (ByVal CommName As String, ByVal BaudRate As Integer) As Boolean
    Public Declare Function __Close Lib "SensorDll.dll" () As Boolean
    Public Declare Function __GetWeight Lib "SensorDll.dll" () As String

    Function getweight(ByVal _protname As String, ByVal _baudrate As Long) As Decimal
        Dim result_str As String = ""
        Dim ComPort As String = _protname
        Dim BaudRate As Long = _baudrate
        Dim open_flag = __Open(ComPort, BaudRate)

        If Not open_flag Then
            MessageBox.Show("通讯端口打开失败！")
            Return 0
        End If

        result_str = __GetWeight()
        If result_str = "" Then
            __Close()
            MessageBox.Show("读取重量失败！")
            Return 0
        End If
        __Close()
        ' The reply is split on commas and the third field is the weight, e.g. x,y,12.50 gives
        ' 12.50; fewer than three fields or a non-numeric third field gives 0, as do a failed open
        ' and an empty reply.
        Dim split_arr() As String = result_str.Split(",")
        If split_arr.GetLength(0) >= 3 Then
            Dim weight_str = split_arr(2)
            If IsNumeric(weight_str) Then
                Return CDec(weight_str)
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function
End Module
End Namespace

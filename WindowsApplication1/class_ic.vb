Option Compare Text
Imports System.Runtime.InteropServices

''' <summary>
''' The IC card (储值卡, table IC卡: 卡号, 金额) and its reader. The reader (明华 URF-R330, the
''' type, port and baud in the IC卡 settings) is reached through its driver mwrf32.dll: IC_init
''' opens it, IC_offline closes it. Where the driver or the reader is missing IC_init says so and
''' nothing is read from a card. The balance is kept in the database (Get_IC_kh_je_From_DB).
''' </summary>
Public Class class_ic
    <DllImport("mwrf32.dll")>
    Private Shared Function rf_init(ByVal port As Short, ByVal baud As Integer) As Integer
    End Function
    <DllImport("mwrf32.dll")>
    Private Shared Function rf_exit(ByVal icdev As Integer) As Short
    End Function

    ''' <summary>The open reader's handle (0 when none is open).</summary>
    Private Shared icdev As Integer = 0

    ''' <summary>
    ''' Connects to the reader set in the IC卡 settings. Returns "" when connected, else what went
    ''' wrong (shown first with Prompt_Flag).
    ''' </summary>
    Public Function IC_init(ByVal Prompt_Flag As Boolean) As String
        Dim Err As String = ""
        Try
            If icdev > 0 Then Return ""
            Dim h As Integer = rf_init(CShort(LOA_Int_IC_PortNO), LOA_Int_IC_Baud)
            If h <= 0 Then
                Err = "IC卡读卡器(" & LOA_Str_IC_ReaderType & ")连接失败，请检查读卡器的端口号(" & LOA_Int_IC_PortNO & ")和波特率(" & LOA_Int_IC_Baud & ")！"
            Else
                icdev = h
            End If
        Catch ex As Exception
            Err = "IC卡读卡器(" & LOA_Str_IC_ReaderType & ")连接失败，没有找到读卡器或它的驱动程序！" & vbCrLf & ex.Message
        End Try
        If Err <> "" AndAlso Prompt_Flag Then MessageBox.Show(Err)
        Return Err
    End Function

    ''' <summary>Disconnects the reader that IC_init opened.</summary>
    Public Sub IC_offline()
        Try
            If icdev > 0 Then rf_exit(icdev)
        Catch ex As Exception
        End Try
        icdev = 0
    End Sub

    ''' <summary>The balance (金额) of IC card Kh in table IC卡; 0 for an unknown card.</summary>
    Public Function Get_IC_kh_je_From_DB(ByVal Kh As String) As Decimal
        Try
            Return OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select 金额 from IC卡 where 卡号=?", Kh & ""))
        Catch ex As Exception
            MessageBox.Show("读取IC卡余额失败！" & vbCrLf & ex.Message)
            Return 0
        End Try
    End Function
End Class

Option Compare Text

''' <summary>
''' IC卡 (IC card) window. Only what the print settings (frmset_prn) use is here: Prn_Dj, which
''' prints an IC card top-up (IC卡充值单) with its template or, with Edit_Flag, opens a template in
''' the designer with the top-up's data registered.
''' </summary>
Public Class frmIC
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "IC卡"
    End Sub

    ''' <summary>
    ''' Prints the top-up of Czje onto card Kh (Knye: the card's balance after it) with the IC卡充值单
    ''' template on the printer PrinterName ("" lets the user pick); with Edit_Flag the template
    ''' FrxFilename (a bare name lies in the program's folder) opens in the designer instead.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Kh As String, ByVal Czje As Decimal, ByVal Knye As Decimal, ByVal Rq As Date, ByVal Jsfs As String, ByVal Gh As String, ByVal StoreName As String,
                      ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String)
        Try
            Dim Ds As New DataSet
            Dim Dt_Com As New DataTable With {.TableName = "公司信息"} : Ds.Tables.Add(Dt_Com)
            Dim Dt_Hz As New DataTable With {.TableName = "单据汇总"} : Ds.Tables.Add(Dt_Hz)
            Mdl_prn.Prn_Fill_Gsxx(Dt_Com)
            For Each V As String() In {New String() {"业务类型", YwDj_Type.ICcz}, New String() {"卡号", Kh}, New String() {"充值金额", Czje.ToString(LOA_Str_dj_xsd)},
                                       New String() {"充值金额_大写", RMB_DX(Czje)}, New String() {"卡内余额", Knye.ToString(LOA_Str_dj_xsd)}, New String() {"日期", Rq.ToString(OC_format_DateTime)},
                                       New String() {"结算方式", Jsfs}, New String() {"经手人", Gh}, New String() {"门店名称", StoreName}}
                Mdl_prn.Dt_Add_ColAndVal_Str(Dt_Hz, V(0), V(1))
            Next
            Dim Report As New FastReport.Report
            Report.RegisterData(Ds)
            If Edit_Flag Then
                Report.Load(IIf(IO.Path.GetFileName(FrxFilename) = FrxFilename, Application.StartupPath & "\" & FrxFilename, FrxFilename))
                Report.Design()
            Else
                Report.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_ickcz)
                Report.PrintSettings.Printer = PrinterName
                Report.PrintSettings.ShowDialog = (PrinterName = "")
                Report.Print()
            End If
        Catch ex As Exception
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        End Try
    End Sub
End Class

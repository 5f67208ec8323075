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
        Prn_Frx_Dj(LOC_Str_PrnFile_ickcz, PrinterName, Edit_Flag, FrxFilename,
                   Function() {New String() {"业务类型", YwDj_Type.ICcz}, New String() {"卡号", Kh}, New String() {"充值金额", Czje.ToString(LOA_Str_dj_xsd)},
                               New String() {"充值金额_大写", RMB_DX(Czje)}, New String() {"卡内余额", Knye.ToString(LOA_Str_dj_xsd)}, New String() {"日期", Rq.ToString(OC_format_DateTime)},
                               New String() {"结算方式", Jsfs}, New String() {"经手人", Gh}, New String() {"门店名称", StoreName}})
    End Sub
End Class

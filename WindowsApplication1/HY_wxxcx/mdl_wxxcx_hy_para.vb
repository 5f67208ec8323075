Option Compare Text
Namespace HY_wxxcx
    ''' <summary>The members' mini program settings, read and written with the shared settings.</summary>
    Module mdl_wxxcx_hy_para
        Public Hy_wxxcx_online_all As Integer = 1, Hy_wxxcx_name As String = ""
        Public Hy_wxxcx_gsxx_dh As String = "", Hy_wxxcx_gsxx_sj As String = "", Hy_wxxcx_gsxx_lxr As String = "", Hy_wxxcx_gsxx_dz As String = ""
        Public Hy_wxxcx_gsxx_remark As String = "", Hy_wxxcx_ckname As String = ""
        Public Hy_wxxcx_kcsl_check As Integer = 0, Hy_wxxcx_disp_lbname As Integer = 1
        Public Hy_wxxcx_disp_kcbz_get_kcsl As Integer = 1, Hy_wxxcx_disp_kcbz_sp As Integer = 1, Hy_wxxcx_disp_kcsl_flag As Integer = 1
        Public Hy_wxxcx_newhy_lb As String = "", Hy_wxxcx_newhy_zk As Decimal = 1
        Public Hy_wxxcx_psmoney_ddje1 As Decimal = 0, Hy_wxxcx_psmoney_psje1 As Decimal = 0
        Public Hy_wxxcx_psmoney_ddje2 As Decimal = 0, Hy_wxxcx_psmoney_psje2 As Decimal = 0
        Public Hy_wxxcx_pay_mch_id As String = "", Hy_wxxcx_pay_key As String = ""
        Public Hy_wxxcx_pt_baoyou As Decimal = 1, Hy_wxxcx_disp_total_salenum As Decimal = 1
        Public Hy_wxxcx_chat_auto_update As Integer = 0, Hy_wxxcx_msgcent_list_auto_update As Integer = 0, Hy_wxxcx_order_list_auto_update As Integer = 0

        ''' <summary>
        ''' The mini program order that the retail window writes as a sale (frmqt.wsc_proc): its
        ''' number, member, payment (微信 / 卡内余额) and total, the goods' amount, delivery fee and
        ''' merchant's reduction, the points and the voucher it used.
        ''' </summary>
        Public Structure _ORDER_INFO
            Dim djbh As String
            Dim hykh As String
            Dim paymode As String
            Dim totalmoney As Decimal
            Dim hjspssmoney As Decimal
            Dim psmoney As Decimal
            Dim sjdecmoney As Decimal
            Dim jf_use_num As Decimal
            Dim jf_dec_money As Decimal
            Dim sjdjj_use_code As String
            Dim sjdjj_dec_money As Decimal
        End Structure
        Public ORDER_INFO As _ORDER_INFO

        ''' <summary>The merchant account must allow the mini program (the same checks as frmreport_wxxcx).</summary>
        Private Function Check_wxxcx_use() As Boolean
            If Class_ocean.SOFTID = "" Then MessageBox.Show("请先在菜单【增值服务】--【设置商家编号】") : Return False
            If Class_ocean.retval_is_lock <> 0 Then MessageBox.Show("商家编号已被锁定,请联系管理员") : Return False
            If Class_ocean.retval_sjxcx_use_flag = 0 Then MessageBox.Show("您没有开启使用【商家版小程序】功能") : Return False
            Return True
        End Function

        ''' <summary>Asks the mini program service (ASHX wsc_http) for one of its answers about a product.</summary>
        Private Function Wsc_Ask(ByVal Action As String, ByVal Spbh As String) As Byte()
            Using Wc As New System.Net.WebClient
                Dim P As New System.Collections.Specialized.NameValueCollection
                P.Add("action", Action)
                P.Add("softid", Class_ocean.SOFTID)
                P.Add("spbh", Spbh)
                Return Wc.UploadValues(ASHX.mdl_ashx.wsc_http, P)
            End Using
        End Function

        ''' <summary>
        ''' 生成商品二维码(微商城): the service's QR code of the product's page, saved as
        ''' Save_Name.png in the output folder and opened. Returns the file, "" when refused or failed.
        ''' </summary>
        Public Function creatqrcode_goods(ByVal Spbh As String, ByVal Save_Name As String) As String
            If Check_wxxcx_use() = False Then Return ""
            Try
                Dim Data() As Byte = Wsc_Ask("creatqrcode_goods", Spbh)
                Dim Pic As Image
                Try
                    Pic = Image.FromStream(New IO.MemoryStream(Data))
                Catch ex As Exception
                    MessageBox.Show("生成商品二维码失败！" & vbCrLf & System.Text.Encoding.UTF8.GetString(Data))
                    Return ""
                End Try
                Dim F As String = Get_Output_Path() & "\" & Save_Name & ".png"
                Pic.Save(F, Imaging.ImageFormat.Png)
                Process.Start(F)
                Return F
            Catch ex As Exception
                MessageBox.Show("生成商品二维码失败！" & vbCrLf & ex.Message)
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' 生成商品的链接地址(微商城): the service's link that opens the product in the mini program
        ''' (for the official account's menus). Disp_Flag shows it and copies it to the clipboard.
        ''' Returns the link, "" when refused or failed.
        ''' </summary>
        Public Function cread_wxxcx_link_cp_url(ByVal Spbh As String, ByVal Disp_Flag As Boolean) As String
            If Check_wxxcx_use() = False Then Return ""
            Try
                Dim Url As String = System.Text.Encoding.UTF8.GetString(Wsc_Ask("cread_wxxcx_link_cp_url", Spbh)).Trim
                If Disp_Flag Then
                    Clipboard.SetText(Url)
                    MessageBox.Show("商品的链接地址已复制到剪贴板:" & vbCrLf & Url)
                End If
                Return Url
            Catch ex As Exception
                MessageBox.Show("生成商品的链接地址失败！" & vbCrLf & ex.Message)
                Return ""
            End Try
        End Function
    End Module
End Namespace

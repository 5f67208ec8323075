Option Compare Text
''' <summary>
''' 交易结算: the sale's total less its 满减 promotion (MyHD Check_MjHD), taken to 累计金额的精度 as
''' 累计金额的取值 says (LOA_Str_qtljje_xsd_DP / _45; 微信 and 支付宝 to the fen when
''' LOA_Int_Qtls_js_wx_zfb_feng is set), is paid by up to three methods (their defaults are the
''' 前台零售的结算方式 settings for non-members, and for members whose card covers the sale or not).
''' OK gives the payments in Qtjs (cash net of the change), the change in Lbzlje_HJ, in cash
''' (Lbzlje_Xj) or put on the member's card (Lbzlje_HYK, lbhykh_ZL: 找零存卡 below the set amount);
''' 会员挂账 answers No (the sale goes on the member's account); less money than due is refused.
''' </summary>
Public Class frmqt_jywc
    Inherits Form

    ''' <summary>One payment: the method (结算方式), its amount and its card / voucher number.</summary>
    Public Structure QtJs_struc
        Dim name As String
        Dim je As Decimal
        Dim hykh As String
    End Structure

    Public Qtjs() As QtJs_struc = Nothing
    Public TH_Flag As Boolean = False
    Public lbhjje As New Label
    Public lbhd_mjmc As New Label
    Public lbhd_mjje As New Label
    Public Lbzlje_HJ As New Label
    Public Lbzlje_Xj As New Label
    Public Lbzlje_HYK As New Label
    Public lbhykh_ZL As New Label
    Public txtje1 As New TextBox, txtje2 As New TextBox, txtje3 As New TextBox
    Public cmbjsfs1 As New ComboBox, cmbjsfs2 As New ComboBox, cmbjsfs3 As New ComboBox
    Public txtkh1 As New TextBox, txtkh2 As New TextBox, txtkh3 As New TextBox
    Public WithEvents btnok As New Button
    Public WithEvents btnhyqk As New Button
    Public btncancel As New Button
    Private Cmb() As ComboBox, Txtje() As TextBox, Txtkh() As TextBox
    Private Hykh As String
    ''' <summary>The total less 满减, to the fen.</summary>
    Private Due_Fen As Decimal

    ''' <summary>
    ''' Fqt is the POS whose sale is settled, Hjje its total, Hykh its member card. The scanned
    ''' 微信/支付宝 code and the last argument change nothing here (no payment service is reached).
    ''' </summary>
    Public Sub New(ByVal Fqt As frmqt, ByVal Hjje As String, ByVal Sale_Hykh As String, ByVal WX_ZFB_skm As String, ByVal Flag As Boolean)
        Hykh = Sale_Hykh
        Cmb = {cmbjsfs1, cmbjsfs2, cmbjsfs3}
        Txtje = {txtje1, txtje2, txtje3}
        Txtkh = {txtkh1, txtkh2, txtkh3}
        Me.Text = "交易结算"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(470, 330)
        Dim Big As New Font(Me.Font.FontFamily, 16, FontStyle.Bold)

        Dim Mc As String = "", Mjje As Decimal = 0
        If MyHD.Mdl_零售活动.Check_MjHD(Fqt, Mc, Mjje) Then
            lbhd_mjmc.Text = Mc
            lbhd_mjje.Text = Mjje.ToString("0.00")
        End If
        Due_Fen = Math.Round(OC_DbFiledVal_Ret_DecimalVal(Hjje) - Mjje, 2, MidpointRounding.AwayFromZero)
        lbhjje.Text = Ljje_Round(Due_Fen).ToString("0.00")
        Lbzlje_HJ.Text = "0" : Lbzlje_Xj.Text = "0" : Lbzlje_HYK.Text = "0"

        Me.Controls.Add(New Label With {.Text = "应收金额:", .Location = New Point(15, 22), .AutoSize = True})
        lbhjje.SetBounds(100, 12, 200, 34) : lbhjje.Font = Big : lbhjje.ForeColor = Color.Red
        Me.Controls.Add(New Label With {.Text = "满减活动:", .Location = New Point(15, 58), .AutoSize = True})
        lbhd_mjmc.SetBounds(100, 58, 200, 20)
        lbhd_mjje.SetBounds(310, 58, 100, 20)
        Me.Controls.AddRange(New Control() {lbhjje, lbhd_mjmc, lbhd_mjje})

        ' The methods of a member whose card covers the sale, of one whose card does not, or of a non-member.
        Dim Jsfs() As String
        If Hykh = "" Then
            Jsfs = {LOC_Str_Qtls_Jsfs_Mode_NoHY_1, LOC_Str_Qtls_Jsfs_Mode_NoHY_2, LOC_Str_Qtls_Jsfs_Mode_NoHY_3}
        ElseIf New Class_hy().HY_Read_Sykyed(Hykh) >= CDec(lbhjje.Text) Then
            Jsfs = {LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1, LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2, LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3}
        Else
            Jsfs = {LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1, LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2, LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3}
        End If
        Me.Controls.Add(New Label With {.Text = "结算方式          金额                卡号/券号", .Location = New Point(15, 90), .AutoSize = True})
        For i As Integer = 0 To 2
            Cmb(i).DropDownStyle = ComboBoxStyle.DropDownList
            Cmb(i).Items.Add("")
            Cmb(i).Items.AddRange(SysVal_Jsfs_name)
            Cmb(i).SetBounds(15, 112 + i * 34, 110, 24)
            Txtje(i).SetBounds(135, 112 + i * 34, 140, 24)
            Txtkh(i).SetBounds(285, 112 + i * 34, 170, 24)
            Set_Jsfs(i, Jsfs(i) & "", "")
            AddHandler Txtje(i).TextChanged, Sub() Cmp_Zl()
            Me.Controls.AddRange(New Control() {Cmb(i), Txtje(i), Txtkh(i)})
        Next

        Me.Controls.Add(New Label With {.Text = "找零:", .Location = New Point(15, 222), .AutoSize = True})
        Lbzlje_HJ.SetBounds(100, 214, 150, 30) : Lbzlje_HJ.Font = Big : Lbzlje_HJ.ForeColor = Color.Blue
        Me.Controls.Add(New Label With {.Text = "现金找零:", .Location = New Point(15, 252), .AutoSize = True})
        Lbzlje_Xj.SetBounds(100, 252, 80, 20)
        Me.Controls.Add(New Label With {.Text = "找零存卡:", .Location = New Point(190, 252), .AutoSize = True})
        Lbzlje_HYK.SetBounds(260, 252, 60, 20)
        lbhykh_ZL.SetBounds(325, 252, 130, 20)
        btnok.Text = "结算(Enter)" : btnok.SetBounds(175, 285, 90, 30)
        btnhyqk.Text = "会员挂账" : btnhyqk.SetBounds(270, 285, 90, 30) : btnhyqk.Enabled = (Hykh <> "")
        btncancel.Text = "取消(Esc)" : btncancel.SetBounds(365, 285, 90, 30) : btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {Lbzlje_HJ, Lbzlje_Xj, Lbzlje_HYK, lbhykh_ZL, btnok, btnhyqk, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
        AddHandler Me.Load, Sub() If TH_Flag Then Me.Text = "退货结算"
        AddHandler Me.Shown, Sub() txtje1.Focus()
    End Sub

    ''' <summary>Row i pays by Mc; a member card or points method takes the sale's card unless Kh is given.</summary>
    Private Sub Set_Jsfs(ByVal i As Integer, ByVal Mc As String, ByVal Kh As String)
        If Mc <> "" AndAlso Not Cmb(i).Items.Contains(Mc) Then Cmb(i).Items.Add(Mc)
        Cmb(i).SelectedIndex = Cmb(i).FindStringExact(Mc)
        If Kh = "" AndAlso (Mc = "会员卡" Or Mc = "会员积分") Then Kh = Hykh
        Txtkh(i).Text = Kh
    End Sub

    ''' <summary>累计金额的精度 (0, 0.0, 0.00) and 取值 (四舍五入; otherwise the rest is dropped).</summary>
    Private Function Ljje_Round(ByVal Je As Decimal) As Decimal
        Dim Dp As String = LOA_Str_qtljje_xsd_DP & ""
        Dim Xsw As Integer = If(Dp.Contains("."), Dp.Length - Dp.IndexOf(".") - 1, 0)
        If LOA_Str_qtljje_xsd_45 = "四舍五入" Then Return Math.Round(Je, Xsw, MidpointRounding.AwayFromZero)
        Dim Bs As Decimal = CDec(10 ^ Xsw)
        Return Decimal.Truncate(Je * Bs) / Bs
    End Function

    ''' <summary>What is due: to the fen when 微信 or 支付宝 pays and LOA_Int_Qtls_js_wx_zfb_feng says so.</summary>
    Private Function Due() As Decimal
        If LOA_Int_Qtls_js_wx_zfb_feng = 1 Then
            For i As Integer = 0 To 2
                If (Cmb(i).Text = "微信" Or Cmb(i).Text = "支付宝") AndAlso OC_DbFiledVal_Ret_DecimalVal(Txtje(i).Text) <> 0 Then Return Due_Fen
            Next
        End If
        Return Ljje_Round(Due_Fen)
    End Function

    ''' <summary>The amount of row i; a blank sole method pays what is due when 结算时允许空白金额完成交易 is set.</summary>
    Private Function Row_Je(ByVal i As Integer) As Decimal
        If i = 0 AndAlso txtje1.Text.Trim = "" AndAlso LOC_Int_Qtls_Empty_jywc = 1 AndAlso cmbjsfs2.Text = "" AndAlso cmbjsfs3.Text = "" Then Return Due()
        Return OC_DbFiledVal_Ret_DecimalVal(Txtje(i).Text)
    End Function

    ''' <summary>The change shown as the amounts are typed.</summary>
    Private Sub Cmp_Zl()
        Dim Zl As Decimal = Row_Je(0) + Row_Je(1) + Row_Je(2) - Due()
        lbhjje.Text = Due().ToString("0.00")
        Lbzlje_HJ.Text = If(Zl > 0, Zl, 0D).ToString("0.00")
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        Dim Ys As Decimal = Due()
        Dim Ss As Decimal = 0, Xj As Decimal = 0
        For i As Integer = 0 To 2
            If Txtje(i).Text.Trim <> "" AndAlso Not IsNumeric(Txtje(i).Text) Then
                MessageBox.Show("结算金额要求录入数字！") : Txtje(i).Focus() : Exit Sub
            End If
            Dim Je As Decimal = Row_Je(i)
            If Je = 0 Then Continue For
            If Cmb(i).Text = "" Then
                MessageBox.Show("请选择第 " & (i + 1).ToString & " 行的结算方式！") : Cmb(i).Focus() : Exit Sub
            End If
            If Cmb(i).Text = "会员卡" Then
                If Txtkh(i).Text = "" Then MessageBox.Show("请录入会员卡号！") : Txtkh(i).Focus() : Exit Sub
                If Not TH_Flag AndAlso Je > New Class_hy().HY_Read_Sykyed(Txtkh(i).Text) Then
                    MessageBox.Show("会员卡【" & Txtkh(i).Text & "】的可用余额不足！") : Txtje(i).Focus() : Exit Sub
                End If
            End If
            Ss += Je
            If Cmb(i).Text = "现金" Then Xj += Je
        Next
        Dim Zl As Decimal = Ss - Ys
        If Zl < 0 Then
            MessageBox.Show("实收金额不足，还差:" & (-Zl).ToString("0.00") & " 元！")
            txtje1.Focus()
            Exit Sub
        End If
        If Zl > Xj Then
            MessageBox.Show("只有现金可以找零，其它结算方式的金额不能超过应收金额！")
            txtje1.Focus()
            Exit Sub
        End If

        Dim Js As New List(Of QtJs_struc)
        Dim Xj_Done As Boolean = False
        For i As Integer = 0 To 2
            Dim Je As Decimal = Row_Je(i)
            If Je = 0 Then Continue For
            ' The change comes out of the (first) cash payment.
            If Cmb(i).Text = "现金" AndAlso Not Xj_Done Then
                Je -= Zl : Xj_Done = True
            End If
            Js.Add(New QtJs_struc With {.name = Cmb(i).Text, .je = Je, .hykh = Txtkh(i).Text})
        Next
        If Js.Count = 0 Then Js.Add(New QtJs_struc With {.name = cmbjsfs1.Text, .je = 0, .hykh = txtkh1.Text})
        Qtjs = Js.ToArray

        lbhjje.Text = Ys.ToString("0.00")
        Lbzlje_HJ.Text = Zl.ToString("0.00")
        ' 找零存卡: a member's change below the set amount goes on his card.
        If LOC_Int_Qtls_ZL_HySale_ToHYK = 1 AndAlso Hykh <> "" AndAlso Zl > 0 AndAlso Zl < CDec(LOC_Sng_Qtls_ZL_HySale_ZLJe) Then
            Lbzlje_HYK.Text = Zl.ToString("0.00") : Lbzlje_Xj.Text = "0.00" : lbhykh_ZL.Text = Hykh
        Else
            Lbzlje_HYK.Text = "0.00" : Lbzlje_Xj.Text = Zl.ToString("0.00") : lbhykh_ZL.Text = ""
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>会员挂账: the whole sale goes on the member's account.</summary>
    Private Sub btnhyqk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnhyqk.Click
        If MessageBox.Show("您确认要将本次交易记入会员【" & Hykh & "】的欠款吗？", "会员挂账", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        Qtjs = {New QtJs_struc With {.name = "会员欠款", .je = Due_Fen, .hykh = Hykh}}
        Me.DialogResult = DialogResult.No
    End Sub

    ''' <summary>A return against sale SouDjbh pays back by the methods (and cards) that sale was paid with
    ''' (its own records: 入金 and 出金 may share its number).</summary>
    Public Sub Set_TH_Soudjbh(ByVal SouDjbh As String)
        Dim T As DataTable = CNmain.RunSql_Para_Table("select 结算方式,会员卡号,sum(金额) as je from 出入金记录 where 单据类型_单据编号=? and 单据类型=? group by 结算方式,会员卡号 order by min(id)", SouDjbh, YwDj_Type.Lsd)
        If T.Rows.Count = 0 Then Exit Sub
        For i As Integer = 0 To Math.Min(T.Rows.Count, 3) - 1
            Set_Jsfs(i, OC_DbFiledVal_Ret_StrVal(T.Rows(i)("结算方式")), OC_DbFiledVal_Ret_StrVal(T.Rows(i)("会员卡号")))
        Next
        For i As Integer = T.Rows.Count To 2
            Set_Jsfs(i, "", "")
        Next
    End Sub

    ''' <summary>The methods the sale is paid with (会员欠款 when put on account).</summary>
    Public ReadOnly Property Jsfs_Str() As String
        Get
            If Qtjs Is Nothing Then Return ""
            Return String.Join(",", Qtjs.Select(Function(q) q.name).Distinct)
        End Get
    End Property

    ''' <summary>What the customer handed over: the payments and the change.</summary>
    Public ReadOnly Property Khgf() As Decimal
        Get
            If Qtjs Is Nothing Then Return 0
            Return Qtjs.Sum(Function(q) q.je) + OC_DbFiledVal_Ret_DecimalVal(Lbzlje_HJ.Text)
        End Get
    End Property
End Class

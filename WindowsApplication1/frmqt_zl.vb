Option Compare Text
''' <summary>
''' 找零: after the settle the POS shows what was due (txtjelj), received (txtssje) and the change
''' (txtzlje); lbreadme tells how the saving goes and lbye the members' card balances. It can't be
''' closed while the sale is saved (Allow_Close, Set_Enable). Then Enter or Esc closes it, 打印小票
''' prints the sale (Lsd_Djbh) again, and with 前台零售找零窗口可以直接录入条形码 a code typed here
''' starts the next sale (the POS's QTLS_ZL_input_str).
''' </summary>
Public Class frmqt_zl
    Inherits Form

    Public Allow_Close As Boolean = True
    Public Lsd_Djbh As String = ""
    Public txtjelj As New TextBox
    Public txtssje As New TextBox
    Public txtzlje As New TextBox
    Public txtinput As New TextBox
    Public lbreadme As New Label
    Public lbye As New Label
    Public WithEvents btnprn As New Button
    Public WithEvents btnclose As New Button
    Private Fqt As frmqt

    Public Sub New(ByVal Qt As frmqt)
        Fqt = Qt
        Me.Text = "找零"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(360, 245)
        Dim Big As New Font(Me.Font.FontFamily, 16, FontStyle.Bold)
        Dim Top As Integer = 12
        For Each P In {New With {.Mc = "应收金额:", .Txt = txtjelj}, New With {.Mc = "实收金额:", .Txt = txtssje}, New With {.Mc = "找零金额:", .Txt = txtzlje}}
            Dim Lb As New Label With {.Text = P.Mc}
            Lb.SetBounds(15, Top + 8, 90, 24)
            P.Txt.SetBounds(110, Top, 230, 34)
            P.Txt.Font = Big
            P.Txt.ReadOnly = True
            P.Txt.TextAlign = HorizontalAlignment.Right
            Me.Controls.AddRange(New Control() {Lb, P.Txt})
            Top += 42
        Next
        txtzlje.ForeColor = Color.Red
        Dim Lbin As New Label With {.Text = "商品条码:", .Visible = (LOC_Int_qtls_ZL_input = 1)}
        Lbin.SetBounds(15, 143, 90, 24)
        txtinput.SetBounds(110, 140, 230, 24)
        txtinput.Visible = (LOC_Int_qtls_ZL_input = 1)
        lbreadme.SetBounds(15, 172, 330, 20)
        lbye.SetBounds(15, 200, 150, 40)
        btnprn.Text = "打印小票" : btnprn.SetBounds(170, 205, 80, 28)
        btnclose.Text = "关闭" : btnclose.SetBounds(260, 205, 80, 28)
        Me.Controls.AddRange(New Control() {Lbin, txtinput, lbreadme, lbye, btnprn, btnclose})
        Me.AcceptButton = btnclose
        Me.CancelButton = btnclose
        AddHandler Me.FormClosing, Sub(s, e) e.Cancel = Not Allow_Close
        ' Shown first as the POS's owned window, then as a dialog that is not disposed on closing:
        ' it lets go of its owner once closed.
        AddHandler Me.FormClosed, Sub() Me.Owner = Nothing
        ' Mono's ShowDialog disables a form whose window was made before (by the Show above).
        AddHandler Me.VisibleChanged, Sub() If Me.Visible Then Me.Enabled = True
        AddHandler Me.Shown, Sub() If txtinput.Visible Then txtinput.Focus() Else btnclose.Focus()
    End Sub

    ''' <summary>While the sale is saved the window can't be used.</summary>
    Public Sub Set_Enable(ByVal Enable_Flag As Boolean)
        btnprn.Enabled = Enable_Flag AndAlso Lsd_Djbh <> ""
        btnclose.Enabled = Enable_Flag
        txtinput.Enabled = Enable_Flag
        If Enable_Flag Then lbreadme.Text = "交易完成！单据编号:" & Lsd_Djbh
    End Sub

    ''' <summary>A code typed here is entered in the next sale once the window closes.</summary>
    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        If txtinput.Visible AndAlso txtinput.Text.Trim <> "" Then Fqt.QTLS_ZL_input_str = txtinput.Text.Trim
        Me.Close()
    End Sub

    Private Sub btnprn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnprn.Click
        Fqt.Prn_Dj(Lsd_Djbh, 1, False, "", False, False)
    End Sub
End Class

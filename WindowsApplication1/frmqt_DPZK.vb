Option Compare Text
''' <summary>
''' 单品打折: the line's price (nuddj), discount (nudzk) and amount (nudje) for its quantity; a new
''' price or discount gives the amount, a new amount gives the discount. The discounted price may
''' not go below the product's 最低零售价.
''' </summary>
Public Class frmqt_DPZK
    Inherits Form

    ''' <summary>
    ''' The three boxes stay in step with each other: a new price or discount recomputes the amount,
    ''' and a new amount recomputes the discount.
    ''' </summary>
    Public WithEvents nuddj As New NumericUpDown
    Public WithEvents nudzk As New NumericUpDown
    Public WithEvents nudje As New NumericUpDown
    Public WithEvents btnok As New Button
    Public btncancel As New Button
    ''' <summary>
    ''' Sl is the line's quantity and divides or multiplies every computation below. Zdlsj is the
    ''' lowest allowed discounted price, which btnok_Click checks against.
    ''' </summary>
    Private Sl, Zdlsj As Decimal
    ''' <summary>Set while one box is worked out from the others, so their change events don't run again.</summary>
    Private Busy As Boolean = True

    Public Sub New(ByVal Sp_Sl As Decimal, ByVal Dj As Decimal, ByVal Zk As Decimal, ByVal Je As Decimal, ByVal Zd_Lsj As Decimal)
        Me.Text = "单品打折"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 175)
        Sl = Sp_Sl : Zdlsj = Zd_Lsj
        Dim Top As Integer = 15
        ' Each anonymous item gives a row's caption, its box and its decimal places: 4 for price
        ' and discount, 2 for the amount. Rows sit 35 pixels apart, starting at Top 15.
        For Each P In {New With {.Mc = "单价:", .Nud = nuddj, .Xsd = 4}, New With {.Mc = "折扣:", .Nud = nudzk, .Xsd = 4}, New With {.Mc = "金额:", .Nud = nudje, .Xsd = 2}}
            Dim Lb As New Label With {.Text = P.Mc}
            Lb.SetBounds(15, Top + 3, 80, 24)
            P.Nud.SetBounds(100, Top, 180, 24)
            P.Nud.DecimalPlaces = P.Xsd
            P.Nud.Maximum = MyVal.OC_Max_Val
            ' Only the amount box of a line with a negative quantity (a return) may go below 0,
            ' down to MyVal.OC_Min_Val. Every other box starts at 0, so a returned line can carry
            ' a negative amount.
            P.Nud.Minimum = If(Sp_Sl < 0 And P.Nud Is nudje, MyVal.OC_Min_Val, 0)
            Me.Controls.AddRange(New Control() {Lb, P.Nud})
            Top += 35
        Next
        ' This replaces the OC_Max_Val that the loop gave the discount box.
        nudzk.Maximum = CDec(LOA_Sng_Zk_Max_Val)
        nudzk.Increment = 0.05D
        ' Busy is still True here, so these three settings start no recomputation, and the amount
        ' passed in is kept as given.
        nuddj.Value = Dj
        ' Zk is capped at the box's maximum because NumericUpDown throws when Value is set above
        ' Maximum.
        nudzk.Value = Math.Min(Zk, nudzk.Maximum)
        nudje.Value = Je
        btnok.Text = "确定" : btnok.SetBounds(110, 135, 80, 28)
        btncancel.Text = "取消" : btncancel.SetBounds(200, 135, 80, 28) : btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {btnok, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
        ' From here on, every value change made by the user recomputes the other box.
        Busy = False
    End Sub

    Private Sub nuddj_nudzk_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nuddj.ValueChanged, nudzk.ValueChanged
        If Busy Then Exit Sub
        Busy = True
        ' amount = price × quantity × discount, passed through je_to_zero. For example, 10 × 3 ×
        ' 0.8 gives 24 before that call. Busy stops nudje_ValueChanged from then rewriting the
        ' discount.
        nudje.Value = MyDJ.je_to_zero(nuddj.Value * Sl * nudzk.Value)
        Busy = False
    End Sub

    Private Sub nudje_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudje.ValueChanged
        ' With a zero price or zero quantity there is nothing to divide by, so a new amount leaves
        ' the discount as it is.
        If Busy OrElse nuddj.Value * Sl = 0 Then Exit Sub
        Busy = True
        ' discount = amount ÷ (price × quantity), rounded to the box's 4 places and clamped to its
        ' range so that setting Value cannot throw. For example, 24 on 10 × 3 gives 0.8. For a
        ' return, a negative amount over a negative quantity gives a positive discount.
        nudzk.Value = Math.Max(nudzk.Minimum, Math.Min(nudzk.Maximum, Math.Round(nudje.Value / (nuddj.Value * Sl), nudzk.DecimalPlaces)))
        Busy = False
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        ' The discounted price is price × discount. For example, 10 × 0.8 = 8 against a Zdlsj of
        ' 8.5 is refused, and the dialog stays open with its values.
        If nuddj.Value * nudzk.Value < Zdlsj Then
            MessageBox.Show("折后单价不可以低于最低零售价:" & Zdlsj.ToString(LOA_Str_dj_xsd) & " !")
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

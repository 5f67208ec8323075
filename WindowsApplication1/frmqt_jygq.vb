Option Compare Text
''' <summary>
''' 交易挂起: the sale's quantity and total (lbhjsl, lbhjje) are shown; the user notes the customer
''' (txtkhmc), an original number (txtsoudjbh), a remark (cmbbz) and when it will be taken back
''' (DTPrq1) before the sale is parked.
''' </summary>
Public Class frmqt_jygq
    Inherits Form

    Public lbhjsl As New Label
    Public lbhjje As New Label
    Public txtkhmc As New TextBox
    Public txtsoudjbh As New TextBox
    Public cmbbz As New ComboBox
    Public DTPrq1 As New DateTimePicker
    Public btnok As New Button
    Public btncancel As New Button

    Public Sub New()
        Me.Text = "交易挂起"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(340, 255)
        DTPrq1.Format = DateTimePickerFormat.Custom
        DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm"
        DTPrq1.Value = Now
        Fill_Ywdjbz(cmbbz)
        cmbbz.Text = ""
        Dim Top As Integer = 15
        For Each P In {New With {.Mc = "合计数量:", .Ctl = CType(lbhjsl, Control)}, New With {.Mc = "合计金额:", .Ctl = CType(lbhjje, Control)},
                       New With {.Mc = "客户名称:", .Ctl = CType(txtkhmc, Control)}, New With {.Mc = "原单号:", .Ctl = CType(txtsoudjbh, Control)},
                       New With {.Mc = "挂单备注:", .Ctl = CType(cmbbz, Control)}, New With {.Mc = "取单日期:", .Ctl = CType(DTPrq1, Control)}}
            Dim Lb As New Label With {.Text = P.Mc}
            Lb.SetBounds(15, Top + 3, 80, 24)
            P.Ctl.SetBounds(100, Top, 220, 24)
            Me.Controls.AddRange(New Control() {Lb, P.Ctl})
            Top += 33
        Next
        btnok.Text = "挂起" : btnok.SetBounds(150, 215, 80, 28) : btnok.DialogResult = DialogResult.OK
        btncancel.Text = "取消" : btncancel.SetBounds(240, 215, 80, 28) : btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {btnok, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
    End Sub
End Class

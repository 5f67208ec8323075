Option Compare Text

''' <summary>
''' The touch-screen keyboard for finding products at the till: keys type a pinyin code or product
''' code into txtcpbh, which the till's own txtcpbh follows (its TextChanged filters the product
''' tiles); chklike matches anywhere instead of exactly; 关闭 closes it.
''' </summary>
Public Class frmqt_TouchScreen_findSp
    Inherits Form

    Friend Pantext As New Panel
    Friend WithEvents txtcpbh As New TextBox
    Friend WithEvents chklike As New CheckBox
    ''' <summary>
    ''' References to the A and 0 keys. BtnNum0 sets the form's width in New.
    ''' </summary>
    Friend BtnA As Button
    Friend BtnNum0 As Button
    ''' <summary>
    ''' The till whose txtcpbh and chklike this keyboard keeps in step with its own.
    ''' </summary>
    Private Fqt As frmqt

    Public Sub New(ByVal Fqt_Frm As frmqt)
        Fqt = Fqt_Frm
        Me.Name = "frmqt_TouchScreen_findSp"
        Me.Text = "查找商品"
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        ' Wide enough for ten 52-pixel keys plus 10 pixels.
        Pantext.SetBounds(0, 0, 10 * 52 + 10, 40)
        txtcpbh.SetBounds(6, 8, 300, 24)
        txtcpbh.Font = New Font(Me.Font.FontFamily, 12)
        chklike.Text = "模糊查找" : chklike.SetBounds(316, 10, 100, 22)
        Pantext.Controls.AddRange(New Control() {txtcpbh, chklike})
        Me.Controls.Add(Pantext)
        ' Four rows of ten characters each: "<" is backspace, "#" closes, "!" clears, and a space
        ' leaves a gap with no key.
        Dim Rows() As String = {"1234567890", "QWERTYUIOP", "ASDFGHJKL<", "ZXCVBNM #!"}
        For R As Integer = 0 To Rows.Length - 1
            For C As Integer = 0 To 9
                Dim Key As String = Rows(R).Substring(C, 1)
                If Key = " " Then Continue For
                ' Tag keeps the raw character that Key_Click switches on, while Text shows the
                ' label, e.g. "清空" for "!".
                Dim B As New Button With {.Text = Key.Replace("<", "←").Replace("!", "清空").Replace("#", "关闭"), .Tag = Key}
                ' 50-pixel keys on a 52-pixel grid below Pantext. For example, "<" at row 2,
                ' column 9 sits at x = 4 + 468 = 472 and y = 40 + 104 = 144.
                B.SetBounds(4 + C * 52, Pantext.Height + R * 52, 50, 50)
                B.Font = New Font(Me.Font.FontFamily, 12, FontStyle.Bold)
                AddHandler B.Click, AddressOf Key_Click
                Me.Controls.Add(B)
                If Key = "A" Then BtnA = B
                If Key = "0" Then BtnNum0 = B
            Next
        Next
        ' "0" is column 9 of the first row, so its Right is 4 + 468 + 50 = 522 and the width
        ' becomes 528. The height is 40 + 208 = 248.
        Me.ClientSize = New Size(BtnNum0.Right + 6, Pantext.Height + 4 * 52)
    End Sub

    Private Sub Key_Click(ByVal sender As Object, ByVal e As EventArgs)
        Select Case CStr(CType(sender, Button).Tag)
            Case "<"
                ' Drops the last character. The check skips an empty box, where Substring with
                ' length −1 would throw.
                If txtcpbh.Text <> "" Then txtcpbh.Text = txtcpbh.Text.Substring(0, txtcpbh.Text.Length - 1)
            Case "!"
                txtcpbh.Text = ""
            Case "#"
                Me.Close()
            Case Else
                ' Digits and letters are appended to the text.
                txtcpbh.Text &= CStr(CType(sender, Button).Tag)
        End Select
    End Sub

    Private Sub txtcpbh_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtcpbh.TextChanged
        ' Does nothing once the till is gone.
        If Fqt Is Nothing OrElse Fqt.IsDisposed Then Exit Sub
        ' Copies the whole text on every change, so the till's TextChanged filters again each
        ' time.
        Fqt.txtcpbh.Text = txtcpbh.Text
    End Sub

    Private Sub chklike_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chklike.CheckedChanged
        If Fqt Is Nothing OrElse Fqt.IsDisposed Then Exit Sub
        ' Nothing to do when the till already has the same state.
        If Fqt.chklike.Checked = chklike.Checked Then Exit Sub
        Fqt.chklike.Checked = chklike.Checked
        ' The till's text is blanked and then refilled because setting a TextBox to its current
        ' text raises no TextChanged. This way the till filters again under the new match mode.
        If txtcpbh.Text <> "" Then Fqt.txtcpbh.Text = "" : Fqt.txtcpbh.Text = txtcpbh.Text
    End Sub
End Class

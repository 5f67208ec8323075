Option Compare Text

''' <summary>一品多码：一行录入一个条形码，确定后由调用者读 RTBtxm。</summary>
Public Class Frmdoc_txm
    Inherits System.Windows.Forms.Form

    Friend WithEvents RTBtxm As New RichTextBox
    Friend WithEvents BtnSave As New Button
    Friend WithEvents Btnclose As New Button

    Public Sub New()
        Text = "商品条形码（一行一个条形码）"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(320, 300)
        RTBtxm.Location = New Point(10, 10)
        RTBtxm.Size = New Size(300, 240)
        ' With AcceptsTab off, Tab moves focus to the buttons instead of typing a tab into the
        ' codes.
        RTBtxm.AcceptsTab = False
        Controls.Add(RTBtxm)
        BtnSave.Text = "&Y 确定"
        BtnSave.Location = New Point(140, 262)
        Btnclose.Text = "&X 关闭"
        Btnclose.Location = New Point(230, 262)
        ' Only BtnSave sets OK. Closing the window or pressing Esc returns Cancel and leaves the
        ' text uncleaned.
        Btnclose.DialogResult = DialogResult.Cancel
        Controls.Add(BtnSave)
        Controls.Add(Btnclose)
        CancelButton = Btnclose
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        ' 条形码之间用空格分隔保存，所以每行去掉前后空格与回车。
        Dim Lines As New List(Of String)
        ' Splitting on line feeds and stripping carriage returns below handles both LF and CRLF
        ' line ends.
        For Each S As String In RTBtxm.Text.Split(vbLf)
            ' Every space is removed, not only those at the ends, so "69 012" becomes "69012".
            S = MyProg.Mdl_公共子程序.OC_Str_Rules(S.Replace(vbCr, "")).Replace(" ", "")
            If S <> "" Then Lines.Add(S)
        Next
        ' The cleaned list goes back into RTBtxm, one code per line with blank lines gone, for the
        ' caller to read.
        RTBtxm.Text = String.Join(vbLf, Lines)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

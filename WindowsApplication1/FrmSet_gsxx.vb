Option Compare Text

''' <summary>
''' 公司信息设置: the company's name, address, contacts and bank details that documents print
''' (Prn_Fill_Gsxx); 保存 keeps them with write_gsxx. Open_Type tells where it was opened from
''' (1 = 前台零售), for the operation log.
''' </summary>
Public Class FrmSet_gsxx
    Inherits Form

    ''' <summary>
    ''' Each box maps to one LOC_Str_ global. The constructor fills the box from that global, and
    ''' btnsave_Click writes it back.
    ''' </summary>
    Friend txtgsmc As New TextBox, txtgsdz As New TextBox, txtgslxr As New TextBox, txtgsdh As New TextBox
    Friend txtgscz As New TextBox, txtgssj As New TextBox, txtgsemail As New TextBox, txtgshttp As New TextBox
    Friend txtgszh As New TextBox, txtgssh As New TextBox, txtgskhh As New TextBox
    Friend WithEvents btnsave As New Button
    Friend WithEvents btnclose As New Button
    ''' <summary>
    ''' When this is 1, the log text gets the prefix 前台零售-. Any other value logs the plain text.
    ''' </summary>
    Private Open_Type As Integer

    Public Sub New(ByVal Open_Type_Val As Integer)
        Open_Type = Open_Type_Val
        Me.Name = "FrmSet_gsxx"
        Me.Text = "公司信息设置"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        ' These are label and box pairs in display order. The loop below lays out each pair, so a
        ' new field needs one more pair here plus its load and save lines.
        Dim Fields As New List(Of KeyValuePair(Of String, TextBox)) From {
            New KeyValuePair(Of String, TextBox)("公司名称:", txtgsmc), New KeyValuePair(Of String, TextBox)("公司地址:", txtgsdz),
            New KeyValuePair(Of String, TextBox)("联系人:", txtgslxr), New KeyValuePair(Of String, TextBox)("电话:", txtgsdh),
            New KeyValuePair(Of String, TextBox)("传真:", txtgscz), New KeyValuePair(Of String, TextBox)("手机:", txtgssj),
            New KeyValuePair(Of String, TextBox)("email:", txtgsemail), New KeyValuePair(Of String, TextBox)("网址:", txtgshttp),
            New KeyValuePair(Of String, TextBox)("帐号:", txtgszh), New KeyValuePair(Of String, TextBox)("税号:", txtgssh),
            New KeyValuePair(Of String, TextBox)("开户行:", txtgskhh)}
        ' Each pair takes one 30 px row starting at 12, so the eleven rows leave T at 342. The
        ' buttons and the form height are placed from that value.
        Dim T As Integer = 12
        For Each F In Fields
            Me.Controls.Add(New Label With {.Text = F.Key, .Location = New Point(12, T + 4), .AutoSize = True})
            F.Value.SetBounds(90, T, 300, 22)
            Me.Controls.Add(F.Value)
            T += 30
        Next
        btnsave.Text = "保存" : btnsave.SetBounds(220, T + 6, 80, 28)
        btnclose.Text = "关闭" : btnclose.SetBounds(310, T + 6, 80, 28)
        Me.Controls.AddRange(New Control() {btnsave, btnclose})
        ' The height follows T: 342 + 46 = 388. That fits the 28 px buttons at T + 6 with a 12 px
        ' margin below.
        Me.ClientSize = New Size(410, T + 46)
        Me.CancelButton = btnclose
        txtgsmc.Text = LOC_Str_gsmc : txtgsdz.Text = LOC_Str_gsdz : txtgslxr.Text = LOC_Str_gslxr : txtgsdh.Text = LOC_Str_gsdh
        txtgscz.Text = LOC_Str_gscz : txtgssj.Text = LOC_Str_gssj : txtgsemail.Text = LOC_Str_gse_mail : txtgshttp.Text = LOC_Str_gshttp
        txtgszh.Text = LOC_Str_gszh : txtgssh.Text = LOC_Str_gssh : txtgskhh.Text = LOC_Str_gskhh
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        ' Text is stored exactly as typed, with no trimming or validation.
        LOC_Str_gsmc = txtgsmc.Text : LOC_Str_gsdz = txtgsdz.Text : LOC_Str_gslxr = txtgslxr.Text : LOC_Str_gsdh = txtgsdh.Text
        LOC_Str_gscz = txtgscz.Text : LOC_Str_gssj = txtgssj.Text : LOC_Str_gse_mail = txtgsemail.Text : LOC_Str_gshttp = txtgshttp.Text
        LOC_Str_gszh = txtgszh.Text : LOC_Str_gssh = txtgssh.Text : LOC_Str_gskhh = txtgskhh.Text
        write_gsxx()
        ' When Open_Type is 1, the log reads 前台零售-公司信息设置-保存.
        Sysrec_Add(Now, OC_Curr_Gh, IIf(Open_Type = 1, "前台零售-", "") & "公司信息设置-保存")
        MessageBox.Show("公司信息已保存！")
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Closing without 保存 leaves the LOC_Str_ globals untouched.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class

Option Compare Text

''' <summary>商品档案的客户价格：选择客户并录入这个客户的单价，确定后由调用者读 Uc_kh1 与 Txtdj。</summary>
Public Class frmDoc_khjg
    Inherits System.Windows.Forms.Form

    Friend WithEvents Uc_kh1 As New Uc_kh
    Friend WithEvents Txtdj As New TextBox
    Friend WithEvents BtnSave As New Button
    Friend WithEvents Btnclose As New Button
    Private Cur_Dgv_Row As Integer = -1

    Public Sub New()
        Text = "客户价格"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(360, 130)
        KeyPreview = True
        Controls.Add(New Label With {.Text = "客户:", .Location = New Point(15, 20), .AutoSize = True})
        Uc_kh1.Location = New Point(80, 15)
        Uc_kh1.Size = New Size(260, 23)
        Controls.Add(Uc_kh1)
        Controls.Add(New Label With {.Text = "单价:", .Location = New Point(15, 55), .AutoSize = True})
        Txtdj.Location = New Point(80, 50)
        Txtdj.Width = 120
        Txtdj.Text = "0"
        Controls.Add(Txtdj)
        BtnSave.Text = "&Y 增加"
        BtnSave.Location = New Point(170, 90)
        Btnclose.Text = "&X 关闭"
        Btnclose.Location = New Point(260, 90)
        Btnclose.DialogResult = DialogResult.Cancel
        Controls.Add(BtnSave)
        Controls.Add(Btnclose)
        CancelButton = Btnclose
        Uc_kh1.Fill_Val(False, Txtdj)
    End Sub

    ''' <summary>表格中正在更改的行；-1 为增加。</summary>
    Public Property Set_Cur_Dgv_row() As Integer
        Get
            Return Cur_Dgv_Row
        End Get
        Set(ByVal value As Integer)
            Cur_Dgv_Row = value
            If value = -1 Then BtnSave.Text = "&Y 增加" Else BtnSave.Text = "&Y 保存"
        End Set
    End Property

    Public Sub Write_val(ByVal Khbh As String, ByVal Dj As Decimal)
        Uc_kh1.SetBh(Khbh)
        Txtdj.Text = Dj.ToString(LOA_Str_dj_xsd)
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        If Uc_kh1.Check_kh_Exist() = False Then
            MessageBox.Show("客户不存在，请重新选择！")
            Uc_kh1.Focus() : Exit Sub
        End If
        If MyProg.Mdl_公共子程序.Check_TextBox_To_DjJe(Txtdj) = False Then
            Txtdj.Focus() : Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Txtdj_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Txtdj.KeyDown
        If e.KeyCode = Keys.Enter Then BtnSave.PerformClick()
    End Sub
End Class

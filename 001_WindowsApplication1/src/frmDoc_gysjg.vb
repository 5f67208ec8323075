Option Compare Text

''' <summary>商品档案的供应商价格：选择供应商并录入这个供应商的进货单价，确定后由调用者读 Uc_Gys1 与 Txtdj。</summary>
Public Class frmDoc_gysjg
    Inherits System.Windows.Forms.Form

    Friend WithEvents Uc_Gys1 As New Uc_Gys
    Friend WithEvents Txtdj As New TextBox
    Friend WithEvents BtnSave As New Button
    Friend WithEvents Btnclose As New Button
    Private Cur_Dgv_Row As Integer = -1

    Public Sub New()
        Text = "供应商价格"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(360, 130)
        KeyPreview = True
        Controls.Add(New Label With {.Text = "供应商:", .Location = New Point(15, 20), .AutoSize = True})
        Uc_Gys1.Location = New Point(80, 15)
        Uc_Gys1.Size = New Size(260, 23)
        Controls.Add(Uc_Gys1)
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
        Uc_Gys1.Fill_Val(False, Txtdj)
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

    Public Sub Write_val(ByVal Gysbh As String, ByVal Dj As Decimal)
        Uc_Gys1.SetBh(Gysbh)
        Txtdj.Text = Dj.ToString(LOA_Str_dj_xsd)
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        If Uc_Gys1.GetBh() = "" OrElse New Class_GYS().Check_Exist_Gysbh(Uc_Gys1.GetBh()) = False Then
            MessageBox.Show("供应商不存在，请重新选择！")
            Uc_Gys1.Focus() : Exit Sub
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

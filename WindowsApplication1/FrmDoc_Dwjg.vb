Option Compare Text

''' <summary>
''' 商品档案的客户价格 / 供应商价格 (frmDoc_khjg, frmDoc_gysjg): pick the customer or supplier in
''' the picker the derived form gives and enter its unit price; after OK the caller reads the
''' picker and Txtdj.
''' </summary>
Public MustInherit Class FrmDoc_Dwjg
    Inherits System.Windows.Forms.Form

    Friend WithEvents Txtdj As New TextBox
    Friend WithEvents BtnSave As New Button
    Friend WithEvents Btnclose As New Button
    ''' <summary>The picker of the customer or supplier.</summary>
    Protected ReadOnly Dw As Control
    Private Cur_Dgv_Row As Integer = -1

    ''' <summary>Lays the form out around Dw, the picker labelled Dw_Label.</summary>
    Protected Sub New(ByVal Title As String, ByVal Dw_Label As String, ByVal Dw As Control)
        Me.Dw = Dw
        Text = Title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(360, 130)
        KeyPreview = True
        Controls.Add(New Label With {.Text = Dw_Label, .Location = New Point(15, 20), .AutoSize = True})
        Dw.Location = New Point(80, 15)
        Dw.Size = New Size(260, 23)
        Controls.Add(Dw)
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

    ''' <summary>True when the chosen customer or supplier exists; otherwise says so, focuses the picker and gives False.</summary>
    Protected MustOverride Function Check_Dw() As Boolean

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        If Check_Dw() = False Then Exit Sub
        If MyProg.Mdl_公共子程序.Check_TextBox_To_DjJe(Txtdj) = False Then
            Txtdj.Focus() : Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Txtdj_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Txtdj.KeyDown
        If e.KeyCode = Keys.Enter Then BtnSave.PerformClick()
    End Sub
End Class

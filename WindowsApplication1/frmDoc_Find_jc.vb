Option Compare Text
''' <summary>
''' 显示两种单价的差价利润: picks the selling price column (Cmbxsj) and the cost price column
''' (Cmbcbj) of the product grid; the caller computes the margin after OK.
''' </summary>
Public Class frmDoc_Find_jc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cmbxsj holds the selling price and Cmbcbj the cost price. Both are Friend, so the caller
    ''' reads their Text once the dialog returns OK.
    ''' </summary>
    Friend Cmbxsj As New ComboBox
    Friend Cmbcbj As New ComboBox
    Friend WithEvents BtnOk As New Button
    Friend WithEvents BtnCancel As New Button

    Public Sub New()
        Me.Text = "显示两种单价的差价利润"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(360, 150)
        ' Both lists get the same nine price names, so any pair can be chosen, including the same
        ' name twice, which BtnOk_Click rejects.
        Dim Jg() As String = {"零售价", "批发价1", "批发价2", "批发价3", "会员价", "促销价", "进货价", "最后进货价", "成本单价"}
        Me.Controls.Add(New Label With {.Text = "销售单价:", .AutoSize = True, .Location = New Point(20, 22)})
        Me.Controls.Add(New Label With {.Text = "成本单价:", .AutoSize = True, .Location = New Point(20, 57)})
        Me.Controls.Add(New Label With {.Text = "差价利润% = (销售单价 - 成本单价) / 成本单价", .AutoSize = True, .Location = New Point(20, 88)})
        ' DropDownList lets Text take only a listed name, so BtnOk_Click always compares two
        ' entries of Jg.
        For Each Cmb As ComboBox In {Cmbxsj, Cmbcbj}
            Cmb.DropDownStyle = ComboBoxStyle.DropDownList
            Cmb.Items.AddRange(Jg)
        Next
        Cmbxsj.SetBounds(110, 18, 220, 23)
        Cmbcbj.SetBounds(110, 53, 220, 23)
        ' With DropDownList, setting Text selects the matching item. The defaults 零售价 and 进货价
        ' differ, so OK is accepted without any change.
        Cmbxsj.Text = "零售价"
        Cmbcbj.Text = "进货价"
        BtnOk.Text = "&Y 确认"
        BtnOk.SetBounds(150, 112, 85, 28)
        BtnCancel.Text = "&X 取消"
        BtnCancel.SetBounds(245, 112, 85, 28)
        ' Cancel closes through its own DialogResult. OK has none, so the dialog closes on OK only
        ' when BtnOk_Click sets DialogResult after its check.
        BtnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange({Cmbxsj, Cmbcbj, BtnOk, BtnCancel})
        Me.AcceptButton = BtnOk
        Me.CancelButton = BtnCancel
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Under Option Compare Text this comparison ignores case. Picking the same price for both
        ' would give a margin of zero, so the dialog stays open instead.
        If Cmbxsj.Text = Cmbcbj.Text Then
            MessageBox.Show("请选择两种不同的单价！")
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class

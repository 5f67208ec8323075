Option Compare Text
''' <summary>
''' 其它设置. "排序": the default order of the product search results (商品查询默认的排序_主 / _次 /
''' 排序方向, read by frmDoc_Find's query), saved with the other settings.
''' </summary>
Public Class frmset_qtyw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three sort boxes are not WithEvents because no handler listens to them: New fills them
    ''' from the saved settings and BtnSave_Click reads them back.
    ''' </summary>
    Friend CmbSort_Main As New ComboBox
    Friend CmbSort_Sec As New ComboBox
    Friend CmbSort_Fx As New ComboBox
    Friend WithEvents BtnSave As New Button
    Friend WithEvents BtnClose As New Button

    Public Sub New(ByVal Set_Type As String)
        Me.Text = "设置查询结果显示顺序"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(380, 170)
        Dim Cols() As String = {"商品编号", "条形码", "商品名称", "拼音编号", "规格型号", "类别", "品牌", "产地", "货架号", "单位", "零售价", "进货价", "会员价", "库存数", "建档时间", "最后变更时间"}
        Me.Controls.Add(New Label With {.Text = "第一排序:", .AutoSize = True, .Location = New Point(20, 22)})
        Me.Controls.Add(New Label With {.Text = "第二排序:", .AutoSize = True, .Location = New Point(20, 57)})
        Me.Controls.Add(New Label With {.Text = "排序方向:", .AutoSize = True, .Location = New Point(20, 92)})
        ' DropDownList keeps each box to its listed items, so what gets saved is one of the column
        ' names or directions below, or an empty second sort.
        For Each Cmb As ComboBox In {CmbSort_Main, CmbSort_Sec, CmbSort_Fx}
            Cmb.DropDownStyle = ComboBoxStyle.DropDownList
        Next
        CmbSort_Main.Items.AddRange(Cols)
        ' The leading empty item lets the user choose no second sort.
        CmbSort_Sec.Items.Add("")
        CmbSort_Sec.Items.AddRange(Cols)
        CmbSort_Fx.Items.AddRange({"从小到大", "从大到小"})
        CmbSort_Main.SetBounds(110, 18, 240, 23)
        CmbSort_Sec.SetBounds(110, 53, 240, 23)
        CmbSort_Fx.SetBounds(110, 88, 240, 23)
        ' On a DropDownList box, assigning Text selects the list item that has that text.
        CmbSort_Main.Text = LOC_Str_default_DOC_FIND_Sort_Main
        CmbSort_Sec.Text = LOC_Str_default_DOC_FIND_Sort_Sec
        CmbSort_Fx.Text = LOC_Str_default_DOC_FIND_Sort_Fx
        BtnSave.Text = "保存"
        BtnSave.SetBounds(170, 130, 85, 28)
        BtnClose.Text = "关闭"
        BtnClose.SetBounds(265, 130, 85, 28)
        ' BtnClose needs no click handler: with DialogResult Cancel it ends a modal ShowDialog,
        ' and CancelButton maps Esc to it.
        BtnClose.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange({CmbSort_Main, CmbSort_Sec, CmbSort_Fx, BtnSave, BtnClose})
        Me.CancelButton = BtnClose
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' 第一排序 is required; without it the form stays open and nothing is saved.
        If CmbSort_Main.Text = "" Then
            MessageBox.Show("请选择第一排序！")
            Exit Sub
        End If
        ' A second sort on the same column as the first adds nothing, so it is dropped. For
        ' example, 商品名称 / 商品名称 is saved as just 商品名称 with an empty second sort. Option Compare
        ' Text makes this comparison case-insensitive.
        If CmbSort_Sec.Text = CmbSort_Main.Text Then CmbSort_Sec.Text = ""
        LOC_Str_default_DOC_FIND_Sort_Main = CmbSort_Main.Text
        LOC_Str_default_DOC_FIND_Sort_Sec = CmbSort_Sec.Text
        ' A direction left unset is saved as 从小到大.
        LOC_Str_default_DOC_FIND_Sort_Fx = IIf(CmbSort_Fx.Text = "", "从小到大", CmbSort_Fx.Text)
        ' The globals above are already changed before these writes. And (not AndAlso) runs all
        ' three writes even when one returns False. The log line, the message and OK follow only
        ' when all three return True; otherwise the dialog stays open.
        If write_gsxx_simp_para("商品查询默认的排序_主", LOC_Str_default_DOC_FIND_Sort_Main) And
           write_gsxx_simp_para("商品查询默认的排序_次", LOC_Str_default_DOC_FIND_Sort_Sec) And
           write_gsxx_simp_para("商品查询默认的排序方向", LOC_Str_default_DOC_FIND_Sort_Fx) Then
            Sysrec_Add(Now, OC_Curr_Gh, "设置查询结果显示顺序:" & LOC_Str_default_DOC_FIND_Sort_Main & "," & LOC_Str_default_DOC_FIND_Sort_Sec & "," & LOC_Str_default_DOC_FIND_Sort_Fx)
            MessageBox.Show("保存成功！下次查询时按新的顺序显示。")
            ' Setting DialogResult closes a form shown with ShowDialog and reports OK to the
            ' caller.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class

Option Compare Text
''' <summary>
''' 表格式录入商品: products typed row by row into a grid. 保存 adds the rows whose 商品编号 is new
''' (SP_Add "表格式录入增加商品") and changes the listed fields of the ones that exist (SP_Chg
''' "表格式录入更改商品"), all in one transaction: a row that fails undoes the whole save.
''' </summary>
Public Class frmdoc_table_input
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGV As New DataGridView
    Friend WithEvents BtnSave As New Button
    Friend WithEvents BtnClose As New Button

    Public Sub New()
        Me.Text = "表格式录入商品"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(900, 480)
        ' This combo box is never shown; it only supplies, through Fill_Splb, the category names
        ' for the 类别 column.
        Dim Lb As New ComboBox
        Fill_Splb(Lb)
        For Each C As String In {"商品编号", "条形码", "商品名称", "规格型号", "单位", "类别", "零售价", "进货价", "批发价1", "会员价"}
            Dim Col As DataGridViewColumn
            Select Case C
                Case "类别"
                    Dim Cmb As New DataGridViewComboBoxColumn
                    For Each S As String In Lb.Items
                        Cmb.Items.Add(S)
                    Next
                    Col = Cmb
                Case Else
                    Col = New DataGridViewTextBoxColumn
                    ' Every column with 价 in its name (零售价, 进货价, 批发价1, 会员价) is typed Decimal and
                    ' formatted. Text that is not a number there raises DataError.
                    If C.Contains("价") Then
                        Col.ValueType = GetType(Decimal)
                        Col.DefaultCellStyle.Format = LOA_Str_dj_xsd
                    End If
            End Select
            ' BtnSave_Click reads cells by these names, so they must match the strings in this
            ' loop.
            Col.Name = C
            Col.HeaderText = C
            DGV.Columns.Add(Col)
        Next
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = True
        Dim PanBottom As New Panel With {.Dock = DockStyle.Bottom, .Height = 44}
        PanBottom.Controls.Add(New Label With {.Text = "商品编号已存在的行:更改表格中的项目；不存在的行:增加新商品", .AutoSize = True, .Location = New Point(12, 14)})
        BtnSave.Text = "&S 保存"
        BtnSave.SetBounds(700, 8, 90, 28)
        BtnClose.Text = "&X 关闭"
        BtnClose.SetBounds(798, 8, 90, 28)
        BtnSave.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnClose.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnClose.DialogResult = DialogResult.Cancel
        PanBottom.Controls.AddRange({BtnSave, BtnClose})
        Me.Controls.AddRange({DGV, PanBottom})
        Me.CancelButton = BtnClose
    End Sub

    Private Sub DGV_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
        MessageBox.Show("第 " & (e.RowIndex + 1) & " 行的【" & DGV.Columns(e.ColumnIndex).Name & "】输入有误！")
        ' Cancelling keeps the user in the cell until its value is valid.
        e.Cancel = True
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' EndEdit commits the cell still being typed, so its value is saved too.
        DGV.EndEdit()
        Dim Add_n As Integer = 0, Chg_n As Integer = 0
        ' Rows saved inside this transaction are undone by Rollback when a later row fails, and
        ' kept by Commit when every row succeeds.
        CNmain.BeginTransaction()
        For Each R As DataGridViewRow In DGV.Rows
            If R.IsNewRow Then Continue For
            Dim Spbh As String = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(R.Cells("商品编号").Value))
            ' Rows without a product code, after OC_Str_Rules, are skipped rather than reported.
            If Spbh = "" Then Continue For
            Dim Sp As New Class_SP
            ' An existing product is read in full first, so its fields that have no column here
            ' keep their stored values. A new product starts from SP_Init with one-element arrays
            ' for its serial numbers, discounts and prices.
            Dim Exist_Flag As Boolean = Sp.is_Exist_Spbh(Spbh)
            If Exist_Flag Then
                Sp.SP_Read(Spbh, False)
            Else
                Sp.SP_Init(Sp.Spxx)
                ReDim Sp.XLH(0), Sp.Hyzk(0), Sp.Pfdj(0), Sp.Jhdj(0)
            End If
            With Sp.Spxx
                .Spbh = Spbh
                .Txm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(R.Cells("条形码").Value))
                .Spmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(R.Cells("商品名称").Value))
                .Ggxh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(R.Cells("规格型号").Value))
                ' An empty unit or category keeps the product's own (a new one: 个 and none).
                If OC_DbFiledVal_Ret_StrVal(R.Cells("单位").Value) <> "" Then .Dw = OC_DbFiledVal_Ret_StrVal(R.Cells("单位").Value)
                If OC_DbFiledVal_Ret_StrVal(R.Cells("类别").Value) <> "" Then .Lb = OC_DbFiledVal_Ret_StrVal(R.Cells("类别").Value)
                ' The four price cells are always written, even when empty, unlike the unit and
                ' the category.
                .Lsj = OC_DbFiledVal_Ret_DecimalVal(R.Cells("零售价").Value)
                .Jhj = OC_DbFiledVal_Ret_DecimalVal(R.Cells("进货价").Value)
                .Pfj1 = OC_DbFiledVal_Ret_DecimalVal(R.Cells("批发价1").Value)
                .Hyj = OC_DbFiledVal_Ret_DecimalVal(R.Cells("会员价").Value)
            End With
            Dim Ok As Boolean
            If Exist_Flag Then
                Ok = Sp.SP_Chg(Spbh, "表格式录入更改商品")
                If Ok Then Chg_n += 1
            Else
                Ok = Sp.SP_Add("表格式录入增加商品", False)
                If Ok Then Add_n += 1
            End If
            ' On the first failure, the rows already saved are rolled back, the failing row's code
            ' cell is selected and its row number is shown. For example, a failure on the third
            ' row gives 第 3 行, and rows 1 and 2 are not saved either.
            If Not Ok Then
                CNmain.Rollback()
                DGV.CurrentCell = R.Cells("商品编号")
                MessageBox.Show("第 " & (R.Index + 1) & " 行的商品:" & Spbh & " 保存失败，全部没有保存！")
                Exit Sub
            End If
        Next
        CNmain.Commit()
        ' After the commit, the counts are logged with the current user's code.
        Sysrec_Add(Now, OC_Curr_Gh, "表格式录入商品-增加:" & Add_n & ",更改:" & Chg_n)
        MessageBox.Show("保存成功！增加了 " & Add_n & " 个商品，更改了 " & Chg_n & " 个商品。")
        ' The grid is cleared only after a successful save. On failure the rows stay for
        ' correction.
        DGV.Rows.Clear()
    End Sub
End Class

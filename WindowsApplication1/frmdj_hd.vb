Option Compare Text
''' <summary>
''' 商品核对: the goods of a document are checked by scanning them. Each code or barcode scanned
''' adds 1 to its line's 核对数量; 差异 shows what is still missing (or too many). A code that is
''' not on the document is reported.
''' </summary>
Public Class frmdj_hd
    Inherits Form

    Public DGV As New DataGridView
    Public WithEvents Txtbhtm As New TextBox
    Public lbinfo As New Label
    ''' <summary>
    ''' T holds one row per document line and is the grid's data source, so changes to its rows show
    ''' at once.
    ''' </summary>
    Private T As New DataTable

    Public Sub New(ByVal Dj_Dgv As DataGridView)
        Text = "商品核对"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(700, 420)
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 40}
        Pan.Controls.Add(New Label With {.Text = "扫描商品编号/条形码:", .Location = New Point(10, 12), .AutoSize = True})
        Txtbhtm.SetBounds(150, 9, 200, 22)
        lbinfo.SetBounds(360, 12, 330, 20)
        Pan.Controls.AddRange(New Control() {Txtbhtm, lbinfo})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Controls.Add(DGV)
        Controls.Add(Pan)
        T.Columns.Add("商品编号", GetType(String))
        T.Columns.Add("条形码", GetType(String))
        T.Columns.Add("商品名称", GetType(String))
        T.Columns.Add("单据数量", GetType(Decimal))
        T.Columns.Add("核对数量", GetType(Decimal))
        T.Columns.Add("差异", GetType(Decimal))
        ' Rows are copied from the caller's grid by the column names 数量, 商品编号, 条形码 and 商品名称, which
        ' must exist there. 核对数量 starts at 0 and 差异 at the document quantity.
        For Each r As DataGridViewRow In Dj_Dgv.Rows
            Dim Sl As Decimal = OC_DbFiledVal_Ret_DecimalVal(r.Cells("数量").Value)
            T.Rows.Add(r.Cells("商品编号").Value, r.Cells("条形码").Value, r.Cells("商品名称").Value, Sl, 0D, Sl)
        Next
        DGV.DataSource = T
    End Sub

    Private Sub Txtbhtm_KeyDown(sender As Object, e As KeyEventArgs) Handles Txtbhtm.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim Bh As String = Trim(Txtbhtm.Text)
        ' The box is cleared before matching, so the next scan starts empty even when this code is
        ' not found.
        Txtbhtm.Text = ""
        If Bh = "" Then Exit Sub
        For Each r As DataRow In T.Rows
            ' A scan matches either the code or the barcode, ignoring case under Option Compare
            ' Text. Only the first matching row is counted, so a product on two lines is always
            ' checked against the first.
            If r("商品编号").ToString = Bh Or r("条形码").ToString = Bh Then
                r("核对数量") += 1
                ' For example, with 单据数量 5, two scans give 核对数量 2 and 差异 3; a sixth scan gives 差异
                ' -1, which means one too many.
                r("差异") = r("单据数量") - r("核对数量")
                lbinfo.Text = r("商品名称").ToString & " 核对数量:" & r("核对数量").ToString
                Exit Sub
            End If
        Next
        ' No row matched the scanned code.
        lbinfo.Text = ""
        MessageBox.Show("商品:" & Bh & " 不在单据中！")
    End Sub
End Class

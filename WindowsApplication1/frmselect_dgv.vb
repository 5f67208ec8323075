Option Compare Text

''' <summary>
''' Picks one row of a table: the rows of Dt in DGV; 确定, Enter or a double-click returns OK with
''' the chosen row's index in cur_rowindex.
''' </summary>
Public Class frmselect_dgv
    Inherits Form

    Friend WithEvents DGV As New DataGridView
    Friend WithEvents btnok As New Button
    Friend WithEvents btncancel As New Button
    ''' <summary>
    ''' Stays -1 unless a row is chosen. It is the row's index in DGV as displayed, which the caller
    ''' maps back to its data.
    ''' </summary>
    Public cur_rowindex As Integer = -1

    Public Sub New(ByVal Title As String, ByVal Dt As DataTable)
        Me.Name = "frmselect_dgv"
        Me.Text = Title
        Me.Size = New Size(420, 360)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' KeyPreview lets the form's KeyDown see Enter before the grid handles it.
        Me.KeyPreview = True
        Dim Pan As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
        btnok.Text = "确定" : btnok.SetBounds(200, 6, 80, 28)
        btncancel.Text = "取消" : btncancel.SetBounds(290, 6, 80, 28)
        Pan.Controls.AddRange(New Control() {btnok, btncancel})
        DGV.Name = "DGV" : DGV.Dock = DockStyle.Fill
        ' Without the new-row placeholder, every grid row is a row of Dt.
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        DGV.MultiSelect = False
        DGV.RowHeadersVisible = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGV.DataSource = Dt
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan)
        Me.CancelButton = btncancel
    End Sub

    Private Sub Select_Row()
        ' On an empty table there is no current row, so OK or Enter leaves the dialog open.
        If DGV.CurrentRow Is Nothing Then Exit Sub
        cur_rowindex = DGV.CurrentRow.Index
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        Select_Row()
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' A header double-click has RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then Select_Row()
    End Sub

    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled keeps the grid from also acting on Enter and moving the
            ' current row down before it is read.
            e.Handled = True
            Select_Row()
        End If
    End Sub

    Private Sub btncancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class

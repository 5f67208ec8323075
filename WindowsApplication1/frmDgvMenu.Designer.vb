<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDgvMenu
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DGVcol = New System.Windows.Forms.DataGridView
        Me.col_disp = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.col_text = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col_width = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Pan_btn = New System.Windows.Forms.Panel
        Me.btnup = New System.Windows.Forms.Button
        Me.btndown = New System.Windows.Forms.Button
        Me.btndefault = New System.Windows.Forms.Button
        Me.btnok = New System.Windows.Forms.Button
        Me.btncancel = New System.Windows.Forms.Button
        CType(Me.DGVcol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_btn.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGVcol
        '
        Me.DGVcol.AllowUserToAddRows = False
        Me.DGVcol.AllowUserToDeleteRows = False
        Me.DGVcol.AllowUserToResizeRows = False
        Me.DGVcol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVcol.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_disp, Me.col_text, Me.col_width, Me.col_name})
        Me.DGVcol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVcol.Location = New System.Drawing.Point(0, 0)
        Me.DGVcol.MultiSelect = False
        Me.DGVcol.Name = "DGVcol"
        Me.DGVcol.RowHeadersVisible = False
        Me.DGVcol.RowTemplate.Height = 23
        Me.DGVcol.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVcol.Size = New System.Drawing.Size(252, 400)
        Me.DGVcol.TabIndex = 0
        '
        'col_disp
        '
        Me.col_disp.HeaderText = "显示"
        Me.col_disp.Name = "col_disp"
        Me.col_disp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_disp.Width = 40
        '
        'col_text
        '
        Me.col_text.HeaderText = "列名称"
        Me.col_text.Name = "col_text"
        Me.col_text.ReadOnly = True
        Me.col_text.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_text.Width = 130
        '
        'col_width
        '
        Me.col_width.HeaderText = "列宽"
        Me.col_width.Name = "col_width"
        Me.col_width.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_width.Width = 60
        '
        'col_name
        '
        Me.col_name.HeaderText = "列"
        Me.col_name.Name = "col_name"
        Me.col_name.ReadOnly = True
        Me.col_name.Visible = False
        '
        'Pan_btn
        '
        Me.Pan_btn.Controls.Add(Me.btnup)
        Me.Pan_btn.Controls.Add(Me.btndown)
        Me.Pan_btn.Controls.Add(Me.btndefault)
        Me.Pan_btn.Controls.Add(Me.btnok)
        Me.Pan_btn.Controls.Add(Me.btncancel)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pan_btn.Location = New System.Drawing.Point(252, 0)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(88, 400)
        Me.Pan_btn.TabIndex = 1
        '
        'btnup
        '
        Me.btnup.Location = New System.Drawing.Point(8, 12)
        Me.btnup.Name = "btnup"
        Me.btnup.Size = New System.Drawing.Size(72, 26)
        Me.btnup.TabIndex = 0
        Me.btnup.Text = "上移"
        Me.btnup.UseVisualStyleBackColor = True
        '
        'btndown
        '
        Me.btndown.Location = New System.Drawing.Point(8, 44)
        Me.btndown.Name = "btndown"
        Me.btndown.Size = New System.Drawing.Size(72, 26)
        Me.btndown.TabIndex = 1
        Me.btndown.Text = "下移"
        Me.btndown.UseVisualStyleBackColor = True
        '
        'btndefault
        '
        Me.btndefault.Location = New System.Drawing.Point(8, 96)
        Me.btndefault.Name = "btndefault"
        Me.btndefault.Size = New System.Drawing.Size(72, 26)
        Me.btndefault.TabIndex = 2
        Me.btndefault.Text = "恢复默认"
        Me.btndefault.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(8, 320)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(72, 26)
        Me.btnok.TabIndex = 3
        Me.btnok.Text = "确定"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Location = New System.Drawing.Point(8, 352)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(72, 26)
        Me.btncancel.TabIndex = 4
        Me.btncancel.Text = "取消"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'frmDgvMenu
        '
        Me.AcceptButton = Me.btnok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(340, 400)
        Me.Controls.Add(Me.DGVcol)
        Me.Controls.Add(Me.Pan_btn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDgvMenu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "表格设置"
        CType(Me.DGVcol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_btn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGVcol As System.Windows.Forms.DataGridView
    Friend WithEvents col_disp As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents col_text As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_width As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents btnup As System.Windows.Forms.Button
    Friend WithEvents btndown As System.Windows.Forms.Button
    Friend WithEvents btndefault As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class

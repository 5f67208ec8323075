<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFrom_xls_in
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFrom_xls_in))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.将当前路径作为默认读取路径ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSet_default_path = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnlook = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cmbstyle = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btnselect_filename = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtPath_Filename = New System.Windows.Forms.TextBox()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.lbdgv = New System.Windows.Forms.Label()
        Me.Btnhelp = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.将当前路径作为默认读取路径ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(274, 28)
        '
        '将当前路径作为默认读取路径ToolStripMenuItem
        '
        Me.将当前路径作为默认读取路径ToolStripMenuItem.Name = "将当前路径作为默认读取路径ToolStripMenuItem"
        Me.将当前路径作为默认读取路径ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.将当前路径作为默认读取路径ToolStripMenuItem.Text = "将当前路径作为默认读取路径"
        '
        'btnSet_default_path
        '
        Me.btnSet_default_path.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSet_default_path.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSet_default_path.Location = New System.Drawing.Point(-1, 246)
        Me.btnSet_default_path.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSet_default_path.Name = "btnSet_default_path"
        Me.btnSet_default_path.Size = New System.Drawing.Size(27, 26)
        Me.btnSet_default_path.TabIndex = 3
        Me.btnSet_default_path.Text = "▼"
        Me.btnSet_default_path.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.AutoSize = True
        Me.BtnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOk.Location = New System.Drawing.Point(411, 230)
        Me.BtnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(100, 38)
        Me.BtnOk.TabIndex = 1
        Me.BtnOk.Text = "&Y 开始导入"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnlook)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Cmbstyle)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Btnselect_filename)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.TxtPath_Filename)
        Me.Panel2.Location = New System.Drawing.Point(0, 60)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(649, 151)
        Me.Panel2.TabIndex = 0
        '
        'btnlook
        '
        Me.btnlook.AutoSize = True
        Me.btnlook.Location = New System.Drawing.Point(528, 66)
        Me.btnlook.Margin = New System.Windows.Forms.Padding(4)
        Me.btnlook.Name = "btnlook"
        Me.btnlook.Size = New System.Drawing.Size(100, 38)
        Me.btnlook.TabIndex = 3
        Me.btnlook.Text = "查看数据"
        Me.btnlook.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(288, 124)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 15)
        Me.Label2.TabIndex = 684
        Me.Label2.Text = "注:EXCEL表格首行为标题行，不会导入"
        '
        'Cmbstyle
        '
        Me.Cmbstyle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbstyle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbstyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbstyle.FormattingEnabled = True
        Me.Cmbstyle.Location = New System.Drawing.Point(291, 81)
        Me.Cmbstyle.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmbstyle.Name = "Cmbstyle"
        Me.Cmbstyle.Size = New System.Drawing.Size(228, 23)
        Me.Cmbstyle.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(116, 85)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 15)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "文件内容的排版格式:"
        '
        'Btnselect_filename
        '
        Me.Btnselect_filename.AutoSize = True
        Me.Btnselect_filename.Location = New System.Drawing.Point(528, 21)
        Me.Btnselect_filename.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnselect_filename.Name = "Btnselect_filename"
        Me.Btnselect_filename.Size = New System.Drawing.Size(100, 38)
        Me.Btnselect_filename.TabIndex = 1
        Me.Btnselect_filename.Text = "选择文件"
        Me.Btnselect_filename.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(25, 31)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(92, 15)
        Me.Label24.TabIndex = 683
        Me.Label24.Text = "Excel文件:"
        '
        'TxtPath_Filename
        '
        Me.TxtPath_Filename.Location = New System.Drawing.Point(119, 28)
        Me.TxtPath_Filename.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtPath_Filename.Name = "TxtPath_Filename"
        Me.TxtPath_Filename.Size = New System.Drawing.Size(400, 25)
        Me.TxtPath_Filename.TabIndex = 0
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(16, 19)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(264, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "从Excel文件导入数据"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(649, 58)
        Me.Panel5.TabIndex = 680
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(529, 230)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 2
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowDrop = True
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DGV.Location = New System.Drawing.Point(0, 307)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(649, 179)
        Me.DGV.TabIndex = 688
        '
        'lbdgv
        '
        Me.lbdgv.AutoSize = True
        Me.lbdgv.ForeColor = System.Drawing.Color.Blue
        Me.lbdgv.Location = New System.Drawing.Point(2, 288)
        Me.lbdgv.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbdgv.Name = "lbdgv"
        Me.lbdgv.Size = New System.Drawing.Size(82, 15)
        Me.lbdgv.TabIndex = 689
        Me.lbdgv.Text = "格式范例:"
        '
        'Btnhelp
        '
        Me.Btnhelp.Image = My.Resources.Resources.问号
        Me.Btnhelp.Location = New System.Drawing.Point(34, 246)
        Me.Btnhelp.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnhelp.Name = "Btnhelp"
        Me.Btnhelp.Size = New System.Drawing.Size(27, 26)
        Me.Btnhelp.TabIndex = 720
        Me.Btnhelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnhelp.UseVisualStyleBackColor = True
        '
        'FrmFrom_xls_in
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(649, 486)
        Me.Controls.Add(Me.Btnhelp)
        Me.Controls.Add(Me.lbdgv)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.btnSet_default_path)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Btnclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFrom_xls_in"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "从Excel文件导入数据"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 将当前路径作为默认读取路径ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSet_default_path As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Cmbstyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents TxtPath_Filename As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Btnselect_filename As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents lbdgv As System.Windows.Forms.Label
    Friend WithEvents btnlook As System.Windows.Forms.Button
    Friend WithEvents Btnhelp As System.Windows.Forms.Button
End Class

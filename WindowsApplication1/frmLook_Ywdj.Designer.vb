<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLook_Ywdj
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DGVzb = New System.Windows.Forms.DataGridView()
        Me.DGVmx = New System.Windows.Forms.DataGridView()
        Me.PanBtn = New System.Windows.Forms.Panel()
        Me.btnup = New System.Windows.Forms.Button()
        Me.btndown = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DGVzb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVmx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBmain
        '
        Me.LBmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBmain.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LBmain.Height = 36
        Me.LBmain.Name = "LBmain"
        Me.LBmain.TabIndex = 0
        Me.LBmain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Panel1.Controls.Add(Me.DGVzb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DGVmx)
        Me.SplitContainer1.SplitterDistance = 120
        Me.SplitContainer1.TabIndex = 1
        '
        'DGVzb
        '
        Me.DGVzb.AllowUserToAddRows = False
        Me.DGVzb.AllowUserToDeleteRows = False
        Me.DGVzb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVzb.Name = "DGVzb"
        Me.DGVzb.ReadOnly = True
        Me.DGVzb.TabIndex = 0
        '
        'DGVmx
        '
        Me.DGVmx.AllowUserToAddRows = False
        Me.DGVmx.AllowUserToDeleteRows = False
        Me.DGVmx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVmx.Name = "DGVmx"
        Me.DGVmx.ReadOnly = True
        Me.DGVmx.TabIndex = 0
        '
        'PanBtn
        '
        Me.PanBtn.Controls.Add(Me.btnup)
        Me.PanBtn.Controls.Add(Me.btndown)
        Me.PanBtn.Controls.Add(Me.btnclose)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBtn.Height = 44
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.TabIndex = 2
        '
        'btnup
        '
        Me.btnup.Location = New System.Drawing.Point(10, 8)
        Me.btnup.Name = "btnup"
        Me.btnup.Size = New System.Drawing.Size(90, 28)
        Me.btnup.TabIndex = 0
        Me.btnup.Text = "上一单"
        '
        'btndown
        '
        Me.btndown.Location = New System.Drawing.Point(110, 8)
        Me.btndown.Name = "btndown"
        Me.btndown.Size = New System.Drawing.Size(90, 28)
        Me.btndown.TabIndex = 1
        Me.btndown.Text = "下一单"
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(210, 8)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(90, 28)
        Me.btnclose.TabIndex = 2
        Me.btnclose.Text = "关闭"
        '
        'frmLook_Ywdj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(800, 520)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.LBmain)
        Me.Controls.Add(Me.PanBtn)
        Me.Name = "frmLook_Ywdj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "查看单据"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DGVzb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVmx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanBtn.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DGVzb As System.Windows.Forms.DataGridView
    Friend WithEvents DGVmx As System.Windows.Forms.DataGridView
    Friend WithEvents PanBtn As System.Windows.Forms.Panel
    Friend WithEvents btnup As System.Windows.Forms.Button
    Friend WithEvents btndown As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class

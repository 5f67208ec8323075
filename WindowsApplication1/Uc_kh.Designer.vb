<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Uc_kh
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.components = New System.ComponentModel.Container
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmbkh = New WindowsApplication1.ComboboxBhMc
        Me.lbmc = New System.Windows.Forms.Label
        Me.Panbtn = New System.Windows.Forms.Panel
        Me.btnkh_add_look = New System.Windows.Forms.Button
        Me.BtnGEt = New System.Windows.Forms.Button
        Me.新增客户ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panleft = New System.Windows.Forms.Panel
        Me.查看客户信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip_kh = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel3.SuspendLayout()
        Me.Panbtn.SuspendLayout()
        Me.Panleft.SuspendLayout()
        Me.ContextMenuStrip_kh.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbkh)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(47, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Panel3.Size = New System.Drawing.Size(151, 26)
        Me.Panel3.TabIndex = 0
        '
        'cmbkh
        '
        Me.cmbkh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbkh.FormattingEnabled = True
        Me.cmbkh.Location = New System.Drawing.Point(0, 3)
        Me.cmbkh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbkh.Name = "cmbkh"
        Me.cmbkh.Size = New System.Drawing.Size(151, 20)
        Me.cmbkh.TabIndex = 0
        '
        'lbmc
        '
        Me.lbmc.AutoSize = True
        Me.lbmc.Location = New System.Drawing.Point(5, 8)
        Me.lbmc.Name = "lbmc"
        Me.lbmc.Size = New System.Drawing.Size(35, 12)
        Me.lbmc.TabIndex = 60
        Me.lbmc.Text = "客户:"
        '
        'Panbtn
        '
        Me.Panbtn.Controls.Add(Me.btnkh_add_look)
        Me.Panbtn.Controls.Add(Me.BtnGEt)
        Me.Panbtn.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panbtn.Location = New System.Drawing.Point(198, 0)
        Me.Panbtn.Margin = New System.Windows.Forms.Padding(2)
        Me.Panbtn.Name = "Panbtn"
        Me.Panbtn.Size = New System.Drawing.Size(56, 26)
        Me.Panbtn.TabIndex = 1
        '
        'btnkh_add_look
        '
        Me.btnkh_add_look.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnkh_add_look.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnkh_add_look.Location = New System.Drawing.Point(32, 2)
        Me.btnkh_add_look.Name = "btnkh_add_look"
        Me.btnkh_add_look.Size = New System.Drawing.Size(22, 20)
        Me.btnkh_add_look.TabIndex = 1
        Me.btnkh_add_look.Text = "▼"
        Me.btnkh_add_look.UseVisualStyleBackColor = True
        '
        'BtnGEt
        '
        Me.BtnGEt.Image = Global.WindowsApplication1.My.Resources.Resources.放大镜
        Me.BtnGEt.Location = New System.Drawing.Point(4, 2)
        Me.BtnGEt.Name = "BtnGEt"
        Me.BtnGEt.Size = New System.Drawing.Size(26, 20)
        Me.BtnGEt.TabIndex = 0
        Me.BtnGEt.UseVisualStyleBackColor = True
        '
        '新增客户ToolStripMenuItem
        '
        Me.新增客户ToolStripMenuItem.Name = "新增客户ToolStripMenuItem"
        Me.新增客户ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.新增客户ToolStripMenuItem.Text = "新增客户"
        '
        'Panleft
        '
        Me.Panleft.Controls.Add(Me.lbmc)
        Me.Panleft.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panleft.Location = New System.Drawing.Point(0, 0)
        Me.Panleft.Margin = New System.Windows.Forms.Padding(2)
        Me.Panleft.Name = "Panleft"
        Me.Panleft.Size = New System.Drawing.Size(47, 26)
        Me.Panleft.TabIndex = 65
        '
        '查看客户信息ToolStripMenuItem
        '
        Me.查看客户信息ToolStripMenuItem.Name = "查看客户信息ToolStripMenuItem"
        Me.查看客户信息ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.查看客户信息ToolStripMenuItem.Text = "查看客户"
        '
        'ContextMenuStrip_kh
        '
        Me.ContextMenuStrip_kh.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看客户信息ToolStripMenuItem, Me.新增客户ToolStripMenuItem})
        Me.ContextMenuStrip_kh.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_kh.Size = New System.Drawing.Size(125, 48)
        '
        'Uc_kh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panbtn)
        Me.Controls.Add(Me.Panleft)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Uc_kh"
        Me.Size = New System.Drawing.Size(254, 26)
        Me.Panel3.ResumeLayout(False)
        Me.Panbtn.ResumeLayout(False)
        Me.Panleft.ResumeLayout(False)
        Me.Panleft.PerformLayout()
        Me.ContextMenuStrip_kh.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbkh As WindowsApplication1.ComboboxBhMc
    Friend WithEvents lbmc As System.Windows.Forms.Label
    Friend WithEvents Panbtn As System.Windows.Forms.Panel
    Friend WithEvents btnkh_add_look As System.Windows.Forms.Button
    Friend WithEvents BtnGEt As System.Windows.Forms.Button
    Friend WithEvents 新增客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panleft As System.Windows.Forms.Panel
    Friend WithEvents 查看客户信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_kh As System.Windows.Forms.ContextMenuStrip
End Class

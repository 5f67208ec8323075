<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelect_Btn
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
        Me.FlowLayoutPanel_Btn = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel_Btn
        '
        Me.FlowLayoutPanel_Btn.AutoScroll = True
        Me.FlowLayoutPanel_Btn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel_Btn.Name = "FlowLayoutPanel_Btn"
        Me.FlowLayoutPanel_Btn.TabIndex = 0
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnclose.Height = 40
        Me.btnclose.Name = "btnclose"
        Me.btnclose.TabIndex = 1
        Me.btnclose.Text = "关闭"
        '
        'frmSelect_Btn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(560, 360)
        Me.Controls.Add(Me.FlowLayoutPanel_Btn)
        Me.Controls.Add(Me.btnclose)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelect_Btn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents FlowLayoutPanel_Btn As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class

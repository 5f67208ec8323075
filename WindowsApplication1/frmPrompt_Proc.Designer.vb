<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrompt_Proc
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
        Me.lbtext = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbtext
        '
        Me.lbtext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbtext.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.lbtext.Name = "lbtext"
        Me.lbtext.TabIndex = 0
        Me.lbtext.Text = "软件正在处理，请稍等。。。"
        Me.lbtext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmPrompt_Proc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 90)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbtext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmPrompt_Proc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "提示"
        Me.TopMost = True
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lbtext As System.Windows.Forms.Label
End Class

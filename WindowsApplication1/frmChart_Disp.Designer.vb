<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChart_Disp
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
        Me.PicChart = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'PicChart
        '
        Me.PicChart.BackColor = System.Drawing.Color.White
        Me.PicChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicChart.Name = "PicChart"
        Me.PicChart.TabIndex = 0
        Me.PicChart.TabStop = False
        '
        'frmChart_Disp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.PicChart)
        Me.Name = "frmChart_Disp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "图表"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents PicChart As System.Windows.Forms.PictureBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmprndgv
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txttitle = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtsm = New System.Windows.Forms.TextBox
        Me.LBinfo = New System.Windows.Forms.Label
        Me.btnprn = New System.Windows.Forms.Button
        Me.btnpre = New System.Windows.Forms.Button
        Me.btnset = New System.Windows.Forms.Button
        Me.btnoutxls = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "标题:"
        '
        'txttitle
        '
        Me.txttitle.Location = New System.Drawing.Point(60, 12)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(300, 21)
        Me.txttitle.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "说明:"
        '
        'txtsm
        '
        Me.txtsm.Location = New System.Drawing.Point(60, 42)
        Me.txtsm.Multiline = True
        Me.txtsm.Name = "txtsm"
        Me.txtsm.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsm.Size = New System.Drawing.Size(300, 60)
        Me.txtsm.TabIndex = 3
        '
        'LBinfo
        '
        Me.LBinfo.AutoSize = True
        Me.LBinfo.ForeColor = System.Drawing.Color.Blue
        Me.LBinfo.Location = New System.Drawing.Point(60, 110)
        Me.LBinfo.Name = "LBinfo"
        Me.LBinfo.Size = New System.Drawing.Size(0, 12)
        Me.LBinfo.TabIndex = 4
        '
        'btnprn
        '
        Me.btnprn.Location = New System.Drawing.Point(12, 136)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(64, 26)
        Me.btnprn.TabIndex = 5
        Me.btnprn.Text = "打印"
        Me.btnprn.UseVisualStyleBackColor = True
        '
        'btnpre
        '
        Me.btnpre.Location = New System.Drawing.Point(82, 136)
        Me.btnpre.Name = "btnpre"
        Me.btnpre.Size = New System.Drawing.Size(64, 26)
        Me.btnpre.TabIndex = 6
        Me.btnpre.Text = "预览"
        Me.btnpre.UseVisualStyleBackColor = True
        '
        'btnset
        '
        Me.btnset.Location = New System.Drawing.Point(152, 136)
        Me.btnset.Name = "btnset"
        Me.btnset.Size = New System.Drawing.Size(64, 26)
        Me.btnset.TabIndex = 7
        Me.btnset.Text = "修改格式"
        Me.btnset.UseVisualStyleBackColor = True
        '
        'btnoutxls
        '
        Me.btnoutxls.Location = New System.Drawing.Point(222, 136)
        Me.btnoutxls.Name = "btnoutxls"
        Me.btnoutxls.Size = New System.Drawing.Size(72, 26)
        Me.btnoutxls.TabIndex = 8
        Me.btnoutxls.Text = "导出Excel"
        Me.btnoutxls.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(300, 136)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(60, 26)
        Me.btnclose.TabIndex = 9
        Me.btnclose.Text = "关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'frmprndgv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(374, 176)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtsm)
        Me.Controls.Add(Me.LBinfo)
        Me.Controls.Add(Me.btnprn)
        Me.Controls.Add(Me.btnpre)
        Me.Controls.Add(Me.btnset)
        Me.Controls.Add(Me.btnoutxls)
        Me.Controls.Add(Me.btnclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprndgv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "打印表格"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsm As System.Windows.Forms.TextBox
    Friend WithEvents LBinfo As System.Windows.Forms.Label
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents btnpre As System.Windows.Forms.Button
    Friend WithEvents btnset As System.Windows.Forms.Button
    Friend WithEvents btnoutxls As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class

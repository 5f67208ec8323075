<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_ic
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.lbHardVer = New System.Windows.Forms.Label()
        Me.lbBaud = New System.Windows.Forms.Label()
        Me.lbPort = New System.Windows.Forms.Label()
        Me.comboBaud = New System.Windows.Forms.ComboBox()
        Me.comboPort = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnConnecttest = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbreadertype = New System.Windows.Forms.ComboBox()
        Me.cmbcardtype = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(785, 44)
        Me.Panel3.TabIndex = 174
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnsave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Size = New System.Drawing.Size(669, 40)
        Me.Panel2.TabIndex = 0
        '
        'Btnsave
        '
        Me.Btnsave.AutoSize = True
        Me.Btnsave.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.Location = New System.Drawing.Point(4, 5)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(75, 30)
        Me.Btnsave.TabIndex = 0
        Me.Btnsave.Text = "&S 保存"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(785, 50)
        Me.Panel5.TabIndex = 175
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 17)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(94, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "IC卡设置"
        '
        'lbHardVer
        '
        Me.lbHardVer.Location = New System.Drawing.Point(177, 307)
        Me.lbHardVer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbHardVer.Name = "lbHardVer"
        Me.lbHardVer.Size = New System.Drawing.Size(192, 21)
        Me.lbHardVer.TabIndex = 29
        Me.lbHardVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbBaud
        '
        Me.lbBaud.AutoSize = True
        Me.lbBaud.Location = New System.Drawing.Point(116, 224)
        Me.lbBaud.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbBaud.Name = "lbBaud"
        Me.lbBaud.Size = New System.Drawing.Size(47, 12)
        Me.lbBaud.TabIndex = 26
        Me.lbBaud.Text = "波特率:"
        Me.lbBaud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbPort
        '
        Me.lbPort.AutoSize = True
        Me.lbPort.Location = New System.Drawing.Point(44, 193)
        Me.lbPort.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbPort.Name = "lbPort"
        Me.lbPort.Size = New System.Drawing.Size(119, 12)
        Me.lbPort.TabIndex = 25
        Me.lbPort.Text = "读卡器的连接端口号:"
        Me.lbPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comboBaud
        '
        Me.comboBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBaud.Location = New System.Drawing.Point(177, 219)
        Me.comboBaud.Margin = New System.Windows.Forms.Padding(2)
        Me.comboBaud.Name = "comboBaud"
        Me.comboBaud.Size = New System.Drawing.Size(144, 20)
        Me.comboBaud.TabIndex = 24
        '
        'comboPort
        '
        Me.comboPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPort.Location = New System.Drawing.Point(177, 188)
        Me.comboPort.Margin = New System.Windows.Forms.Padding(2)
        Me.comboPort.Name = "comboPort"
        Me.comboPort.Size = New System.Drawing.Size(144, 20)
        Me.comboPort.TabIndex = 23
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(91, 306)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 21)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "硬件版本号:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnConnecttest
        '
        Me.btnConnecttest.Location = New System.Drawing.Point(193, 259)
        Me.btnConnecttest.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConnecttest.Name = "btnConnecttest"
        Me.btnConnecttest.Size = New System.Drawing.Size(101, 31)
        Me.btnConnecttest.TabIndex = 21
        Me.btnConnecttest.Text = "测试连接"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(92, 131)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 12)
        Me.Label1.TabIndex = 177
        Me.Label1.Text = "读卡器类型:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbreadertype
        '
        Me.cmbreadertype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbreadertype.Location = New System.Drawing.Point(177, 126)
        Me.cmbreadertype.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbreadertype.Name = "cmbreadertype"
        Me.cmbreadertype.Size = New System.Drawing.Size(144, 20)
        Me.cmbreadertype.TabIndex = 31
        '
        'cmbcardtype
        '
        Me.cmbcardtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcardtype.Location = New System.Drawing.Point(177, 157)
        Me.cmbcardtype.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbcardtype.Name = "cmbcardtype"
        Me.cmbcardtype.Size = New System.Drawing.Size(144, 20)
        Me.cmbcardtype.TabIndex = 178
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(116, 162)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 179
        Me.Label2.Text = "卡类型:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmset_ic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(785, 670)
        Me.Controls.Add(Me.btnConnecttest)
        Me.Controls.Add(Me.cmbcardtype)
        Me.Controls.Add(Me.lbHardVer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbreadertype)
        Me.Controls.Add(Me.lbBaud)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbPort)
        Me.Controls.Add(Me.comboBaud)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.comboPort)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmset_ic"
        Me.Text = "frmset_ic"
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbHardVer As System.Windows.Forms.Label
    Friend WithEvents lbBaud As System.Windows.Forms.Label
    Friend WithEvents lbPort As System.Windows.Forms.Label
    Friend WithEvents comboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents comboPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnConnecttest As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbreadertype As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcardtype As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_screen2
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnhelp = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.BtnSelectFile = New System.Windows.Forms.Button()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.lbmdb_fn = New System.Windows.Forms.Label()
        Me.txtScreen2_picpath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkscreen2_disp = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUDScreen2_GGPicDispSPEED = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Screen2_formJqToDispGG = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optdtdisp = New System.Windows.Forms.RadioButton()
        Me.optgzdisp = New System.Windows.Forms.RadioButton()
        Me.pandtdisp = New System.Windows.Forms.Panel()
        Me.BtnSelectpicFile = New System.Windows.Forms.Button()
        Me.txtgzpicfilename = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkScreen2_dgv_dispmode_jj = New System.Windows.Forms.CheckBox()
        Me.btnsetdgv = New System.Windows.Forms.Button()
        Me.nudLOC_Int_Screen2_dgv_width_add = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.optdtdisp2 = New System.Windows.Forms.RadioButton()
        Me.optdtdisp1 = New System.Windows.Forms.RadioButton()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.NUDScreen2_GGPicDispSPEED, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Screen2_formJqToDispGG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pandtdisp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudLOC_Int_Screen2_dgv_width_add, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnhelp)
        Me.Panel2.Controls.Add(Me.Btnsave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Size = New System.Drawing.Size(463, 42)
        Me.Panel2.TabIndex = 0
        '
        'btnhelp
        '
        Me.btnhelp.AutoSize = True
        Me.btnhelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp.Location = New System.Drawing.Point(79, 5)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(75, 32)
        Me.btnhelp.TabIndex = 1
        Me.btnhelp.Text = "&H 帮助"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'Btnsave
        '
        Me.Btnsave.AutoSize = True
        Me.Btnsave.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.Location = New System.Drawing.Point(4, 5)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(75, 32)
        Me.Btnsave.TabIndex = 0
        Me.Btnsave.Text = "&S 保存"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'BtnSelectFile
        '
        Me.BtnSelectFile.Image = My.Resources.Resources.文件夹
        Me.BtnSelectFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelectFile.Location = New System.Drawing.Point(379, 107)
        Me.BtnSelectFile.Name = "BtnSelectFile"
        Me.BtnSelectFile.Size = New System.Drawing.Size(57, 22)
        Me.BtnSelectFile.TabIndex = 4
        Me.BtnSelectFile.Text = "   选择"
        Me.BtnSelectFile.UseVisualStyleBackColor = True
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 17)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(262, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "双屏收银机--副屏广告设置"
        '
        'lbmdb_fn
        '
        Me.lbmdb_fn.AutoSize = True
        Me.lbmdb_fn.ForeColor = System.Drawing.Color.Red
        Me.lbmdb_fn.Location = New System.Drawing.Point(30, 555)
        Me.lbmdb_fn.Name = "lbmdb_fn"
        Me.lbmdb_fn.Size = New System.Drawing.Size(539, 12)
        Me.lbmdb_fn.TabIndex = 168
        Me.lbmdb_fn.Text = "设置双屏:在屏幕桌面空白处，鼠标右键单击，【图片属性】-【设置】-选择:【扩展桌面】-【确定】"
        Me.lbmdb_fn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtScreen2_picpath
        '
        Me.txtScreen2_picpath.Location = New System.Drawing.Point(146, 110)
        Me.txtScreen2_picpath.Name = "txtScreen2_picpath"
        Me.txtScreen2_picpath.Size = New System.Drawing.Size(228, 21)
        Me.txtScreen2_picpath.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 12)
        Me.Label3.TabIndex = 171
        Me.Label3.Text = "广告图片文件所在路径:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 12)
        Me.Label2.TabIndex = 170
        Me.Label2.Text = "广告图片之间切换显示的间隔（秒）:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(829, 42)
        Me.Panel3.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(829, 50)
        Me.Panel5.TabIndex = 169
        '
        'chkscreen2_disp
        '
        Me.chkscreen2_disp.AutoSize = True
        Me.chkscreen2_disp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkscreen2_disp.Location = New System.Drawing.Point(23, 126)
        Me.chkscreen2_disp.Margin = New System.Windows.Forms.Padding(2)
        Me.chkscreen2_disp.Name = "chkscreen2_disp"
        Me.chkscreen2_disp.Size = New System.Drawing.Size(128, 16)
        Me.chkscreen2_disp.TabIndex = 0
        Me.chkscreen2_disp.Text = "启用双屏显示功能"
        Me.chkscreen2_disp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(145, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(365, 12)
        Me.Label1.TabIndex = 180
        Me.Label1.Text = "会将此文件夹里的所有图片在副屏显示出来，图片格式支持:jpg png"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NUDScreen2_GGPicDispSPEED
        '
        Me.NUDScreen2_GGPicDispSPEED.Location = New System.Drawing.Point(220, 73)
        Me.NUDScreen2_GGPicDispSPEED.Margin = New System.Windows.Forms.Padding(2)
        Me.NUDScreen2_GGPicDispSPEED.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NUDScreen2_GGPicDispSPEED.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDScreen2_GGPicDispSPEED.Name = "NUDScreen2_GGPicDispSPEED"
        Me.NUDScreen2_GGPicDispSPEED.Size = New System.Drawing.Size(52, 21)
        Me.NUDScreen2_GGPicDispSPEED.TabIndex = 2
        Me.NUDScreen2_GGPicDispSPEED.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDScreen2_GGPicDispSPEED.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NUD_Screen2_formJqToDispGG
        '
        Me.NUD_Screen2_formJqToDispGG.Location = New System.Drawing.Point(549, 8)
        Me.NUD_Screen2_formJqToDispGG.Margin = New System.Windows.Forms.Padding(2)
        Me.NUD_Screen2_formJqToDispGG.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NUD_Screen2_formJqToDispGG.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Screen2_formJqToDispGG.Name = "NUD_Screen2_formJqToDispGG"
        Me.NUD_Screen2_formJqToDispGG.Size = New System.Drawing.Size(52, 21)
        Me.NUD_Screen2_formJqToDispGG.TabIndex = 1
        Me.NUD_Screen2_formJqToDispGG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Screen2_formJqToDispGG.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(280, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(263, 12)
        Me.Label4.TabIndex = 182
        Me.Label4.Text = "交易完成后，间隔多长时间开始显示广告（秒）:"
        '
        'optdtdisp
        '
        Me.optdtdisp.AutoSize = True
        Me.optdtdisp.Location = New System.Drawing.Point(40, 152)
        Me.optdtdisp.Margin = New System.Windows.Forms.Padding(2)
        Me.optdtdisp.Name = "optdtdisp"
        Me.optdtdisp.Size = New System.Drawing.Size(383, 16)
        Me.optdtdisp.TabIndex = 1
        Me.optdtdisp.TabStop = True
        Me.optdtdisp.Text = "顾客屏上显示动态图片(交易时显示商品图片、空闲时显示广告图片)"
        Me.optdtdisp.UseVisualStyleBackColor = True
        '
        'optgzdisp
        '
        Me.optgzdisp.AutoSize = True
        Me.optgzdisp.Location = New System.Drawing.Point(40, 370)
        Me.optgzdisp.Margin = New System.Windows.Forms.Padding(2)
        Me.optgzdisp.Name = "optgzdisp"
        Me.optgzdisp.Size = New System.Drawing.Size(221, 16)
        Me.optgzdisp.TabIndex = 3
        Me.optgzdisp.TabStop = True
        Me.optgzdisp.Text = "顾客屏上一直只显示一个图片,不变化"
        Me.optgzdisp.UseVisualStyleBackColor = True
        '
        'pandtdisp
        '
        Me.pandtdisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pandtdisp.Controls.Add(Me.optdtdisp2)
        Me.pandtdisp.Controls.Add(Me.optdtdisp1)
        Me.pandtdisp.Controls.Add(Me.NUD_Screen2_formJqToDispGG)
        Me.pandtdisp.Controls.Add(Me.Label4)
        Me.pandtdisp.Controls.Add(Me.NUDScreen2_GGPicDispSPEED)
        Me.pandtdisp.Controls.Add(Me.Label1)
        Me.pandtdisp.Controls.Add(Me.BtnSelectFile)
        Me.pandtdisp.Controls.Add(Me.txtScreen2_picpath)
        Me.pandtdisp.Controls.Add(Me.Label3)
        Me.pandtdisp.Controls.Add(Me.Label2)
        Me.pandtdisp.Location = New System.Drawing.Point(62, 173)
        Me.pandtdisp.Margin = New System.Windows.Forms.Padding(2)
        Me.pandtdisp.Name = "pandtdisp"
        Me.pandtdisp.Size = New System.Drawing.Size(738, 174)
        Me.pandtdisp.TabIndex = 2
        '
        'BtnSelectpicFile
        '
        Me.BtnSelectpicFile.Image = My.Resources.Resources.文件夹
        Me.BtnSelectpicFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelectpicFile.Location = New System.Drawing.Point(376, 11)
        Me.BtnSelectpicFile.Name = "BtnSelectpicFile"
        Me.BtnSelectpicFile.Size = New System.Drawing.Size(57, 22)
        Me.BtnSelectpicFile.TabIndex = 187
        Me.BtnSelectpicFile.Text = "   选择"
        Me.BtnSelectpicFile.UseVisualStyleBackColor = True
        '
        'txtgzpicfilename
        '
        Me.txtgzpicfilename.Location = New System.Drawing.Point(70, 14)
        Me.txtgzpicfilename.Name = "txtgzpicfilename"
        Me.txtgzpicfilename.Size = New System.Drawing.Size(301, 21)
        Me.txtgzpicfilename.TabIndex = 186
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 188
        Me.Label5.Text = "图片文件:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.BtnSelectpicFile)
        Me.Panel1.Controls.Add(Me.txtgzpicfilename)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(62, 393)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(738, 51)
        Me.Panel1.TabIndex = 4
        '
        'chkScreen2_dgv_dispmode_jj
        '
        Me.chkScreen2_dgv_dispmode_jj.AutoSize = True
        Me.chkScreen2_dgv_dispmode_jj.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkScreen2_dgv_dispmode_jj.Location = New System.Drawing.Point(40, 461)
        Me.chkScreen2_dgv_dispmode_jj.Margin = New System.Windows.Forms.Padding(2)
        Me.chkScreen2_dgv_dispmode_jj.Name = "chkScreen2_dgv_dispmode_jj"
        Me.chkScreen2_dgv_dispmode_jj.Size = New System.Drawing.Size(288, 16)
        Me.chkScreen2_dgv_dispmode_jj.TabIndex = 171
        Me.chkScreen2_dgv_dispmode_jj.Text = "顾客屏上销售商品明细：只显示品名、数量、金额"
        Me.chkScreen2_dgv_dispmode_jj.UseVisualStyleBackColor = True
        '
        'btnsetdgv
        '
        Me.btnsetdgv.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnsetdgv.Location = New System.Drawing.Point(40, 495)
        Me.btnsetdgv.Name = "btnsetdgv"
        Me.btnsetdgv.Size = New System.Drawing.Size(174, 32)
        Me.btnsetdgv.TabIndex = 172
        Me.btnsetdgv.Text = "设置顾客屏上表格样式"
        Me.btnsetdgv.UseVisualStyleBackColor = True
        '
        'nudLOC_Int_Screen2_dgv_width_add
        '
        Me.nudLOC_Int_Screen2_dgv_width_add.Location = New System.Drawing.Point(421, 496)
        Me.nudLOC_Int_Screen2_dgv_width_add.Margin = New System.Windows.Forms.Padding(2)
        Me.nudLOC_Int_Screen2_dgv_width_add.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudLOC_Int_Screen2_dgv_width_add.Name = "nudLOC_Int_Screen2_dgv_width_add"
        Me.nudLOC_Int_Screen2_dgv_width_add.Size = New System.Drawing.Size(86, 21)
        Me.nudLOC_Int_Screen2_dgv_width_add.TabIndex = 183
        Me.nudLOC_Int_Screen2_dgv_width_add.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(243, 505)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(173, 12)
        Me.Label6.TabIndex = 184
        Me.Label6.Text = "显示商品明细的表格宽度增加："
        '
        'optdtdisp2
        '
        Me.optdtdisp2.AutoSize = True
        Me.optdtdisp2.Location = New System.Drawing.Point(10, 40)
        Me.optdtdisp2.Margin = New System.Windows.Forms.Padding(2)
        Me.optdtdisp2.Name = "optdtdisp2"
        Me.optdtdisp2.Size = New System.Drawing.Size(323, 16)
        Me.optdtdisp2.TabIndex = 188
        Me.optdtdisp2.Text = "一直显示广告图片（左边商品明细，右边轮播广告图片）"
        Me.optdtdisp2.UseVisualStyleBackColor = True
        '
        'optdtdisp1
        '
        Me.optdtdisp1.AutoSize = True
        Me.optdtdisp1.Checked = True
        Me.optdtdisp1.Location = New System.Drawing.Point(10, 14)
        Me.optdtdisp1.Margin = New System.Windows.Forms.Padding(2)
        Me.optdtdisp1.Name = "optdtdisp1"
        Me.optdtdisp1.Size = New System.Drawing.Size(251, 16)
        Me.optdtdisp1.TabIndex = 187
        Me.optdtdisp1.TabStop = True
        Me.optdtdisp1.Text = "交易时显示商品图片、空闲时显示广告图片"
        Me.optdtdisp1.UseVisualStyleBackColor = True
        '
        'frmset_screen2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(829, 617)
        Me.Controls.Add(Me.nudLOC_Int_Screen2_dgv_width_add)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnsetdgv)
        Me.Controls.Add(Me.chkScreen2_dgv_dispmode_jj)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pandtdisp)
        Me.Controls.Add(Me.optgzdisp)
        Me.Controls.Add(Me.optdtdisp)
        Me.Controls.Add(Me.chkscreen2_disp)
        Me.Controls.Add(Me.lbmdb_fn)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmset_screen2"
        Me.Text = "frmset_screen2"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.NUDScreen2_GGPicDispSPEED, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Screen2_formJqToDispGG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pandtdisp.ResumeLayout(False)
        Me.pandtdisp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudLOC_Int_Screen2_dgv_width_add, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents BtnSelectFile As System.Windows.Forms.Button
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbmdb_fn As System.Windows.Forms.Label
    Friend WithEvents txtScreen2_picpath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents chkscreen2_disp As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUDScreen2_GGPicDispSPEED As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Screen2_formJqToDispGG As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnhelp As System.Windows.Forms.Button
    Friend WithEvents optdtdisp As System.Windows.Forms.RadioButton
    Friend WithEvents optgzdisp As System.Windows.Forms.RadioButton
    Friend WithEvents pandtdisp As System.Windows.Forms.Panel
    Friend WithEvents BtnSelectpicFile As System.Windows.Forms.Button
    Friend WithEvents txtgzpicfilename As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkScreen2_dgv_dispmode_jj As System.Windows.Forms.CheckBox
    Friend WithEvents btnsetdgv As System.Windows.Forms.Button
    Friend WithEvents nudLOC_Int_Screen2_dgv_width_add As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optdtdisp2 As System.Windows.Forms.RadioButton
    Friend WithEvents optdtdisp1 As System.Windows.Forms.RadioButton
End Class

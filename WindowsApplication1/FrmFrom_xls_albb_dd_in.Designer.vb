<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFrom_xls_albb_dd_in
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFrom_xls_albb_dd_in))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.将当前路径作为默认读取路径ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbdgv = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnlook = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Btnhelp = New System.Windows.Forms.Button()
        Me.Btnselect_filename = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optsave_zsd = New System.Windows.Forms.RadioButton()
        Me.optsave_dsh = New System.Windows.Forms.RadioButton()
        Me.optopenwindow = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtPath_Filename = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSet_default_path = New System.Windows.Forms.Button()
        Me.btnfindpfd = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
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
        'lbdgv
        '
        Me.lbdgv.AutoSize = True
        Me.lbdgv.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbdgv.ForeColor = System.Drawing.Color.Blue
        Me.lbdgv.Location = New System.Drawing.Point(13, 328)
        Me.lbdgv.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbdgv.Name = "lbdgv"
        Me.lbdgv.Size = New System.Drawing.Size(288, 15)
        Me.lbdgv.TabIndex = 727
        Me.lbdgv.Text = "阿里巴巴导出的订单文件内容解析说明:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(26, 382)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(392, 15)
        Me.Label2.TabIndex = 684
        Me.Label2.Text = "2.买家信息:作为客户信息,如果不存在会自动添加新客户."
        '
        'btnlook
        '
        Me.btnlook.AutoSize = True
        Me.btnlook.Location = New System.Drawing.Point(618, 68)
        Me.btnlook.Margin = New System.Windows.Forms.Padding(4)
        Me.btnlook.Name = "btnlook"
        Me.btnlook.Size = New System.Drawing.Size(100, 38)
        Me.btnlook.TabIndex = 2
        Me.btnlook.Text = "查看数据"
        Me.btnlook.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(751, 58)
        Me.Panel5.TabIndex = 725
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(16, 19)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(598, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "导入【阿里巴巴导出的订单文件】 并生成批销单据"
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(648, 244)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(90, 41)
        Me.Btnclose.TabIndex = 3
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Btnhelp
        '
        Me.Btnhelp.AutoSize = True
        Me.Btnhelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnhelp.Location = New System.Drawing.Point(39, 244)
        Me.Btnhelp.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnhelp.Name = "Btnhelp"
        Me.Btnhelp.Size = New System.Drawing.Size(157, 41)
        Me.Btnhelp.TabIndex = 5
        Me.Btnhelp.Text = "查看导出的范例文件"
        Me.Btnhelp.UseVisualStyleBackColor = True
        '
        'Btnselect_filename
        '
        Me.Btnselect_filename.AutoSize = True
        Me.Btnselect_filename.Location = New System.Drawing.Point(618, 23)
        Me.Btnselect_filename.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnselect_filename.Name = "Btnselect_filename"
        Me.Btnselect_filename.Size = New System.Drawing.Size(100, 38)
        Me.Btnselect_filename.TabIndex = 1
        Me.Btnselect_filename.Text = "选择文件"
        Me.Btnselect_filename.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.optsave_zsd)
        Me.Panel2.Controls.Add(Me.optsave_dsh)
        Me.Panel2.Controls.Add(Me.optopenwindow)
        Me.Panel2.Controls.Add(Me.btnlook)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Btnselect_filename)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.TxtPath_Filename)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 58)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(751, 168)
        Me.Panel2.TabIndex = 0
        '
        'optsave_zsd
        '
        Me.optsave_zsd.AutoSize = True
        Me.optsave_zsd.Location = New System.Drawing.Point(245, 130)
        Me.optsave_zsd.Name = "optsave_zsd"
        Me.optsave_zsd.Size = New System.Drawing.Size(186, 19)
        Me.optsave_zsd.TabIndex = 5
        Me.optsave_zsd.TabStop = True
        Me.optsave_zsd.Text = "保存为正式单,影响库存"
        Me.optsave_zsd.UseVisualStyleBackColor = True
        '
        'optsave_dsh
        '
        Me.optsave_dsh.AutoSize = True
        Me.optsave_dsh.Location = New System.Drawing.Point(245, 103)
        Me.optsave_dsh.Name = "optsave_dsh"
        Me.optsave_dsh.Size = New System.Drawing.Size(133, 19)
        Me.optsave_dsh.TabIndex = 4
        Me.optsave_dsh.TabStop = True
        Me.optsave_dsh.Text = "保存为待审核单"
        Me.optsave_dsh.UseVisualStyleBackColor = True
        '
        'optopenwindow
        '
        Me.optopenwindow.AutoSize = True
        Me.optopenwindow.Location = New System.Drawing.Point(245, 76)
        Me.optopenwindow.Name = "optopenwindow"
        Me.optopenwindow.Size = New System.Drawing.Size(246, 19)
        Me.optopenwindow.TabIndex = 3
        Me.optopenwindow.TabStop = True
        Me.optopenwindow.Text = "将填写好的单据窗口开着,不保存"
        Me.optopenwindow.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 78)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 15)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "生成批发销售单的处理方式:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(25, 31)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 15)
        Me.Label24.TabIndex = 683
        Me.Label24.Text = "Excel文件:"
        '
        'TxtPath_Filename
        '
        Me.TxtPath_Filename.Location = New System.Drawing.Point(119, 28)
        Me.TxtPath_Filename.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtPath_Filename.Name = "TxtPath_Filename"
        Me.TxtPath_Filename.Size = New System.Drawing.Size(472, 25)
        Me.TxtPath_Filename.TabIndex = 0
        '
        'BtnOk
        '
        Me.BtnOk.AutoSize = True
        Me.BtnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOk.Location = New System.Drawing.Point(443, 244)
        Me.BtnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(93, 41)
        Me.BtnOk.TabIndex = 1
        Me.BtnOk.Text = "&Y 开始导入"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(26, 357)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(566, 15)
        Me.Label3.TabIndex = 729
        Me.Label3.Text = "1.货号: 作为 商品编号 进行判断,如果货号不存在,需先添加此货号的商品才可导入"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(26, 407)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(452, 15)
        Me.Label4.TabIndex = 730
        Me.Label4.Text = "3.订单编号: 作为批发销售单的单据备注,可以按此订单号进行查找"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(26, 432)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(158, 15)
        Me.Label5.TabIndex = 731
        Me.Label5.Text = "4.应收款自动完成结算"
        '
        'btnSet_default_path
        '
        Me.btnSet_default_path.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSet_default_path.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSet_default_path.Location = New System.Drawing.Point(4, 244)
        Me.btnSet_default_path.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSet_default_path.Name = "btnSet_default_path"
        Me.btnSet_default_path.Size = New System.Drawing.Size(27, 41)
        Me.btnSet_default_path.TabIndex = 4
        Me.btnSet_default_path.Text = "▼"
        Me.btnSet_default_path.UseVisualStyleBackColor = True
        '
        'btnfindpfd
        '
        Me.btnfindpfd.AutoSize = True
        Me.btnfindpfd.Location = New System.Drawing.Point(551, 244)
        Me.btnfindpfd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnfindpfd.Name = "btnfindpfd"
        Me.btnfindpfd.Size = New System.Drawing.Size(92, 41)
        Me.btnfindpfd.TabIndex = 2
        Me.btnfindpfd.Text = "查找批发单"
        Me.btnfindpfd.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(13, 464)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(302, 15)
        Me.Label6.TabIndex = 733
        Me.Label6.Text = "范例文件名:阿里巴巴导出订单格式样稿.xls"
        '
        'FrmFrom_xls_albb_dd_in
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 508)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnfindpfd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbdgv)
        Me.Controls.Add(Me.Btnclose)
        Me.Controls.Add(Me.Btnhelp)
        Me.Controls.Add(Me.btnSet_default_path)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmFrom_xls_albb_dd_in"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "导入【阿里巴巴导出的订单文件】 并生成批销单据"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 将当前路径作为默认读取路径ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbdgv As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnlook As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Btnhelp As System.Windows.Forms.Button
    Friend WithEvents Btnselect_filename As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtPath_Filename As System.Windows.Forms.TextBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optsave_zsd As System.Windows.Forms.RadioButton
    Friend WithEvents optsave_dsh As System.Windows.Forms.RadioButton
    Friend WithEvents optopenwindow As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSet_default_path As System.Windows.Forms.Button
    Friend WithEvents btnfindpfd As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class

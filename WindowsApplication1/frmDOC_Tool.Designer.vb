<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDOC_Tool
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDOC_Tool))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.Lbck = New System.Windows.Forms.Label()
        Me.btnsp_select = New System.Windows.Forms.Button()
        Me.btnsp_in = New System.Windows.Forms.Button()
        Me.btncls = New System.Windows.Forms.Button()
        Me.btndel = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.从txt文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从Excel文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.从进货单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从批发单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从盘点单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从报损单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从报溢单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从转仓单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从调拨单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanBtn = New System.Windows.Forms.Panel()
        Me.BtnChg = New System.Windows.Forms.Button()
        Me.BtnPrnSpbq = New System.Windows.Forms.Button()
        Me.chkrep = New System.Windows.Forms.CheckBox()
        Me.PanFind = New System.Windows.Forms.Panel()
        Me.btnchgbq_prnnum = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.PanRep = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtnewdw = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkExchDW = New System.Windows.Forms.CheckBox()
        Me.btnypdm_cf = New System.Windows.Forms.Button()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.PanBtn.SuspendLayout()
        Me.PanFind.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanRep.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.AllowDrop = True
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.Location = New System.Drawing.Point(0, 184)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(944, 427)
        Me.DGV.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(944, 35)
        Me.Panel1.TabIndex = 6
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(10, 7)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(135, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "批量更改商品"
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(88, 9)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(128, 20)
        Me.cmbck.TabIndex = 0
        '
        'Lbck
        '
        Me.Lbck.AutoSize = True
        Me.Lbck.Location = New System.Drawing.Point(9, 15)
        Me.Lbck.Name = "Lbck"
        Me.Lbck.Size = New System.Drawing.Size(71, 12)
        Me.Lbck.TabIndex = 653
        Me.Lbck.Text = "仓库的库存:"
        '
        'btnsp_select
        '
        Me.btnsp_select.AutoSize = True
        Me.btnsp_select.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnsp_select.Location = New System.Drawing.Point(4, 5)
        Me.btnsp_select.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnsp_select.Name = "btnsp_select"
        Me.btnsp_select.Size = New System.Drawing.Size(75, 30)
        Me.btnsp_select.TabIndex = 0
        Me.btnsp_select.Text = "&A 添加商品"
        Me.btnsp_select.UseVisualStyleBackColor = True
        '
        'btnsp_in
        '
        Me.btnsp_in.AutoSize = True
        Me.btnsp_in.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnsp_in.Location = New System.Drawing.Point(79, 5)
        Me.btnsp_in.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnsp_in.Name = "btnsp_in"
        Me.btnsp_in.Size = New System.Drawing.Size(111, 30)
        Me.btnsp_in.TabIndex = 1
        Me.btnsp_in.Text = "&I 从单据导入商品"
        Me.btnsp_in.UseVisualStyleBackColor = True
        '
        'btncls
        '
        Me.btncls.AutoSize = True
        Me.btncls.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncls.Location = New System.Drawing.Point(258, 5)
        Me.btncls.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btncls.Name = "btncls"
        Me.btncls.Size = New System.Drawing.Size(68, 30)
        Me.btncls.TabIndex = 3
        Me.btncls.Text = "&C 清空"
        Me.btncls.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.AutoSize = True
        Me.btndel.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndel.Location = New System.Drawing.Point(190, 5)
        Me.btndel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(68, 30)
        Me.btndel.TabIndex = 2
        Me.btndel.Text = "&D 删除行"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.AutoSize = True
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnclose.Location = New System.Drawing.Point(784, 5)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(68, 30)
        Me.btnclose.TabIndex = 8
        Me.btnclose.Text = "X 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(716, 5)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(68, 30)
        Me.BtnDgvSet.TabIndex = 7
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.从txt文件导入ToolStripMenuItem, Me.从Excel文件导入ToolStripMenuItem, Me.ToolStripMenuItem2, Me.从进货单导入ToolStripMenuItem, Me.从批发单导入ToolStripMenuItem, Me.从盘点单导入ToolStripMenuItem, Me.从报损单导入ToolStripMenuItem, Me.从报溢单导入ToolStripMenuItem, Me.从转仓单导入ToolStripMenuItem, Me.从调拨单导入ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(166, 208)
        '
        '从txt文件导入ToolStripMenuItem
        '
        Me.从txt文件导入ToolStripMenuItem.Name = "从txt文件导入ToolStripMenuItem"
        Me.从txt文件导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从txt文件导入ToolStripMenuItem.Text = "从txt文件导入"
        '
        '从Excel文件导入ToolStripMenuItem
        '
        Me.从Excel文件导入ToolStripMenuItem.Name = "从Excel文件导入ToolStripMenuItem"
        Me.从Excel文件导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从Excel文件导入ToolStripMenuItem.Text = "从Excel文件导入"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(162, 6)
        '
        '从进货单导入ToolStripMenuItem
        '
        Me.从进货单导入ToolStripMenuItem.Name = "从进货单导入ToolStripMenuItem"
        Me.从进货单导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从进货单导入ToolStripMenuItem.Text = "从进货单导入"
        '
        '从批发单导入ToolStripMenuItem
        '
        Me.从批发单导入ToolStripMenuItem.Name = "从批发单导入ToolStripMenuItem"
        Me.从批发单导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从批发单导入ToolStripMenuItem.Text = "从批发单导入"
        '
        '从盘点单导入ToolStripMenuItem
        '
        Me.从盘点单导入ToolStripMenuItem.Name = "从盘点单导入ToolStripMenuItem"
        Me.从盘点单导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从盘点单导入ToolStripMenuItem.Text = "从盘点单导入"
        '
        '从报损单导入ToolStripMenuItem
        '
        Me.从报损单导入ToolStripMenuItem.Name = "从报损单导入ToolStripMenuItem"
        Me.从报损单导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从报损单导入ToolStripMenuItem.Text = "从报损单导入"
        '
        '从报溢单导入ToolStripMenuItem
        '
        Me.从报溢单导入ToolStripMenuItem.Name = "从报溢单导入ToolStripMenuItem"
        Me.从报溢单导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从报溢单导入ToolStripMenuItem.Text = "从报溢单导入"
        '
        '从转仓单导入ToolStripMenuItem
        '
        Me.从转仓单导入ToolStripMenuItem.Name = "从转仓单导入ToolStripMenuItem"
        Me.从转仓单导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从转仓单导入ToolStripMenuItem.Text = "从转仓单导入"
        '
        '从调拨单导入ToolStripMenuItem
        '
        Me.从调拨单导入ToolStripMenuItem.Name = "从调拨单导入ToolStripMenuItem"
        Me.从调拨单导入ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.从调拨单导入ToolStripMenuItem.Text = "从调拨单导入"
        '
        'PanBtn
        '
        Me.PanBtn.BackColor = System.Drawing.Color.Silver
        Me.PanBtn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanBtn.Controls.Add(Me.btnclose)
        Me.PanBtn.Controls.Add(Me.BtnDgvSet)
        Me.PanBtn.Controls.Add(Me.BtnChg)
        Me.PanBtn.Controls.Add(Me.BtnPrnSpbq)
        Me.PanBtn.Controls.Add(Me.btnypdm_cf)
        Me.PanBtn.Controls.Add(Me.btncls)
        Me.PanBtn.Controls.Add(Me.btndel)
        Me.PanBtn.Controls.Add(Me.btnsp_in)
        Me.PanBtn.Controls.Add(Me.btnsp_select)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanBtn.Location = New System.Drawing.Point(0, 35)
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanBtn.Size = New System.Drawing.Size(944, 44)
        Me.PanBtn.TabIndex = 0
        '
        'BtnChg
        '
        Me.BtnChg.AutoSize = True
        Me.BtnChg.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnChg.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnChg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChg.Location = New System.Drawing.Point(636, 5)
        Me.BtnChg.Name = "BtnChg"
        Me.BtnChg.Size = New System.Drawing.Size(80, 30)
        Me.BtnChg.TabIndex = 6
        Me.BtnChg.Text = "批量更改▼"
        Me.BtnChg.UseVisualStyleBackColor = True
        '
        'BtnPrnSpbq
        '
        Me.BtnPrnSpbq.AutoSize = True
        Me.BtnPrnSpbq.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrnSpbq.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnPrnSpbq.Location = New System.Drawing.Point(543, 5)
        Me.BtnPrnSpbq.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnPrnSpbq.Name = "BtnPrnSpbq"
        Me.BtnPrnSpbq.Size = New System.Drawing.Size(93, 30)
        Me.BtnPrnSpbq.TabIndex = 5
        Me.BtnPrnSpbq.Text = "打印商品标签"
        Me.BtnPrnSpbq.UseVisualStyleBackColor = True
        '
        'chkrep
        '
        Me.chkrep.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkrep.AutoSize = True
        Me.chkrep.Location = New System.Drawing.Point(10, 14)
        Me.chkrep.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkrep.Name = "chkrep"
        Me.chkrep.Size = New System.Drawing.Size(72, 16)
        Me.chkrep.TabIndex = 0
        Me.chkrep.Text = "允许重复"
        Me.chkrep.UseVisualStyleBackColor = True
        '
        'PanFind
        '
        Me.PanFind.Controls.Add(Me.btnchgbq_prnnum)
        Me.PanFind.Controls.Add(Me.DataGridView1)
        Me.PanFind.Controls.Add(Me.PanRep)
        Me.PanFind.Controls.Add(Me.Panel3)
        Me.PanFind.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanFind.Location = New System.Drawing.Point(0, 79)
        Me.PanFind.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanFind.Name = "PanFind"
        Me.PanFind.Size = New System.Drawing.Size(944, 38)
        Me.PanFind.TabIndex = 1
        '
        'btnchgbq_prnnum
        '
        Me.btnchgbq_prnnum.AutoSize = True
        Me.btnchgbq_prnnum.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchgbq_prnnum.Location = New System.Drawing.Point(329, 0)
        Me.btnchgbq_prnnum.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnchgbq_prnnum.Name = "btnchgbq_prnnum"
        Me.btnchgbq_prnnum.Size = New System.Drawing.Size(117, 38)
        Me.btnchgbq_prnnum.TabIndex = 4
        Me.btnchgbq_prnnum.Text = "更改 标签打印个数"
        Me.btnchgbq_prnnum.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(682, 9)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(66, 17)
        Me.DataGridView1.TabIndex = 5
        Me.DataGridView1.Visible = False
        '
        'PanRep
        '
        Me.PanRep.Controls.Add(Me.chkrep)
        Me.PanRep.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanRep.Location = New System.Drawing.Point(235, 0)
        Me.PanRep.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanRep.Name = "PanRep"
        Me.PanRep.Size = New System.Drawing.Size(94, 38)
        Me.PanRep.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbck)
        Me.Panel3.Controls.Add(Me.Lbck)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(235, 38)
        Me.Panel3.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtnewdw)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.chkExchDW)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 117)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(944, 67)
        Me.Panel4.TabIndex = 7
        '
        'txtnewdw
        '
        Me.txtnewdw.Location = New System.Drawing.Point(278, 36)
        Me.txtnewdw.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtnewdw.Name = "txtnewdw"
        Me.txtnewdw.Size = New System.Drawing.Size(53, 21)
        Me.txtnewdw.TabIndex = 655
        Me.txtnewdw.Text = "500g"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(94, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 12)
        Me.Label1.TabIndex = 654
        Me.Label1.Text = "标签上打印出的新计量单位名称:"
        '
        'chkExchDW
        '
        Me.chkExchDW.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkExchDW.AutoSize = True
        Me.chkExchDW.Location = New System.Drawing.Point(181, 16)
        Me.chkExchDW.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkExchDW.Name = "chkExchDW"
        Me.chkExchDW.Size = New System.Drawing.Size(552, 16)
        Me.chkExchDW.TabIndex = 0
        Me.chkExchDW.Text = "打印的标签:启用计量单位互换【将计量单位从（公斤 KG）换算为 (斤 500g),新单价=原单价 / " & _
            "2】"
        Me.chkExchDW.UseVisualStyleBackColor = True
        '
        'btnypdm_cf
        '
        Me.btnypdm_cf.AutoSize = True
        Me.btnypdm_cf.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnypdm_cf.Location = New System.Drawing.Point(326, 5)
        Me.btnypdm_cf.Margin = New System.Windows.Forms.Padding(2)
        Me.btnypdm_cf.Name = "btnypdm_cf"
        Me.btnypdm_cf.Size = New System.Drawing.Size(217, 30)
        Me.btnypdm_cf.TabIndex = 4
        Me.btnypdm_cf.Text = "将一品多码拆分为多行（一行单码）"
        Me.btnypdm_cf.UseVisualStyleBackColor = True
        '
        'frmDOC_Tool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(944, 611)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.PanFind)
        Me.Controls.Add(Me.PanBtn)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "frmDOC_Tool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "批量更改商品"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.PanBtn.ResumeLayout(False)
        Me.PanBtn.PerformLayout()
        Me.PanFind.ResumeLayout(False)
        Me.PanFind.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanRep.ResumeLayout(False)
        Me.PanRep.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents btnsp_select As System.Windows.Forms.Button
    Friend WithEvents btnsp_in As System.Windows.Forms.Button
    Friend WithEvents btncls As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 从txt文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从Excel文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 从进货单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从批发单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从盘点单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从报损单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从报溢单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从转仓单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从调拨单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnPrnSpbq As System.Windows.Forms.Button
    Friend WithEvents PanBtn As System.Windows.Forms.Panel
    Friend WithEvents BtnChg As System.Windows.Forms.Button
    Friend WithEvents chkrep As System.Windows.Forms.CheckBox
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents Lbck As System.Windows.Forms.Label
    Friend WithEvents PanFind As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanRep As System.Windows.Forms.Panel
    Friend WithEvents btnchgbq_prnnum As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chkExchDW As System.Windows.Forms.CheckBox
    Friend WithEvents txtnewdw As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnypdm_cf As System.Windows.Forms.Button
End Class

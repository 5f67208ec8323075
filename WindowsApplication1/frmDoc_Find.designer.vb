Partial Class frmDoc_Find
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDoc_Find))
        Me.Panmain = New System.Windows.Forms.Panel
        Me.lbselect_readme = New System.Windows.Forms.Label
        Me.LBmain = New System.Windows.Forms.Label
        Me.TVLB = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.PanTv = New System.Windows.Forms.Panel
        Me.Pan_find = New System.Windows.Forms.Panel
        Me.chkdoc_find_dt_save = New System.Windows.Forms.CheckBox
        Me.cmbdisp_mode = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.UC_Select_Ck1 = New WindowsApplication1.UC_Select_Ck
        Me.ChkNo_Clear_Dgv = New System.Windows.Forms.CheckBox
        Me.CmbStoreName = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.UC_find_windows_sp1 = New WindowsApplication1.UC_find_windows_sp
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Pan_btn = New System.Windows.Forms.Panel
        Me.Btnclose = New System.Windows.Forms.Button
        Me.btnhelp = New System.Windows.Forms.Button
        Me.BtnDgvSet = New System.Windows.Forms.Button
        Me.btnprnpos = New System.Windows.Forms.Button
        Me.BtnPrn = New System.Windows.Forms.Button
        Me.btntool = New System.Windows.Forms.Button
        Me.BtnSelect_Sp_2 = New System.Windows.Forms.Button
        Me.BtnSelect_Sp_1 = New System.Windows.Forms.Button
        Me.btnpan_find_disp = New System.Windows.Forms.Button
        Me.btnchgsl = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.BtnLook = New System.Windows.Forms.Button
        Me.BtnFind = New System.Windows.Forms.Button
        Me.ContextMenuStripTool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.表格式录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.显示两种单价的差价利润ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.显示与商品发生过采购业务的供应商ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.打印标价签ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.批量更改ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.生成条码秤采集器盘点机文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.下发数据到托利多秤ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.生成秤导入用文件使用秤软件手工导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.生成盘点机采集器导入文件txt格式ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.将商品信息直接下发到大华秤ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.导入导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.从excel文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.从mdb文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.导出为mdb文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.导出为excel文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.选取所有行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.反向选取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.取消所有选取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.设置查询结果显示顺序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip_sp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.查看商品图片ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.复制商品编号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制条形码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制商品名称ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.将当前选中行置为选取状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.取消当前选中行的选取状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.选取所有行ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.反向选取所有行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.取消所有行的选取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.隐藏没有选中的行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.隐藏选中的行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.显示所有行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.生成商品二维码微商城ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panmain.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanTv.SuspendLayout()
        Me.Pan_find.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.ContextMenuStripTool.SuspendLayout()
        Me.ContextMenuStrip_sp.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.lbselect_readme)
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1015, 35)
        Me.Panmain.TabIndex = 5
        '
        'lbselect_readme
        '
        Me.lbselect_readme.AutoSize = True
        Me.lbselect_readme.ForeColor = System.Drawing.Color.White
        Me.lbselect_readme.Location = New System.Drawing.Point(122, 17)
        Me.lbselect_readme.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbselect_readme.Name = "lbselect_readme"
        Me.lbselect_readme.Size = New System.Drawing.Size(263, 12)
        Me.lbselect_readme.TabIndex = 1
        Me.lbselect_readme.Text = "可以按数字键 1-9，选取表格中对应1-9行的商品"
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(10, 7)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(93, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "商品查询"
        '
        'TVLB
        '
        Me.TVLB.AllowDrop = True
        Me.TVLB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TVLB.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TVLB.ImageIndex = 0
        Me.TVLB.ImageList = Me.ImageList1
        Me.TVLB.Indent = 25
        Me.TVLB.ItemHeight = 22
        Me.TVLB.Location = New System.Drawing.Point(0, 0)
        Me.TVLB.Name = "TVLB"
        Me.TVLB.SelectedImageIndex = 0
        Me.TVLB.Size = New System.Drawing.Size(158, 354)
        Me.TVLB.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "(02,29).png")
        Me.ImageList1.Images.SetKeyName(1, "(05,14).png")
        '
        'DGV
        '
        Me.DGV.AllowDrop = True
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(164, 0)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(851, 354)
        Me.DGV.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(158, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(6, 354)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'PanTv
        '
        Me.PanTv.Controls.Add(Me.TVLB)
        Me.PanTv.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanTv.Location = New System.Drawing.Point(0, 0)
        Me.PanTv.Name = "PanTv"
        Me.PanTv.Size = New System.Drawing.Size(158, 354)
        Me.PanTv.TabIndex = 3
        '
        'Pan_find
        '
        Me.Pan_find.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Pan_find.Controls.Add(Me.chkdoc_find_dt_save)
        Me.Pan_find.Controls.Add(Me.cmbdisp_mode)
        Me.Pan_find.Controls.Add(Me.Label25)
        Me.Pan_find.Controls.Add(Me.UC_Select_Ck1)
        Me.Pan_find.Controls.Add(Me.ChkNo_Clear_Dgv)
        Me.Pan_find.Controls.Add(Me.CmbStoreName)
        Me.Pan_find.Controls.Add(Me.Label1)
        Me.Pan_find.Controls.Add(Me.UC_find_windows_sp1)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Location = New System.Drawing.Point(0, 79)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.Size = New System.Drawing.Size(1015, 124)
        Me.Pan_find.TabIndex = 0
        '
        'chkdoc_find_dt_save
        '
        Me.chkdoc_find_dt_save.AutoSize = True
        Me.chkdoc_find_dt_save.Location = New System.Drawing.Point(682, 99)
        Me.chkdoc_find_dt_save.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdoc_find_dt_save.Name = "chkdoc_find_dt_save"
        Me.chkdoc_find_dt_save.Size = New System.Drawing.Size(324, 16)
        Me.chkdoc_find_dt_save.TabIndex = 744
        Me.chkdoc_find_dt_save.Text = "窗口关闭后，再次打开保留窗口内容，可以再次选择商品"
        Me.chkdoc_find_dt_save.UseVisualStyleBackColor = True
        '
        'cmbdisp_mode
        '
        Me.cmbdisp_mode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdisp_mode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbdisp_mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdisp_mode.FormattingEnabled = True
        Me.cmbdisp_mode.Location = New System.Drawing.Point(803, 46)
        Me.cmbdisp_mode.Name = "cmbdisp_mode"
        Me.cmbdisp_mode.Size = New System.Drawing.Size(108, 20)
        Me.cmbdisp_mode.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(680, 54)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(107, 12)
        Me.Label25.TabIndex = 743
        Me.Label25.Text = "查询结果显示方式:"
        '
        'UC_Select_Ck1
        '
        Me.UC_Select_Ck1.Location = New System.Drawing.Point(497, 5)
        Me.UC_Select_Ck1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.UC_Select_Ck1.Name = "UC_Select_Ck1"
        Me.UC_Select_Ck1.Size = New System.Drawing.Size(174, 112)
        Me.UC_Select_Ck1.TabIndex = 1
        '
        'ChkNo_Clear_Dgv
        '
        Me.ChkNo_Clear_Dgv.AutoSize = True
        Me.ChkNo_Clear_Dgv.Location = New System.Drawing.Point(682, 79)
        Me.ChkNo_Clear_Dgv.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkNo_Clear_Dgv.Name = "ChkNo_Clear_Dgv"
        Me.ChkNo_Clear_Dgv.Size = New System.Drawing.Size(288, 16)
        Me.ChkNo_Clear_Dgv.TabIndex = 4
        Me.ChkNo_Clear_Dgv.Text = "查询结果添加到表格末尾，光标保持（累计查询）"
        Me.ChkNo_Clear_Dgv.UseVisualStyleBackColor = True
        '
        'CmbStoreName
        '
        Me.CmbStoreName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbStoreName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbStoreName.FormattingEnabled = True
        Me.CmbStoreName.Location = New System.Drawing.Point(803, 14)
        Me.CmbStoreName.Name = "CmbStoreName"
        Me.CmbStoreName.Size = New System.Drawing.Size(108, 20)
        Me.CmbStoreName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(680, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 12)
        Me.Label1.TabIndex = 653
        Me.Label1.Text = "显示指定门店的价格:"
        '
        'UC_find_windows_sp1
        '
        Me.UC_find_windows_sp1.Cur_Focus_Object = Nothing
        Me.UC_find_windows_sp1.Disp_State_Flag = False
        Me.UC_find_windows_sp1.Location = New System.Drawing.Point(3, 14)
        Me.UC_find_windows_sp1.Name = "UC_find_windows_sp1"
        Me.UC_find_windows_sp1.Size = New System.Drawing.Size(488, 110)
        Me.UC_find_windows_sp1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DGV)
        Me.Panel4.Controls.Add(Me.Splitter1)
        Me.Panel4.Controls.Add(Me.PanTv)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 203)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1015, 354)
        Me.Panel4.TabIndex = 0
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Controls.Add(Me.btnhelp)
        Me.Pan_btn.Controls.Add(Me.BtnDgvSet)
        Me.Pan_btn.Controls.Add(Me.btnprnpos)
        Me.Pan_btn.Controls.Add(Me.BtnPrn)
        Me.Pan_btn.Controls.Add(Me.btntool)
        Me.Pan_btn.Controls.Add(Me.BtnSelect_Sp_2)
        Me.Pan_btn.Controls.Add(Me.BtnSelect_Sp_1)
        Me.Pan_btn.Controls.Add(Me.btnpan_find_disp)
        Me.Pan_btn.Controls.Add(Me.btnchgsl)
        Me.Pan_btn.Controls.Add(Me.BtnDel)
        Me.Pan_btn.Controls.Add(Me.BtnAdd)
        Me.Pan_btn.Controls.Add(Me.BtnLook)
        Me.Pan_btn.Controls.Add(Me.BtnFind)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 35)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Pan_btn.Size = New System.Drawing.Size(1015, 44)
        Me.Pan_btn.TabIndex = 2
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(838, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(55, 30)
        Me.Btnclose.TabIndex = 12
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'btnhelp
        '
        Me.btnhelp.AutoSize = True
        Me.btnhelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp.Location = New System.Drawing.Point(783, 5)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(55, 30)
        Me.btnhelp.TabIndex = 11
        Me.btnhelp.Text = "&H 帮助"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(720, 5)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(63, 30)
        Me.BtnDgvSet.TabIndex = 10
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'btnprnpos
        '
        Me.btnprnpos.AutoSize = True
        Me.btnprnpos.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnprnpos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprnpos.Location = New System.Drawing.Point(645, 5)
        Me.btnprnpos.Name = "btnprnpos"
        Me.btnprnpos.Size = New System.Drawing.Size(75, 30)
        Me.btnprnpos.TabIndex = 9
        Me.btnprnpos.Text = "打印小票"
        Me.btnprnpos.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(582, 5)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(63, 30)
        Me.BtnPrn.TabIndex = 8
        Me.BtnPrn.Text = "打印输出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'btntool
        '
        Me.btntool.AutoSize = True
        Me.btntool.Dock = System.Windows.Forms.DockStyle.Left
        Me.btntool.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntool.Location = New System.Drawing.Point(495, 5)
        Me.btntool.Name = "btntool"
        Me.btntool.Size = New System.Drawing.Size(87, 30)
        Me.btntool.TabIndex = 7
        Me.btntool.Text = "&T 其它功能▼"
        Me.btntool.UseVisualStyleBackColor = True
        '
        'BtnSelect_Sp_2
        '
        Me.BtnSelect_Sp_2.AutoSize = True
        Me.BtnSelect_Sp_2.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSelect_Sp_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_Sp_2.Location = New System.Drawing.Point(414, 5)
        Me.BtnSelect_Sp_2.Name = "BtnSelect_Sp_2"
        Me.BtnSelect_Sp_2.Size = New System.Drawing.Size(81, 30)
        Me.BtnSelect_Sp_2.TabIndex = 6
        Me.BtnSelect_Sp_2.Text = "F3 多选商品"
        Me.BtnSelect_Sp_2.UseVisualStyleBackColor = True
        '
        'BtnSelect_Sp_1
        '
        Me.BtnSelect_Sp_1.AutoSize = True
        Me.BtnSelect_Sp_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSelect_Sp_1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_Sp_1.Location = New System.Drawing.Point(333, 5)
        Me.BtnSelect_Sp_1.Name = "BtnSelect_Sp_1"
        Me.BtnSelect_Sp_1.Size = New System.Drawing.Size(81, 30)
        Me.BtnSelect_Sp_1.TabIndex = 5
        Me.BtnSelect_Sp_1.Text = "F2 单选商品"
        Me.BtnSelect_Sp_1.UseVisualStyleBackColor = True
        '
        'btnpan_find_disp
        '
        Me.btnpan_find_disp.AutoSize = True
        Me.btnpan_find_disp.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnpan_find_disp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnpan_find_disp.Location = New System.Drawing.Point(920, 5)
        Me.btnpan_find_disp.Name = "btnpan_find_disp"
        Me.btnpan_find_disp.Size = New System.Drawing.Size(87, 30)
        Me.btnpan_find_disp.TabIndex = 12
        Me.btnpan_find_disp.Text = "显示筛选条件"
        Me.btnpan_find_disp.UseVisualStyleBackColor = True
        '
        'btnchgsl
        '
        Me.btnchgsl.AutoSize = True
        Me.btnchgsl.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchgsl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnchgsl.Location = New System.Drawing.Point(252, 5)
        Me.btnchgsl.Name = "btnchgsl"
        Me.btnchgsl.Size = New System.Drawing.Size(81, 30)
        Me.btnchgsl.TabIndex = 4
        Me.btnchgsl.Text = "F9 更改数量"
        Me.btnchgsl.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.AutoSize = True
        Me.BtnDel.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDel.Location = New System.Drawing.Point(190, 5)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(62, 30)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "F8 删除"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        Me.BtnAdd.AutoSize = True
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(128, 5)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(62, 30)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "F7 增加"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnLook
        '
        Me.BtnLook.AutoSize = True
        Me.BtnLook.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnLook.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLook.Location = New System.Drawing.Point(66, 5)
        Me.BtnLook.Name = "BtnLook"
        Me.BtnLook.Size = New System.Drawing.Size(62, 30)
        Me.BtnLook.TabIndex = 1
        Me.BtnLook.Text = "F6 查看"
        Me.BtnLook.UseVisualStyleBackColor = True
        '
        'BtnFind
        '
        Me.BtnFind.AutoSize = True
        Me.BtnFind.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind.Location = New System.Drawing.Point(4, 5)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(62, 30)
        Me.BtnFind.TabIndex = 0
        Me.BtnFind.Text = "F5 查询"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'ContextMenuStripTool
        '
        Me.ContextMenuStripTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.表格式录入ToolStripMenuItem, Me.ToolStripMenuItem10, Me.显示两种单价的差价利润ToolStripMenuItem, Me.显示与商品发生过采购业务的供应商ToolStripMenuItem, Me.ToolStripMenuItem6, Me.打印标价签ToolStripMenuItem, Me.批量更改ToolStripMenuItem, Me.ToolStripMenuItem1, Me.生成条码秤采集器盘点机文件ToolStripMenuItem, Me.导入导出ToolStripMenuItem, Me.ToolStripMenuItem4, Me.选取所有行ToolStripMenuItem, Me.反向选取ToolStripMenuItem, Me.取消所有选取ToolStripMenuItem, Me.ToolStripMenuItem5, Me.设置查询结果显示顺序ToolStripMenuItem})
        Me.ContextMenuStripTool.Name = "ContextMenuStripTool"
        Me.ContextMenuStripTool.Size = New System.Drawing.Size(269, 276)
        '
        '表格式录入ToolStripMenuItem
        '
        Me.表格式录入ToolStripMenuItem.Name = "表格式录入ToolStripMenuItem"
        Me.表格式录入ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.表格式录入ToolStripMenuItem.Text = "表格式录入商品"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(265, 6)
        '
        '显示两种单价的差价利润ToolStripMenuItem
        '
        Me.显示两种单价的差价利润ToolStripMenuItem.Name = "显示两种单价的差价利润ToolStripMenuItem"
        Me.显示两种单价的差价利润ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.显示两种单价的差价利润ToolStripMenuItem.Text = "显示两种单价的差价利润"
        '
        '显示与商品发生过采购业务的供应商ToolStripMenuItem
        '
        Me.显示与商品发生过采购业务的供应商ToolStripMenuItem.Name = "显示与商品发生过采购业务的供应商ToolStripMenuItem"
        Me.显示与商品发生过采购业务的供应商ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.显示与商品发生过采购业务的供应商ToolStripMenuItem.Text = "显示与商品发生过采购业务的供应商"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(265, 6)
        '
        '打印标价签ToolStripMenuItem
        '
        Me.打印标价签ToolStripMenuItem.Name = "打印标价签ToolStripMenuItem"
        Me.打印标价签ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.打印标价签ToolStripMenuItem.Text = "打印标价签"
        '
        '批量更改ToolStripMenuItem
        '
        Me.批量更改ToolStripMenuItem.Name = "批量更改ToolStripMenuItem"
        Me.批量更改ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.批量更改ToolStripMenuItem.Text = "批量更改"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(265, 6)
        '
        '生成条码秤采集器盘点机文件ToolStripMenuItem
        '
        Me.生成条码秤采集器盘点机文件ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.下发数据到托利多秤ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.生成秤导入用文件使用秤软件手工导入ToolStripMenuItem, Me.生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem, Me.生成盘点机采集器导入文件txt格式ToolStripMenuItem1, Me.ToolStripMenuItem9, Me.将商品信息直接下发到大华秤ToolStripMenuItem, Me.ToolStripMenuItem11, Me.将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem})
        Me.生成条码秤采集器盘点机文件ToolStripMenuItem.Name = "生成条码秤采集器盘点机文件ToolStripMenuItem"
        Me.生成条码秤采集器盘点机文件ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.生成条码秤采集器盘点机文件ToolStripMenuItem.Text = "生成条码秤、采集器、盘点机文件"
        '
        '下发数据到托利多秤ToolStripMenuItem1
        '
        Me.下发数据到托利多秤ToolStripMenuItem1.Name = "下发数据到托利多秤ToolStripMenuItem1"
        Me.下发数据到托利多秤ToolStripMenuItem1.Size = New System.Drawing.Size(460, 22)
        Me.下发数据到托利多秤ToolStripMenuItem1.Text = "将商品信息直接下发到托利多秤"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(457, 6)
        '
        '生成秤导入用文件使用秤软件手工导入ToolStripMenuItem
        '
        Me.生成秤导入用文件使用秤软件手工导入ToolStripMenuItem.Name = "生成秤导入用文件使用秤软件手工导入ToolStripMenuItem"
        Me.生成秤导入用文件使用秤软件手工导入ToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.生成秤导入用文件使用秤软件手工导入ToolStripMenuItem.Text = "生成秤导入用文件_使用秤软件手工导入【适用于托利多条码秤】"
        '
        '生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem
        '
        Me.生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem.Name = "生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem"
        Me.生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.生成秤导入用文件使用秤软件手工导入适用上海友声TM系列条码秤ToolStripMenuItem.Text = "生成秤导入用文件_使用秤软件手工导入【适用上海友声TM系列条码秤】"
        '
        '生成盘点机采集器导入文件txt格式ToolStripMenuItem1
        '
        Me.生成盘点机采集器导入文件txt格式ToolStripMenuItem1.Name = "生成盘点机采集器导入文件txt格式ToolStripMenuItem1"
        Me.生成盘点机采集器导入文件txt格式ToolStripMenuItem1.Size = New System.Drawing.Size(460, 22)
        Me.生成盘点机采集器导入文件txt格式ToolStripMenuItem1.Text = "生成盘点机、采集器导入文件_txt格式"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(457, 6)
        '
        '将商品信息直接下发到大华秤ToolStripMenuItem
        '
        Me.将商品信息直接下发到大华秤ToolStripMenuItem.Name = "将商品信息直接下发到大华秤ToolStripMenuItem"
        Me.将商品信息直接下发到大华秤ToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.将商品信息直接下发到大华秤ToolStripMenuItem.Text = "将商品信息直接下发到大华秤_TMA07"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(457, 6)
        '
        '将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem
        '
        Me.将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem.Name = "将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem"
        Me.将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.将选中的商品导出生成excel文件提供给大华上位机软件使用ToolStripMenuItem.Text = "将选中的商品导出生成excel文件_提供给大华上位机软件使用"
        '
        '导入导出ToolStripMenuItem
        '
        Me.导入导出ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.从excel文件导入ToolStripMenuItem, Me.从mdb文件导入ToolStripMenuItem, Me.ToolStripMenuItem3, Me.导出为mdb文件ToolStripMenuItem, Me.导出为excel文件ToolStripMenuItem})
        Me.导入导出ToolStripMenuItem.Name = "导入导出ToolStripMenuItem"
        Me.导入导出ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.导入导出ToolStripMenuItem.Text = "导入、导出"
        '
        '从excel文件导入ToolStripMenuItem
        '
        Me.从excel文件导入ToolStripMenuItem.Name = "从excel文件导入ToolStripMenuItem"
        Me.从excel文件导入ToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.从excel文件导入ToolStripMenuItem.Text = "从excel文件导入商品"
        '
        '从mdb文件导入ToolStripMenuItem
        '
        Me.从mdb文件导入ToolStripMenuItem.Name = "从mdb文件导入ToolStripMenuItem"
        Me.从mdb文件导入ToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.从mdb文件导入ToolStripMenuItem.Text = "从mdb文件导入商品"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(186, 6)
        '
        '导出为mdb文件ToolStripMenuItem
        '
        Me.导出为mdb文件ToolStripMenuItem.Name = "导出为mdb文件ToolStripMenuItem"
        Me.导出为mdb文件ToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.导出为mdb文件ToolStripMenuItem.Text = "导出为mdb文件"
        '
        '导出为excel文件ToolStripMenuItem
        '
        Me.导出为excel文件ToolStripMenuItem.Name = "导出为excel文件ToolStripMenuItem"
        Me.导出为excel文件ToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.导出为excel文件ToolStripMenuItem.Text = "导出为excel文件"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(265, 6)
        '
        '选取所有行ToolStripMenuItem
        '
        Me.选取所有行ToolStripMenuItem.Name = "选取所有行ToolStripMenuItem"
        Me.选取所有行ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.选取所有行ToolStripMenuItem.Text = "选取所有行"
        '
        '反向选取ToolStripMenuItem
        '
        Me.反向选取ToolStripMenuItem.Name = "反向选取ToolStripMenuItem"
        Me.反向选取ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.反向选取ToolStripMenuItem.Text = "反向选取"
        '
        '取消所有选取ToolStripMenuItem
        '
        Me.取消所有选取ToolStripMenuItem.Name = "取消所有选取ToolStripMenuItem"
        Me.取消所有选取ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.取消所有选取ToolStripMenuItem.Text = "取消所有选取"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(265, 6)
        '
        '设置查询结果显示顺序ToolStripMenuItem
        '
        Me.设置查询结果显示顺序ToolStripMenuItem.Name = "设置查询结果显示顺序ToolStripMenuItem"
        Me.设置查询结果显示顺序ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.设置查询结果显示顺序ToolStripMenuItem.Text = "设置查询结果显示顺序"
        '
        'ContextMenuStrip_sp
        '
        Me.ContextMenuStrip_sp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看商品ToolStripMenuItem, Me.查看商品图片ToolStripMenuItem, Me.ToolStripMenuItem12, Me.复制商品编号ToolStripMenuItem, Me.复制条形码ToolStripMenuItem, Me.复制商品名称ToolStripMenuItem, Me.ToolStripMenuItem7, Me.将当前选中行置为选取状态ToolStripMenuItem, Me.取消当前选中行的选取状态ToolStripMenuItem, Me.ToolStripMenuItem8, Me.选取所有行ToolStripMenuItem1, Me.反向选取所有行ToolStripMenuItem, Me.取消所有行的选取ToolStripMenuItem, Me.ToolStripMenuItem13, Me.隐藏没有选中的行ToolStripMenuItem, Me.隐藏选中的行ToolStripMenuItem, Me.显示所有行ToolStripMenuItem, Me.ToolStripMenuItem14, Me.生成商品二维码微商城ToolStripMenuItem, Me.生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem})
        Me.ContextMenuStrip_sp.Name = "ContextMenuStrip_xsjr"
        Me.ContextMenuStrip_sp.Size = New System.Drawing.Size(437, 364)
        '
        '查看商品ToolStripMenuItem
        '
        Me.查看商品ToolStripMenuItem.Name = "查看商品ToolStripMenuItem"
        Me.查看商品ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.查看商品ToolStripMenuItem.Text = "查看商品"
        '
        '查看商品图片ToolStripMenuItem
        '
        Me.查看商品图片ToolStripMenuItem.Name = "查看商品图片ToolStripMenuItem"
        Me.查看商品图片ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.查看商品图片ToolStripMenuItem.Text = "查看商品图片"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(433, 6)
        '
        '复制商品编号ToolStripMenuItem
        '
        Me.复制商品编号ToolStripMenuItem.Name = "复制商品编号ToolStripMenuItem"
        Me.复制商品编号ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.复制商品编号ToolStripMenuItem.Text = "复制商品编号"
        '
        '复制条形码ToolStripMenuItem
        '
        Me.复制条形码ToolStripMenuItem.Name = "复制条形码ToolStripMenuItem"
        Me.复制条形码ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.复制条形码ToolStripMenuItem.Text = "复制条形码"
        '
        '复制商品名称ToolStripMenuItem
        '
        Me.复制商品名称ToolStripMenuItem.Name = "复制商品名称ToolStripMenuItem"
        Me.复制商品名称ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.复制商品名称ToolStripMenuItem.Text = "复制商品名称"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(433, 6)
        '
        '将当前选中行置为选取状态ToolStripMenuItem
        '
        Me.将当前选中行置为选取状态ToolStripMenuItem.Name = "将当前选中行置为选取状态ToolStripMenuItem"
        Me.将当前选中行置为选取状态ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.将当前选中行置为选取状态ToolStripMenuItem.Text = "将当前选中行置为【选取】状态"
        '
        '取消当前选中行的选取状态ToolStripMenuItem
        '
        Me.取消当前选中行的选取状态ToolStripMenuItem.Name = "取消当前选中行的选取状态ToolStripMenuItem"
        Me.取消当前选中行的选取状态ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.取消当前选中行的选取状态ToolStripMenuItem.Text = "取消当前选中行的【选取】状态"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(433, 6)
        '
        '选取所有行ToolStripMenuItem1
        '
        Me.选取所有行ToolStripMenuItem1.Name = "选取所有行ToolStripMenuItem1"
        Me.选取所有行ToolStripMenuItem1.Size = New System.Drawing.Size(436, 22)
        Me.选取所有行ToolStripMenuItem1.Text = "选取所有行"
        '
        '反向选取所有行ToolStripMenuItem
        '
        Me.反向选取所有行ToolStripMenuItem.Name = "反向选取所有行ToolStripMenuItem"
        Me.反向选取所有行ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.反向选取所有行ToolStripMenuItem.Text = "反向选取所有行"
        '
        '取消所有行的选取ToolStripMenuItem
        '
        Me.取消所有行的选取ToolStripMenuItem.Name = "取消所有行的选取ToolStripMenuItem"
        Me.取消所有行的选取ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.取消所有行的选取ToolStripMenuItem.Text = "取消所有行的选取"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(433, 6)
        '
        '隐藏没有选中的行ToolStripMenuItem
        '
        Me.隐藏没有选中的行ToolStripMenuItem.Name = "隐藏没有选中的行ToolStripMenuItem"
        Me.隐藏没有选中的行ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.隐藏没有选中的行ToolStripMenuItem.Text = "隐藏没有选中的行"
        '
        '隐藏选中的行ToolStripMenuItem
        '
        Me.隐藏选中的行ToolStripMenuItem.Name = "隐藏选中的行ToolStripMenuItem"
        Me.隐藏选中的行ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.隐藏选中的行ToolStripMenuItem.Text = "隐藏选中的行"
        '
        '显示所有行ToolStripMenuItem
        '
        Me.显示所有行ToolStripMenuItem.Name = "显示所有行ToolStripMenuItem"
        Me.显示所有行ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.显示所有行ToolStripMenuItem.Text = "显示所有行"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(433, 6)
        '
        '生成商品二维码微商城ToolStripMenuItem
        '
        Me.生成商品二维码微商城ToolStripMenuItem.Name = "生成商品二维码微商城ToolStripMenuItem"
        Me.生成商品二维码微商城ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.生成商品二维码微商城ToolStripMenuItem.Text = "生成商品二维码【微商城】"
        '
        '生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem
        '
        Me.生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem.Name = "生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem"
        Me.生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem.Size = New System.Drawing.Size(436, 22)
        Me.生成商品的链接地址微商城在公众号里可以使用链接打开商品ToolStripMenuItem.Text = "生成商品的链接地址【微商城】，在公众号里可以使用链接打开商品"
        '
        'frmDoc_Find
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(1015, 557)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmDoc_Find"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品查询"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanTv.ResumeLayout(False)
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Pan_btn.ResumeLayout(False)
        Me.Pan_btn.PerformLayout()
        Me.ContextMenuStripTool.ResumeLayout(False)
        Me.ContextMenuStrip_sp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class frmkczc_admin
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmkczc_admin))
        Me.TabPage_temp = New System.Windows.Forms.TabPage
        Me.DGV_temp = New System.Windows.Forms.DataGridView
        Me.Pan_find_temp = New System.Windows.Forms.Panel
        Me.UC_find_windows_sp_temp = New UC_find_windows_sp
        Me.Pandj_temp = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Optdispmode_temp_tj = New System.Windows.Forms.RadioButton
        Me.Optdispmode_temp_mx = New System.Windows.Forms.RadioButton
        Me.Optdispmode_temp_dj = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.DTPrq2_temp = New System.Windows.Forms.DateTimePicker
        Me.DTPrq1_temp = New System.Windows.Forms.DateTimePicker
        Me.cmbckin_temp = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Txtdjbh_temp = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Pan_btn = New System.Windows.Forms.Panel
        Me.btnclose_temp = New System.Windows.Forms.Button
        Me.BtnHelp_temp = New System.Windows.Forms.Button
        Me.BtnDgvSet_temp = New System.Windows.Forms.Button
        Me.BtnPrn_temp = New System.Windows.Forms.Button
        Me.btndel_temp = New System.Windows.Forms.Button
        Me.btncopydj_temp = New System.Windows.Forms.Button
        Me.btnlook_temp = New System.Windows.Forms.Button
        Me.BtnDjsh_temp = New System.Windows.Forms.Button
        Me.btnnewadd_temp = New System.Windows.Forms.Button
        Me.BtnFind_temp = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage_myzc = New System.Windows.Forms.TabPage
        Me.dgv_zc = New System.Windows.Forms.DataGridView
        Me.Pan_find_zc = New System.Windows.Forms.Panel
        Me.UC_find_windows_sp_zc = New UC_find_windows_sp
        Me.Pandj_zc = New System.Windows.Forms.Panel
        Me.cmbckout_zc = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.chkshrq_zc = New System.Windows.Forms.CheckBox
        Me.chkzdrq_zc = New System.Windows.Forms.CheckBox
        Me.dtpshrq2_zc = New System.Windows.Forms.DateTimePicker
        Me.dtpshrq1_zc = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbjszt_zc = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Optdispmode_zc_dj = New System.Windows.Forms.RadioButton
        Me.Optdispmode_zc_tj = New System.Windows.Forms.RadioButton
        Me.Optdispmode_zc_mx = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpzdrq2_zc = New System.Windows.Forms.DateTimePicker
        Me.dtpzdrq1_zc = New System.Windows.Forms.DateTimePicker
        Me.cmbckin_zc = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtdjbh_zc = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.btnclose_zc = New System.Windows.Forms.Button
        Me.btnhelp_zc = New System.Windows.Forms.Button
        Me.btndgvset_zc = New System.Windows.Forms.Button
        Me.btnprn_zc = New System.Windows.Forms.Button
        Me.btncopydj_zc = New System.Windows.Forms.Button
        Me.btnlook_zc = New System.Windows.Forms.Button
        Me.btnchg_djsl_nojssl_zc = New System.Windows.Forms.Button
        Me.btnToTemp_zc = New System.Windows.Forms.Button
        Me.BtnFind_zc = New System.Windows.Forms.Button
        Me.TabPage_inmy = New System.Windows.Forms.TabPage
        Me.dgv_zr = New System.Windows.Forms.DataGridView
        Me.Pan_find_zr = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmbckin_zr = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.chkshrq_zr = New System.Windows.Forms.CheckBox
        Me.chkzdrq_zr = New System.Windows.Forms.CheckBox
        Me.dtpshrq2_zr = New System.Windows.Forms.DateTimePicker
        Me.dtpshrq1_zr = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbjszt_zr = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Optdispmode_zr_dj = New System.Windows.Forms.RadioButton
        Me.Optdispmode_zr_tj = New System.Windows.Forms.RadioButton
        Me.Optdispmode_zr_mx = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.dtpzdrq2_zr = New System.Windows.Forms.DateTimePicker
        Me.dtpzdrq1_zr = New System.Windows.Forms.DateTimePicker
        Me.cmbckout_zr = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtdjbh_zr = New System.Windows.Forms.TextBox
        Me.UC_find_windows_sp_zr = New UC_find_windows_sp
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.btnclose_zr = New System.Windows.Forms.Button
        Me.btnhelp_zr = New System.Windows.Forms.Button
        Me.btndgvset_zr = New System.Windows.Forms.Button
        Me.btnprn_zr = New System.Windows.Forms.Button
        Me.btncopy_zr = New System.Windows.Forms.Button
        Me.btnlook_zr = New System.Windows.Forms.Button
        Me.btnnojs_select_sp_zr = New System.Windows.Forms.Button
        Me.btnwriteSL_zr = New System.Windows.Forms.Button
        Me.btnrec_select_sp_zr = New System.Windows.Forms.Button
        Me.btnfind_zr = New System.Windows.Forms.Button
        Me.TabPage_all = New System.Windows.Forms.TabPage
        Me.dgv_all = New System.Windows.Forms.DataGridView
        Me.Pan_find_all = New System.Windows.Forms.Panel
        Me.UC_find_windows_sp_all = New UC_find_windows_sp
        Me.pandj_all = New System.Windows.Forms.Panel
        Me.cmbjszt_all = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.chkshrq_all = New System.Windows.Forms.CheckBox
        Me.chkzdrq_all = New System.Windows.Forms.CheckBox
        Me.dtpshrq2_all = New System.Windows.Forms.DateTimePicker
        Me.dtpshrq1_all = New System.Windows.Forms.DateTimePicker
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbckin_all = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.dtpzdrq2_all = New System.Windows.Forms.DateTimePicker
        Me.dtpzdrq1_all = New System.Windows.Forms.DateTimePicker
        Me.cmbckout_all = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtdjbh_all = New System.Windows.Forms.TextBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Optdispmode_all_dj = New System.Windows.Forms.RadioButton
        Me.Optdispmode_all_tj = New System.Windows.Forms.RadioButton
        Me.Optdispmode_all_mx = New System.Windows.Forms.RadioButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.btnclose_all = New System.Windows.Forms.Button
        Me.btnhelp_all = New System.Windows.Forms.Button
        Me.btndgvset_all = New System.Windows.Forms.Button
        Me.btnprn_all = New System.Windows.Forms.Button
        Me.btnselect_djbh_all = New System.Windows.Forms.Button
        Me.btncopydj_all = New System.Windows.Forms.Button
        Me.btnlook_all = New System.Windows.Forms.Button
        Me.btnfun_all = New System.Windows.Forms.Button
        Me.btnnewadd_all = New System.Windows.Forms.Button
        Me.btnfind_all = New System.Windows.Forms.Button
        Me.panmain = New System.Windows.Forms.Panel
        Me.LBmain = New System.Windows.Forms.Label
        Me.ContextMenuStrip_fun_all = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.选中商品全部接收ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.商品填写接收与拒收数量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.选中商品全部拒收ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.更改商品的转仓数拒收数ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.撤消为临时单据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.TabPage_temp.SuspendLayout()
        CType(Me.DGV_temp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_find_temp.SuspendLayout()
        Me.Pandj_temp.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_myzc.SuspendLayout()
        CType(Me.dgv_zc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_find_zc.SuspendLayout()
        Me.Pandj_zc.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage_inmy.SuspendLayout()
        CType(Me.dgv_zr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_find_zr.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage_all.SuspendLayout()
        CType(Me.dgv_all, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_find_all.SuspendLayout()
        Me.pandj_all.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.panmain.SuspendLayout()
        Me.ContextMenuStrip_fun_all.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage_temp
        '
        Me.TabPage_temp.Controls.Add(Me.DGV_temp)
        Me.TabPage_temp.Controls.Add(Me.Pan_find_temp)
        Me.TabPage_temp.Controls.Add(Me.Pan_btn)
        Me.TabPage_temp.Location = New System.Drawing.Point(4, 52)
        Me.TabPage_temp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage_temp.Name = "TabPage_temp"
        Me.TabPage_temp.Size = New System.Drawing.Size(856, 440)
        Me.TabPage_temp.TabIndex = 17
        Me.TabPage_temp.Text = "临时单据"
        Me.TabPage_temp.UseVisualStyleBackColor = True
        '
        'DGV_temp
        '
        Me.DGV_temp.AllowDrop = True
        Me.DGV_temp.AllowUserToAddRows = False
        Me.DGV_temp.AllowUserToDeleteRows = False
        Me.DGV_temp.AllowUserToOrderColumns = True
        Me.DGV_temp.AllowUserToResizeRows = False
        Me.DGV_temp.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_temp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_temp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_temp.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_temp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_temp.Location = New System.Drawing.Point(0, 244)
        Me.DGV_temp.Name = "DGV_temp"
        Me.DGV_temp.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_temp.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_temp.RowTemplate.Height = 23
        Me.DGV_temp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_temp.Size = New System.Drawing.Size(856, 196)
        Me.DGV_temp.TabIndex = 2
        '
        'Pan_find_temp
        '
        Me.Pan_find_temp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Pan_find_temp.Controls.Add(Me.UC_find_windows_sp_temp)
        Me.Pan_find_temp.Controls.Add(Me.Pandj_temp)
        Me.Pan_find_temp.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find_temp.Location = New System.Drawing.Point(0, 44)
        Me.Pan_find_temp.Name = "Pan_find_temp"
        Me.Pan_find_temp.Size = New System.Drawing.Size(856, 200)
        Me.Pan_find_temp.TabIndex = 3
        '
        'UC_find_windows_sp_temp
        '
        Me.UC_find_windows_sp_temp.Cur_Focus_Object = Nothing
        Me.UC_find_windows_sp_temp.Disp_State_Flag = False
        Me.UC_find_windows_sp_temp.Location = New System.Drawing.Point(8, 114)
        Me.UC_find_windows_sp_temp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UC_find_windows_sp_temp.Name = "UC_find_windows_sp_temp"
        Me.UC_find_windows_sp_temp.Size = New System.Drawing.Size(502, 81)
        Me.UC_find_windows_sp_temp.TabIndex = 0
        '
        'Pandj_temp
        '
        Me.Pandj_temp.Controls.Add(Me.Panel5)
        Me.Pandj_temp.Controls.Add(Me.Label5)
        Me.Pandj_temp.Controls.Add(Me.DTPrq2_temp)
        Me.Pandj_temp.Controls.Add(Me.DTPrq1_temp)
        Me.Pandj_temp.Controls.Add(Me.cmbckin_temp)
        Me.Pandj_temp.Controls.Add(Me.Label3)
        Me.Pandj_temp.Controls.Add(Me.Label7)
        Me.Pandj_temp.Controls.Add(Me.Label1)
        Me.Pandj_temp.Controls.Add(Me.Label10)
        Me.Pandj_temp.Controls.Add(Me.Txtdjbh_temp)
        Me.Pandj_temp.Controls.Add(Me.Label29)
        Me.Pandj_temp.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pandj_temp.Location = New System.Drawing.Point(0, 0)
        Me.Pandj_temp.Name = "Pandj_temp"
        Me.Pandj_temp.Size = New System.Drawing.Size(856, 110)
        Me.Pandj_temp.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Optdispmode_temp_tj)
        Me.Panel5.Controls.Add(Me.Optdispmode_temp_mx)
        Me.Panel5.Controls.Add(Me.Optdispmode_temp_dj)
        Me.Panel5.Location = New System.Drawing.Point(85, 29)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(250, 24)
        Me.Panel5.TabIndex = 0
        '
        'Optdispmode_temp_tj
        '
        Me.Optdispmode_temp_tj.AutoSize = True
        Me.Optdispmode_temp_tj.Location = New System.Drawing.Point(158, 5)
        Me.Optdispmode_temp_tj.Name = "Optdispmode_temp_tj"
        Me.Optdispmode_temp_tj.Size = New System.Drawing.Size(71, 16)
        Me.Optdispmode_temp_tj.TabIndex = 2
        Me.Optdispmode_temp_tj.Text = "商品汇总"
        Me.Optdispmode_temp_tj.UseVisualStyleBackColor = True
        '
        'Optdispmode_temp_mx
        '
        Me.Optdispmode_temp_mx.AutoSize = True
        Me.Optdispmode_temp_mx.Location = New System.Drawing.Point(69, 5)
        Me.Optdispmode_temp_mx.Name = "Optdispmode_temp_mx"
        Me.Optdispmode_temp_mx.Size = New System.Drawing.Size(71, 16)
        Me.Optdispmode_temp_mx.TabIndex = 1
        Me.Optdispmode_temp_mx.Text = "商品明细"
        Me.Optdispmode_temp_mx.UseVisualStyleBackColor = True
        '
        'Optdispmode_temp_dj
        '
        Me.Optdispmode_temp_dj.AutoSize = True
        Me.Optdispmode_temp_dj.Checked = True
        Me.Optdispmode_temp_dj.Location = New System.Drawing.Point(5, 5)
        Me.Optdispmode_temp_dj.Name = "Optdispmode_temp_dj"
        Me.Optdispmode_temp_dj.Size = New System.Drawing.Size(47, 16)
        Me.Optdispmode_temp_dj.TabIndex = 0
        Me.Optdispmode_temp_dj.TabStop = True
        Me.Optdispmode_temp_dj.Text = "单据"
        Me.Optdispmode_temp_dj.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 673
        Me.Label5.Text = "显示方式:"
        '
        'DTPrq2_temp
        '
        Me.DTPrq2_temp.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2_temp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2_temp.Location = New System.Drawing.Point(452, 84)
        Me.DTPrq2_temp.Name = "DTPrq2_temp"
        Me.DTPrq2_temp.Size = New System.Drawing.Size(158, 21)
        Me.DTPrq2_temp.TabIndex = 4
        '
        'DTPrq1_temp
        '
        Me.DTPrq1_temp.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1_temp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1_temp.Location = New System.Drawing.Point(452, 57)
        Me.DTPrq1_temp.Name = "DTPrq1_temp"
        Me.DTPrq1_temp.Size = New System.Drawing.Size(158, 21)
        Me.DTPrq1_temp.TabIndex = 3
        '
        'cmbckin_temp
        '
        Me.cmbckin_temp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbckin_temp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbckin_temp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbckin_temp.FormattingEnabled = True
        Me.cmbckin_temp.Location = New System.Drawing.Point(90, 62)
        Me.cmbckin_temp.Name = "cmbckin_temp"
        Me.cmbckin_temp.Size = New System.Drawing.Size(186, 20)
        Me.cmbckin_temp.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 664
        Me.Label3.Text = "接收仓库:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(16, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(746, 12)
        Me.Label7.TabIndex = 661
        Me.Label7.Text = "单据说明：是草稿单据，不影响任何数据。只有自已门店自已可查、改、删除，其它门店不可见。审核后对方门店才可以开始接收"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(410, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 660
        Me.Label1.Text = "终止:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(353, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 658
        Me.Label10.Text = "转仓单号:"
        '
        'Txtdjbh_temp
        '
        Me.Txtdjbh_temp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtdjbh_temp.Location = New System.Drawing.Point(424, 28)
        Me.Txtdjbh_temp.Name = "Txtdjbh_temp"
        Me.Txtdjbh_temp.Size = New System.Drawing.Size(184, 21)
        Me.Txtdjbh_temp.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(353, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(95, 12)
        Me.Label29.TabIndex = 656
        Me.Label29.Text = "制单日期  起始:"
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.btnclose_temp)
        Me.Pan_btn.Controls.Add(Me.BtnHelp_temp)
        Me.Pan_btn.Controls.Add(Me.BtnDgvSet_temp)
        Me.Pan_btn.Controls.Add(Me.BtnPrn_temp)
        Me.Pan_btn.Controls.Add(Me.btndel_temp)
        Me.Pan_btn.Controls.Add(Me.btncopydj_temp)
        Me.Pan_btn.Controls.Add(Me.btnlook_temp)
        Me.Pan_btn.Controls.Add(Me.BtnDjsh_temp)
        Me.Pan_btn.Controls.Add(Me.btnnewadd_temp)
        Me.Pan_btn.Controls.Add(Me.BtnFind_temp)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 0)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Pan_btn.Size = New System.Drawing.Size(856, 44)
        Me.Pan_btn.TabIndex = 4
        '
        'btnclose_temp
        '
        Me.btnclose_temp.AutoSize = True
        Me.btnclose_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnclose_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose_temp.Location = New System.Drawing.Point(700, 5)
        Me.btnclose_temp.Name = "btnclose_temp"
        Me.btnclose_temp.Size = New System.Drawing.Size(60, 30)
        Me.btnclose_temp.TabIndex = 10
        Me.btnclose_temp.Text = "关闭"
        Me.btnclose_temp.UseVisualStyleBackColor = True
        '
        'BtnHelp_temp
        '
        Me.BtnHelp_temp.AutoSize = True
        Me.BtnHelp_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnHelp_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp_temp.Location = New System.Drawing.Point(640, 5)
        Me.BtnHelp_temp.Name = "BtnHelp_temp"
        Me.BtnHelp_temp.Size = New System.Drawing.Size(60, 30)
        Me.BtnHelp_temp.TabIndex = 8
        Me.BtnHelp_temp.Text = "帮助"
        Me.BtnHelp_temp.UseVisualStyleBackColor = True
        '
        'BtnDgvSet_temp
        '
        Me.BtnDgvSet_temp.AutoSize = True
        Me.BtnDgvSet_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet_temp.Location = New System.Drawing.Point(565, 5)
        Me.BtnDgvSet_temp.Name = "BtnDgvSet_temp"
        Me.BtnDgvSet_temp.Size = New System.Drawing.Size(75, 30)
        Me.BtnDgvSet_temp.TabIndex = 7
        Me.BtnDgvSet_temp.Text = "表格设置"
        Me.BtnDgvSet_temp.UseVisualStyleBackColor = True
        '
        'BtnPrn_temp
        '
        Me.BtnPrn_temp.AutoSize = True
        Me.BtnPrn_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn_temp.Location = New System.Drawing.Point(478, 5)
        Me.BtnPrn_temp.Name = "BtnPrn_temp"
        Me.BtnPrn_temp.Size = New System.Drawing.Size(87, 30)
        Me.BtnPrn_temp.TabIndex = 6
        Me.BtnPrn_temp.Text = "&P 打印、导出"
        Me.BtnPrn_temp.UseVisualStyleBackColor = True
        '
        'btndel_temp
        '
        Me.btndel_temp.AutoSize = True
        Me.btndel_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndel_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndel_temp.Location = New System.Drawing.Point(398, 5)
        Me.btndel_temp.Name = "btndel_temp"
        Me.btndel_temp.Size = New System.Drawing.Size(80, 30)
        Me.btndel_temp.TabIndex = 5
        Me.btndel_temp.Text = "删除临时单"
        Me.btndel_temp.UseVisualStyleBackColor = True
        '
        'btncopydj_temp
        '
        Me.btncopydj_temp.AutoSize = True
        Me.btncopydj_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncopydj_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncopydj_temp.Location = New System.Drawing.Point(323, 5)
        Me.btncopydj_temp.Name = "btncopydj_temp"
        Me.btncopydj_temp.Size = New System.Drawing.Size(75, 30)
        Me.btncopydj_temp.TabIndex = 4
        Me.btncopydj_temp.Text = "复制开单"
        Me.btncopydj_temp.UseVisualStyleBackColor = True
        '
        'btnlook_temp
        '
        Me.btnlook_temp.AutoSize = True
        Me.btnlook_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnlook_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlook_temp.Location = New System.Drawing.Point(248, 5)
        Me.btnlook_temp.Name = "btnlook_temp"
        Me.btnlook_temp.Size = New System.Drawing.Size(75, 30)
        Me.btnlook_temp.TabIndex = 3
        Me.btnlook_temp.Text = "&L 查看单据"
        Me.btnlook_temp.UseVisualStyleBackColor = True
        '
        'BtnDjsh_temp
        '
        Me.BtnDjsh_temp.AutoSize = True
        Me.BtnDjsh_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDjsh_temp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnDjsh_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDjsh_temp.Location = New System.Drawing.Point(173, 5)
        Me.BtnDjsh_temp.Name = "BtnDjsh_temp"
        Me.BtnDjsh_temp.Size = New System.Drawing.Size(75, 30)
        Me.BtnDjsh_temp.TabIndex = 2
        Me.BtnDjsh_temp.Text = "审核单据"
        Me.BtnDjsh_temp.UseVisualStyleBackColor = True
        '
        'btnnewadd_temp
        '
        Me.btnnewadd_temp.AutoSize = True
        Me.btnnewadd_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnnewadd_temp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnnewadd_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnnewadd_temp.Location = New System.Drawing.Point(79, 5)
        Me.btnnewadd_temp.Name = "btnnewadd_temp"
        Me.btnnewadd_temp.Size = New System.Drawing.Size(94, 30)
        Me.btnnewadd_temp.TabIndex = 1
        Me.btnnewadd_temp.Text = "&A 新增转仓单"
        Me.btnnewadd_temp.UseVisualStyleBackColor = True
        '
        'BtnFind_temp
        '
        Me.BtnFind_temp.AutoSize = True
        Me.BtnFind_temp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind_temp.Location = New System.Drawing.Point(4, 5)
        Me.BtnFind_temp.Name = "BtnFind_temp"
        Me.BtnFind_temp.Size = New System.Drawing.Size(75, 30)
        Me.BtnFind_temp.TabIndex = 0
        Me.BtnFind_temp.Text = "&F 查询"
        Me.BtnFind_temp.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage_temp)
        Me.TabControl1.Controls.Add(Me.TabPage_myzc)
        Me.TabControl1.Controls.Add(Me.TabPage_inmy)
        Me.TabControl1.Controls.Add(Me.TabPage_all)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 48)
        Me.TabControl1.Location = New System.Drawing.Point(0, 42)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 10)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(864, 496)
        Me.TabControl1.TabIndex = 44
        '
        'TabPage_myzc
        '
        Me.TabPage_myzc.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_myzc.Controls.Add(Me.dgv_zc)
        Me.TabPage_myzc.Controls.Add(Me.Pan_find_zc)
        Me.TabPage_myzc.Controls.Add(Me.Panel6)
        Me.TabPage_myzc.Location = New System.Drawing.Point(4, 52)
        Me.TabPage_myzc.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage_myzc.Name = "TabPage_myzc"
        Me.TabPage_myzc.Size = New System.Drawing.Size(856, 440)
        Me.TabPage_myzc.TabIndex = 3
        Me.TabPage_myzc.Text = "本店转出的商品"
        '
        'dgv_zc
        '
        Me.dgv_zc.AllowDrop = True
        Me.dgv_zc.AllowUserToAddRows = False
        Me.dgv_zc.AllowUserToDeleteRows = False
        Me.dgv_zc.AllowUserToOrderColumns = True
        Me.dgv_zc.AllowUserToResizeRows = False
        Me.dgv_zc.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_zc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv_zc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_zc.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgv_zc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_zc.Location = New System.Drawing.Point(0, 292)
        Me.dgv_zc.Name = "dgv_zc"
        Me.dgv_zc.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_zc.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgv_zc.RowTemplate.Height = 23
        Me.dgv_zc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_zc.Size = New System.Drawing.Size(856, 148)
        Me.dgv_zc.TabIndex = 5
        '
        'Pan_find_zc
        '
        Me.Pan_find_zc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Pan_find_zc.Controls.Add(Me.Label30)
        Me.Pan_find_zc.Controls.Add(Me.Label40)
        Me.Pan_find_zc.Controls.Add(Me.Label41)
        Me.Pan_find_zc.Controls.Add(Me.Label42)
        Me.Pan_find_zc.Controls.Add(Me.UC_find_windows_sp_zc)
        Me.Pan_find_zc.Controls.Add(Me.Pandj_zc)
        Me.Pan_find_zc.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find_zc.Location = New System.Drawing.Point(0, 44)
        Me.Pan_find_zc.Name = "Pan_find_zc"
        Me.Pan_find_zc.Size = New System.Drawing.Size(856, 248)
        Me.Pan_find_zc.TabIndex = 6
        '
        'UC_find_windows_sp_zc
        '
        Me.UC_find_windows_sp_zc.Cur_Focus_Object = Nothing
        Me.UC_find_windows_sp_zc.Disp_State_Flag = False
        Me.UC_find_windows_sp_zc.Location = New System.Drawing.Point(8, 165)
        Me.UC_find_windows_sp_zc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UC_find_windows_sp_zc.Name = "UC_find_windows_sp_zc"
        Me.UC_find_windows_sp_zc.Size = New System.Drawing.Size(494, 78)
        Me.UC_find_windows_sp_zc.TabIndex = 0
        '
        'Pandj_zc
        '
        Me.Pandj_zc.Controls.Add(Me.cmbckout_zc)
        Me.Pandj_zc.Controls.Add(Me.Label32)
        Me.Pandj_zc.Controls.Add(Me.chkshrq_zc)
        Me.Pandj_zc.Controls.Add(Me.chkzdrq_zc)
        Me.Pandj_zc.Controls.Add(Me.dtpshrq2_zc)
        Me.Pandj_zc.Controls.Add(Me.dtpshrq1_zc)
        Me.Pandj_zc.Controls.Add(Me.Label20)
        Me.Pandj_zc.Controls.Add(Me.cmbjszt_zc)
        Me.Pandj_zc.Controls.Add(Me.Label12)
        Me.Pandj_zc.Controls.Add(Me.Panel4)
        Me.Pandj_zc.Controls.Add(Me.Label2)
        Me.Pandj_zc.Controls.Add(Me.dtpzdrq2_zc)
        Me.Pandj_zc.Controls.Add(Me.dtpzdrq1_zc)
        Me.Pandj_zc.Controls.Add(Me.cmbckin_zc)
        Me.Pandj_zc.Controls.Add(Me.Label4)
        Me.Pandj_zc.Controls.Add(Me.Label6)
        Me.Pandj_zc.Controls.Add(Me.Label8)
        Me.Pandj_zc.Controls.Add(Me.Label9)
        Me.Pandj_zc.Controls.Add(Me.txtdjbh_zc)
        Me.Pandj_zc.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pandj_zc.Location = New System.Drawing.Point(0, 0)
        Me.Pandj_zc.Name = "Pandj_zc"
        Me.Pandj_zc.Size = New System.Drawing.Size(856, 161)
        Me.Pandj_zc.TabIndex = 0
        '
        'cmbckout_zc
        '
        Me.cmbckout_zc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbckout_zc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbckout_zc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbckout_zc.FormattingEnabled = True
        Me.cmbckout_zc.Location = New System.Drawing.Point(90, 58)
        Me.cmbckout_zc.Name = "cmbckout_zc"
        Me.cmbckout_zc.Size = New System.Drawing.Size(186, 20)
        Me.cmbckout_zc.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 66)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(83, 12)
        Me.Label32.TabIndex = 687
        Me.Label32.Text = "本店转出仓库:"
        '
        'chkshrq_zc
        '
        Me.chkshrq_zc.AutoSize = True
        Me.chkshrq_zc.Location = New System.Drawing.Point(340, 90)
        Me.chkshrq_zc.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkshrq_zc.Name = "chkshrq_zc"
        Me.chkshrq_zc.Size = New System.Drawing.Size(114, 16)
        Me.chkshrq_zc.TabIndex = 8
        Me.chkshrq_zc.Text = "审核日期  起始:"
        Me.chkshrq_zc.UseVisualStyleBackColor = True
        '
        'chkzdrq_zc
        '
        Me.chkzdrq_zc.AutoSize = True
        Me.chkzdrq_zc.Location = New System.Drawing.Point(340, 33)
        Me.chkzdrq_zc.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkzdrq_zc.Name = "chkzdrq_zc"
        Me.chkzdrq_zc.Size = New System.Drawing.Size(114, 16)
        Me.chkzdrq_zc.TabIndex = 5
        Me.chkzdrq_zc.Text = "制单日期  起始:"
        Me.chkzdrq_zc.UseVisualStyleBackColor = True
        '
        'dtpshrq2_zc
        '
        Me.dtpshrq2_zc.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpshrq2_zc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpshrq2_zc.Location = New System.Drawing.Point(456, 110)
        Me.dtpshrq2_zc.Name = "dtpshrq2_zc"
        Me.dtpshrq2_zc.Size = New System.Drawing.Size(158, 21)
        Me.dtpshrq2_zc.TabIndex = 10
        '
        'dtpshrq1_zc
        '
        Me.dtpshrq1_zc.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpshrq1_zc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpshrq1_zc.Location = New System.Drawing.Point(456, 83)
        Me.dtpshrq1_zc.Name = "dtpshrq1_zc"
        Me.dtpshrq1_zc.Size = New System.Drawing.Size(158, 21)
        Me.dtpshrq1_zc.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(414, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 12)
        Me.Label20.TabIndex = 683
        Me.Label20.Text = "终止:"
        '
        'cmbjszt_zc
        '
        Me.cmbjszt_zc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjszt_zc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjszt_zc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjszt_zc.FormattingEnabled = True
        Me.cmbjszt_zc.Location = New System.Drawing.Point(90, 109)
        Me.cmbjszt_zc.Name = "cmbjszt_zc"
        Me.cmbjszt_zc.Size = New System.Drawing.Size(186, 20)
        Me.cmbjszt_zc.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(26, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 674
        Me.Label12.Text = "接收状态:"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Optdispmode_zc_dj)
        Me.Panel4.Controls.Add(Me.Optdispmode_zc_tj)
        Me.Panel4.Controls.Add(Me.Optdispmode_zc_mx)
        Me.Panel4.Location = New System.Drawing.Point(85, 29)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(229, 24)
        Me.Panel4.TabIndex = 0
        '
        'Optdispmode_zc_dj
        '
        Me.Optdispmode_zc_dj.AutoSize = True
        Me.Optdispmode_zc_dj.Checked = True
        Me.Optdispmode_zc_dj.Location = New System.Drawing.Point(5, 4)
        Me.Optdispmode_zc_dj.Name = "Optdispmode_zc_dj"
        Me.Optdispmode_zc_dj.Size = New System.Drawing.Size(47, 16)
        Me.Optdispmode_zc_dj.TabIndex = 0
        Me.Optdispmode_zc_dj.TabStop = True
        Me.Optdispmode_zc_dj.Text = "单据"
        Me.Optdispmode_zc_dj.UseVisualStyleBackColor = True
        '
        'Optdispmode_zc_tj
        '
        Me.Optdispmode_zc_tj.AutoSize = True
        Me.Optdispmode_zc_tj.Location = New System.Drawing.Point(149, 5)
        Me.Optdispmode_zc_tj.Name = "Optdispmode_zc_tj"
        Me.Optdispmode_zc_tj.Size = New System.Drawing.Size(71, 16)
        Me.Optdispmode_zc_tj.TabIndex = 2
        Me.Optdispmode_zc_tj.Text = "商品汇总"
        Me.Optdispmode_zc_tj.UseVisualStyleBackColor = True
        '
        'Optdispmode_zc_mx
        '
        Me.Optdispmode_zc_mx.AutoSize = True
        Me.Optdispmode_zc_mx.Checked = True
        Me.Optdispmode_zc_mx.Location = New System.Drawing.Point(65, 5)
        Me.Optdispmode_zc_mx.Name = "Optdispmode_zc_mx"
        Me.Optdispmode_zc_mx.Size = New System.Drawing.Size(71, 16)
        Me.Optdispmode_zc_mx.TabIndex = 1
        Me.Optdispmode_zc_mx.TabStop = True
        Me.Optdispmode_zc_mx.Text = "商品明细"
        Me.Optdispmode_zc_mx.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 673
        Me.Label2.Text = "显示方式:"
        '
        'dtpzdrq2_zc
        '
        Me.dtpzdrq2_zc.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpzdrq2_zc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpzdrq2_zc.Location = New System.Drawing.Point(456, 55)
        Me.dtpzdrq2_zc.Name = "dtpzdrq2_zc"
        Me.dtpzdrq2_zc.Size = New System.Drawing.Size(158, 21)
        Me.dtpzdrq2_zc.TabIndex = 7
        '
        'dtpzdrq1_zc
        '
        Me.dtpzdrq1_zc.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpzdrq1_zc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpzdrq1_zc.Location = New System.Drawing.Point(456, 28)
        Me.dtpzdrq1_zc.Name = "dtpzdrq1_zc"
        Me.dtpzdrq1_zc.Size = New System.Drawing.Size(158, 21)
        Me.dtpzdrq1_zc.TabIndex = 6
        '
        'cmbckin_zc
        '
        Me.cmbckin_zc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbckin_zc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbckin_zc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbckin_zc.FormattingEnabled = True
        Me.cmbckin_zc.Location = New System.Drawing.Point(90, 83)
        Me.cmbckin_zc.Name = "cmbckin_zc"
        Me.cmbckin_zc.Size = New System.Drawing.Size(186, 20)
        Me.cmbckin_zc.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 664
        Me.Label4.Text = "接收仓库:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(759, 12)
        Me.Label6.TabIndex = 661
        Me.Label6.Text = "单据说明：显示从自已门店转给其它门店的商品，只有对方门店接收了数量才会实际发生库存变化【转出仓库减少，接收仓库增加】"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(414, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 660
        Me.Label8.Text = "终止:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 658
        Me.Label9.Text = "转仓单号:"
        '
        'txtdjbh_zc
        '
        Me.txtdjbh_zc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdjbh_zc.Location = New System.Drawing.Point(90, 134)
        Me.txtdjbh_zc.Name = "txtdjbh_zc"
        Me.txtdjbh_zc.Size = New System.Drawing.Size(184, 21)
        Me.txtdjbh_zc.TabIndex = 4
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.btnclose_zc)
        Me.Panel6.Controls.Add(Me.btnhelp_zc)
        Me.Panel6.Controls.Add(Me.btndgvset_zc)
        Me.Panel6.Controls.Add(Me.btnprn_zc)
        Me.Panel6.Controls.Add(Me.btncopydj_zc)
        Me.Panel6.Controls.Add(Me.btnlook_zc)
        Me.Panel6.Controls.Add(Me.btnchg_djsl_nojssl_zc)
        Me.Panel6.Controls.Add(Me.btnToTemp_zc)
        Me.Panel6.Controls.Add(Me.BtnFind_zc)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel6.Size = New System.Drawing.Size(856, 44)
        Me.Panel6.TabIndex = 7
        '
        'btnclose_zc
        '
        Me.btnclose_zc.AutoSize = True
        Me.btnclose_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnclose_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose_zc.Location = New System.Drawing.Point(728, 5)
        Me.btnclose_zc.Name = "btnclose_zc"
        Me.btnclose_zc.Size = New System.Drawing.Size(60, 30)
        Me.btnclose_zc.TabIndex = 13
        Me.btnclose_zc.Text = "关闭"
        Me.btnclose_zc.UseVisualStyleBackColor = True
        '
        'btnhelp_zc
        '
        Me.btnhelp_zc.AutoSize = True
        Me.btnhelp_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp_zc.Location = New System.Drawing.Point(668, 5)
        Me.btnhelp_zc.Name = "btnhelp_zc"
        Me.btnhelp_zc.Size = New System.Drawing.Size(60, 30)
        Me.btnhelp_zc.TabIndex = 12
        Me.btnhelp_zc.Text = "帮助"
        Me.btnhelp_zc.UseVisualStyleBackColor = True
        '
        'btndgvset_zc
        '
        Me.btndgvset_zc.AutoSize = True
        Me.btndgvset_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndgvset_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndgvset_zc.Location = New System.Drawing.Point(593, 5)
        Me.btndgvset_zc.Name = "btndgvset_zc"
        Me.btndgvset_zc.Size = New System.Drawing.Size(75, 30)
        Me.btndgvset_zc.TabIndex = 6
        Me.btndgvset_zc.Text = "表格设置"
        Me.btndgvset_zc.UseVisualStyleBackColor = True
        '
        'btnprn_zc
        '
        Me.btnprn_zc.AutoSize = True
        Me.btnprn_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnprn_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprn_zc.Location = New System.Drawing.Point(506, 5)
        Me.btnprn_zc.Name = "btnprn_zc"
        Me.btnprn_zc.Size = New System.Drawing.Size(87, 30)
        Me.btnprn_zc.TabIndex = 5
        Me.btnprn_zc.Text = "&P 打印、导出"
        Me.btnprn_zc.UseVisualStyleBackColor = True
        '
        'btncopydj_zc
        '
        Me.btncopydj_zc.AutoSize = True
        Me.btncopydj_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncopydj_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncopydj_zc.Location = New System.Drawing.Point(431, 5)
        Me.btncopydj_zc.Name = "btncopydj_zc"
        Me.btncopydj_zc.Size = New System.Drawing.Size(75, 30)
        Me.btncopydj_zc.TabIndex = 4
        Me.btncopydj_zc.Text = "复制开单"
        Me.btncopydj_zc.UseVisualStyleBackColor = True
        '
        'btnlook_zc
        '
        Me.btnlook_zc.AutoSize = True
        Me.btnlook_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnlook_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlook_zc.Location = New System.Drawing.Point(356, 5)
        Me.btnlook_zc.Name = "btnlook_zc"
        Me.btnlook_zc.Size = New System.Drawing.Size(75, 30)
        Me.btnlook_zc.TabIndex = 3
        Me.btnlook_zc.Text = "&L 查看单据"
        Me.btnlook_zc.UseVisualStyleBackColor = True
        '
        'btnchg_djsl_nojssl_zc
        '
        Me.btnchg_djsl_nojssl_zc.AutoSize = True
        Me.btnchg_djsl_nojssl_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchg_djsl_nojssl_zc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnchg_djsl_nojssl_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnchg_djsl_nojssl_zc.Location = New System.Drawing.Point(185, 5)
        Me.btnchg_djsl_nojssl_zc.Name = "btnchg_djsl_nojssl_zc"
        Me.btnchg_djsl_nojssl_zc.Size = New System.Drawing.Size(171, 30)
        Me.btnchg_djsl_nojssl_zc.TabIndex = 2
        Me.btnchg_djsl_nojssl_zc.Text = "更改商品的转仓数、拒收数"
        Me.btnchg_djsl_nojssl_zc.UseVisualStyleBackColor = True
        '
        'btnToTemp_zc
        '
        Me.btnToTemp_zc.AutoSize = True
        Me.btnToTemp_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnToTemp_zc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnToTemp_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnToTemp_zc.Location = New System.Drawing.Point(79, 5)
        Me.btnToTemp_zc.Name = "btnToTemp_zc"
        Me.btnToTemp_zc.Size = New System.Drawing.Size(106, 30)
        Me.btnToTemp_zc.TabIndex = 1
        Me.btnToTemp_zc.Text = "撤消为临时单据"
        Me.btnToTemp_zc.UseVisualStyleBackColor = True
        '
        'BtnFind_zc
        '
        Me.BtnFind_zc.AutoSize = True
        Me.BtnFind_zc.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind_zc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind_zc.Location = New System.Drawing.Point(4, 5)
        Me.BtnFind_zc.Name = "BtnFind_zc"
        Me.BtnFind_zc.Size = New System.Drawing.Size(75, 30)
        Me.BtnFind_zc.TabIndex = 0
        Me.BtnFind_zc.Text = "&F 查询"
        Me.BtnFind_zc.UseVisualStyleBackColor = True
        '
        'TabPage_inmy
        '
        Me.TabPage_inmy.Controls.Add(Me.dgv_zr)
        Me.TabPage_inmy.Controls.Add(Me.Pan_find_zr)
        Me.TabPage_inmy.Controls.Add(Me.Panel8)
        Me.TabPage_inmy.Location = New System.Drawing.Point(4, 52)
        Me.TabPage_inmy.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage_inmy.Name = "TabPage_inmy"
        Me.TabPage_inmy.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage_inmy.Size = New System.Drawing.Size(856, 440)
        Me.TabPage_inmy.TabIndex = 1
        Me.TabPage_inmy.Text = "转入本店的商品"
        Me.TabPage_inmy.UseVisualStyleBackColor = True
        '
        'dgv_zr
        '
        Me.dgv_zr.AllowDrop = True
        Me.dgv_zr.AllowUserToAddRows = False
        Me.dgv_zr.AllowUserToDeleteRows = False
        Me.dgv_zr.AllowUserToOrderColumns = True
        Me.dgv_zr.AllowUserToResizeRows = False
        Me.dgv_zr.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_zr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv_zr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_zr.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgv_zr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_zr.Location = New System.Drawing.Point(2, 296)
        Me.dgv_zr.Name = "dgv_zr"
        Me.dgv_zr.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_zr.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgv_zr.RowTemplate.Height = 23
        Me.dgv_zr.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_zr.Size = New System.Drawing.Size(852, 142)
        Me.dgv_zr.TabIndex = 8
        '
        'Pan_find_zr
        '
        Me.Pan_find_zr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Pan_find_zr.Controls.Add(Me.Label27)
        Me.Pan_find_zr.Controls.Add(Me.Label37)
        Me.Pan_find_zr.Controls.Add(Me.Label38)
        Me.Pan_find_zr.Controls.Add(Me.Label39)
        Me.Pan_find_zr.Controls.Add(Me.Panel3)
        Me.Pan_find_zr.Controls.Add(Me.UC_find_windows_sp_zr)
        Me.Pan_find_zr.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find_zr.Location = New System.Drawing.Point(2, 46)
        Me.Pan_find_zr.Name = "Pan_find_zr"
        Me.Pan_find_zr.Size = New System.Drawing.Size(852, 250)
        Me.Pan_find_zr.TabIndex = 9
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbckin_zr)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.chkshrq_zr)
        Me.Panel3.Controls.Add(Me.chkzdrq_zr)
        Me.Panel3.Controls.Add(Me.dtpshrq2_zr)
        Me.Panel3.Controls.Add(Me.dtpshrq1_zr)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.cmbjszt_zr)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.dtpzdrq2_zr)
        Me.Panel3.Controls.Add(Me.dtpzdrq1_zr)
        Me.Panel3.Controls.Add(Me.cmbckout_zr)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.txtdjbh_zr)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(852, 163)
        Me.Panel3.TabIndex = 2
        '
        'cmbckin_zr
        '
        Me.cmbckin_zr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbckin_zr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbckin_zr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbckin_zr.FormattingEnabled = True
        Me.cmbckin_zr.Location = New System.Drawing.Point(90, 83)
        Me.cmbckin_zr.Name = "cmbckin_zr"
        Me.cmbckin_zr.Size = New System.Drawing.Size(186, 20)
        Me.cmbckin_zr.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(1, 90)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 12)
        Me.Label33.TabIndex = 689
        Me.Label33.Text = "本店接收仓库:"
        '
        'chkshrq_zr
        '
        Me.chkshrq_zr.AutoSize = True
        Me.chkshrq_zr.Location = New System.Drawing.Point(340, 90)
        Me.chkshrq_zr.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkshrq_zr.Name = "chkshrq_zr"
        Me.chkshrq_zr.Size = New System.Drawing.Size(114, 16)
        Me.chkshrq_zr.TabIndex = 8
        Me.chkshrq_zr.Text = "审核日期  起始:"
        Me.chkshrq_zr.UseVisualStyleBackColor = True
        '
        'chkzdrq_zr
        '
        Me.chkzdrq_zr.AutoSize = True
        Me.chkzdrq_zr.Location = New System.Drawing.Point(340, 33)
        Me.chkzdrq_zr.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkzdrq_zr.Name = "chkzdrq_zr"
        Me.chkzdrq_zr.Size = New System.Drawing.Size(114, 16)
        Me.chkzdrq_zr.TabIndex = 5
        Me.chkzdrq_zr.Text = "制单日期  起始:"
        Me.chkzdrq_zr.UseVisualStyleBackColor = True
        '
        'dtpshrq2_zr
        '
        Me.dtpshrq2_zr.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpshrq2_zr.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpshrq2_zr.Location = New System.Drawing.Point(456, 110)
        Me.dtpshrq2_zr.Name = "dtpshrq2_zr"
        Me.dtpshrq2_zr.Size = New System.Drawing.Size(158, 21)
        Me.dtpshrq2_zr.TabIndex = 10
        '
        'dtpshrq1_zr
        '
        Me.dtpshrq1_zr.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpshrq1_zr.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpshrq1_zr.Location = New System.Drawing.Point(456, 83)
        Me.dtpshrq1_zr.Name = "dtpshrq1_zr"
        Me.dtpshrq1_zr.Size = New System.Drawing.Size(158, 21)
        Me.dtpshrq1_zr.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(414, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 12)
        Me.Label11.TabIndex = 683
        Me.Label11.Text = "终止:"
        '
        'cmbjszt_zr
        '
        Me.cmbjszt_zr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjszt_zr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjszt_zr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjszt_zr.FormattingEnabled = True
        Me.cmbjszt_zr.Location = New System.Drawing.Point(90, 108)
        Me.cmbjszt_zr.Name = "cmbjszt_zr"
        Me.cmbjszt_zr.Size = New System.Drawing.Size(186, 20)
        Me.cmbjszt_zr.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 114)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 674
        Me.Label13.Text = "接收状态:"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Optdispmode_zr_dj)
        Me.Panel7.Controls.Add(Me.Optdispmode_zr_tj)
        Me.Panel7.Controls.Add(Me.Optdispmode_zr_mx)
        Me.Panel7.Location = New System.Drawing.Point(85, 29)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(226, 24)
        Me.Panel7.TabIndex = 0
        '
        'Optdispmode_zr_dj
        '
        Me.Optdispmode_zr_dj.AutoSize = True
        Me.Optdispmode_zr_dj.Checked = True
        Me.Optdispmode_zr_dj.Location = New System.Drawing.Point(5, 5)
        Me.Optdispmode_zr_dj.Name = "Optdispmode_zr_dj"
        Me.Optdispmode_zr_dj.Size = New System.Drawing.Size(47, 16)
        Me.Optdispmode_zr_dj.TabIndex = 0
        Me.Optdispmode_zr_dj.TabStop = True
        Me.Optdispmode_zr_dj.Text = "单据"
        Me.Optdispmode_zr_dj.UseVisualStyleBackColor = True
        '
        'Optdispmode_zr_tj
        '
        Me.Optdispmode_zr_tj.AutoSize = True
        Me.Optdispmode_zr_tj.Location = New System.Drawing.Point(143, 5)
        Me.Optdispmode_zr_tj.Name = "Optdispmode_zr_tj"
        Me.Optdispmode_zr_tj.Size = New System.Drawing.Size(71, 16)
        Me.Optdispmode_zr_tj.TabIndex = 2
        Me.Optdispmode_zr_tj.Text = "商品汇总"
        Me.Optdispmode_zr_tj.UseVisualStyleBackColor = True
        '
        'Optdispmode_zr_mx
        '
        Me.Optdispmode_zr_mx.AutoSize = True
        Me.Optdispmode_zr_mx.Checked = True
        Me.Optdispmode_zr_mx.Location = New System.Drawing.Point(62, 5)
        Me.Optdispmode_zr_mx.Name = "Optdispmode_zr_mx"
        Me.Optdispmode_zr_mx.Size = New System.Drawing.Size(71, 16)
        Me.Optdispmode_zr_mx.TabIndex = 1
        Me.Optdispmode_zr_mx.TabStop = True
        Me.Optdispmode_zr_mx.Text = "商品明细"
        Me.Optdispmode_zr_mx.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(23, 36)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 673
        Me.Label14.Text = "显示方式:"
        '
        'dtpzdrq2_zr
        '
        Me.dtpzdrq2_zr.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpzdrq2_zr.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpzdrq2_zr.Location = New System.Drawing.Point(456, 55)
        Me.dtpzdrq2_zr.Name = "dtpzdrq2_zr"
        Me.dtpzdrq2_zr.Size = New System.Drawing.Size(158, 21)
        Me.dtpzdrq2_zr.TabIndex = 7
        '
        'dtpzdrq1_zr
        '
        Me.dtpzdrq1_zr.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpzdrq1_zr.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpzdrq1_zr.Location = New System.Drawing.Point(456, 28)
        Me.dtpzdrq1_zr.Name = "dtpzdrq1_zr"
        Me.dtpzdrq1_zr.Size = New System.Drawing.Size(158, 21)
        Me.dtpzdrq1_zr.TabIndex = 6
        '
        'cmbckout_zr
        '
        Me.cmbckout_zr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbckout_zr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbckout_zr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbckout_zr.FormattingEnabled = True
        Me.cmbckout_zr.Location = New System.Drawing.Point(90, 58)
        Me.cmbckout_zr.Name = "cmbckout_zr"
        Me.cmbckout_zr.Size = New System.Drawing.Size(186, 20)
        Me.cmbckout_zr.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(23, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 664
        Me.Label15.Text = "转出仓库:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(16, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(720, 12)
        Me.Label16.TabIndex = 661
        Me.Label16.Text = "单据说明：显示从其它门店转到自已门店的商品清单，填写接收数量才会库存数量变化【转出仓库减少，接收仓库数量增加】"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(414, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 660
        Me.Label17.Text = "终止:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(23, 141)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 12)
        Me.Label18.TabIndex = 658
        Me.Label18.Text = "转仓单号:"
        '
        'txtdjbh_zr
        '
        Me.txtdjbh_zr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdjbh_zr.Location = New System.Drawing.Point(90, 133)
        Me.txtdjbh_zr.Name = "txtdjbh_zr"
        Me.txtdjbh_zr.Size = New System.Drawing.Size(184, 21)
        Me.txtdjbh_zr.TabIndex = 4
        '
        'UC_find_windows_sp_zr
        '
        Me.UC_find_windows_sp_zr.Cur_Focus_Object = Nothing
        Me.UC_find_windows_sp_zr.Disp_State_Flag = False
        Me.UC_find_windows_sp_zr.Location = New System.Drawing.Point(8, 167)
        Me.UC_find_windows_sp_zr.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UC_find_windows_sp_zr.Name = "UC_find_windows_sp_zr"
        Me.UC_find_windows_sp_zr.Size = New System.Drawing.Size(491, 78)
        Me.UC_find_windows_sp_zr.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Silver
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.btnclose_zr)
        Me.Panel8.Controls.Add(Me.btnhelp_zr)
        Me.Panel8.Controls.Add(Me.btndgvset_zr)
        Me.Panel8.Controls.Add(Me.btnprn_zr)
        Me.Panel8.Controls.Add(Me.btncopy_zr)
        Me.Panel8.Controls.Add(Me.btnlook_zr)
        Me.Panel8.Controls.Add(Me.btnnojs_select_sp_zr)
        Me.Panel8.Controls.Add(Me.btnwriteSL_zr)
        Me.Panel8.Controls.Add(Me.btnrec_select_sp_zr)
        Me.Panel8.Controls.Add(Me.btnfind_zr)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(2, 2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel8.Size = New System.Drawing.Size(852, 44)
        Me.Panel8.TabIndex = 10
        '
        'btnclose_zr
        '
        Me.btnclose_zr.AutoSize = True
        Me.btnclose_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnclose_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose_zr.Location = New System.Drawing.Point(820, 5)
        Me.btnclose_zr.Name = "btnclose_zr"
        Me.btnclose_zr.Size = New System.Drawing.Size(60, 30)
        Me.btnclose_zr.TabIndex = 10
        Me.btnclose_zr.Text = "关闭"
        Me.btnclose_zr.UseVisualStyleBackColor = True
        '
        'btnhelp_zr
        '
        Me.btnhelp_zr.AutoSize = True
        Me.btnhelp_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp_zr.Location = New System.Drawing.Point(760, 5)
        Me.btnhelp_zr.Name = "btnhelp_zr"
        Me.btnhelp_zr.Size = New System.Drawing.Size(60, 30)
        Me.btnhelp_zr.TabIndex = 8
        Me.btnhelp_zr.Text = "帮助"
        Me.btnhelp_zr.UseVisualStyleBackColor = True
        '
        'btndgvset_zr
        '
        Me.btndgvset_zr.AutoSize = True
        Me.btndgvset_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndgvset_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndgvset_zr.Location = New System.Drawing.Point(691, 5)
        Me.btndgvset_zr.Name = "btndgvset_zr"
        Me.btndgvset_zr.Size = New System.Drawing.Size(69, 30)
        Me.btndgvset_zr.TabIndex = 7
        Me.btndgvset_zr.Text = "表格设置"
        Me.btndgvset_zr.UseVisualStyleBackColor = True
        '
        'btnprn_zr
        '
        Me.btnprn_zr.AutoSize = True
        Me.btnprn_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnprn_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprn_zr.Location = New System.Drawing.Point(604, 5)
        Me.btnprn_zr.Name = "btnprn_zr"
        Me.btnprn_zr.Size = New System.Drawing.Size(87, 30)
        Me.btnprn_zr.TabIndex = 6
        Me.btnprn_zr.Text = "&P 打印、导出"
        Me.btnprn_zr.UseVisualStyleBackColor = True
        '
        'btncopy_zr
        '
        Me.btncopy_zr.AutoSize = True
        Me.btncopy_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncopy_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncopy_zr.Location = New System.Drawing.Point(535, 5)
        Me.btncopy_zr.Name = "btncopy_zr"
        Me.btncopy_zr.Size = New System.Drawing.Size(69, 30)
        Me.btncopy_zr.TabIndex = 5
        Me.btncopy_zr.Text = "复制开单"
        Me.btncopy_zr.UseVisualStyleBackColor = True
        '
        'btnlook_zr
        '
        Me.btnlook_zr.AutoSize = True
        Me.btnlook_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnlook_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlook_zr.Location = New System.Drawing.Point(460, 5)
        Me.btnlook_zr.Name = "btnlook_zr"
        Me.btnlook_zr.Size = New System.Drawing.Size(75, 30)
        Me.btnlook_zr.TabIndex = 4
        Me.btnlook_zr.Text = "&L 查看单据"
        Me.btnlook_zr.UseVisualStyleBackColor = True
        '
        'btnnojs_select_sp_zr
        '
        Me.btnnojs_select_sp_zr.AutoSize = True
        Me.btnnojs_select_sp_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnnojs_select_sp_zr.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnnojs_select_sp_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnnojs_select_sp_zr.Location = New System.Drawing.Point(351, 5)
        Me.btnnojs_select_sp_zr.Name = "btnnojs_select_sp_zr"
        Me.btnnojs_select_sp_zr.Size = New System.Drawing.Size(109, 30)
        Me.btnnojs_select_sp_zr.TabIndex = 3
        Me.btnnojs_select_sp_zr.Text = "选中行全部拒收"
        Me.btnnojs_select_sp_zr.UseVisualStyleBackColor = True
        '
        'btnwriteSL_zr
        '
        Me.btnwriteSL_zr.AutoSize = True
        Me.btnwriteSL_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnwriteSL_zr.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnwriteSL_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnwriteSL_zr.Location = New System.Drawing.Point(182, 5)
        Me.btnwriteSL_zr.Name = "btnwriteSL_zr"
        Me.btnwriteSL_zr.Size = New System.Drawing.Size(169, 30)
        Me.btnwriteSL_zr.TabIndex = 2
        Me.btnwriteSL_zr.Text = "商品填写接收与拒收数量"
        Me.btnwriteSL_zr.UseVisualStyleBackColor = True
        '
        'btnrec_select_sp_zr
        '
        Me.btnrec_select_sp_zr.AutoSize = True
        Me.btnrec_select_sp_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnrec_select_sp_zr.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnrec_select_sp_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrec_select_sp_zr.Location = New System.Drawing.Point(73, 5)
        Me.btnrec_select_sp_zr.Name = "btnrec_select_sp_zr"
        Me.btnrec_select_sp_zr.Size = New System.Drawing.Size(109, 30)
        Me.btnrec_select_sp_zr.TabIndex = 1
        Me.btnrec_select_sp_zr.Text = "选中行全部接收"
        Me.btnrec_select_sp_zr.UseVisualStyleBackColor = True
        '
        'btnfind_zr
        '
        Me.btnfind_zr.AutoSize = True
        Me.btnfind_zr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnfind_zr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfind_zr.Location = New System.Drawing.Point(4, 5)
        Me.btnfind_zr.Name = "btnfind_zr"
        Me.btnfind_zr.Size = New System.Drawing.Size(69, 30)
        Me.btnfind_zr.TabIndex = 0
        Me.btnfind_zr.Text = "&F 查询"
        Me.btnfind_zr.UseVisualStyleBackColor = True
        '
        'TabPage_all
        '
        Me.TabPage_all.Controls.Add(Me.dgv_all)
        Me.TabPage_all.Controls.Add(Me.Pan_find_all)
        Me.TabPage_all.Controls.Add(Me.Panel11)
        Me.TabPage_all.Location = New System.Drawing.Point(4, 52)
        Me.TabPage_all.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage_all.Name = "TabPage_all"
        Me.TabPage_all.Size = New System.Drawing.Size(856, 440)
        Me.TabPage_all.TabIndex = 2
        Me.TabPage_all.Text = "所有转出转入"
        Me.TabPage_all.UseVisualStyleBackColor = True
        '
        'dgv_all
        '
        Me.dgv_all.AllowDrop = True
        Me.dgv_all.AllowUserToAddRows = False
        Me.dgv_all.AllowUserToDeleteRows = False
        Me.dgv_all.AllowUserToOrderColumns = True
        Me.dgv_all.AllowUserToResizeRows = False
        Me.dgv_all.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_all.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgv_all.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_all.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgv_all.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_all.Location = New System.Drawing.Point(0, 275)
        Me.dgv_all.Name = "dgv_all"
        Me.dgv_all.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_all.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgv_all.RowTemplate.Height = 23
        Me.dgv_all.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_all.Size = New System.Drawing.Size(856, 165)
        Me.dgv_all.TabIndex = 5
        '
        'Pan_find_all
        '
        Me.Pan_find_all.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Pan_find_all.Controls.Add(Me.Label35)
        Me.Pan_find_all.Controls.Add(Me.Label36)
        Me.Pan_find_all.Controls.Add(Me.Label31)
        Me.Pan_find_all.Controls.Add(Me.Label34)
        Me.Pan_find_all.Controls.Add(Me.UC_find_windows_sp_all)
        Me.Pan_find_all.Controls.Add(Me.pandj_all)
        Me.Pan_find_all.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find_all.Location = New System.Drawing.Point(0, 44)
        Me.Pan_find_all.Name = "Pan_find_all"
        Me.Pan_find_all.Size = New System.Drawing.Size(856, 231)
        Me.Pan_find_all.TabIndex = 6
        '
        'UC_find_windows_sp_all
        '
        Me.UC_find_windows_sp_all.Cur_Focus_Object = Nothing
        Me.UC_find_windows_sp_all.Disp_State_Flag = False
        Me.UC_find_windows_sp_all.Location = New System.Drawing.Point(10, 145)
        Me.UC_find_windows_sp_all.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UC_find_windows_sp_all.Name = "UC_find_windows_sp_all"
        Me.UC_find_windows_sp_all.Size = New System.Drawing.Size(495, 81)
        Me.UC_find_windows_sp_all.TabIndex = 0
        '
        'pandj_all
        '
        Me.pandj_all.Controls.Add(Me.cmbjszt_all)
        Me.pandj_all.Controls.Add(Me.Label26)
        Me.pandj_all.Controls.Add(Me.chkshrq_all)
        Me.pandj_all.Controls.Add(Me.chkzdrq_all)
        Me.pandj_all.Controls.Add(Me.dtpshrq2_all)
        Me.pandj_all.Controls.Add(Me.dtpshrq1_all)
        Me.pandj_all.Controls.Add(Me.Label21)
        Me.pandj_all.Controls.Add(Me.cmbckin_all)
        Me.pandj_all.Controls.Add(Me.Label23)
        Me.pandj_all.Controls.Add(Me.dtpzdrq2_all)
        Me.pandj_all.Controls.Add(Me.dtpzdrq1_all)
        Me.pandj_all.Controls.Add(Me.cmbckout_all)
        Me.pandj_all.Controls.Add(Me.Label24)
        Me.pandj_all.Controls.Add(Me.Label25)
        Me.pandj_all.Controls.Add(Me.Label28)
        Me.pandj_all.Controls.Add(Me.txtdjbh_all)
        Me.pandj_all.Controls.Add(Me.Panel10)
        Me.pandj_all.Controls.Add(Me.Label19)
        Me.pandj_all.Controls.Add(Me.Label22)
        Me.pandj_all.Dock = System.Windows.Forms.DockStyle.Top
        Me.pandj_all.Location = New System.Drawing.Point(0, 0)
        Me.pandj_all.Name = "pandj_all"
        Me.pandj_all.Size = New System.Drawing.Size(856, 141)
        Me.pandj_all.TabIndex = 0
        '
        'cmbjszt_all
        '
        Me.cmbjszt_all.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjszt_all.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjszt_all.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjszt_all.FormattingEnabled = True
        Me.cmbjszt_all.Location = New System.Drawing.Point(90, 109)
        Me.cmbjszt_all.Name = "cmbjszt_all"
        Me.cmbjszt_all.Size = New System.Drawing.Size(186, 20)
        Me.cmbjszt_all.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(19, 115)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 12)
        Me.Label26.TabIndex = 700
        Me.Label26.Text = "接收状态:"
        '
        'chkshrq_all
        '
        Me.chkshrq_all.AutoSize = True
        Me.chkshrq_all.Location = New System.Drawing.Point(340, 94)
        Me.chkshrq_all.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkshrq_all.Name = "chkshrq_all"
        Me.chkshrq_all.Size = New System.Drawing.Size(114, 16)
        Me.chkshrq_all.TabIndex = 8
        Me.chkshrq_all.Text = "审核日期  起始:"
        Me.chkshrq_all.UseVisualStyleBackColor = True
        '
        'chkzdrq_all
        '
        Me.chkzdrq_all.AutoSize = True
        Me.chkzdrq_all.Location = New System.Drawing.Point(340, 37)
        Me.chkzdrq_all.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkzdrq_all.Name = "chkzdrq_all"
        Me.chkzdrq_all.Size = New System.Drawing.Size(114, 16)
        Me.chkzdrq_all.TabIndex = 5
        Me.chkzdrq_all.Text = "制单日期  起始:"
        Me.chkzdrq_all.UseVisualStyleBackColor = True
        '
        'dtpshrq2_all
        '
        Me.dtpshrq2_all.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpshrq2_all.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpshrq2_all.Location = New System.Drawing.Point(456, 114)
        Me.dtpshrq2_all.Name = "dtpshrq2_all"
        Me.dtpshrq2_all.Size = New System.Drawing.Size(158, 21)
        Me.dtpshrq2_all.TabIndex = 10
        '
        'dtpshrq1_all
        '
        Me.dtpshrq1_all.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpshrq1_all.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpshrq1_all.Location = New System.Drawing.Point(456, 87)
        Me.dtpshrq1_all.Name = "dtpshrq1_all"
        Me.dtpshrq1_all.Size = New System.Drawing.Size(158, 21)
        Me.dtpshrq1_all.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(414, 121)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 12)
        Me.Label21.TabIndex = 697
        Me.Label21.Text = "终止:"
        '
        'cmbckin_all
        '
        Me.cmbckin_all.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbckin_all.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbckin_all.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbckin_all.FormattingEnabled = True
        Me.cmbckin_all.Location = New System.Drawing.Point(90, 82)
        Me.cmbckin_all.Name = "cmbckin_all"
        Me.cmbckin_all.Size = New System.Drawing.Size(186, 20)
        Me.cmbckin_all.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(19, 89)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 12)
        Me.Label23.TabIndex = 693
        Me.Label23.Text = "接收仓库:"
        '
        'dtpzdrq2_all
        '
        Me.dtpzdrq2_all.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpzdrq2_all.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpzdrq2_all.Location = New System.Drawing.Point(456, 59)
        Me.dtpzdrq2_all.Name = "dtpzdrq2_all"
        Me.dtpzdrq2_all.Size = New System.Drawing.Size(158, 21)
        Me.dtpzdrq2_all.TabIndex = 7
        '
        'dtpzdrq1_all
        '
        Me.dtpzdrq1_all.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtpzdrq1_all.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpzdrq1_all.Location = New System.Drawing.Point(456, 32)
        Me.dtpzdrq1_all.Name = "dtpzdrq1_all"
        Me.dtpzdrq1_all.Size = New System.Drawing.Size(158, 21)
        Me.dtpzdrq1_all.TabIndex = 6
        '
        'cmbckout_all
        '
        Me.cmbckout_all.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbckout_all.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbckout_all.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbckout_all.FormattingEnabled = True
        Me.cmbckout_all.Location = New System.Drawing.Point(90, 57)
        Me.cmbckout_all.Name = "cmbckout_all"
        Me.cmbckout_all.Size = New System.Drawing.Size(186, 20)
        Me.cmbckout_all.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(19, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 12)
        Me.Label24.TabIndex = 692
        Me.Label24.Text = "转出仓库:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(414, 66)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 12)
        Me.Label25.TabIndex = 691
        Me.Label25.Text = "终止:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(392, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 12)
        Me.Label28.TabIndex = 690
        Me.Label28.Text = "转仓单号:"
        '
        'txtdjbh_all
        '
        Me.txtdjbh_all.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdjbh_all.Location = New System.Drawing.Point(456, 6)
        Me.txtdjbh_all.Name = "txtdjbh_all"
        Me.txtdjbh_all.Size = New System.Drawing.Size(158, 21)
        Me.txtdjbh_all.TabIndex = 4
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Optdispmode_all_dj)
        Me.Panel10.Controls.Add(Me.Optdispmode_all_tj)
        Me.Panel10.Controls.Add(Me.Optdispmode_all_mx)
        Me.Panel10.Location = New System.Drawing.Point(85, 29)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(235, 24)
        Me.Panel10.TabIndex = 0
        '
        'Optdispmode_all_dj
        '
        Me.Optdispmode_all_dj.AutoSize = True
        Me.Optdispmode_all_dj.Checked = True
        Me.Optdispmode_all_dj.Location = New System.Drawing.Point(5, 6)
        Me.Optdispmode_all_dj.Name = "Optdispmode_all_dj"
        Me.Optdispmode_all_dj.Size = New System.Drawing.Size(47, 16)
        Me.Optdispmode_all_dj.TabIndex = 0
        Me.Optdispmode_all_dj.TabStop = True
        Me.Optdispmode_all_dj.Text = "单据"
        Me.Optdispmode_all_dj.UseVisualStyleBackColor = True
        '
        'Optdispmode_all_tj
        '
        Me.Optdispmode_all_tj.AutoSize = True
        Me.Optdispmode_all_tj.Location = New System.Drawing.Point(148, 6)
        Me.Optdispmode_all_tj.Name = "Optdispmode_all_tj"
        Me.Optdispmode_all_tj.Size = New System.Drawing.Size(71, 16)
        Me.Optdispmode_all_tj.TabIndex = 2
        Me.Optdispmode_all_tj.Text = "商品汇总"
        Me.Optdispmode_all_tj.UseVisualStyleBackColor = True
        '
        'Optdispmode_all_mx
        '
        Me.Optdispmode_all_mx.AutoSize = True
        Me.Optdispmode_all_mx.Checked = True
        Me.Optdispmode_all_mx.Location = New System.Drawing.Point(65, 6)
        Me.Optdispmode_all_mx.Name = "Optdispmode_all_mx"
        Me.Optdispmode_all_mx.Size = New System.Drawing.Size(71, 16)
        Me.Optdispmode_all_mx.TabIndex = 1
        Me.Optdispmode_all_mx.TabStop = True
        Me.Optdispmode_all_mx.Text = "商品明细"
        Me.Optdispmode_all_mx.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(19, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 673
        Me.Label19.Text = "显示方式:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(16, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(239, 12)
        Me.Label22.TabIndex = 661
        Me.Label22.Text = "单据说明：显示所有门店之间转仓的商品"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Silver
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.btnclose_all)
        Me.Panel11.Controls.Add(Me.btnhelp_all)
        Me.Panel11.Controls.Add(Me.btndgvset_all)
        Me.Panel11.Controls.Add(Me.btnprn_all)
        Me.Panel11.Controls.Add(Me.btnselect_djbh_all)
        Me.Panel11.Controls.Add(Me.btncopydj_all)
        Me.Panel11.Controls.Add(Me.btnlook_all)
        Me.Panel11.Controls.Add(Me.btnfun_all)
        Me.Panel11.Controls.Add(Me.btnnewadd_all)
        Me.Panel11.Controls.Add(Me.btnfind_all)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel11.Size = New System.Drawing.Size(856, 44)
        Me.Panel11.TabIndex = 7
        '
        'btnclose_all
        '
        Me.btnclose_all.AutoSize = True
        Me.btnclose_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnclose_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose_all.Location = New System.Drawing.Point(695, 5)
        Me.btnclose_all.Name = "btnclose_all"
        Me.btnclose_all.Size = New System.Drawing.Size(60, 30)
        Me.btnclose_all.TabIndex = 9
        Me.btnclose_all.Text = "关闭"
        Me.btnclose_all.UseVisualStyleBackColor = True
        '
        'btnhelp_all
        '
        Me.btnhelp_all.AutoSize = True
        Me.btnhelp_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp_all.Location = New System.Drawing.Point(635, 5)
        Me.btnhelp_all.Name = "btnhelp_all"
        Me.btnhelp_all.Size = New System.Drawing.Size(60, 30)
        Me.btnhelp_all.TabIndex = 8
        Me.btnhelp_all.Text = "帮助"
        Me.btnhelp_all.UseVisualStyleBackColor = True
        '
        'btndgvset_all
        '
        Me.btndgvset_all.AutoSize = True
        Me.btndgvset_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndgvset_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndgvset_all.Location = New System.Drawing.Point(560, 5)
        Me.btndgvset_all.Name = "btndgvset_all"
        Me.btndgvset_all.Size = New System.Drawing.Size(75, 30)
        Me.btndgvset_all.TabIndex = 7
        Me.btndgvset_all.Text = "表格设置"
        Me.btndgvset_all.UseVisualStyleBackColor = True
        '
        'btnprn_all
        '
        Me.btnprn_all.AutoSize = True
        Me.btnprn_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnprn_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprn_all.Location = New System.Drawing.Point(473, 5)
        Me.btnprn_all.Name = "btnprn_all"
        Me.btnprn_all.Size = New System.Drawing.Size(87, 30)
        Me.btnprn_all.TabIndex = 6
        Me.btnprn_all.Text = "&P 打印、导出"
        Me.btnprn_all.UseVisualStyleBackColor = True
        '
        'btnselect_djbh_all
        '
        Me.btnselect_djbh_all.AutoSize = True
        Me.btnselect_djbh_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnselect_djbh_all.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnselect_djbh_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnselect_djbh_all.Location = New System.Drawing.Point(398, 5)
        Me.btnselect_djbh_all.Name = "btnselect_djbh_all"
        Me.btnselect_djbh_all.Size = New System.Drawing.Size(75, 30)
        Me.btnselect_djbh_all.TabIndex = 5
        Me.btnselect_djbh_all.Text = "选择单据"
        Me.btnselect_djbh_all.UseVisualStyleBackColor = True
        Me.btnselect_djbh_all.Visible = False
        '
        'btncopydj_all
        '
        Me.btncopydj_all.AutoSize = True
        Me.btncopydj_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncopydj_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncopydj_all.Location = New System.Drawing.Point(323, 5)
        Me.btncopydj_all.Name = "btncopydj_all"
        Me.btncopydj_all.Size = New System.Drawing.Size(75, 30)
        Me.btncopydj_all.TabIndex = 4
        Me.btncopydj_all.Text = "复制开单"
        Me.btncopydj_all.UseVisualStyleBackColor = True
        '
        'btnlook_all
        '
        Me.btnlook_all.AutoSize = True
        Me.btnlook_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnlook_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlook_all.Location = New System.Drawing.Point(248, 5)
        Me.btnlook_all.Name = "btnlook_all"
        Me.btnlook_all.Size = New System.Drawing.Size(75, 30)
        Me.btnlook_all.TabIndex = 3
        Me.btnlook_all.Text = "&L 查看单据"
        Me.btnlook_all.UseVisualStyleBackColor = True
        '
        'btnfun_all
        '
        Me.btnfun_all.AutoSize = True
        Me.btnfun_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnfun_all.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnfun_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfun_all.Location = New System.Drawing.Point(173, 5)
        Me.btnfun_all.Name = "btnfun_all"
        Me.btnfun_all.Size = New System.Drawing.Size(75, 30)
        Me.btnfun_all.TabIndex = 2
        Me.btnfun_all.Text = "操作 ▼"
        Me.btnfun_all.UseVisualStyleBackColor = True
        '
        'btnnewadd_all
        '
        Me.btnnewadd_all.AutoSize = True
        Me.btnnewadd_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnnewadd_all.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnnewadd_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnnewadd_all.Location = New System.Drawing.Point(79, 5)
        Me.btnnewadd_all.Name = "btnnewadd_all"
        Me.btnnewadd_all.Size = New System.Drawing.Size(94, 30)
        Me.btnnewadd_all.TabIndex = 1
        Me.btnnewadd_all.Text = "&A 新增转仓单"
        Me.btnnewadd_all.UseVisualStyleBackColor = True
        '
        'btnfind_all
        '
        Me.btnfind_all.AutoSize = True
        Me.btnfind_all.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnfind_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfind_all.Location = New System.Drawing.Point(4, 5)
        Me.btnfind_all.Name = "btnfind_all"
        Me.btnfind_all.Size = New System.Drawing.Size(75, 30)
        Me.btnfind_all.TabIndex = 0
        Me.btnfind_all.Text = "&F 查询"
        Me.btnfind_all.UseVisualStyleBackColor = True
        '
        'panmain
        '
        Me.panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panmain.Controls.Add(Me.LBmain)
        Me.panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.panmain.Location = New System.Drawing.Point(0, 0)
        Me.panmain.Name = "panmain"
        Me.panmain.Size = New System.Drawing.Size(864, 42)
        Me.panmain.TabIndex = 45
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(10, 14)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(93, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "库存转仓"
        '
        'ContextMenuStrip_fun_all
        '
        Me.ContextMenuStrip_fun_all.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.选中商品全部接收ToolStripMenuItem, Me.商品填写接收与拒收数量ToolStripMenuItem, Me.选中商品全部拒收ToolStripMenuItem, Me.ToolStripMenuItem1, Me.更改商品的转仓数拒收数ToolStripMenuItem, Me.撤消为临时单据ToolStripMenuItem})
        Me.ContextMenuStrip_fun_all.Name = "ContextMenuStrip_fun_all"
        Me.ContextMenuStrip_fun_all.Size = New System.Drawing.Size(221, 120)
        '
        '选中商品全部接收ToolStripMenuItem
        '
        Me.选中商品全部接收ToolStripMenuItem.Name = "选中商品全部接收ToolStripMenuItem"
        Me.选中商品全部接收ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.选中商品全部接收ToolStripMenuItem.Text = "选中商品全部接收"
        '
        '商品填写接收与拒收数量ToolStripMenuItem
        '
        Me.商品填写接收与拒收数量ToolStripMenuItem.Name = "商品填写接收与拒收数量ToolStripMenuItem"
        Me.商品填写接收与拒收数量ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.商品填写接收与拒收数量ToolStripMenuItem.Text = "商品填写接收与拒收数量"
        '
        '选中商品全部拒收ToolStripMenuItem
        '
        Me.选中商品全部拒收ToolStripMenuItem.Name = "选中商品全部拒收ToolStripMenuItem"
        Me.选中商品全部拒收ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.选中商品全部拒收ToolStripMenuItem.Text = "选中商品全部拒收"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(217, 6)
        '
        '更改商品的转仓数拒收数ToolStripMenuItem
        '
        Me.更改商品的转仓数拒收数ToolStripMenuItem.Name = "更改商品的转仓数拒收数ToolStripMenuItem"
        Me.更改商品的转仓数拒收数ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.更改商品的转仓数拒收数ToolStripMenuItem.Text = "更改商品的转仓数、拒收数"
        '
        '撤消为临时单据ToolStripMenuItem
        '
        Me.撤消为临时单据ToolStripMenuItem.Name = "撤消为临时单据ToolStripMenuItem"
        Me.撤消为临时单据ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.撤消为临时单据ToolStripMenuItem.Text = "撤消为临时单据"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(509, 175)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 12)
        Me.Label30.TabIndex = 687
        Me.Label30.Text = "表格："
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(509, 211)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(323, 12)
        Me.Label40.TabIndex = 688
        Me.Label40.Text = "背景白色：等待接收，未完成【没有接收完成,也没有拒收】"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(509, 193)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(257, 12)
        Me.Label41.TabIndex = 685
        Me.Label41.Text = "字体红色：等待接收，未完成【有拒收数量的】"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(509, 229)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(269, 12)
        Me.Label42.TabIndex = 686
        Me.Label42.Text = "背景灰色：已完成【接收数 = 转仓数 + 拒收数】"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(514, 178)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 12)
        Me.Label27.TabIndex = 687
        Me.Label27.Text = "表格："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(514, 214)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(323, 12)
        Me.Label37.TabIndex = 688
        Me.Label37.Text = "背景白色：等待接收，未完成【没有接收完成,也没有拒收】"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(514, 196)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(257, 12)
        Me.Label38.TabIndex = 685
        Me.Label38.Text = "字体红色：等待接收，未完成【有拒收数量的】"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(514, 232)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(269, 12)
        Me.Label39.TabIndex = 686
        Me.Label39.Text = "背景灰色：已完成【接收数 = 转仓数 + 拒收数】"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(520, 155)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 683
        Me.Label35.Text = "表格："
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(520, 191)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(323, 12)
        Me.Label36.TabIndex = 684
        Me.Label36.Text = "背景白色：等待接收，未完成【没有接收完成,也没有拒收】"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(520, 173)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(257, 12)
        Me.Label31.TabIndex = 681
        Me.Label31.Text = "字体红色：等待接收，未完成【有拒收数量的】"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(520, 209)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(269, 12)
        Me.Label34.TabIndex = 682
        Me.Label34.Text = "背景灰色：已完成【接收数 = 转仓数 + 拒收数】"
        '
        'frmkczc_admin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 538)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.panmain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "frmkczc_admin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "库存转仓"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabPage_temp.ResumeLayout(False)
        CType(Me.DGV_temp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_find_temp.ResumeLayout(False)
        Me.Pandj_temp.ResumeLayout(False)
        Me.Pandj_temp.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.Pan_btn.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_myzc.ResumeLayout(False)
        CType(Me.dgv_zc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_find_zc.ResumeLayout(False)
        Me.Pan_find_zc.PerformLayout()
        Me.Pandj_zc.ResumeLayout(False)
        Me.Pandj_zc.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage_inmy.ResumeLayout(False)
        CType(Me.dgv_zr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_find_zr.ResumeLayout(False)
        Me.Pan_find_zr.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage_all.ResumeLayout(False)
        CType(Me.dgv_all, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_find_all.ResumeLayout(False)
        Me.Pan_find_all.PerformLayout()
        Me.pandj_all.ResumeLayout(False)
        Me.pandj_all.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.panmain.ResumeLayout(False)
        Me.panmain.PerformLayout()
        Me.ContextMenuStrip_fun_all.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

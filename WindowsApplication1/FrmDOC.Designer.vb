Partial Class FrmDOC
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDOC))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSpbh = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtlsj = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txtspmc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtGgxh = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtTxm = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Btntxm = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbDw = New System.Windows.Forms.ComboBox()
        Me.Txthyj = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Txtpfj2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txtpfj1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txtcxj = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Txtjhj = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txtpfj3 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txtjfj = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Txtfdl = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtzdlsj = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Txtlszk = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Chkcxsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkjfsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkfdsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkstop_flag = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Cmbcd = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Cmbhjh = New System.Windows.Forms.ComboBox()
        Me.TxtXzsl = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Txtbzq = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtKczxspbh = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Btnczreadme = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnsplib = New System.Windows.Forms.Button()
        Me.btnselectdw = New System.Windows.Forms.Button()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.btnDOC_Set = New System.Windows.Forms.Button()
        Me.BtnSelect_spbh = New System.Windows.Forms.Button()
        Me.BtnLb_GEt = New System.Windows.Forms.Button()
        Me.CmbLb = New ComboBoxTreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtjfhgds = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txthyzk = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtdxds = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Txtcbj = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Chktjsp_flag = New System.Windows.Forms.CheckBox()
        Me.ChkDxsp_Flag = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Uc_Gys1 = New Uc_Gys()
        Me.btnselecthjh = New System.Windows.Forms.Button()
        Me.btnselectpp = New System.Windows.Forms.Button()
        Me.btnselectcd = New System.Windows.Forms.Button()
        Me.Btnqtsx1_GEt = New System.Windows.Forms.Button()
        Me.cmbqtsx1 = New ComboBoxTreeView()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cmbpp = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CmbBzq_dw = New System.Windows.Forms.ComboBox()
        Me.DTPscrq = New System.Windows.Forms.DateTimePicker()
        Me.DTPdqrq = New System.Windows.Forms.DateTimePicker()
        Me.BtnSelect_spbh_1 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LbReadme_Zk = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LbSou_Spbh = New System.Windows.Forms.Label()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.PanLeft = New System.Windows.Forms.Panel()
        Me.btnSet_doc_yw_newadd_mode = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.DGVfzb = New System.Windows.Forms.DataGridView()
        Me.Chkfzb_Lock = New System.Windows.Forms.CheckBox()
        Me.TabSP = New System.Windows.Forms.TabControl()
        Me.TabPage_kc = New System.Windows.Forms.TabPage()
        Me.btnpfxs = New System.Windows.Forms.Button()
        Me.btncgjh = New System.Windows.Forms.Button()
        Me.txttotaljhsl = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txttotalsalesl = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtZhsalesj = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtZhjhsj = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.BtnChg_kc = New System.Windows.Forms.Button()
        Me.Lbqc_kc = New System.Windows.Forms.Label()
        Me.txtzhjhj = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Txtkcsx = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Txtkcxx = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.DGVkcsl = New System.Windows.Forms.DataGridView()
        Me.TabPage_saleset = New System.Windows.Forms.TabPage()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.chkCzsp_flag = New System.Windows.Forms.CheckBox()
        Me.ChkXgsp_Flag = New System.Windows.Forms.CheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Txtxgsl = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TabPage_fdjgb = New System.Windows.Forms.TabPage()
        Me.DGVStoreNamejg = New System.Windows.Forms.DataGridView()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Btnhelp_FDJG_Use = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TabPage_khjg = New System.Windows.Forms.TabPage()
        Me.DGVkhjg = New System.Windows.Forms.DataGridView()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Btnkhjg_add = New System.Windows.Forms.Button()
        Me.Btnkhjg_chg = New System.Windows.Forms.Button()
        Me.Btnkhjg_del = New System.Windows.Forms.Button()
        Me.Btnkhjg_cls = New System.Windows.Forms.Button()
        Me.TabPage_history_xs = New System.Windows.Forms.TabPage()
        Me.dgvhistory_pf = New System.Windows.Forms.DataGridView()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.btnhistory_pf_more = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage_gysjg = New System.Windows.Forms.TabPage()
        Me.DGVgysjg = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Btngysjg_add = New System.Windows.Forms.Button()
        Me.Btngysjg_chg = New System.Windows.Forms.Button()
        Me.Btngysjg_del = New System.Windows.Forms.Button()
        Me.Btngysjg_cls = New System.Windows.Forms.Button()
        Me.TabPage_history_jh = New System.Windows.Forms.TabPage()
        Me.dgvhistory_jh = New System.Windows.Forms.DataGridView()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btnhistory_jh_more = New System.Windows.Forms.Button()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TabPage_hylbzk = New System.Windows.Forms.TabPage()
        Me.DGVhylbzk = New System.Windows.Forms.DataGridView()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TabPage_spjj = New System.Windows.Forms.TabPage()
        Me.Txtspjj = New System.Windows.Forms.RichTextBox()
        Me.TabPage_XLH = New System.Windows.Forms.TabPage()
        Me.DGVXLH = New System.Windows.Forms.DataGridView()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.BtnXLH_add = New System.Windows.Forms.Button()
        Me.BtnXLH_chg = New System.Windows.Forms.Button()
        Me.BtnXLH_del = New System.Windows.Forms.Button()
        Me.BtnXLH_cls = New System.Windows.Forms.Button()
        Me.TabPage_pic = New System.Windows.Forms.TabPage()
        Me.UC_imglist1 = New UC_imglist()
        Me.Paninfo = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.PanBtn = New System.Windows.Forms.Panel()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnChg = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnCls = New System.Windows.Forms.Button()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.设置商品录入窗口的默认值ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Save_xx_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bh_Add_1_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.光标模式更改零售价方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.商品编码自动创建规则ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.获取最新商品编码依据自动创建规则F8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timelivdog = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip_doc_yw_newadd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnudoc_yw_newadd_simp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudoc_yw_newadd_all = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanLeft.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGVfzb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSP.SuspendLayout()
        Me.TabPage_kc.SuspendLayout()
        CType(Me.DGVkcsl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_saleset.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage_fdjgb.SuspendLayout()
        CType(Me.DGVStoreNamejg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        Me.TabPage_khjg.SuspendLayout()
        CType(Me.DGVkhjg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.TabPage_history_xs.SuspendLayout()
        CType(Me.dgvhistory_pf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.TabPage_gysjg.SuspendLayout()
        CType(Me.DGVgysjg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.TabPage_history_jh.SuspendLayout()
        CType(Me.dgvhistory_jh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.TabPage_hylbzk.SuspendLayout()
        CType(Me.DGVhylbzk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.TabPage_spjj.SuspendLayout()
        Me.TabPage_XLH.SuspendLayout()
        CType(Me.DGVXLH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.TabPage_pic.SuspendLayout()
        Me.Paninfo.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.PanBtn.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_doc_yw_newadd.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "*商品编号:"
        '
        'TxtSpbh
        '
        Me.TxtSpbh.Location = New System.Drawing.Point(86, 10)
        Me.TxtSpbh.Name = "TxtSpbh"
        Me.TxtSpbh.Size = New System.Drawing.Size(136, 21)
        Me.TxtSpbh.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TxtSpbh, "敲回车键，读取商品")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(163, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "元"
        '
        'Txtlsj
        '
        Me.Txtlsj.Location = New System.Drawing.Point(86, 7)
        Me.Txtlsj.Name = "Txtlsj"
        Me.Txtlsj.Size = New System.Drawing.Size(71, 21)
        Me.Txtlsj.TabIndex = 0
        Me.Txtlsj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "零售价:"
        '
        'Txtspmc
        '
        Me.Txtspmc.Location = New System.Drawing.Point(86, 62)
        Me.Txtspmc.Name = "Txtspmc"
        Me.Txtspmc.Size = New System.Drawing.Size(285, 21)
        Me.Txtspmc.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 12)
        Me.Label4.TabIndex = 600
        Me.Label4.Text = "*商品名称:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "*商品类别:"
        '
        'TxtGgxh
        '
        Me.TxtGgxh.Location = New System.Drawing.Point(86, 114)
        Me.TxtGgxh.Name = "TxtGgxh"
        Me.TxtGgxh.Size = New System.Drawing.Size(120, 21)
        Me.TxtGgxh.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "规格型号:"
        '
        'TxtTxm
        '
        Me.TxtTxm.Location = New System.Drawing.Point(86, 36)
        Me.TxtTxm.Name = "TxtTxm"
        Me.TxtTxm.Size = New System.Drawing.Size(199, 21)
        Me.TxtTxm.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 12)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "条形码:"
        '
        'Btntxm
        '
        Me.Btntxm.Location = New System.Drawing.Point(290, 35)
        Me.Btntxm.Name = "Btntxm"
        Me.Btntxm.Size = New System.Drawing.Size(81, 22)
        Me.Btntxm.TabIndex = 5
        Me.Btntxm.TabStop = False
        Me.Btntxm.Text = "一品多码 F3"
        Me.Btntxm.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(217, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 12)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "*商品单位:"
        '
        'CmbDw
        '
        Me.CmbDw.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbDw.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbDw.FormattingEnabled = True
        Me.CmbDw.Location = New System.Drawing.Point(290, 114)
        Me.CmbDw.Name = "CmbDw"
        Me.CmbDw.Size = New System.Drawing.Size(52, 20)
        Me.CmbDw.TabIndex = 10
        '
        'Txthyj
        '
        Me.Txthyj.Location = New System.Drawing.Point(86, 34)
        Me.Txthyj.Name = "Txthyj"
        Me.Txthyj.Size = New System.Drawing.Size(71, 21)
        Me.Txthyj.TabIndex = 1
        Me.Txthyj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(32, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "会员价:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(163, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "元"
        '
        'Txtpfj2
        '
        Me.Txtpfj2.Location = New System.Drawing.Point(86, 88)
        Me.Txtpfj2.Name = "Txtpfj2"
        Me.Txtpfj2.Size = New System.Drawing.Size(71, 21)
        Me.Txtpfj2.TabIndex = 3
        Me.Txtpfj2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(26, 97)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "批发价2:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(163, 95)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "元"
        '
        'Txtpfj1
        '
        Me.Txtpfj1.Location = New System.Drawing.Point(86, 61)
        Me.Txtpfj1.Name = "Txtpfj1"
        Me.Txtpfj1.Size = New System.Drawing.Size(71, 21)
        Me.Txtpfj1.TabIndex = 2
        Me.Txtpfj1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(26, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "批发价1:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(163, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 12)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "元"
        '
        'Txtcxj
        '
        Me.Txtcxj.Location = New System.Drawing.Point(287, 88)
        Me.Txtcxj.Name = "Txtcxj"
        Me.Txtcxj.Size = New System.Drawing.Size(71, 21)
        Me.Txtcxj.TabIndex = 9
        Me.Txtcxj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(234, 97)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 12)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "促销价:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(163, 149)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "元"
        '
        'Txtjhj
        '
        Me.Txtjhj.Location = New System.Drawing.Point(86, 142)
        Me.Txtjhj.Name = "Txtjhj"
        Me.Txtjhj.Size = New System.Drawing.Size(71, 21)
        Me.Txtjhj.TabIndex = 5
        Me.Txtjhj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(32, 151)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 12)
        Me.Label22.TabIndex = 39
        Me.Label22.Text = "进货价:"
        '
        'Txtpfj3
        '
        Me.Txtpfj3.Location = New System.Drawing.Point(86, 115)
        Me.Txtpfj3.Name = "Txtpfj3"
        Me.Txtpfj3.Size = New System.Drawing.Size(71, 21)
        Me.Txtpfj3.TabIndex = 4
        Me.Txtpfj3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(26, 123)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "批发价3:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(163, 122)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 35
        Me.Label25.Text = "元"
        '
        'Txtjfj
        '
        Me.Txtjfj.Location = New System.Drawing.Point(287, 115)
        Me.Txtjfj.Name = "Txtjfj"
        Me.Txtjfj.Size = New System.Drawing.Size(71, 21)
        Me.Txtjfj.TabIndex = 10
        Me.Txtjfj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Txtjfj, "在【系统设置-会员设置--积分设置-消费金额取值方式】可选作为零售时计算积分数使用")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(234, 123)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 12)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "积分价:"
        '
        'Txtfdl
        '
        Me.Txtfdl.Location = New System.Drawing.Point(69, 6)
        Me.Txtfdl.Name = "Txtfdl"
        Me.Txtfdl.Size = New System.Drawing.Size(71, 21)
        Me.Txtfdl.TabIndex = 10
        Me.Txtfdl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(15, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(47, 12)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "返点率:"
        '
        'txtzdlsj
        '
        Me.txtzdlsj.Location = New System.Drawing.Point(287, 61)
        Me.txtzdlsj.Name = "txtzdlsj"
        Me.txtzdlsj.Size = New System.Drawing.Size(71, 21)
        Me.txtzdlsj.TabIndex = 8
        Me.txtzdlsj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(210, 69)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 12)
        Me.Label30.TabIndex = 51
        Me.Label30.Text = "最低零售价:"
        '
        'Txtlszk
        '
        Me.Txtlszk.Location = New System.Drawing.Point(287, 7)
        Me.Txtlszk.Name = "Txtlszk"
        Me.Txtlszk.Size = New System.Drawing.Size(71, 21)
        Me.Txtlszk.TabIndex = 6
        Me.Txtlszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(222, 17)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 48
        Me.Label32.Text = "零售折扣:"
        '
        'Chkcxsp_flag
        '
        Me.Chkcxsp_flag.AutoSize = True
        Me.Chkcxsp_flag.Location = New System.Drawing.Point(14, 7)
        Me.Chkcxsp_flag.Name = "Chkcxsp_flag"
        Me.Chkcxsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkcxsp_flag.TabIndex = 0
        Me.Chkcxsp_flag.Text = "促销商品"
        Me.Chkcxsp_flag.UseVisualStyleBackColor = True
        '
        'Chkjfsp_flag
        '
        Me.Chkjfsp_flag.AutoSize = True
        Me.Chkjfsp_flag.Location = New System.Drawing.Point(14, 26)
        Me.Chkjfsp_flag.Name = "Chkjfsp_flag"
        Me.Chkjfsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkjfsp_flag.TabIndex = 1
        Me.Chkjfsp_flag.Text = "积分商品"
        Me.Chkjfsp_flag.UseVisualStyleBackColor = True
        '
        'Chkfdsp_flag
        '
        Me.Chkfdsp_flag.AutoSize = True
        Me.Chkfdsp_flag.Location = New System.Drawing.Point(411, 15)
        Me.Chkfdsp_flag.Name = "Chkfdsp_flag"
        Me.Chkfdsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkfdsp_flag.TabIndex = 2
        Me.Chkfdsp_flag.Text = "返点商品"
        Me.Chkfdsp_flag.UseVisualStyleBackColor = True
        '
        'Chkstop_flag
        '
        Me.Chkstop_flag.AutoSize = True
        Me.Chkstop_flag.Location = New System.Drawing.Point(96, 26)
        Me.Chkstop_flag.Name = "Chkstop_flag"
        Me.Chkstop_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkstop_flag.TabIndex = 5
        Me.Chkstop_flag.Text = "停用商品"
        Me.Chkstop_flag.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "产地:"
        '
        'Cmbcd
        '
        Me.Cmbcd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbcd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbcd.FormattingEnabled = True
        Me.Cmbcd.Location = New System.Drawing.Point(63, 33)
        Me.Cmbcd.Name = "Cmbcd"
        Me.Cmbcd.Size = New System.Drawing.Size(150, 20)
        Me.Cmbcd.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 12)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "货架号:"
        '
        'Cmbhjh
        '
        Me.Cmbhjh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbhjh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbhjh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.Cmbhjh.FormattingEnabled = True
        Me.Cmbhjh.Location = New System.Drawing.Point(63, 85)
        Me.Cmbhjh.Name = "Cmbhjh"
        Me.Cmbhjh.Size = New System.Drawing.Size(150, 20)
        Me.Cmbhjh.TabIndex = 3
        '
        'TxtXzsl
        '
        Me.TxtXzsl.Location = New System.Drawing.Point(100, 220)
        Me.TxtXzsl.Name = "TxtXzsl"
        Me.TxtXzsl.Size = New System.Drawing.Size(66, 21)
        Me.TxtXzsl.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 12)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "商品箱装数量:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(34, 145)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 74
        Me.Label19.Text = "生产日期:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(34, 200)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 12)
        Me.Label29.TabIndex = 71
        Me.Label29.Text = "到期日期:"
        '
        'Txtbzq
        '
        Me.Txtbzq.Location = New System.Drawing.Point(100, 164)
        Me.Txtbzq.Name = "Txtbzq"
        Me.Txtbzq.Size = New System.Drawing.Size(92, 21)
        Me.Txtbzq.TabIndex = 6
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(46, 172)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 12)
        Me.Label33.TabIndex = 68
        Me.Label33.Text = "保质期:"
        '
        'TxtKczxspbh
        '
        Me.TxtKczxspbh.Location = New System.Drawing.Point(100, 247)
        Me.TxtKczxspbh.Name = "TxtKczxspbh"
        Me.TxtKczxspbh.Size = New System.Drawing.Size(111, 21)
        Me.TxtKczxspbh.TabIndex = 9
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(2, 254)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(95, 12)
        Me.Label38.TabIndex = 79
        Me.Label38.Text = "进行拆借的商品:"
        '
        'Btnczreadme
        '
        Me.Btnczreadme.Location = New System.Drawing.Point(172, 220)
        Me.Btnczreadme.Name = "Btnczreadme"
        Me.Btnczreadme.Size = New System.Drawing.Size(68, 21)
        Me.Btnczreadme.TabIndex = 10
        Me.Btnczreadme.TabStop = False
        Me.Btnczreadme.Text = "拆借说明"
        Me.Btnczreadme.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnsplib)
        Me.Panel1.Controls.Add(Me.btnselectdw)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.btnDOC_Set)
        Me.Panel1.Controls.Add(Me.BtnSelect_spbh)
        Me.Panel1.Controls.Add(Me.BtnLb_GEt)
        Me.Panel1.Controls.Add(Me.TxtGgxh)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtSpbh)
        Me.Panel1.Controls.Add(Me.CmbLb)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Txtspmc)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.TxtTxm)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Btntxm)
        Me.Panel1.Controls.Add(Me.CmbDw)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Location = New System.Drawing.Point(4, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(385, 142)
        Me.Panel1.TabIndex = 0
        '
        'btnsplib
        '
        Me.btnsplib.AutoSize = True
        Me.btnsplib.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsplib.Location = New System.Drawing.Point(320, 10)
        Me.btnsplib.Name = "btnsplib"
        Me.btnsplib.Size = New System.Drawing.Size(51, 22)
        Me.btnsplib.TabIndex = 634
        Me.btnsplib.TabStop = False
        Me.btnsplib.Text = "商品库"
        Me.btnsplib.UseVisualStyleBackColor = True
        '
        'btnselectdw
        '
        Me.btnselectdw.Image = My.Resources.放大镜
        Me.btnselectdw.Location = New System.Drawing.Point(347, 113)
        Me.btnselectdw.Name = "btnselectdw"
        Me.btnselectdw.Size = New System.Drawing.Size(23, 21)
        Me.btnselectdw.TabIndex = 633
        Me.btnselectdw.TabStop = False
        Me.btnselectdw.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(229, 18)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(17, 12)
        Me.Label53.TabIndex = 632
        Me.Label53.Text = "F1"
        '
        'btnDOC_Set
        '
        Me.btnDOC_Set.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnDOC_Set.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDOC_Set.Location = New System.Drawing.Point(294, 10)
        Me.btnDOC_Set.Name = "btnDOC_Set"
        Me.btnDOC_Set.Size = New System.Drawing.Size(22, 21)
        Me.btnDOC_Set.TabIndex = 3
        Me.btnDOC_Set.TabStop = False
        Me.btnDOC_Set.Text = "▼"
        Me.btnDOC_Set.UseVisualStyleBackColor = True
        '
        'BtnSelect_spbh
        '
        Me.BtnSelect_spbh.Image = My.Resources.放大镜
        Me.BtnSelect_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_spbh.Location = New System.Drawing.Point(252, 10)
        Me.BtnSelect_spbh.Name = "BtnSelect_spbh"
        Me.BtnSelect_spbh.Size = New System.Drawing.Size(39, 21)
        Me.BtnSelect_spbh.TabIndex = 2
        Me.BtnSelect_spbh.TabStop = False
        Me.BtnSelect_spbh.Text = "F2"
        Me.BtnSelect_spbh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelect_spbh.UseVisualStyleBackColor = True
        '
        'BtnLb_GEt
        '
        Me.BtnLb_GEt.Image = My.Resources.放大镜
        Me.BtnLb_GEt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLb_GEt.Location = New System.Drawing.Point(332, 88)
        Me.BtnLb_GEt.Name = "BtnLb_GEt"
        Me.BtnLb_GEt.Size = New System.Drawing.Size(39, 21)
        Me.BtnLb_GEt.TabIndex = 8
        Me.BtnLb_GEt.TabStop = False
        Me.BtnLb_GEt.Text = "F4"
        Me.BtnLb_GEt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnLb_GEt.UseVisualStyleBackColor = True
        '
        'CmbLb
        '
        Me.CmbLb.Allow_New_LB = False
        Me.CmbLb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbLb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbLb.FormattingEnabled = True
        Me.CmbLb.Location = New System.Drawing.Point(86, 89)
        Me.CmbLb.Name = "CmbLb"
        Me.CmbLb.Size = New System.Drawing.Size(240, 20)
        Me.CmbLb.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtjfhgds)
        Me.Panel2.Controls.Add(Me.Label61)
        Me.Panel2.Controls.Add(Me.txthyzk)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.Txtjfj)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.txtzdlsj)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Txtlszk)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Txtcxj)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Txtjhj)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Txtpfj3)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Txtpfj2)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Txtpfj1)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Txthyj)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Txtlsj)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(3, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(386, 184)
        Me.Panel2.TabIndex = 1
        '
        'txtjfhgds
        '
        Me.txtjfhgds.Location = New System.Drawing.Point(311, 145)
        Me.txtjfhgds.Name = "txtjfhgds"
        Me.txtjfhgds.Size = New System.Drawing.Size(65, 21)
        Me.txtjfhgds.TabIndex = 65
        Me.txtjfhgds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtjfhgds, "在【会员--积分换购商品】时自动计算得出换购此商品需要的积分点数")
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(210, 153)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(95, 12)
        Me.Label61.TabIndex = 66
        Me.Label61.Text = "积分换购需点数:"
        '
        'txthyzk
        '
        Me.txthyzk.Location = New System.Drawing.Point(287, 34)
        Me.txthyzk.Name = "txthyzk"
        Me.txthyzk.Size = New System.Drawing.Size(71, 21)
        Me.txthyzk.TabIndex = 7
        Me.txthyzk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(222, 43)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(59, 12)
        Me.Label57.TabIndex = 64
        Me.Label57.Text = "会员折扣:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(362, 121)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(17, 12)
        Me.Label56.TabIndex = 62
        Me.Label56.Text = "元"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(362, 95)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(17, 12)
        Me.Label55.TabIndex = 61
        Me.Label55.Text = "元"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(362, 65)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(17, 12)
        Me.Label50.TabIndex = 60
        Me.Label50.Text = "元"
        '
        'txtdxds
        '
        Me.txtdxds.Location = New System.Drawing.Point(77, 8)
        Me.txtdxds.Name = "txtdxds"
        Me.txtdxds.Size = New System.Drawing.Size(71, 21)
        Me.txtdxds.TabIndex = 11
        Me.txtdxds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(12, 15)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(59, 12)
        Me.Label51.TabIndex = 59
        Me.Label51.Text = "代销点数:"
        '
        'Txtcbj
        '
        Me.Txtcbj.Location = New System.Drawing.Point(358, 90)
        Me.Txtcbj.Name = "Txtcbj"
        Me.Txtcbj.Size = New System.Drawing.Size(60, 21)
        Me.Txtcbj.TabIndex = 3
        Me.Txtcbj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(279, 98)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 39
        Me.Label35.Text = "成本单价:"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Chktjsp_flag)
        Me.Panel3.Controls.Add(Me.Chkstop_flag)
        Me.Panel3.Controls.Add(Me.Chkjfsp_flag)
        Me.Panel3.Controls.Add(Me.Chkcxsp_flag)
        Me.Panel3.Location = New System.Drawing.Point(391, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(252, 46)
        Me.Panel3.TabIndex = 2
        '
        'Chktjsp_flag
        '
        Me.Chktjsp_flag.AutoSize = True
        Me.Chktjsp_flag.Location = New System.Drawing.Point(96, 7)
        Me.Chktjsp_flag.Name = "Chktjsp_flag"
        Me.Chktjsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chktjsp_flag.TabIndex = 4
        Me.Chktjsp_flag.Text = "特价商品"
        Me.Chktjsp_flag.UseVisualStyleBackColor = True
        '
        'ChkDxsp_Flag
        '
        Me.ChkDxsp_Flag.AutoSize = True
        Me.ChkDxsp_Flag.Location = New System.Drawing.Point(239, 15)
        Me.ChkDxsp_Flag.Name = "ChkDxsp_Flag"
        Me.ChkDxsp_Flag.Size = New System.Drawing.Size(72, 16)
        Me.ChkDxsp_Flag.TabIndex = 3
        Me.ChkDxsp_Flag.Text = "代销商品"
        Me.ChkDxsp_Flag.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Uc_Gys1)
        Me.Panel4.Controls.Add(Me.btnselecthjh)
        Me.Panel4.Controls.Add(Me.btnselectpp)
        Me.Panel4.Controls.Add(Me.btnselectcd)
        Me.Panel4.Controls.Add(Me.Btnqtsx1_GEt)
        Me.Panel4.Controls.Add(Me.cmbqtsx1)
        Me.Panel4.Controls.Add(Me.Label48)
        Me.Panel4.Controls.Add(Me.cmbpp)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.CmbBzq_dw)
        Me.Panel4.Controls.Add(Me.DTPscrq)
        Me.Panel4.Controls.Add(Me.DTPdqrq)
        Me.Panel4.Controls.Add(Me.BtnSelect_spbh_1)
        Me.Panel4.Controls.Add(Me.Cmbhjh)
        Me.Panel4.Controls.Add(Me.Btnczreadme)
        Me.Panel4.Controls.Add(Me.Cmbcd)
        Me.Panel4.Controls.Add(Me.TxtKczxspbh)
        Me.Panel4.Controls.Add(Me.Label38)
        Me.Panel4.Controls.Add(Me.TxtXzsl)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.Txtbzq)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Location = New System.Drawing.Point(391, 58)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(253, 280)
        Me.Panel4.TabIndex = 2
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Gys1.Location = New System.Drawing.Point(6, 4)
        Me.Uc_Gys1.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(236, 23)
        Me.Uc_Gys1.TabIndex = 0
        '
        'btnselecthjh
        '
        Me.btnselecthjh.Image = My.Resources.放大镜
        Me.btnselecthjh.Location = New System.Drawing.Point(217, 82)
        Me.btnselecthjh.Name = "btnselecthjh"
        Me.btnselecthjh.Size = New System.Drawing.Size(23, 21)
        Me.btnselecthjh.TabIndex = 100
        Me.btnselecthjh.TabStop = False
        Me.btnselecthjh.UseVisualStyleBackColor = True
        '
        'btnselectpp
        '
        Me.btnselectpp.Image = My.Resources.放大镜
        Me.btnselectpp.Location = New System.Drawing.Point(217, 56)
        Me.btnselectpp.Name = "btnselectpp"
        Me.btnselectpp.Size = New System.Drawing.Size(23, 21)
        Me.btnselectpp.TabIndex = 99
        Me.btnselectpp.TabStop = False
        Me.btnselectpp.UseVisualStyleBackColor = True
        '
        'btnselectcd
        '
        Me.btnselectcd.Image = My.Resources.放大镜
        Me.btnselectcd.Location = New System.Drawing.Point(217, 30)
        Me.btnselectcd.Name = "btnselectcd"
        Me.btnselectcd.Size = New System.Drawing.Size(23, 21)
        Me.btnselectcd.TabIndex = 98
        Me.btnselectcd.TabStop = False
        Me.btnselectcd.UseVisualStyleBackColor = True
        '
        'Btnqtsx1_GEt
        '
        Me.Btnqtsx1_GEt.Image = My.Resources.放大镜
        Me.Btnqtsx1_GEt.Location = New System.Drawing.Point(217, 109)
        Me.Btnqtsx1_GEt.Name = "Btnqtsx1_GEt"
        Me.Btnqtsx1_GEt.Size = New System.Drawing.Size(23, 21)
        Me.Btnqtsx1_GEt.TabIndex = 10
        Me.Btnqtsx1_GEt.TabStop = False
        Me.Btnqtsx1_GEt.UseVisualStyleBackColor = True
        '
        'cmbqtsx1
        '
        Me.cmbqtsx1.Allow_New_LB = False
        Me.cmbqtsx1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbqtsx1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbqtsx1.FormattingEnabled = True
        Me.cmbqtsx1.Location = New System.Drawing.Point(100, 111)
        Me.cmbqtsx1.Name = "cmbqtsx1"
        Me.cmbqtsx1.Size = New System.Drawing.Size(113, 20)
        Me.cmbqtsx1.TabIndex = 4
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(22, 118)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(71, 12)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "微商城分类:"
        '
        'cmbpp
        '
        Me.cmbpp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbpp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbpp.FormattingEnabled = True
        Me.cmbpp.Location = New System.Drawing.Point(63, 59)
        Me.cmbpp.Name = "cmbpp"
        Me.cmbpp.Size = New System.Drawing.Size(150, 20)
        Me.cmbpp.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(22, 65)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 12)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "品牌:"
        '
        'CmbBzq_dw
        '
        Me.CmbBzq_dw.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbBzq_dw.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbBzq_dw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBzq_dw.FormattingEnabled = True
        Me.CmbBzq_dw.Items.AddRange(New Object() {"天", "月"})
        Me.CmbBzq_dw.Location = New System.Drawing.Point(198, 165)
        Me.CmbBzq_dw.Name = "CmbBzq_dw"
        Me.CmbBzq_dw.Size = New System.Drawing.Size(43, 20)
        Me.CmbBzq_dw.TabIndex = 12
        '
        'DTPscrq
        '
        Me.DTPscrq.CustomFormat = "yyyy-MM-dd"
        Me.DTPscrq.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPscrq.Location = New System.Drawing.Point(100, 137)
        Me.DTPscrq.Name = "DTPscrq"
        Me.DTPscrq.Size = New System.Drawing.Size(141, 21)
        Me.DTPscrq.TabIndex = 5
        '
        'DTPdqrq
        '
        Me.DTPdqrq.CustomFormat = "yyyy-MM-dd"
        Me.DTPdqrq.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPdqrq.Location = New System.Drawing.Point(100, 192)
        Me.DTPdqrq.Name = "DTPdqrq"
        Me.DTPdqrq.Size = New System.Drawing.Size(141, 21)
        Me.DTPdqrq.TabIndex = 7
        '
        'BtnSelect_spbh_1
        '
        Me.BtnSelect_spbh_1.Image = My.Resources.放大镜
        Me.BtnSelect_spbh_1.Location = New System.Drawing.Point(216, 246)
        Me.BtnSelect_spbh_1.Name = "BtnSelect_spbh_1"
        Me.BtnSelect_spbh_1.Size = New System.Drawing.Size(24, 21)
        Me.BtnSelect_spbh_1.TabIndex = 14
        Me.BtnSelect_spbh_1.TabStop = False
        Me.BtnSelect_spbh_1.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(2, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 12)
        Me.Label27.TabIndex = 73
        Me.Label27.Text = "带 * 号的项目不能空"
        '
        'LbReadme_Zk
        '
        Me.LbReadme_Zk.AutoSize = True
        Me.LbReadme_Zk.ForeColor = System.Drawing.Color.Blue
        Me.LbReadme_Zk.Location = New System.Drawing.Point(3, 8)
        Me.LbReadme_Zk.Name = "LbReadme_Zk"
        Me.LbReadme_Zk.Size = New System.Drawing.Size(185, 12)
        Me.LbReadme_Zk.TabIndex = 72
        Me.LbReadme_Zk.Text = "折扣:0 - 1 如 0.9 是指90%  9折"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(128, 128, 255)
        Me.Panel5.Controls.Add(Me.LbSou_Spbh)
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(824, 8)
        Me.Panel5.TabIndex = 95
        Me.Panel5.Visible = False
        '
        'LbSou_Spbh
        '
        Me.LbSou_Spbh.AutoSize = True
        Me.LbSou_Spbh.Location = New System.Drawing.Point(185, 13)
        Me.LbSou_Spbh.Name = "LbSou_Spbh"
        Me.LbSou_Spbh.Size = New System.Drawing.Size(71, 12)
        Me.LbSou_Spbh.TabIndex = 1
        Me.LbSou_Spbh.Text = "原商品编号:"
        Me.LbSou_Spbh.Visible = False
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(12, 12)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(93, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "增加商品"
        '
        'PanLeft
        '
        Me.PanLeft.Controls.Add(Me.btnSet_doc_yw_newadd_mode)
        Me.PanLeft.Controls.Add(Me.GroupBox1)
        Me.PanLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanLeft.Location = New System.Drawing.Point(0, 8)
        Me.PanLeft.Name = "PanLeft"
        Me.PanLeft.Size = New System.Drawing.Size(175, 574)
        Me.PanLeft.TabIndex = 97
        '
        'btnSet_doc_yw_newadd_mode
        '
        Me.btnSet_doc_yw_newadd_mode.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnSet_doc_yw_newadd_mode.AutoSize = True
        Me.btnSet_doc_yw_newadd_mode.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSet_doc_yw_newadd_mode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSet_doc_yw_newadd_mode.Location = New System.Drawing.Point(5, 535)
        Me.btnSet_doc_yw_newadd_mode.Name = "btnSet_doc_yw_newadd_mode"
        Me.btnSet_doc_yw_newadd_mode.Size = New System.Drawing.Size(70, 31)
        Me.btnSet_doc_yw_newadd_mode.TabIndex = 678
        Me.btnSet_doc_yw_newadd_mode.Text = "新增设置▼"
        Me.btnSet_doc_yw_newadd_mode.UseVisualStyleBackColor = True
        Me.btnSet_doc_yw_newadd_mode.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox1.Controls.Add(Me.BtnDgvSet)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.DGVfzb)
        Me.GroupBox1.Controls.Add(Me.Chkfzb_Lock)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(166, 527)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(2, 497)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(75, 25)
        Me.BtnDgvSet.TabIndex = 12
        Me.BtnDgvSet.Text = "表格设置 &T"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 14)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(101, 12)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "辅助查询表(F10):"
        '
        'DGVfzb
        '
        Me.DGVfzb.AllowUserToAddRows = False
        Me.DGVfzb.AllowUserToDeleteRows = False
        Me.DGVfzb.AllowUserToOrderColumns = True
        Me.DGVfzb.AllowUserToResizeRows = False
        Me.DGVfzb.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVfzb.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVfzb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVfzb.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVfzb.Location = New System.Drawing.Point(2, 29)
        Me.DGVfzb.Name = "DGVfzb"
        Me.DGVfzb.ReadOnly = True
        Me.DGVfzb.RowTemplate.Height = 23
        Me.DGVfzb.Size = New System.Drawing.Size(158, 443)
        Me.DGVfzb.TabIndex = 2
        '
        'Chkfzb_Lock
        '
        Me.Chkfzb_Lock.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Chkfzb_Lock.AutoSize = True
        Me.Chkfzb_Lock.Location = New System.Drawing.Point(4, 478)
        Me.Chkfzb_Lock.Name = "Chkfzb_Lock"
        Me.Chkfzb_Lock.Size = New System.Drawing.Size(84, 16)
        Me.Chkfzb_Lock.TabIndex = 1
        Me.Chkfzb_Lock.Text = "锁定表格 &L"
        Me.Chkfzb_Lock.UseVisualStyleBackColor = True
        '
        'TabSP
        '
        Me.TabSP.Controls.Add(Me.TabPage_kc)
        Me.TabSP.Controls.Add(Me.TabPage_saleset)
        Me.TabSP.Controls.Add(Me.TabPage_fdjgb)
        Me.TabSP.Controls.Add(Me.TabPage_khjg)
        Me.TabSP.Controls.Add(Me.TabPage_history_xs)
        Me.TabSP.Controls.Add(Me.TabPage_gysjg)
        Me.TabSP.Controls.Add(Me.TabPage_history_jh)
        Me.TabSP.Controls.Add(Me.TabPage_hylbzk)
        Me.TabSP.Controls.Add(Me.TabPage_spjj)
        Me.TabSP.Controls.Add(Me.TabPage_XLH)
        Me.TabSP.Controls.Add(Me.TabPage_pic)
        Me.TabSP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabSP.Location = New System.Drawing.Point(0, 0)
        Me.TabSP.Name = "TabSP"
        Me.TabSP.SelectedIndex = 0
        Me.TabSP.Size = New System.Drawing.Size(649, 178)
        Me.TabSP.TabIndex = 4
        '
        'TabPage_kc
        '
        Me.TabPage_kc.Controls.Add(Me.btnpfxs)
        Me.TabPage_kc.Controls.Add(Me.btncgjh)
        Me.TabPage_kc.Controls.Add(Me.txttotaljhsl)
        Me.TabPage_kc.Controls.Add(Me.Label44)
        Me.TabPage_kc.Controls.Add(Me.txttotalsalesl)
        Me.TabPage_kc.Controls.Add(Me.Label45)
        Me.TabPage_kc.Controls.Add(Me.txtZhsalesj)
        Me.TabPage_kc.Controls.Add(Me.Label42)
        Me.TabPage_kc.Controls.Add(Me.txtZhjhsj)
        Me.TabPage_kc.Controls.Add(Me.Txtcbj)
        Me.TabPage_kc.Controls.Add(Me.Label35)
        Me.TabPage_kc.Controls.Add(Me.Label34)
        Me.TabPage_kc.Controls.Add(Me.BtnChg_kc)
        Me.TabPage_kc.Controls.Add(Me.Lbqc_kc)
        Me.TabPage_kc.Controls.Add(Me.txtzhjhj)
        Me.TabPage_kc.Controls.Add(Me.Label31)
        Me.TabPage_kc.Controls.Add(Me.Txtkcsx)
        Me.TabPage_kc.Controls.Add(Me.Label36)
        Me.TabPage_kc.Controls.Add(Me.Txtkcxx)
        Me.TabPage_kc.Controls.Add(Me.Label37)
        Me.TabPage_kc.Controls.Add(Me.DGVkcsl)
        Me.TabPage_kc.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_kc.Name = "TabPage_kc"
        Me.TabPage_kc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_kc.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_kc.TabIndex = 0
        Me.TabPage_kc.Text = "库存"
        Me.TabPage_kc.UseVisualStyleBackColor = True
        '
        'btnpfxs
        '
        Me.btnpfxs.AutoSize = True
        Me.btnpfxs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnpfxs.Location = New System.Drawing.Point(424, 120)
        Me.btnpfxs.Name = "btnpfxs"
        Me.btnpfxs.Size = New System.Drawing.Size(75, 29)
        Me.btnpfxs.TabIndex = 10
        Me.btnpfxs.Text = "&P 批发销售"
        Me.btnpfxs.UseVisualStyleBackColor = True
        '
        'btncgjh
        '
        Me.btncgjh.AutoSize = True
        Me.btncgjh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncgjh.Location = New System.Drawing.Point(350, 120)
        Me.btncgjh.Name = "btncgjh"
        Me.btncgjh.Size = New System.Drawing.Size(75, 29)
        Me.btncgjh.TabIndex = 9
        Me.btncgjh.Text = "&J 采购进货"
        Me.btncgjh.UseVisualStyleBackColor = True
        '
        'txttotaljhsl
        '
        Me.txttotaljhsl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txttotaljhsl.Location = New System.Drawing.Point(516, 88)
        Me.txttotaljhsl.Name = "txttotaljhsl"
        Me.txttotaljhsl.ReadOnly = True
        Me.txttotaljhsl.Size = New System.Drawing.Size(71, 21)
        Me.txttotaljhsl.TabIndex = 7
        Me.txttotaljhsl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(428, 97)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(71, 12)
        Me.Label44.TabIndex = 81
        Me.Label44.Text = "总进货数量:"
        '
        'txttotalsalesl
        '
        Me.txttotalsalesl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txttotalsalesl.Location = New System.Drawing.Point(516, 62)
        Me.txttotalsalesl.Name = "txttotalsalesl"
        Me.txttotalsalesl.ReadOnly = True
        Me.txttotalsalesl.Size = New System.Drawing.Size(71, 21)
        Me.txttotalsalesl.TabIndex = 6
        Me.txttotalsalesl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(428, 70)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(71, 12)
        Me.Label45.TabIndex = 79
        Me.Label45.Text = "总销售数量:"
        '
        'txtZhsalesj
        '
        Me.txtZhsalesj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtZhsalesj.Location = New System.Drawing.Point(516, 35)
        Me.txtZhsalesj.Name = "txtZhsalesj"
        Me.txtZhsalesj.ReadOnly = True
        Me.txtZhsalesj.Size = New System.Drawing.Size(112, 21)
        Me.txtZhsalesj.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(428, 44)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 12)
        Me.Label42.TabIndex = 77
        Me.Label42.Text = "最后销售时间:"
        '
        'txtZhjhsj
        '
        Me.txtZhjhsj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtZhjhsj.Location = New System.Drawing.Point(516, 9)
        Me.txtZhjhsj.Name = "txtZhjhsj"
        Me.txtZhjhsj.ReadOnly = True
        Me.txtZhjhsj.Size = New System.Drawing.Size(112, 21)
        Me.txtZhjhsj.TabIndex = 4
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(428, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(83, 12)
        Me.Label34.TabIndex = 75
        Me.Label34.Text = "最后进货时间:"
        '
        'BtnChg_kc
        '
        Me.BtnChg_kc.AutoSize = True
        Me.BtnChg_kc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChg_kc.Location = New System.Drawing.Point(275, 120)
        Me.BtnChg_kc.Name = "BtnChg_kc"
        Me.BtnChg_kc.Size = New System.Drawing.Size(75, 29)
        Me.BtnChg_kc.TabIndex = 8
        Me.BtnChg_kc.Text = "&W 修改库存"
        Me.BtnChg_kc.UseVisualStyleBackColor = True
        '
        'Lbqc_kc
        '
        Me.Lbqc_kc.AutoSize = True
        Me.Lbqc_kc.ForeColor = System.Drawing.Color.Blue
        Me.Lbqc_kc.Location = New System.Drawing.Point(275, 134)
        Me.Lbqc_kc.Name = "Lbqc_kc"
        Me.Lbqc_kc.Size = New System.Drawing.Size(197, 12)
        Me.Lbqc_kc.TabIndex = 73
        Me.Lbqc_kc.Text = "点击表格中""库存数量""录入期初库存"
        '
        'txtzhjhj
        '
        Me.txtzhjhj.Location = New System.Drawing.Point(358, 62)
        Me.txtzhjhj.Name = "txtzhjhj"
        Me.txtzhjhj.Size = New System.Drawing.Size(60, 21)
        Me.txtzhjhj.TabIndex = 2
        Me.txtzhjhj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(279, 70)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 12)
        Me.Label31.TabIndex = 41
        Me.Label31.Text = "最后进货价:"
        '
        'Txtkcsx
        '
        Me.Txtkcsx.Location = New System.Drawing.Point(358, 10)
        Me.Txtkcsx.Name = "Txtkcsx"
        Me.Txtkcsx.Size = New System.Drawing.Size(60, 21)
        Me.Txtkcsx.TabIndex = 0
        Me.Txtkcsx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(280, 43)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 12)
        Me.Label36.TabIndex = 37
        Me.Label36.Text = "库存下限:"
        '
        'Txtkcxx
        '
        Me.Txtkcxx.Location = New System.Drawing.Point(358, 35)
        Me.Txtkcxx.Name = "Txtkcxx"
        Me.Txtkcxx.Size = New System.Drawing.Size(60, 21)
        Me.Txtkcxx.TabIndex = 1
        Me.Txtkcxx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(279, 17)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(59, 12)
        Me.Label37.TabIndex = 35
        Me.Label37.Text = "库存上限:"
        '
        'DGVkcsl
        '
        Me.DGVkcsl.AllowUserToAddRows = False
        Me.DGVkcsl.AllowUserToDeleteRows = False
        Me.DGVkcsl.AllowUserToOrderColumns = True
        Me.DGVkcsl.AllowUserToResizeRows = False
        Me.DGVkcsl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVkcsl.Dock = System.Windows.Forms.DockStyle.Left
        Me.DGVkcsl.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGVkcsl.Location = New System.Drawing.Point(3, 3)
        Me.DGVkcsl.Name = "DGVkcsl"
        Me.DGVkcsl.ReadOnly = True
        Me.DGVkcsl.RowHeadersVisible = False
        Me.DGVkcsl.RowTemplate.Height = 23
        Me.DGVkcsl.Size = New System.Drawing.Size(266, 146)
        Me.DGVkcsl.TabIndex = 4
        '
        'TabPage_saleset
        '
        Me.TabPage_saleset.Controls.Add(Me.Label60)
        Me.TabPage_saleset.Controls.Add(Me.Label59)
        Me.TabPage_saleset.Controls.Add(Me.Panel14)
        Me.TabPage_saleset.Controls.Add(Me.ChkDxsp_Flag)
        Me.TabPage_saleset.Controls.Add(Me.Panel13)
        Me.TabPage_saleset.Controls.Add(Me.Chkfdsp_flag)
        Me.TabPage_saleset.Controls.Add(Me.Label54)
        Me.TabPage_saleset.Controls.Add(Me.chkCzsp_flag)
        Me.TabPage_saleset.Controls.Add(Me.ChkXgsp_Flag)
        Me.TabPage_saleset.Controls.Add(Me.Panel9)
        Me.TabPage_saleset.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_saleset.Name = "TabPage_saleset"
        Me.TabPage_saleset.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_saleset.TabIndex = 6
        Me.TabPage_saleset.Text = "消费设置"
        Me.TabPage_saleset.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(100, 119)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(383, 12)
        Me.Label60.TabIndex = 64
        Me.Label60.Text = "2.打勾: 则零售时从称读取重量(作为数量)     不打勾: 则零售数量=1"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(100, 102)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(137, 12)
        Me.Label59.TabIndex = 63
        Me.Label59.Text = "  此设置只针对零售业务"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Txtfdl)
        Me.Panel14.Controls.Add(Me.Label28)
        Me.Panel14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel14.Location = New System.Drawing.Point(412, 31)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(166, 36)
        Me.Panel14.TabIndex = 61
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label51)
        Me.Panel13.Controls.Add(Me.txtdxds)
        Me.Panel13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel13.Location = New System.Drawing.Point(239, 31)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(166, 36)
        Me.Panel13.TabIndex = 60
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(100, 85)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(479, 12)
        Me.Label54.TabIndex = 34
        Me.Label54.Text = "1.此设置起作用的条件:在【系统设置】-【外接设备】-【启用大华计价称、台称】打上勾"
        '
        'chkCzsp_flag
        '
        Me.chkCzsp_flag.AutoSize = True
        Me.chkCzsp_flag.Location = New System.Drawing.Point(14, 84)
        Me.chkCzsp_flag.Name = "chkCzsp_flag"
        Me.chkCzsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.chkCzsp_flag.TabIndex = 4
        Me.chkCzsp_flag.Text = "称重商品"
        Me.chkCzsp_flag.UseVisualStyleBackColor = True
        '
        'ChkXgsp_Flag
        '
        Me.ChkXgsp_Flag.AutoSize = True
        Me.ChkXgsp_Flag.Location = New System.Drawing.Point(14, 15)
        Me.ChkXgsp_Flag.Name = "ChkXgsp_Flag"
        Me.ChkXgsp_Flag.Size = New System.Drawing.Size(96, 16)
        Me.ChkXgsp_Flag.TabIndex = 0
        Me.ChkXgsp_Flag.Text = "设定限购数量"
        Me.ChkXgsp_Flag.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Txtxgsl)
        Me.Panel9.Controls.Add(Me.Label41)
        Me.Panel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel9.Location = New System.Drawing.Point(14, 31)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(219, 36)
        Me.Panel9.TabIndex = 1
        '
        'Txtxgsl
        '
        Me.Txtxgsl.Location = New System.Drawing.Point(130, 8)
        Me.Txtxgsl.Name = "Txtxgsl"
        Me.Txtxgsl.Size = New System.Drawing.Size(71, 21)
        Me.Txtxgsl.TabIndex = 0
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(10, 17)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(107, 12)
        Me.Label41.TabIndex = 38
        Me.Label41.Text = "单笔零售限购数量:"
        '
        'TabPage_fdjgb
        '
        Me.TabPage_fdjgb.Controls.Add(Me.DGVStoreNamejg)
        Me.TabPage_fdjgb.Controls.Add(Me.Panel16)
        Me.TabPage_fdjgb.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_fdjgb.Name = "TabPage_fdjgb"
        Me.TabPage_fdjgb.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_fdjgb.TabIndex = 7
        Me.TabPage_fdjgb.Text = "分店价格"
        Me.TabPage_fdjgb.UseVisualStyleBackColor = True
        '
        'DGVStoreNamejg
        '
        Me.DGVStoreNamejg.AllowUserToAddRows = False
        Me.DGVStoreNamejg.AllowUserToDeleteRows = False
        Me.DGVStoreNamejg.AllowUserToOrderColumns = True
        Me.DGVStoreNamejg.AllowUserToResizeRows = False
        Me.DGVStoreNamejg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVStoreNamejg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVStoreNamejg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGVStoreNamejg.Location = New System.Drawing.Point(0, 0)
        Me.DGVStoreNamejg.Name = "DGVStoreNamejg"
        Me.DGVStoreNamejg.ReadOnly = True
        Me.DGVStoreNamejg.RowHeadersVisible = False
        Me.DGVStoreNamejg.RowTemplate.Height = 23
        Me.DGVStoreNamejg.Size = New System.Drawing.Size(641, 109)
        Me.DGVStoreNamejg.TabIndex = 1
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Btnhelp_FDJG_Use)
        Me.Panel16.Controls.Add(Me.Label46)
        Me.Panel16.Controls.Add(Me.Label43)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel16.Location = New System.Drawing.Point(0, 109)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(641, 43)
        Me.Panel16.TabIndex = 721
        '
        'Btnhelp_FDJG_Use
        '
        Me.Btnhelp_FDJG_Use.Image = My.Resources.问号
        Me.Btnhelp_FDJG_Use.Location = New System.Drawing.Point(11, 19)
        Me.Btnhelp_FDJG_Use.Name = "Btnhelp_FDJG_Use"
        Me.Btnhelp_FDJG_Use.Size = New System.Drawing.Size(20, 18)
        Me.Btnhelp_FDJG_Use.TabIndex = 720
        Me.Btnhelp_FDJG_Use.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnhelp_FDJG_Use.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(7, 6)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(521, 12)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "说明:要启用此功能，需要在【系统设置】-【零售业务设置】-【启用分店价格】  打上勾 才有效"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(39, 22)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(269, 12)
        Me.Label43.TabIndex = 74
        Me.Label43.Text = "如不是有效，则对应此门店的价格与折扣不会生效"
        '
        'TabPage_khjg
        '
        Me.TabPage_khjg.Controls.Add(Me.DGVkhjg)
        Me.TabPage_khjg.Controls.Add(Me.Panel8)
        Me.TabPage_khjg.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_khjg.Name = "TabPage_khjg"
        Me.TabPage_khjg.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_khjg.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_khjg.TabIndex = 1
        Me.TabPage_khjg.Text = "客户价"
        Me.TabPage_khjg.UseVisualStyleBackColor = True
        '
        'DGVkhjg
        '
        Me.DGVkhjg.AllowUserToAddRows = False
        Me.DGVkhjg.AllowUserToDeleteRows = False
        Me.DGVkhjg.AllowUserToOrderColumns = True
        Me.DGVkhjg.AllowUserToResizeRows = False
        Me.DGVkhjg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVkhjg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVkhjg.Location = New System.Drawing.Point(3, 3)
        Me.DGVkhjg.Name = "DGVkhjg"
        Me.DGVkhjg.ReadOnly = True
        Me.DGVkhjg.RowHeadersVisible = False
        Me.DGVkhjg.RowTemplate.Height = 23
        Me.DGVkhjg.Size = New System.Drawing.Size(552, 146)
        Me.DGVkhjg.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Btnkhjg_add)
        Me.Panel8.Controls.Add(Me.Btnkhjg_chg)
        Me.Panel8.Controls.Add(Me.Btnkhjg_del)
        Me.Panel8.Controls.Add(Me.Btnkhjg_cls)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel8.Location = New System.Drawing.Point(555, 3)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(83, 146)
        Me.Panel8.TabIndex = 92
        '
        'Btnkhjg_add
        '
        Me.Btnkhjg_add.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnkhjg_add.Location = New System.Drawing.Point(0, 26)
        Me.Btnkhjg_add.Name = "Btnkhjg_add"
        Me.Btnkhjg_add.Size = New System.Drawing.Size(83, 30)
        Me.Btnkhjg_add.TabIndex = 88
        Me.Btnkhjg_add.Text = "增加价格"
        Me.Btnkhjg_add.UseVisualStyleBackColor = True
        '
        'Btnkhjg_chg
        '
        Me.Btnkhjg_chg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnkhjg_chg.Location = New System.Drawing.Point(0, 56)
        Me.Btnkhjg_chg.Name = "Btnkhjg_chg"
        Me.Btnkhjg_chg.Size = New System.Drawing.Size(83, 30)
        Me.Btnkhjg_chg.TabIndex = 89
        Me.Btnkhjg_chg.Text = "更改价格"
        Me.Btnkhjg_chg.UseVisualStyleBackColor = True
        '
        'Btnkhjg_del
        '
        Me.Btnkhjg_del.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnkhjg_del.Location = New System.Drawing.Point(0, 86)
        Me.Btnkhjg_del.Name = "Btnkhjg_del"
        Me.Btnkhjg_del.Size = New System.Drawing.Size(83, 30)
        Me.Btnkhjg_del.TabIndex = 90
        Me.Btnkhjg_del.Text = "删除"
        Me.Btnkhjg_del.UseVisualStyleBackColor = True
        '
        'Btnkhjg_cls
        '
        Me.Btnkhjg_cls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnkhjg_cls.Location = New System.Drawing.Point(0, 116)
        Me.Btnkhjg_cls.Name = "Btnkhjg_cls"
        Me.Btnkhjg_cls.Size = New System.Drawing.Size(83, 30)
        Me.Btnkhjg_cls.TabIndex = 91
        Me.Btnkhjg_cls.Text = "全部删除"
        Me.Btnkhjg_cls.UseVisualStyleBackColor = True
        '
        'TabPage_history_xs
        '
        Me.TabPage_history_xs.Controls.Add(Me.dgvhistory_pf)
        Me.TabPage_history_xs.Controls.Add(Me.Panel11)
        Me.TabPage_history_xs.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_history_xs.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_history_xs.Name = "TabPage_history_xs"
        Me.TabPage_history_xs.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_history_xs.TabIndex = 9
        Me.TabPage_history_xs.Text = "批销历史"
        Me.TabPage_history_xs.UseVisualStyleBackColor = True
        '
        'dgvhistory_pf
        '
        Me.dgvhistory_pf.AllowUserToAddRows = False
        Me.dgvhistory_pf.AllowUserToDeleteRows = False
        Me.dgvhistory_pf.AllowUserToOrderColumns = True
        Me.dgvhistory_pf.AllowUserToResizeRows = False
        Me.dgvhistory_pf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvhistory_pf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvhistory_pf.Location = New System.Drawing.Point(0, 0)
        Me.dgvhistory_pf.Name = "dgvhistory_pf"
        Me.dgvhistory_pf.ReadOnly = True
        Me.dgvhistory_pf.RowHeadersVisible = False
        Me.dgvhistory_pf.RowTemplate.Height = 23
        Me.dgvhistory_pf.Size = New System.Drawing.Size(641, 128)
        Me.dgvhistory_pf.TabIndex = 80
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.btnhistory_pf_more)
        Me.Panel11.Controls.Add(Me.Label18)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel11.Location = New System.Drawing.Point(0, 128)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel11.Size = New System.Drawing.Size(641, 24)
        Me.Panel11.TabIndex = 81
        '
        'btnhistory_pf_more
        '
        Me.btnhistory_pf_more.AutoSize = True
        Me.btnhistory_pf_more.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhistory_pf_more.Font = New System.Drawing.Font("宋体", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnhistory_pf_more.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhistory_pf_more.Location = New System.Drawing.Point(2, 2)
        Me.btnhistory_pf_more.Name = "btnhistory_pf_more"
        Me.btnhistory_pf_more.Size = New System.Drawing.Size(83, 20)
        Me.btnhistory_pf_more.TabIndex = 76
        Me.btnhistory_pf_more.Text = "查看更多..."
        Me.btnhistory_pf_more.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(98, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(245, 12)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = "显示最近20笔的批销记录，双击单号查看单据"
        '
        'TabPage_gysjg
        '
        Me.TabPage_gysjg.Controls.Add(Me.DGVgysjg)
        Me.TabPage_gysjg.Controls.Add(Me.Panel7)
        Me.TabPage_gysjg.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_gysjg.Name = "TabPage_gysjg"
        Me.TabPage_gysjg.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_gysjg.TabIndex = 2
        Me.TabPage_gysjg.Text = "供应商价"
        Me.TabPage_gysjg.UseVisualStyleBackColor = True
        '
        'DGVgysjg
        '
        Me.DGVgysjg.AllowUserToAddRows = False
        Me.DGVgysjg.AllowUserToDeleteRows = False
        Me.DGVgysjg.AllowUserToOrderColumns = True
        Me.DGVgysjg.AllowUserToResizeRows = False
        Me.DGVgysjg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVgysjg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVgysjg.Location = New System.Drawing.Point(0, 0)
        Me.DGVgysjg.Name = "DGVgysjg"
        Me.DGVgysjg.ReadOnly = True
        Me.DGVgysjg.RowHeadersVisible = False
        Me.DGVgysjg.RowTemplate.Height = 23
        Me.DGVgysjg.Size = New System.Drawing.Size(549, 152)
        Me.DGVgysjg.TabIndex = 92
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Btngysjg_add)
        Me.Panel7.Controls.Add(Me.Btngysjg_chg)
        Me.Panel7.Controls.Add(Me.Btngysjg_del)
        Me.Panel7.Controls.Add(Me.Btngysjg_cls)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(549, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(92, 152)
        Me.Panel7.TabIndex = 97
        '
        'Btngysjg_add
        '
        Me.Btngysjg_add.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btngysjg_add.Location = New System.Drawing.Point(0, 32)
        Me.Btngysjg_add.Name = "Btngysjg_add"
        Me.Btngysjg_add.Size = New System.Drawing.Size(92, 30)
        Me.Btngysjg_add.TabIndex = 93
        Me.Btngysjg_add.Text = "增加价格"
        Me.Btngysjg_add.UseVisualStyleBackColor = True
        '
        'Btngysjg_chg
        '
        Me.Btngysjg_chg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btngysjg_chg.Location = New System.Drawing.Point(0, 62)
        Me.Btngysjg_chg.Name = "Btngysjg_chg"
        Me.Btngysjg_chg.Size = New System.Drawing.Size(92, 30)
        Me.Btngysjg_chg.TabIndex = 94
        Me.Btngysjg_chg.Text = "更改价格"
        Me.Btngysjg_chg.UseVisualStyleBackColor = True
        '
        'Btngysjg_del
        '
        Me.Btngysjg_del.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btngysjg_del.Location = New System.Drawing.Point(0, 92)
        Me.Btngysjg_del.Name = "Btngysjg_del"
        Me.Btngysjg_del.Size = New System.Drawing.Size(92, 30)
        Me.Btngysjg_del.TabIndex = 95
        Me.Btngysjg_del.Text = "删除"
        Me.Btngysjg_del.UseVisualStyleBackColor = True
        '
        'Btngysjg_cls
        '
        Me.Btngysjg_cls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btngysjg_cls.Location = New System.Drawing.Point(0, 122)
        Me.Btngysjg_cls.Name = "Btngysjg_cls"
        Me.Btngysjg_cls.Size = New System.Drawing.Size(92, 30)
        Me.Btngysjg_cls.TabIndex = 96
        Me.Btngysjg_cls.Text = "全部删除"
        Me.Btngysjg_cls.UseVisualStyleBackColor = True
        '
        'TabPage_history_jh
        '
        Me.TabPage_history_jh.Controls.Add(Me.dgvhistory_jh)
        Me.TabPage_history_jh.Controls.Add(Me.Panel12)
        Me.TabPage_history_jh.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_history_jh.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_history_jh.Name = "TabPage_history_jh"
        Me.TabPage_history_jh.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_history_jh.TabIndex = 10
        Me.TabPage_history_jh.Text = "进货历史"
        Me.TabPage_history_jh.UseVisualStyleBackColor = True
        '
        'dgvhistory_jh
        '
        Me.dgvhistory_jh.AllowUserToAddRows = False
        Me.dgvhistory_jh.AllowUserToDeleteRows = False
        Me.dgvhistory_jh.AllowUserToOrderColumns = True
        Me.dgvhistory_jh.AllowUserToResizeRows = False
        Me.dgvhistory_jh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvhistory_jh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvhistory_jh.Location = New System.Drawing.Point(0, 0)
        Me.dgvhistory_jh.Name = "dgvhistory_jh"
        Me.dgvhistory_jh.ReadOnly = True
        Me.dgvhistory_jh.RowHeadersVisible = False
        Me.dgvhistory_jh.RowTemplate.Height = 23
        Me.dgvhistory_jh.Size = New System.Drawing.Size(641, 128)
        Me.dgvhistory_jh.TabIndex = 78
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.btnhistory_jh_more)
        Me.Panel12.Controls.Add(Me.Label52)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel12.Location = New System.Drawing.Point(0, 128)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel12.Size = New System.Drawing.Size(641, 24)
        Me.Panel12.TabIndex = 79
        '
        'btnhistory_jh_more
        '
        Me.btnhistory_jh_more.AutoSize = True
        Me.btnhistory_jh_more.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhistory_jh_more.Font = New System.Drawing.Font("宋体", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnhistory_jh_more.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhistory_jh_more.Location = New System.Drawing.Point(2, 2)
        Me.btnhistory_jh_more.Name = "btnhistory_jh_more"
        Me.btnhistory_jh_more.Size = New System.Drawing.Size(83, 20)
        Me.btnhistory_jh_more.TabIndex = 77
        Me.btnhistory_jh_more.Text = "查看更多..."
        Me.btnhistory_jh_more.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Blue
        Me.Label52.Location = New System.Drawing.Point(95, 6)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(245, 12)
        Me.Label52.TabIndex = 74
        Me.Label52.Text = "显示最近20笔的进货记录，双击单号查看单据"
        '
        'TabPage_hylbzk
        '
        Me.TabPage_hylbzk.Controls.Add(Me.DGVhylbzk)
        Me.TabPage_hylbzk.Controls.Add(Me.Panel17)
        Me.TabPage_hylbzk.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_hylbzk.Name = "TabPage_hylbzk"
        Me.TabPage_hylbzk.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_hylbzk.TabIndex = 3
        Me.TabPage_hylbzk.Text = "会员类别折扣"
        Me.TabPage_hylbzk.UseVisualStyleBackColor = True
        '
        'DGVhylbzk
        '
        Me.DGVhylbzk.AllowUserToAddRows = False
        Me.DGVhylbzk.AllowUserToDeleteRows = False
        Me.DGVhylbzk.AllowUserToOrderColumns = True
        Me.DGVhylbzk.AllowUserToResizeRows = False
        Me.DGVhylbzk.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVhylbzk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVhylbzk.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGVhylbzk.Location = New System.Drawing.Point(0, 0)
        Me.DGVhylbzk.Name = "DGVhylbzk"
        Me.DGVhylbzk.ReadOnly = True
        Me.DGVhylbzk.RowHeadersVisible = False
        Me.DGVhylbzk.RowTemplate.Height = 23
        Me.DGVhylbzk.Size = New System.Drawing.Size(641, 104)
        Me.DGVhylbzk.TabIndex = 93
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.Label47)
        Me.Panel17.Controls.Add(Me.Label39)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel17.Location = New System.Drawing.Point(0, 104)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(641, 48)
        Me.Panel17.TabIndex = 96
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(9, 9)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(581, 12)
        Me.Label47.TabIndex = 95
        Me.Label47.Text = "说明:要启用此功能，需要在【系统设置】-【会员设置】-【会员计价方式】- 选择:【商品按会员类别打折】"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(39, 26)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(161, 12)
        Me.Label39.TabIndex = 94
        Me.Label39.Text = "点击表格中的""折扣""进行设置"
        '
        'TabPage_spjj
        '
        Me.TabPage_spjj.Controls.Add(Me.Txtspjj)
        Me.TabPage_spjj.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_spjj.Name = "TabPage_spjj"
        Me.TabPage_spjj.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_spjj.TabIndex = 5
        Me.TabPage_spjj.Text = "简介"
        Me.TabPage_spjj.UseVisualStyleBackColor = True
        '
        'Txtspjj
        '
        Me.Txtspjj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txtspjj.Location = New System.Drawing.Point(0, 0)
        Me.Txtspjj.Name = "Txtspjj"
        Me.Txtspjj.Size = New System.Drawing.Size(641, 152)
        Me.Txtspjj.TabIndex = 0
        Me.Txtspjj.Text = ""
        '
        'TabPage_XLH
        '
        Me.TabPage_XLH.Controls.Add(Me.DGVXLH)
        Me.TabPage_XLH.Controls.Add(Me.Panel10)
        Me.TabPage_XLH.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_XLH.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_XLH.Name = "TabPage_XLH"
        Me.TabPage_XLH.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_XLH.TabIndex = 8
        Me.TabPage_XLH.Text = "序列号"
        Me.TabPage_XLH.UseVisualStyleBackColor = True
        '
        'DGVXLH
        '
        Me.DGVXLH.AllowUserToAddRows = False
        Me.DGVXLH.AllowUserToDeleteRows = False
        Me.DGVXLH.AllowUserToOrderColumns = True
        Me.DGVXLH.AllowUserToResizeRows = False
        Me.DGVXLH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVXLH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVXLH.Location = New System.Drawing.Point(0, 0)
        Me.DGVXLH.Name = "DGVXLH"
        Me.DGVXLH.ReadOnly = True
        Me.DGVXLH.RowHeadersVisible = False
        Me.DGVXLH.RowTemplate.Height = 23
        Me.DGVXLH.Size = New System.Drawing.Size(553, 152)
        Me.DGVXLH.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label49)
        Me.Panel10.Controls.Add(Me.BtnXLH_add)
        Me.Panel10.Controls.Add(Me.BtnXLH_chg)
        Me.Panel10.Controls.Add(Me.BtnXLH_del)
        Me.Panel10.Controls.Add(Me.BtnXLH_cls)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel10.Location = New System.Drawing.Point(553, 0)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(88, 152)
        Me.Panel10.TabIndex = 75
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(6, 7)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 12)
        Me.Label49.TabIndex = 74
        Me.Label49.Text = "双击单号查看"
        '
        'BtnXLH_add
        '
        Me.BtnXLH_add.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnXLH_add.Location = New System.Drawing.Point(0, 32)
        Me.BtnXLH_add.Name = "BtnXLH_add"
        Me.BtnXLH_add.Size = New System.Drawing.Size(88, 30)
        Me.BtnXLH_add.TabIndex = 1
        Me.BtnXLH_add.Text = "增加"
        Me.BtnXLH_add.UseVisualStyleBackColor = True
        '
        'BtnXLH_chg
        '
        Me.BtnXLH_chg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnXLH_chg.Location = New System.Drawing.Point(0, 62)
        Me.BtnXLH_chg.Name = "BtnXLH_chg"
        Me.BtnXLH_chg.Size = New System.Drawing.Size(88, 30)
        Me.BtnXLH_chg.TabIndex = 2
        Me.BtnXLH_chg.Text = "更改"
        Me.BtnXLH_chg.UseVisualStyleBackColor = True
        '
        'BtnXLH_del
        '
        Me.BtnXLH_del.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnXLH_del.Location = New System.Drawing.Point(0, 92)
        Me.BtnXLH_del.Name = "BtnXLH_del"
        Me.BtnXLH_del.Size = New System.Drawing.Size(88, 30)
        Me.BtnXLH_del.TabIndex = 3
        Me.BtnXLH_del.Text = "删除"
        Me.BtnXLH_del.UseVisualStyleBackColor = True
        '
        'BtnXLH_cls
        '
        Me.BtnXLH_cls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnXLH_cls.Location = New System.Drawing.Point(0, 122)
        Me.BtnXLH_cls.Name = "BtnXLH_cls"
        Me.BtnXLH_cls.Size = New System.Drawing.Size(88, 30)
        Me.BtnXLH_cls.TabIndex = 4
        Me.BtnXLH_cls.Text = "全部删除"
        Me.BtnXLH_cls.UseVisualStyleBackColor = True
        '
        'TabPage_pic
        '
        Me.TabPage_pic.Controls.Add(Me.UC_imglist1)
        Me.TabPage_pic.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_pic.Name = "TabPage_pic"
        Me.TabPage_pic.Size = New System.Drawing.Size(641, 152)
        Me.TabPage_pic.TabIndex = 4
        Me.TabPage_pic.Text = "图片"
        Me.TabPage_pic.UseVisualStyleBackColor = True
        '
        'UC_imglist1
        '
        Me.UC_imglist1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UC_imglist1.Location = New System.Drawing.Point(0, 0)
        Me.UC_imglist1.Max_pic_num = 1
        Me.UC_imglist1.Name = "UC_imglist1"
        Me.UC_imglist1.Only_look_flag = False
        Me.UC_imglist1.Size = New System.Drawing.Size(641, 152)
        Me.UC_imglist1.TabIndex = 1
        '
        'Paninfo
        '
        Me.Paninfo.Controls.Add(Me.Panel15)
        Me.Paninfo.Controls.Add(Me.PanBtn)
        Me.Paninfo.Controls.Add(Me.Panel6)
        Me.Paninfo.Dock = System.Windows.Forms.DockStyle.Right
        Me.Paninfo.Location = New System.Drawing.Point(175, 8)
        Me.Paninfo.MinimumSize = New System.Drawing.Size(649, 549)
        Me.Paninfo.Name = "Paninfo"
        Me.Paninfo.Size = New System.Drawing.Size(649, 574)
        Me.Paninfo.TabIndex = 0
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.TabSP)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(0, 344)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(649, 178)
        Me.Panel15.TabIndex = 2
        '
        'PanBtn
        '
        Me.PanBtn.Controls.Add(Me.BtnAdd)
        Me.PanBtn.Controls.Add(Me.Label27)
        Me.PanBtn.Controls.Add(Me.BtnChg)
        Me.PanBtn.Controls.Add(Me.LbReadme_Zk)
        Me.PanBtn.Controls.Add(Me.BtnDel)
        Me.PanBtn.Controls.Add(Me.BtnCls)
        Me.PanBtn.Controls.Add(Me.BtnHelp)
        Me.PanBtn.Controls.Add(Me.Btnclose)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBtn.Location = New System.Drawing.Point(0, 522)
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.Padding = New System.Windows.Forms.Padding(0, 5, 6, 10)
        Me.PanBtn.Size = New System.Drawing.Size(649, 52)
        Me.PanBtn.TabIndex = 1
        '
        'BtnAdd
        '
        Me.BtnAdd.AutoSize = True
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(238, 5)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(87, 37)
        Me.BtnAdd.TabIndex = 0
        Me.BtnAdd.Text = "&A 保存为新品"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnChg
        '
        Me.BtnChg.AutoSize = True
        Me.BtnChg.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnChg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChg.Location = New System.Drawing.Point(325, 5)
        Me.BtnChg.Name = "BtnChg"
        Me.BtnChg.Size = New System.Drawing.Size(75, 37)
        Me.BtnChg.TabIndex = 1
        Me.BtnChg.Text = "&S 保存更改"
        Me.BtnChg.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.AutoSize = True
        Me.BtnDel.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDel.Location = New System.Drawing.Point(400, 5)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(56, 37)
        Me.BtnDel.TabIndex = 2
        Me.BtnDel.Text = "&D 删除"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnCls
        '
        Me.BtnCls.AutoSize = True
        Me.BtnCls.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnCls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCls.Location = New System.Drawing.Point(456, 5)
        Me.BtnCls.Name = "BtnCls"
        Me.BtnCls.Size = New System.Drawing.Size(75, 37)
        Me.BtnCls.TabIndex = 3
        Me.BtnCls.Text = "&C 清空内容"
        Me.BtnCls.UseVisualStyleBackColor = True
        '
        'BtnHelp
        '
        Me.BtnHelp.AutoSize = True
        Me.BtnHelp.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp.Location = New System.Drawing.Point(531, 5)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(56, 37)
        Me.BtnHelp.TabIndex = 4
        Me.BtnHelp.Text = "&H 帮助"
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(587, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(56, 37)
        Me.Btnclose.TabIndex = 5
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Controls.Add(Me.Panel2)
        Me.Panel6.Controls.Add(Me.Panel4)
        Me.Panel6.Controls.Add(Me.Panel3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(649, 344)
        Me.Panel6.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.设置商品录入窗口的默认值ToolStripMenuItem, Me.ToolStripMenuItem1, Me.Save_xx_ToolStripMenuItem, Me.bh_Add_1_ToolStripMenuItem, Me.ToolStripMenuItem2, Me.光标模式更改零售价方式ToolStripMenuItem, Me.ToolStripMenuItem3, Me.商品编码自动创建规则ToolStripMenuItem, Me.获取最新商品编码依据自动创建规则F8ToolStripMenuItem, Me.ToolStripMenuItem4, Me.F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem, Me.F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(381, 204)
        '
        '设置商品录入窗口的默认值ToolStripMenuItem
        '
        Me.设置商品录入窗口的默认值ToolStripMenuItem.Name = "设置商品录入窗口的默认值ToolStripMenuItem"
        Me.设置商品录入窗口的默认值ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.设置商品录入窗口的默认值ToolStripMenuItem.Text = "设置商品录入窗口的默认值"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(377, 6)
        '
        'Save_xx_ToolStripMenuItem
        '
        Me.Save_xx_ToolStripMenuItem.Name = "Save_xx_ToolStripMenuItem"
        Me.Save_xx_ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.Save_xx_ToolStripMenuItem.Text = "商品保存后，保留界面内容"
        '
        'bh_Add_1_ToolStripMenuItem
        '
        Me.bh_Add_1_ToolStripMenuItem.Name = "bh_Add_1_ToolStripMenuItem"
        Me.bh_Add_1_ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.bh_Add_1_ToolStripMenuItem.Text = "商品保存后，商品编号自动递加1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(377, 6)
        '
        '光标模式更改零售价方式ToolStripMenuItem
        '
        Me.光标模式更改零售价方式ToolStripMenuItem.Name = "光标模式更改零售价方式ToolStripMenuItem"
        Me.光标模式更改零售价方式ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.光标模式更改零售价方式ToolStripMenuItem.Text = "光标模式:更改零售价方式"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(377, 6)
        '
        '商品编码自动创建规则ToolStripMenuItem
        '
        Me.商品编码自动创建规则ToolStripMenuItem.Name = "商品编码自动创建规则ToolStripMenuItem"
        Me.商品编码自动创建规则ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.商品编码自动创建规则ToolStripMenuItem.Text = "商品编码自动创建规则"
        '
        '获取最新商品编码依据自动创建规则F8ToolStripMenuItem
        '
        Me.获取最新商品编码依据自动创建规则F8ToolStripMenuItem.Name = "获取最新商品编码依据自动创建规则F8ToolStripMenuItem"
        Me.获取最新商品编码依据自动创建规则F8ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.获取最新商品编码依据自动创建规则F8ToolStripMenuItem.Text = "F8  获取最新商品编码(依据自动创建规则)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(377, 6)
        '
        'F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem
        '
        Me.F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Name = "F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem"
        Me.F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.F7将商品编号框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Text = "F7  将商品编号框内录入的12位编码,计算出第13位校验码"
        '
        'F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem
        '
        Me.F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Name = "F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem"
        Me.F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.F6将条码框内录入的12位编码计算出第13位校验码ToolStripMenuItem.Text = "F6  将条码框内录入的12位编码,计算出第13位校验码"
        '
        'Timelivdog
        '
        Me.Timelivdog.Enabled = True
        Me.Timelivdog.Interval = 300000
        '
        'ContextMenuStrip_doc_yw_newadd
        '
        Me.ContextMenuStrip_doc_yw_newadd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudoc_yw_newadd_simp, Me.mnudoc_yw_newadd_all})
        Me.ContextMenuStrip_doc_yw_newadd.Name = "ContextMenuStrip_doc_yw_newadd"
        Me.ContextMenuStrip_doc_yw_newadd.Size = New System.Drawing.Size(436, 48)
        '
        'mnudoc_yw_newadd_simp
        '
        Me.mnudoc_yw_newadd_simp.Name = "mnudoc_yw_newadd_simp"
        Me.mnudoc_yw_newadd_simp.Size = New System.Drawing.Size(435, 22)
        Me.mnudoc_yw_newadd_simp.Text = "【简洁方式】：商品新增与数量\单价在同一个窗口录入"
        '
        'mnudoc_yw_newadd_all
        '
        Me.mnudoc_yw_newadd_all.Name = "mnudoc_yw_newadd_all"
        Me.mnudoc_yw_newadd_all.Size = New System.Drawing.Size(435, 22)
        Me.mnudoc_yw_newadd_all.Text = "【完整方式】：先添加商品,再录入数量\单价,可录入商品的所有项目"
        '
        'FrmDOC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(824, 582)
        Me.Controls.Add(Me.PanLeft)
        Me.Controls.Add(Me.Paninfo)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmDOC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品档案"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PanLeft.ResumeLayout(False)
        Me.PanLeft.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGVfzb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSP.ResumeLayout(False)
        Me.TabPage_kc.ResumeLayout(False)
        Me.TabPage_kc.PerformLayout()
        CType(Me.DGVkcsl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_saleset.ResumeLayout(False)
        Me.TabPage_saleset.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.TabPage_fdjgb.ResumeLayout(False)
        CType(Me.DGVStoreNamejg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.TabPage_khjg.ResumeLayout(False)
        CType(Me.DGVkhjg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.TabPage_history_xs.ResumeLayout(False)
        CType(Me.dgvhistory_pf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.TabPage_gysjg.ResumeLayout(False)
        CType(Me.DGVgysjg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.TabPage_history_jh.ResumeLayout(False)
        CType(Me.dgvhistory_jh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.TabPage_hylbzk.ResumeLayout(False)
        CType(Me.DGVhylbzk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.TabPage_spjj.ResumeLayout(False)
        Me.TabPage_XLH.ResumeLayout(False)
        CType(Me.DGVXLH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.TabPage_pic.ResumeLayout(False)
        Me.Paninfo.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.PanBtn.ResumeLayout(False)
        Me.PanBtn.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip_doc_yw_newadd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

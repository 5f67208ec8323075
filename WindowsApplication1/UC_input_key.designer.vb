Partial Class UC_input_key
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Pandj = New System.Windows.Forms.Panel()
        Me.txtdj = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChkDefault_dj = New System.Windows.Forms.CheckBox()
        Me.ChkDefault_bzq = New System.Windows.Forms.CheckBox()
        Me.PanRq = New System.Windows.Forms.Panel()
        Me.DTPdqrq = New System.Windows.Forms.DateTimePicker()
        Me.Txtbzq = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbBzq_dw = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DTPscrq = New System.Windows.Forms.DateTimePicker()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ChkDefault_dqrq = New System.Windows.Forms.CheckBox()
        Me.ChkDefault_scrq = New System.Windows.Forms.CheckBox()
        Me.退货数量超过可退数提醒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.退货数量超过可退数ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.退货数量超过可退数不提醒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line退货数量超过可退数ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.商品备注不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line商品备注ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.商品备注要求录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品备注ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbhjh = New System.Windows.Forms.ComboBox()
        Me.Panbz = New System.Windows.Forms.Panel()
        Me.txtbz = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ChkDefault_bz = New System.Windows.Forms.CheckBox()
        Me.ChkDefault_hjh = New System.Windows.Forms.CheckBox()
        Me.Panbtn = New System.Windows.Forms.Panel()
        Me.btnSet_sp_find = New System.Windows.Forms.Button()
        Me.Btnok = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panhjh = New System.Windows.Forms.Panel()
        Me.btnselecthjh = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ChkDefault_zk = New System.Windows.Forms.CheckBox()
        Me.PanZk = New System.Windows.Forms.Panel()
        Me.txtzk = New System.Windows.Forms.TextBox()
        Me.货架号不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.货架号要求录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.录入相同商品的处理方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.进行提示并选择处理方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新增一行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数量累加在相同商品上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.跳过相同的商品不添加商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.按条件筛选导入商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.定制格式导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.添加新商品档案ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineAddNewspToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.商品录入时的筛选设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line单价取值ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.单价取值ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.零售价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批发价1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批发价2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批发价3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.进货价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最后进货价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.促销价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.按客户信息中设定的定价方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.优先使用记忆的上次进货单价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line折扣ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.折扣ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.折扣要求录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.折扣不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line保质期生产日期到期日期ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.保质期生产日期到期日期ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.日期所有商品都录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.日期只有商品的保质期不为0的才显示录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.日期不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line存放的货架号ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.存放的货架号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line序列号ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.序列号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.序列号要求录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.序列号不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.autoenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbthsl = New System.Windows.Forms.Label()
        Me.Pansp = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Txtsl = New System.Windows.Forms.TextBox()
        Me.TxtSpbh = New System.Windows.Forms.TextBox()
        Me.BtnSelect_spbh = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbslname = New System.Windows.Forms.Label()
        Me.lbspxx = New System.Windows.Forms.Label()
        Me.lbthsl_DispText = New System.Windows.Forms.Label()
        Me.ChkDefault_sl = New System.Windows.Forms.CheckBox()
        Me.PanXLH = New System.Windows.Forms.Panel()
        Me.TxtXLH = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panrow1 = New System.Windows.Forms.Panel()
        Me.Panthsl = New System.Windows.Forms.Panel()
        Me.Panrow2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panrowspxx = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Pandj.SuspendLayout()
        Me.PanRq.SuspendLayout()
        Me.Panbz.SuspendLayout()
        Me.Panbtn.SuspendLayout()
        Me.Panhjh.SuspendLayout()
        Me.PanZk.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Pansp.SuspendLayout()
        Me.PanXLH.SuspendLayout()
        Me.Panrow1.SuspendLayout()
        Me.Panthsl.SuspendLayout()
        Me.Panrow2.SuspendLayout()
        Me.Panrowspxx.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pandj
        '
        Me.Pandj.BackColor = System.Drawing.Color.Transparent
        Me.Pandj.Controls.Add(Me.txtdj)
        Me.Pandj.Controls.Add(Me.Label2)
        Me.Pandj.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pandj.Location = New System.Drawing.Point(463, 0)
        Me.Pandj.Name = "Pandj"
        Me.Pandj.Size = New System.Drawing.Size(121, 36)
        Me.Pandj.TabIndex = 676
        '
        'txtdj
        '
        Me.txtdj.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtdj.Location = New System.Drawing.Point(46, 8)
        Me.txtdj.Name = "txtdj"
        Me.txtdj.Size = New System.Drawing.Size(66, 23)
        Me.txtdj.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 14)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "单价:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkDefault_dj
        '
        Me.ChkDefault_dj.AutoSize = True
        Me.ChkDefault_dj.Location = New System.Drawing.Point(569, 23)
        Me.ChkDefault_dj.Name = "ChkDefault_dj"
        Me.ChkDefault_dj.Size = New System.Drawing.Size(48, 16)
        Me.ChkDefault_dj.TabIndex = 1
        Me.ChkDefault_dj.Text = "锁定"
        Me.ChkDefault_dj.UseVisualStyleBackColor = True
        Me.ChkDefault_dj.Visible = False
        '
        'ChkDefault_bzq
        '
        Me.ChkDefault_bzq.AutoSize = True
        Me.ChkDefault_bzq.Location = New System.Drawing.Point(628, 26)
        Me.ChkDefault_bzq.Name = "ChkDefault_bzq"
        Me.ChkDefault_bzq.Size = New System.Drawing.Size(48, 16)
        Me.ChkDefault_bzq.TabIndex = 2
        Me.ChkDefault_bzq.Text = "锁定"
        Me.ChkDefault_bzq.UseVisualStyleBackColor = True
        Me.ChkDefault_bzq.Visible = False
        '
        'PanRq
        '
        Me.PanRq.BackColor = System.Drawing.Color.Transparent
        Me.PanRq.Controls.Add(Me.DTPdqrq)
        Me.PanRq.Controls.Add(Me.Txtbzq)
        Me.PanRq.Controls.Add(Me.Label4)
        Me.PanRq.Controls.Add(Me.CmbBzq_dw)
        Me.PanRq.Controls.Add(Me.Label3)
        Me.PanRq.Controls.Add(Me.DTPscrq)
        Me.PanRq.Controls.Add(Me.Label33)
        Me.PanRq.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanRq.Location = New System.Drawing.Point(0, 80)
        Me.PanRq.Name = "PanRq"
        Me.PanRq.Size = New System.Drawing.Size(979, 30)
        Me.PanRq.TabIndex = 678
        '
        'DTPdqrq
        '
        Me.DTPdqrq.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DTPdqrq.Location = New System.Drawing.Point(601, 4)
        Me.DTPdqrq.Name = "DTPdqrq"
        Me.DTPdqrq.Size = New System.Drawing.Size(121, 23)
        Me.DTPdqrq.TabIndex = 5
        '
        'Txtbzq
        '
        Me.Txtbzq.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Txtbzq.Location = New System.Drawing.Point(154, 4)
        Me.Txtbzq.Name = "Txtbzq"
        Me.Txtbzq.Size = New System.Drawing.Size(88, 23)
        Me.Txtbzq.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(532, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "到期日期:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CmbBzq_dw
        '
        Me.CmbBzq_dw.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbBzq_dw.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbBzq_dw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBzq_dw.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbBzq_dw.FormattingEnabled = True
        Me.CmbBzq_dw.Items.AddRange(New Object() {"天", "月"})
        Me.CmbBzq_dw.Location = New System.Drawing.Point(248, 6)
        Me.CmbBzq_dw.Name = "CmbBzq_dw"
        Me.CmbBzq_dw.Size = New System.Drawing.Size(54, 22)
        Me.CmbBzq_dw.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(331, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "生产日期:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DTPscrq
        '
        Me.DTPscrq.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DTPscrq.Location = New System.Drawing.Point(401, 4)
        Me.DTPscrq.Name = "DTPscrq"
        Me.DTPscrq.Size = New System.Drawing.Size(121, 23)
        Me.DTPscrq.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label33.Location = New System.Drawing.Point(96, 10)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(56, 14)
        Me.Label33.TabIndex = 71
        Me.Label33.Text = "保质期:"
        '
        'ChkDefault_dqrq
        '
        Me.ChkDefault_dqrq.AutoSize = True
        Me.ChkDefault_dqrq.Location = New System.Drawing.Point(678, 23)
        Me.ChkDefault_dqrq.Name = "ChkDefault_dqrq"
        Me.ChkDefault_dqrq.Size = New System.Drawing.Size(48, 16)
        Me.ChkDefault_dqrq.TabIndex = 6
        Me.ChkDefault_dqrq.Text = "锁定"
        Me.ChkDefault_dqrq.UseVisualStyleBackColor = True
        Me.ChkDefault_dqrq.Visible = False
        '
        'ChkDefault_scrq
        '
        Me.ChkDefault_scrq.AutoSize = True
        Me.ChkDefault_scrq.Location = New System.Drawing.Point(808, 3)
        Me.ChkDefault_scrq.Name = "ChkDefault_scrq"
        Me.ChkDefault_scrq.Size = New System.Drawing.Size(48, 16)
        Me.ChkDefault_scrq.TabIndex = 4
        Me.ChkDefault_scrq.Text = "锁定"
        Me.ChkDefault_scrq.UseVisualStyleBackColor = True
        Me.ChkDefault_scrq.Visible = False
        '
        '退货数量超过可退数提醒ToolStripMenuItem
        '
        Me.退货数量超过可退数提醒ToolStripMenuItem.Name = "退货数量超过可退数提醒ToolStripMenuItem"
        Me.退货数量超过可退数提醒ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.退货数量超过可退数提醒ToolStripMenuItem.Text = "提醒"
        '
        '退货数量超过可退数ToolStripMenuItem
        '
        Me.退货数量超过可退数ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.退货数量超过可退数提醒ToolStripMenuItem, Me.退货数量超过可退数不提醒ToolStripMenuItem})
        Me.退货数量超过可退数ToolStripMenuItem.Name = "退货数量超过可退数ToolStripMenuItem"
        Me.退货数量超过可退数ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.退货数量超过可退数ToolStripMenuItem.Text = "退货数量超过可退数"
        '
        '退货数量超过可退数不提醒ToolStripMenuItem
        '
        Me.退货数量超过可退数不提醒ToolStripMenuItem.Name = "退货数量超过可退数不提醒ToolStripMenuItem"
        Me.退货数量超过可退数不提醒ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.退货数量超过可退数不提醒ToolStripMenuItem.Text = "不提醒"
        '
        'Line退货数量超过可退数ToolStripMenuItem
        '
        Me.Line退货数量超过可退数ToolStripMenuItem.Name = "Line退货数量超过可退数ToolStripMenuItem"
        Me.Line退货数量超过可退数ToolStripMenuItem.Size = New System.Drawing.Size(292, 6)
        '
        '商品备注不录入ToolStripMenuItem
        '
        Me.商品备注不录入ToolStripMenuItem.Name = "商品备注不录入ToolStripMenuItem"
        Me.商品备注不录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.商品备注不录入ToolStripMenuItem.Text = "不录入"
        '
        'Line商品备注ToolStripMenuItem
        '
        Me.Line商品备注ToolStripMenuItem.Name = "Line商品备注ToolStripMenuItem"
        Me.Line商品备注ToolStripMenuItem.Size = New System.Drawing.Size(292, 6)
        '
        '商品备注要求录入ToolStripMenuItem
        '
        Me.商品备注要求录入ToolStripMenuItem.Name = "商品备注要求录入ToolStripMenuItem"
        Me.商品备注要求录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.商品备注要求录入ToolStripMenuItem.Text = "要求录入"
        '
        '商品备注ToolStripMenuItem
        '
        Me.商品备注ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.商品备注要求录入ToolStripMenuItem, Me.商品备注不录入ToolStripMenuItem})
        Me.商品备注ToolStripMenuItem.Name = "商品备注ToolStripMenuItem"
        Me.商品备注ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.商品备注ToolStripMenuItem.Text = "商品备注"
        '
        'cmbhjh
        '
        Me.cmbhjh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbhjh.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmbhjh.FormattingEnabled = True
        Me.cmbhjh.Location = New System.Drawing.Point(61, 3)
        Me.cmbhjh.Name = "cmbhjh"
        Me.cmbhjh.Size = New System.Drawing.Size(126, 22)
        Me.cmbhjh.TabIndex = 0
        '
        'Panbz
        '
        Me.Panbz.BackColor = System.Drawing.Color.Transparent
        Me.Panbz.Controls.Add(Me.txtbz)
        Me.Panbz.Controls.Add(Me.Label7)
        Me.Panbz.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panbz.Location = New System.Drawing.Point(342, 0)
        Me.Panbz.Name = "Panbz"
        Me.Panbz.Size = New System.Drawing.Size(196, 27)
        Me.Panbz.TabIndex = 680
        '
        'txtbz
        '
        Me.txtbz.BackColor = System.Drawing.SystemColors.Window
        Me.txtbz.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtbz.Location = New System.Drawing.Point(58, 2)
        Me.txtbz.Name = "txtbz"
        Me.txtbz.Size = New System.Drawing.Size(121, 23)
        Me.txtbz.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 14)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "备注:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkDefault_bz
        '
        Me.ChkDefault_bz.AutoSize = True
        Me.ChkDefault_bz.Location = New System.Drawing.Point(736, 25)
        Me.ChkDefault_bz.Name = "ChkDefault_bz"
        Me.ChkDefault_bz.Size = New System.Drawing.Size(48, 16)
        Me.ChkDefault_bz.TabIndex = 1
        Me.ChkDefault_bz.Text = "锁定"
        Me.ChkDefault_bz.UseVisualStyleBackColor = True
        Me.ChkDefault_bz.Visible = False
        '
        'ChkDefault_hjh
        '
        Me.ChkDefault_hjh.AutoSize = True
        Me.ChkDefault_hjh.Location = New System.Drawing.Point(866, 2)
        Me.ChkDefault_hjh.Name = "ChkDefault_hjh"
        Me.ChkDefault_hjh.Size = New System.Drawing.Size(48, 16)
        Me.ChkDefault_hjh.TabIndex = 1
        Me.ChkDefault_hjh.Text = "锁定"
        Me.ChkDefault_hjh.UseVisualStyleBackColor = True
        Me.ChkDefault_hjh.Visible = False
        '
        'Panbtn
        '
        Me.Panbtn.BackColor = System.Drawing.Color.Transparent
        Me.Panbtn.Controls.Add(Me.btnSet_sp_find)
        Me.Panbtn.Controls.Add(Me.Btnok)
        Me.Panbtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panbtn.Location = New System.Drawing.Point(705, 0)
        Me.Panbtn.Name = "Panbtn"
        Me.Panbtn.Size = New System.Drawing.Size(90, 36)
        Me.Panbtn.TabIndex = 681
        '
        'btnSet_sp_find
        '
        Me.btnSet_sp_find.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSet_sp_find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSet_sp_find.Location = New System.Drawing.Point(65, 16)
        Me.btnSet_sp_find.Name = "btnSet_sp_find"
        Me.btnSet_sp_find.Size = New System.Drawing.Size(19, 18)
        Me.btnSet_sp_find.TabIndex = 671
        Me.btnSet_sp_find.Text = "▼"
        Me.btnSet_sp_find.UseVisualStyleBackColor = True
        '
        'Btnok
        '
        Me.Btnok.AutoSize = True
        Me.Btnok.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnok.Location = New System.Drawing.Point(6, 2)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(59, 31)
        Me.Btnok.TabIndex = 0
        Me.Btnok.Text = "&A 增加"
        Me.Btnok.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 14)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "货架号:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panhjh
        '
        Me.Panhjh.BackColor = System.Drawing.Color.Transparent
        Me.Panhjh.Controls.Add(Me.btnselecthjh)
        Me.Panhjh.Controls.Add(Me.cmbhjh)
        Me.Panhjh.Controls.Add(Me.Label6)
        Me.Panhjh.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panhjh.Location = New System.Drawing.Point(93, 0)
        Me.Panhjh.Name = "Panhjh"
        Me.Panhjh.Size = New System.Drawing.Size(249, 27)
        Me.Panhjh.TabIndex = 679
        '
        'btnselecthjh
        '
        Me.btnselecthjh.Image = My.Resources.Resources.放大镜
        Me.btnselecthjh.Location = New System.Drawing.Point(188, 4)
        Me.btnselecthjh.Name = "btnselecthjh"
        Me.btnselecthjh.Size = New System.Drawing.Size(23, 21)
        Me.btnselecthjh.TabIndex = 101
        Me.btnselecthjh.TabStop = False
        Me.btnselecthjh.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 14)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "折扣:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkDefault_zk
        '
        Me.ChkDefault_zk.AutoSize = True
        Me.ChkDefault_zk.Location = New System.Drawing.Point(758, 4)
        Me.ChkDefault_zk.Name = "ChkDefault_zk"
        Me.ChkDefault_zk.Size = New System.Drawing.Size(48, 16)
        Me.ChkDefault_zk.TabIndex = 1
        Me.ChkDefault_zk.Text = "锁定"
        Me.ChkDefault_zk.UseVisualStyleBackColor = True
        Me.ChkDefault_zk.Visible = False
        '
        'PanZk
        '
        Me.PanZk.BackColor = System.Drawing.Color.Transparent
        Me.PanZk.Controls.Add(Me.txtzk)
        Me.PanZk.Controls.Add(Me.Label5)
        Me.PanZk.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanZk.Location = New System.Drawing.Point(584, 0)
        Me.PanZk.Name = "PanZk"
        Me.PanZk.Size = New System.Drawing.Size(121, 36)
        Me.PanZk.TabIndex = 677
        '
        'txtzk
        '
        Me.txtzk.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtzk.Location = New System.Drawing.Point(46, 8)
        Me.txtzk.Name = "txtzk"
        Me.txtzk.Size = New System.Drawing.Size(58, 23)
        Me.txtzk.TabIndex = 0
        '
        '货架号不录入ToolStripMenuItem
        '
        Me.货架号不录入ToolStripMenuItem.Name = "货架号不录入ToolStripMenuItem"
        Me.货架号不录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.货架号不录入ToolStripMenuItem.Text = "不录入"
        '
        '货架号要求录入ToolStripMenuItem
        '
        Me.货架号要求录入ToolStripMenuItem.Name = "货架号要求录入ToolStripMenuItem"
        Me.货架号要求录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.货架号要求录入ToolStripMenuItem.Text = "要求录入"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.录入相同商品的处理方式ToolStripMenuItem, Me.ToolStripMenuItem3, Me.导入ToolStripMenuItem, Me.ToolStripMenuItem1, Me.添加新商品档案ToolStripMenuItem, Me.查看商品ToolStripMenuItem, Me.删除商品ToolStripMenuItem, Me.LineAddNewspToolStripMenuItem, Me.商品录入时的筛选设置ToolStripMenuItem, Me.Line单价取值ToolStripMenuItem, Me.单价取值ToolStripMenuItem, Me.Line折扣ToolStripMenuItem, Me.折扣ToolStripMenuItem, Me.Line保质期生产日期到期日期ToolStripMenuItem, Me.保质期生产日期到期日期ToolStripMenuItem, Me.Line存放的货架号ToolStripMenuItem, Me.存放的货架号ToolStripMenuItem, Me.Line退货数量超过可退数ToolStripMenuItem, Me.退货数量超过可退数ToolStripMenuItem, Me.Line商品备注ToolStripMenuItem, Me.商品备注ToolStripMenuItem, Me.Line序列号ToolStripMenuItem, Me.序列号ToolStripMenuItem, Me.autoenterToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(296, 372)
        '
        '录入相同商品的处理方式ToolStripMenuItem
        '
        Me.录入相同商品的处理方式ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.进行提示并选择处理方式ToolStripMenuItem, Me.新增一行ToolStripMenuItem, Me.数量累加在相同商品上ToolStripMenuItem, Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem, Me.跳过相同的商品不添加商品ToolStripMenuItem})
        Me.录入相同商品的处理方式ToolStripMenuItem.Name = "录入相同商品的处理方式ToolStripMenuItem"
        Me.录入相同商品的处理方式ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.录入相同商品的处理方式ToolStripMenuItem.Text = "录入相同商品的处理方式"
        '
        '进行提示并选择处理方式ToolStripMenuItem
        '
        Me.进行提示并选择处理方式ToolStripMenuItem.Name = "进行提示并选择处理方式ToolStripMenuItem"
        Me.进行提示并选择处理方式ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.进行提示并选择处理方式ToolStripMenuItem.Text = "进行提示并选择处理方式"
        '
        '新增一行ToolStripMenuItem
        '
        Me.新增一行ToolStripMenuItem.Name = "新增一行ToolStripMenuItem"
        Me.新增一行ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.新增一行ToolStripMenuItem.Text = "新增一行"
        '
        '数量累加在相同商品上ToolStripMenuItem
        '
        Me.数量累加在相同商品上ToolStripMenuItem.Name = "数量累加在相同商品上ToolStripMenuItem"
        Me.数量累加在相同商品上ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.数量累加在相同商品上ToolStripMenuItem.Text = "数量累加在相同商品上"
        '
        '用新录入的数量覆盖相同商品的数量ToolStripMenuItem
        '
        Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Name = "用新录入的数量覆盖相同商品的数量ToolStripMenuItem"
        Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Text = "用新录入的数量覆盖相同商品的数量"
        '
        '跳过相同的商品不添加商品ToolStripMenuItem
        '
        Me.跳过相同的商品不添加商品ToolStripMenuItem.Name = "跳过相同的商品不添加商品ToolStripMenuItem"
        Me.跳过相同的商品不添加商品ToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.跳过相同的商品不添加商品ToolStripMenuItem.Text = "跳过相同的商品，不添加商品"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(292, 6)
        '
        '导入ToolStripMenuItem
        '
        Me.导入ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.从txt文件导入ToolStripMenuItem, Me.从Excel文件导入ToolStripMenuItem, Me.ToolStripMenuItem2, Me.从进货单导入ToolStripMenuItem, Me.从批发单导入ToolStripMenuItem, Me.从盘点单导入ToolStripMenuItem, Me.从报损单导入ToolStripMenuItem, Me.从报溢单导入ToolStripMenuItem, Me.从转仓单导入ToolStripMenuItem, Me.从调拨单导入ToolStripMenuItem, Me.ToolStripMenuItem4, Me.按条件筛选导入商品ToolStripMenuItem, Me.定制格式导入ToolStripMenuItem})
        Me.导入ToolStripMenuItem.Name = "导入ToolStripMenuItem"
        Me.导入ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.导入ToolStripMenuItem.Text = "导入"
        '
        '从txt文件导入ToolStripMenuItem
        '
        Me.从txt文件导入ToolStripMenuItem.Name = "从txt文件导入ToolStripMenuItem"
        Me.从txt文件导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从txt文件导入ToolStripMenuItem.Text = "从txt文件导入"
        '
        '从Excel文件导入ToolStripMenuItem
        '
        Me.从Excel文件导入ToolStripMenuItem.Name = "从Excel文件导入ToolStripMenuItem"
        Me.从Excel文件导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从Excel文件导入ToolStripMenuItem.Text = "从Excel文件导入"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(181, 6)
        '
        '从进货单导入ToolStripMenuItem
        '
        Me.从进货单导入ToolStripMenuItem.Name = "从进货单导入ToolStripMenuItem"
        Me.从进货单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从进货单导入ToolStripMenuItem.Text = "从进货单导入"
        '
        '从批发单导入ToolStripMenuItem
        '
        Me.从批发单导入ToolStripMenuItem.Name = "从批发单导入ToolStripMenuItem"
        Me.从批发单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从批发单导入ToolStripMenuItem.Text = "从批发单导入"
        '
        '从盘点单导入ToolStripMenuItem
        '
        Me.从盘点单导入ToolStripMenuItem.Name = "从盘点单导入ToolStripMenuItem"
        Me.从盘点单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从盘点单导入ToolStripMenuItem.Text = "从盘点单导入"
        '
        '从报损单导入ToolStripMenuItem
        '
        Me.从报损单导入ToolStripMenuItem.Name = "从报损单导入ToolStripMenuItem"
        Me.从报损单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从报损单导入ToolStripMenuItem.Text = "从报损单导入"
        '
        '从报溢单导入ToolStripMenuItem
        '
        Me.从报溢单导入ToolStripMenuItem.Name = "从报溢单导入ToolStripMenuItem"
        Me.从报溢单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从报溢单导入ToolStripMenuItem.Text = "从报溢单导入"
        '
        '从转仓单导入ToolStripMenuItem
        '
        Me.从转仓单导入ToolStripMenuItem.Name = "从转仓单导入ToolStripMenuItem"
        Me.从转仓单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从转仓单导入ToolStripMenuItem.Text = "从转仓单导入"
        '
        '从调拨单导入ToolStripMenuItem
        '
        Me.从调拨单导入ToolStripMenuItem.Name = "从调拨单导入ToolStripMenuItem"
        Me.从调拨单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从调拨单导入ToolStripMenuItem.Text = "从调拨单导入"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(181, 6)
        '
        '按条件筛选导入商品ToolStripMenuItem
        '
        Me.按条件筛选导入商品ToolStripMenuItem.Name = "按条件筛选导入商品ToolStripMenuItem"
        Me.按条件筛选导入商品ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.按条件筛选导入商品ToolStripMenuItem.Text = "按条件筛选导入商品"
        '
        '定制格式导入ToolStripMenuItem
        '
        Me.定制格式导入ToolStripMenuItem.Name = "定制格式导入ToolStripMenuItem"
        Me.定制格式导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.定制格式导入ToolStripMenuItem.Text = "定制格式导入"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(292, 6)
        '
        '添加新商品档案ToolStripMenuItem
        '
        Me.添加新商品档案ToolStripMenuItem.Name = "添加新商品档案ToolStripMenuItem"
        Me.添加新商品档案ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.添加新商品档案ToolStripMenuItem.Text = "添加新商品档案"
        '
        '查看商品ToolStripMenuItem
        '
        Me.查看商品ToolStripMenuItem.Name = "查看商品ToolStripMenuItem"
        Me.查看商品ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.查看商品ToolStripMenuItem.Text = "查看商品"
        '
        '删除商品ToolStripMenuItem
        '
        Me.删除商品ToolStripMenuItem.Name = "删除商品ToolStripMenuItem"
        Me.删除商品ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.删除商品ToolStripMenuItem.Text = "删除商品"
        '
        'LineAddNewspToolStripMenuItem
        '
        Me.LineAddNewspToolStripMenuItem.Name = "LineAddNewspToolStripMenuItem"
        Me.LineAddNewspToolStripMenuItem.Size = New System.Drawing.Size(292, 6)
        '
        '商品录入时的筛选设置ToolStripMenuItem
        '
        Me.商品录入时的筛选设置ToolStripMenuItem.Name = "商品录入时的筛选设置ToolStripMenuItem"
        Me.商品录入时的筛选设置ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.商品录入时的筛选设置ToolStripMenuItem.Text = "设置商品的筛选条件"
        '
        'Line单价取值ToolStripMenuItem
        '
        Me.Line单价取值ToolStripMenuItem.Name = "Line单价取值ToolStripMenuItem"
        Me.Line单价取值ToolStripMenuItem.Size = New System.Drawing.Size(292, 6)
        '
        '单价取值ToolStripMenuItem
        '
        Me.单价取值ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.零售价ToolStripMenuItem, Me.批发价1ToolStripMenuItem, Me.批发价2ToolStripMenuItem, Me.批发价3ToolStripMenuItem, Me.进货价ToolStripMenuItem, Me.最后进货价ToolStripMenuItem, Me.会员价ToolStripMenuItem, Me.促销价ToolStripMenuItem, Me.按客户信息中设定的定价方式ToolStripMenuItem, Me.优先使用记忆的上次进货单价ToolStripMenuItem})
        Me.单价取值ToolStripMenuItem.Name = "单价取值ToolStripMenuItem"
        Me.单价取值ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.单价取值ToolStripMenuItem.Text = "单价取值"
        '
        '零售价ToolStripMenuItem
        '
        Me.零售价ToolStripMenuItem.Name = "零售价ToolStripMenuItem"
        Me.零售价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.零售价ToolStripMenuItem.Text = "零售价"
        '
        '批发价1ToolStripMenuItem
        '
        Me.批发价1ToolStripMenuItem.Name = "批发价1ToolStripMenuItem"
        Me.批发价1ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.批发价1ToolStripMenuItem.Text = "批发价1"
        '
        '批发价2ToolStripMenuItem
        '
        Me.批发价2ToolStripMenuItem.Name = "批发价2ToolStripMenuItem"
        Me.批发价2ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.批发价2ToolStripMenuItem.Text = "批发价2"
        '
        '批发价3ToolStripMenuItem
        '
        Me.批发价3ToolStripMenuItem.Name = "批发价3ToolStripMenuItem"
        Me.批发价3ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.批发价3ToolStripMenuItem.Text = "批发价3"
        '
        '进货价ToolStripMenuItem
        '
        Me.进货价ToolStripMenuItem.Name = "进货价ToolStripMenuItem"
        Me.进货价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.进货价ToolStripMenuItem.Text = "进货价"
        '
        '最后进货价ToolStripMenuItem
        '
        Me.最后进货价ToolStripMenuItem.Name = "最后进货价ToolStripMenuItem"
        Me.最后进货价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.最后进货价ToolStripMenuItem.Text = "最后进货价"
        '
        '会员价ToolStripMenuItem
        '
        Me.会员价ToolStripMenuItem.Name = "会员价ToolStripMenuItem"
        Me.会员价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.会员价ToolStripMenuItem.Text = "会员价"
        '
        '促销价ToolStripMenuItem
        '
        Me.促销价ToolStripMenuItem.Name = "促销价ToolStripMenuItem"
        Me.促销价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.促销价ToolStripMenuItem.Text = "促销价"
        '
        '按客户信息中设定的定价方式ToolStripMenuItem
        '
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Name = "按客户信息中设定的定价方式ToolStripMenuItem"
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Text = "按客户信息中设定的定价方式"
        '
        '优先使用记忆的上次进货单价ToolStripMenuItem
        '
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Name = "优先使用记忆的上次进货单价ToolStripMenuItem"
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Text = "优先使用记忆的上次进货单价"
        '
        'Line折扣ToolStripMenuItem
        '
        Me.Line折扣ToolStripMenuItem.Name = "Line折扣ToolStripMenuItem"
        Me.Line折扣ToolStripMenuItem.Size = New System.Drawing.Size(292, 6)
        '
        '折扣ToolStripMenuItem
        '
        Me.折扣ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.折扣要求录入ToolStripMenuItem, Me.折扣不录入ToolStripMenuItem})
        Me.折扣ToolStripMenuItem.Name = "折扣ToolStripMenuItem"
        Me.折扣ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.折扣ToolStripMenuItem.Text = "折扣"
        '
        '折扣要求录入ToolStripMenuItem
        '
        Me.折扣要求录入ToolStripMenuItem.Name = "折扣要求录入ToolStripMenuItem"
        Me.折扣要求录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.折扣要求录入ToolStripMenuItem.Text = "要求录入"
        '
        '折扣不录入ToolStripMenuItem
        '
        Me.折扣不录入ToolStripMenuItem.Name = "折扣不录入ToolStripMenuItem"
        Me.折扣不录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.折扣不录入ToolStripMenuItem.Text = "不录入"
        '
        'Line保质期生产日期到期日期ToolStripMenuItem
        '
        Me.Line保质期生产日期到期日期ToolStripMenuItem.Name = "Line保质期生产日期到期日期ToolStripMenuItem"
        Me.Line保质期生产日期到期日期ToolStripMenuItem.Size = New System.Drawing.Size(292, 6)
        '
        '保质期生产日期到期日期ToolStripMenuItem
        '
        Me.保质期生产日期到期日期ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.日期所有商品都录入ToolStripMenuItem, Me.日期只有商品的保质期不为0的才显示录入ToolStripMenuItem, Me.日期不录入ToolStripMenuItem})
        Me.保质期生产日期到期日期ToolStripMenuItem.Name = "保质期生产日期到期日期ToolStripMenuItem"
        Me.保质期生产日期到期日期ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.保质期生产日期到期日期ToolStripMenuItem.Text = "保质期、生产日期、到期日期"
        '
        '日期所有商品都录入ToolStripMenuItem
        '
        Me.日期所有商品都录入ToolStripMenuItem.Name = "日期所有商品都录入ToolStripMenuItem"
        Me.日期所有商品都录入ToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.日期所有商品都录入ToolStripMenuItem.Text = "所有商品都录入"
        '
        '日期只有商品的保质期不为0的才显示录入ToolStripMenuItem
        '
        Me.日期只有商品的保质期不为0的才显示录入ToolStripMenuItem.Name = "日期只有商品的保质期不为0的才显示录入ToolStripMenuItem"
        Me.日期只有商品的保质期不为0的才显示录入ToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.日期只有商品的保质期不为0的才显示录入ToolStripMenuItem.Text = "只有商品的保质期不为0的才显示录入"
        '
        '日期不录入ToolStripMenuItem
        '
        Me.日期不录入ToolStripMenuItem.Name = "日期不录入ToolStripMenuItem"
        Me.日期不录入ToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.日期不录入ToolStripMenuItem.Text = "不录入"
        '
        'Line存放的货架号ToolStripMenuItem
        '
        Me.Line存放的货架号ToolStripMenuItem.Name = "Line存放的货架号ToolStripMenuItem"
        Me.Line存放的货架号ToolStripMenuItem.Size = New System.Drawing.Size(292, 6)
        '
        '存放的货架号ToolStripMenuItem
        '
        Me.存放的货架号ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.货架号要求录入ToolStripMenuItem, Me.货架号不录入ToolStripMenuItem})
        Me.存放的货架号ToolStripMenuItem.Name = "存放的货架号ToolStripMenuItem"
        Me.存放的货架号ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.存放的货架号ToolStripMenuItem.Text = "存放的货架号"
        '
        'Line序列号ToolStripMenuItem
        '
        Me.Line序列号ToolStripMenuItem.Name = "Line序列号ToolStripMenuItem"
        Me.Line序列号ToolStripMenuItem.Size = New System.Drawing.Size(292, 6)
        '
        '序列号ToolStripMenuItem
        '
        Me.序列号ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.序列号要求录入ToolStripMenuItem, Me.序列号不录入ToolStripMenuItem})
        Me.序列号ToolStripMenuItem.Name = "序列号ToolStripMenuItem"
        Me.序列号ToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.序列号ToolStripMenuItem.Text = "序列号"
        '
        '序列号要求录入ToolStripMenuItem
        '
        Me.序列号要求录入ToolStripMenuItem.Name = "序列号要求录入ToolStripMenuItem"
        Me.序列号要求录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.序列号要求录入ToolStripMenuItem.Text = "要求录入"
        '
        '序列号不录入ToolStripMenuItem
        '
        Me.序列号不录入ToolStripMenuItem.Name = "序列号不录入ToolStripMenuItem"
        Me.序列号不录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.序列号不录入ToolStripMenuItem.Text = "不录入"
        '
        'autoenterToolStripMenuItem
        '
        Me.autoenterToolStripMenuItem.Name = "autoenterToolStripMenuItem"
        Me.autoenterToolStripMenuItem.Size = New System.Drawing.Size(295, 22)
        Me.autoenterToolStripMenuItem.Text = "单价折扣回车自动增加,无需点击增加按钮"
        '
        'lbthsl
        '
        Me.lbthsl.AutoSize = True
        Me.lbthsl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbthsl.Location = New System.Drawing.Point(125, 26)
        Me.lbthsl.Name = "lbthsl"
        Me.lbthsl.Size = New System.Drawing.Size(41, 12)
        Me.lbthsl.TabIndex = 19
        Me.lbthsl.Text = "Label7"
        Me.lbthsl.Visible = False
        '
        'Pansp
        '
        Me.Pansp.BackColor = System.Drawing.Color.Transparent
        Me.Pansp.Controls.Add(Me.Button2)
        Me.Pansp.Controls.Add(Me.Button1)
        Me.Pansp.Controls.Add(Me.Txtsl)
        Me.Pansp.Controls.Add(Me.TxtSpbh)
        Me.Pansp.Controls.Add(Me.BtnSelect_spbh)
        Me.Pansp.Controls.Add(Me.Label11)
        Me.Pansp.Controls.Add(Me.lbslname)
        Me.Pansp.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pansp.Location = New System.Drawing.Point(0, 0)
        Me.Pansp.Name = "Pansp"
        Me.Pansp.Size = New System.Drawing.Size(463, 36)
        Me.Pansp.TabIndex = 675
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(650, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(19, 18)
        Me.Button2.TabIndex = 671
        Me.Button2.Text = "▼"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(593, -1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 31)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&A 增加"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Txtsl
        '
        Me.Txtsl.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Txtsl.Location = New System.Drawing.Point(401, 8)
        Me.Txtsl.Name = "Txtsl"
        Me.Txtsl.Size = New System.Drawing.Size(55, 23)
        Me.Txtsl.TabIndex = 2
        '
        'TxtSpbh
        '
        Me.TxtSpbh.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpbh.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSpbh.Location = New System.Drawing.Point(159, 8)
        Me.TxtSpbh.Name = "TxtSpbh"
        Me.TxtSpbh.Size = New System.Drawing.Size(121, 23)
        Me.TxtSpbh.TabIndex = 0
        '
        'BtnSelect_spbh
        '
        Me.BtnSelect_spbh.AutoSize = True
        Me.BtnSelect_spbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_spbh.Location = New System.Drawing.Point(281, 8)
        Me.BtnSelect_spbh.Name = "BtnSelect_spbh"
        Me.BtnSelect_spbh.Size = New System.Drawing.Size(45, 22)
        Me.BtnSelect_spbh.TabIndex = 1
        Me.BtnSelect_spbh.Text = "   F3"
        Me.BtnSelect_spbh.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(153, 14)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "编号\条码\品名(F1):"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbslname
        '
        Me.lbslname.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbslname.Location = New System.Drawing.Point(331, 14)
        Me.lbslname.Name = "lbslname"
        Me.lbslname.Size = New System.Drawing.Size(65, 14)
        Me.lbslname.TabIndex = 15
        Me.lbslname.Text = "盘点数量:"
        Me.lbslname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbspxx
        '
        Me.lbspxx.AutoSize = True
        Me.lbspxx.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbspxx.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbspxx.ForeColor = System.Drawing.Color.Blue
        Me.lbspxx.Location = New System.Drawing.Point(151, 0)
        Me.lbspxx.Name = "lbspxx"
        Me.lbspxx.Size = New System.Drawing.Size(70, 14)
        Me.lbspxx.TabIndex = 16
        Me.lbspxx.Text = "盘点数量:"
        Me.lbspxx.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbthsl_DispText
        '
        Me.lbthsl_DispText.AutoSize = True
        Me.lbthsl_DispText.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbthsl_DispText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbthsl_DispText.Location = New System.Drawing.Point(6, 13)
        Me.lbthsl_DispText.Name = "lbthsl_DispText"
        Me.lbthsl_DispText.Size = New System.Drawing.Size(161, 14)
        Me.lbthsl_DispText.TabIndex = 18
        Me.lbthsl_DispText.Text = "Label7jjj ddddddddddss"
        Me.lbthsl_DispText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkDefault_sl
        '
        Me.ChkDefault_sl.AutoSize = True
        Me.ChkDefault_sl.Location = New System.Drawing.Point(699, 2)
        Me.ChkDefault_sl.Name = "ChkDefault_sl"
        Me.ChkDefault_sl.Size = New System.Drawing.Size(48, 16)
        Me.ChkDefault_sl.TabIndex = 3
        Me.ChkDefault_sl.Text = "锁定"
        Me.ChkDefault_sl.UseVisualStyleBackColor = True
        Me.ChkDefault_sl.Visible = False
        '
        'PanXLH
        '
        Me.PanXLH.BackColor = System.Drawing.Color.Transparent
        Me.PanXLH.Controls.Add(Me.TxtXLH)
        Me.PanXLH.Controls.Add(Me.Label1)
        Me.PanXLH.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanXLH.Location = New System.Drawing.Point(538, 0)
        Me.PanXLH.Name = "PanXLH"
        Me.PanXLH.Size = New System.Drawing.Size(199, 27)
        Me.PanXLH.TabIndex = 682
        '
        'TxtXLH
        '
        Me.TxtXLH.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtXLH.Location = New System.Drawing.Point(62, 2)
        Me.TxtXLH.Name = "TxtXLH"
        Me.TxtXLH.Size = New System.Drawing.Size(121, 23)
        Me.TxtXLH.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 14)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "序列号:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panrow1
        '
        Me.Panrow1.BackColor = System.Drawing.Color.Transparent
        Me.Panrow1.Controls.Add(Me.Panthsl)
        Me.Panrow1.Controls.Add(Me.Panbtn)
        Me.Panrow1.Controls.Add(Me.PanZk)
        Me.Panrow1.Controls.Add(Me.Pandj)
        Me.Panrow1.Controls.Add(Me.Pansp)
        Me.Panrow1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panrow1.Location = New System.Drawing.Point(0, 0)
        Me.Panrow1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panrow1.Name = "Panrow1"
        Me.Panrow1.Size = New System.Drawing.Size(979, 36)
        Me.Panrow1.TabIndex = 684
        '
        'Panthsl
        '
        Me.Panthsl.BackColor = System.Drawing.Color.Transparent
        Me.Panthsl.Controls.Add(Me.lbthsl_DispText)
        Me.Panthsl.Controls.Add(Me.lbthsl)
        Me.Panthsl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panthsl.Location = New System.Drawing.Point(795, 0)
        Me.Panthsl.Name = "Panthsl"
        Me.Panthsl.Size = New System.Drawing.Size(184, 36)
        Me.Panthsl.TabIndex = 682
        '
        'Panrow2
        '
        Me.Panrow2.BackColor = System.Drawing.Color.Transparent
        Me.Panrow2.Controls.Add(Me.ChkDefault_sl)
        Me.Panrow2.Controls.Add(Me.ChkDefault_dj)
        Me.Panrow2.Controls.Add(Me.ChkDefault_zk)
        Me.Panrow2.Controls.Add(Me.ChkDefault_bzq)
        Me.Panrow2.Controls.Add(Me.ChkDefault_bz)
        Me.Panrow2.Controls.Add(Me.ChkDefault_dqrq)
        Me.Panrow2.Controls.Add(Me.ChkDefault_hjh)
        Me.Panrow2.Controls.Add(Me.ChkDefault_scrq)
        Me.Panrow2.Controls.Add(Me.PanXLH)
        Me.Panrow2.Controls.Add(Me.Panbz)
        Me.Panrow2.Controls.Add(Me.Panhjh)
        Me.Panrow2.Controls.Add(Me.Panel1)
        Me.Panrow2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panrow2.Location = New System.Drawing.Point(0, 53)
        Me.Panrow2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panrow2.Name = "Panrow2"
        Me.Panrow2.Size = New System.Drawing.Size(979, 27)
        Me.Panrow2.TabIndex = 685
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(93, 27)
        Me.Panel1.TabIndex = 683
        '
        'Panrowspxx
        '
        Me.Panrowspxx.BackColor = System.Drawing.Color.Transparent
        Me.Panrowspxx.Controls.Add(Me.lbspxx)
        Me.Panrowspxx.Controls.Add(Me.Panel5)
        Me.Panrowspxx.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panrowspxx.Location = New System.Drawing.Point(0, 36)
        Me.Panrowspxx.Margin = New System.Windows.Forms.Padding(2)
        Me.Panrowspxx.Name = "Panrowspxx"
        Me.Panrowspxx.Size = New System.Drawing.Size(979, 17)
        Me.Panrowspxx.TabIndex = 686
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(151, 17)
        Me.Panel5.TabIndex = 0
        '
        'UC_input_key
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.PanRq)
        Me.Controls.Add(Me.Panrow2)
        Me.Controls.Add(Me.Panrowspxx)
        Me.Controls.Add(Me.Panrow1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "UC_input_key"
        Me.Size = New System.Drawing.Size(979, 150)
        Me.Pandj.ResumeLayout(False)
        Me.Pandj.PerformLayout()
        Me.PanRq.ResumeLayout(False)
        Me.PanRq.PerformLayout()
        Me.Panbz.ResumeLayout(False)
        Me.Panbz.PerformLayout()
        Me.Panbtn.ResumeLayout(False)
        Me.Panbtn.PerformLayout()
        Me.Panhjh.ResumeLayout(False)
        Me.Panhjh.PerformLayout()
        Me.PanZk.ResumeLayout(False)
        Me.PanZk.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Pansp.ResumeLayout(False)
        Me.Pansp.PerformLayout()
        Me.PanXLH.ResumeLayout(False)
        Me.PanXLH.PerformLayout()
        Me.Panrow1.ResumeLayout(False)
        Me.Panthsl.ResumeLayout(False)
        Me.Panthsl.PerformLayout()
        Me.Panrow2.ResumeLayout(False)
        Me.Panrow2.PerformLayout()
        Me.Panrowspxx.ResumeLayout(False)
        Me.Panrowspxx.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

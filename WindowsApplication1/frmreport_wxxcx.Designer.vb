<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_wxxcx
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
        Me.btndel = New System.Windows.Forms.Button()
        Me.btnlookdj = New System.Windows.Forms.Button()
        Me.btncreat = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkTX_Dsh_auto_refert = New System.Windows.Forms.CheckBox()
        Me.nudTX_Dsh_auto_refert_minute = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnhelp = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.btnset = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.btncls = New System.Windows.Forms.Button()
        Me.btndjhb = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pandgvkh = New System.Windows.Forms.Panel()
        Me.btnkh_find = New System.Windows.Forms.Button()
        Me.Uc_kh1 = New WindowsApplication1.Uc_kh()
        Me.lbdgvkh = New System.Windows.Forms.Label()
        Me.DGVkh = New System.Windows.Forms.DataGridView()
        Me.pandgv = New System.Windows.Forms.Panel()
        Me.lbdgv = New System.Windows.Forms.Label()
        Me.Timer_dsh = New System.Windows.Forms.Timer(Me.components)
        Me.chkhide_no_look_curr_storename_dj_hide = New System.Windows.Forms.CheckBox()
        Me.Panmain.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nudTX_Dsh_auto_refert_minute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_btn.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pandgvkh.SuspendLayout()
        CType(Me.DGVkh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pandgv.SuspendLayout()
        Me.SuspendLayout()
        '
        'btndel
        '
        Me.btndel.AutoSize = True
        Me.btndel.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndel.Location = New System.Drawing.Point(376, 5)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(81, 40)
        Me.btndel.TabIndex = 4
        Me.btndel.Text = "&D 删除单据"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnlookdj
        '
        Me.btnlookdj.AutoSize = True
        Me.btnlookdj.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnlookdj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlookdj.Location = New System.Drawing.Point(295, 5)
        Me.btnlookdj.Name = "btnlookdj"
        Me.btnlookdj.Size = New System.Drawing.Size(81, 40)
        Me.btnlookdj.TabIndex = 3
        Me.btnlookdj.Text = "&L 查看单据"
        Me.btnlookdj.UseVisualStyleBackColor = True
        '
        'btncreat
        '
        Me.btncreat.AutoSize = True
        Me.btncreat.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncreat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncreat.Location = New System.Drawing.Point(79, 5)
        Me.btncreat.Name = "btncreat"
        Me.btncreat.Size = New System.Drawing.Size(135, 40)
        Me.btncreat.TabIndex = 1
        Me.btncreat.Text = "&S 填写并生成正式单据"
        Me.btncreat.UseVisualStyleBackColor = True
        '
        'BtnFind
        '
        Me.BtnFind.AutoSize = True
        Me.BtnFind.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind.Location = New System.Drawing.Point(4, 5)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(75, 40)
        Me.BtnFind.TabIndex = 0
        Me.BtnFind.Text = "&F 刷新"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1311, 40)
        Me.Panmain.TabIndex = 2
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(10, 10)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(178, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "微信--商家小程序"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(49, 15)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(473, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "微信小程序名称：【晨星助手】，与晨星软件无缝对接，可以查询报表、录入业务单据。"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.chkTX_Dsh_auto_refert)
        Me.Panel3.Controls.Add(Me.nudTX_Dsh_auto_refert_minute)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 402)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1311, 170)
        Me.Panel3.TabIndex = 4
        '
        'chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy
        '
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.AutoSize = True
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Checked = True
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.ForeColor = System.Drawing.Color.Black
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Location = New System.Drawing.Point(1074, 33)
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Margin = New System.Windows.Forms.Padding(2)
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Name = "chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy"
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Size = New System.Drawing.Size(228, 16)
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.TabIndex = 14
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Text = "批发销售单 ： 制单人也同时是业务员"
        Me.chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(49, 98)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(809, 12)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "4、供应商： 可以指定每个供应商登录帐号、密码，仅可以查看【商品档案】-【供应商】项目=此供应商名称的商品，并可以查看库存、最后进货时间。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(49, 79)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(881, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "3、客户： 可以指定每个客户登录帐号、密码，查看购物历史、自助下单、并提交单据到商家，商家可以读取并处理生成正式单据。（可以指定能选取下单的商品）。"
        '
        'chkTX_Dsh_auto_refert
        '
        Me.chkTX_Dsh_auto_refert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTX_Dsh_auto_refert.AutoSize = True
        Me.chkTX_Dsh_auto_refert.Checked = True
        Me.chkTX_Dsh_auto_refert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTX_Dsh_auto_refert.ForeColor = System.Drawing.Color.Black
        Me.chkTX_Dsh_auto_refert.Location = New System.Drawing.Point(1074, 9)
        Me.chkTX_Dsh_auto_refert.Margin = New System.Windows.Forms.Padding(2)
        Me.chkTX_Dsh_auto_refert.Name = "chkTX_Dsh_auto_refert"
        Me.chkTX_Dsh_auto_refert.Size = New System.Drawing.Size(162, 16)
        Me.chkTX_Dsh_auto_refert.TabIndex = 12
        Me.chkTX_Dsh_auto_refert.Text = "自动刷新，间隔（分钟）:"
        Me.chkTX_Dsh_auto_refert.UseVisualStyleBackColor = True
        '
        'nudTX_Dsh_auto_refert_minute
        '
        Me.nudTX_Dsh_auto_refert_minute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTX_Dsh_auto_refert_minute.Location = New System.Drawing.Point(1237, 6)
        Me.nudTX_Dsh_auto_refert_minute.Margin = New System.Windows.Forms.Padding(2)
        Me.nudTX_Dsh_auto_refert_minute.Name = "nudTX_Dsh_auto_refert_minute"
        Me.nudTX_Dsh_auto_refert_minute.Size = New System.Drawing.Size(48, 21)
        Me.nudTX_Dsh_auto_refert_minute.TabIndex = 13
        Me.nudTX_Dsh_auto_refert_minute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTX_Dsh_auto_refert_minute.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(49, 60)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(893, 12)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "2、会员： 可以设置指定类型的会员登录，查看会员信息，更改会员资料（生日、密码、姓名。。。），查看积分、余额、购物明细。此些操作可以通过设置是否允许。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(49, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(923, 12)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "1、员工： 登录小程序，可以查看报表、统计分析、并可以录入业务单据（批销、进货、盘点）、新增客户、商品、调整价格。。。 ，此些操作都可以通过员工权限进行设置"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(11, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "说明:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(40, 127)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(761, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "表格中的单据记录都在微信小程序中提交的,需要先选择表格中的单据,并点击【填写并生成正式单据】功能转换为正式单据才会影响库存与金额"
        '
        'btnhelp
        '
        Me.btnhelp.AutoSize = True
        Me.btnhelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnhelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp.Location = New System.Drawing.Point(631, 5)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(95, 40)
        Me.btnhelp.TabIndex = 8
        Me.btnhelp.Text = "查看使用说明"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnclose)
        Me.Panel2.Controls.Add(Me.btnset)
        Me.Panel2.Controls.Add(Me.BtnDgvSet)
        Me.Panel2.Controls.Add(Me.btnhelp)
        Me.Panel2.Controls.Add(Me.BtnPrn)
        Me.Panel2.Controls.Add(Me.btncls)
        Me.Panel2.Controls.Add(Me.btndel)
        Me.Panel2.Controls.Add(Me.btnlookdj)
        Me.Panel2.Controls.Add(Me.btndjhb)
        Me.Panel2.Controls.Add(Me.btncreat)
        Me.Panel2.Controls.Add(Me.BtnFind)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Size = New System.Drawing.Size(1118, 50)
        Me.Panel2.TabIndex = 0
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(894, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(75, 40)
        Me.Btnclose.TabIndex = 9
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'btnset
        '
        Me.btnset.AutoSize = True
        Me.btnset.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnset.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnset.Location = New System.Drawing.Point(801, 5)
        Me.btnset.Name = "btnset"
        Me.btnset.Size = New System.Drawing.Size(93, 40)
        Me.btnset.TabIndex = 10
        Me.btnset.Text = "设置登陆帐号"
        Me.btnset.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(726, 5)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(75, 40)
        Me.BtnDgvSet.TabIndex = 7
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(544, 5)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(87, 40)
        Me.BtnPrn.TabIndex = 6
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'btncls
        '
        Me.btncls.AutoSize = True
        Me.btncls.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncls.Location = New System.Drawing.Point(457, 5)
        Me.btncls.Name = "btncls"
        Me.btncls.Size = New System.Drawing.Size(87, 40)
        Me.btncls.TabIndex = 5
        Me.btncls.Text = "删除所有单据"
        Me.btncls.UseVisualStyleBackColor = True
        '
        'btndjhb
        '
        Me.btndjhb.AutoSize = True
        Me.btndjhb.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndjhb.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndjhb.Location = New System.Drawing.Point(214, 5)
        Me.btndjhb.Name = "btndjhb"
        Me.btndjhb.Size = New System.Drawing.Size(81, 40)
        Me.btndjhb.TabIndex = 2
        Me.btndjhb.Text = "&M 单据合并"
        Me.btndjhb.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowDrop = True
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(10, 35)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(679, 265)
        Me.DGV.TabIndex = 0
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.DarkGray
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel2)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 40)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(1311, 54)
        Me.Pan_btn.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.pandgvkh)
        Me.Panel4.Controls.Add(Me.pandgv)
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Controls.Add(Me.Pan_btn)
        Me.Panel4.Controls.Add(Me.Panmain)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1311, 572)
        Me.Panel4.TabIndex = 31
        '
        'pandgvkh
        '
        Me.pandgvkh.BackColor = System.Drawing.Color.LightGray
        Me.pandgvkh.Controls.Add(Me.btnkh_find)
        Me.pandgvkh.Controls.Add(Me.Uc_kh1)
        Me.pandgvkh.Controls.Add(Me.lbdgvkh)
        Me.pandgvkh.Controls.Add(Me.DGVkh)
        Me.pandgvkh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pandgvkh.Location = New System.Drawing.Point(695, 94)
        Me.pandgvkh.Name = "pandgvkh"
        Me.pandgvkh.Size = New System.Drawing.Size(616, 308)
        Me.pandgvkh.TabIndex = 18
        '
        'btnkh_find
        '
        Me.btnkh_find.Location = New System.Drawing.Point(556, 8)
        Me.btnkh_find.Name = "btnkh_find"
        Me.btnkh_find.Size = New System.Drawing.Size(46, 21)
        Me.btnkh_find.TabIndex = 18
        Me.btnkh_find.Text = "刷新"
        Me.btnkh_find.UseVisualStyleBackColor = True
        '
        'Uc_kh1
        '
        Me.Uc_kh1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_kh1.Location = New System.Drawing.Point(175, 7)
        Me.Uc_kh1.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_kh1.Name = "Uc_kh1"
        Me.Uc_kh1.Size = New System.Drawing.Size(375, 23)
        Me.Uc_kh1.TabIndex = 17
        '
        'lbdgvkh
        '
        Me.lbdgvkh.AutoSize = True
        Me.lbdgvkh.Location = New System.Drawing.Point(4, 12)
        Me.lbdgvkh.Name = "lbdgvkh"
        Me.lbdgvkh.Size = New System.Drawing.Size(137, 12)
        Me.lbdgvkh.TabIndex = 16
        Me.lbdgvkh.Text = "客户自助下单待处理单据"
        '
        'DGVkh
        '
        Me.DGVkh.AllowDrop = True
        Me.DGVkh.AllowUserToAddRows = False
        Me.DGVkh.AllowUserToDeleteRows = False
        Me.DGVkh.AllowUserToOrderColumns = True
        Me.DGVkh.AllowUserToResizeRows = False
        Me.DGVkh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVkh.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DGVkh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVkh.Location = New System.Drawing.Point(6, 35)
        Me.DGVkh.Name = "DGVkh"
        Me.DGVkh.ReadOnly = True
        Me.DGVkh.RowTemplate.Height = 23
        Me.DGVkh.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVkh.Size = New System.Drawing.Size(598, 265)
        Me.DGVkh.TabIndex = 15
        '
        'pandgv
        '
        Me.pandgv.BackColor = System.Drawing.Color.LightGray
        Me.pandgv.Controls.Add(Me.chkhide_no_look_curr_storename_dj_hide)
        Me.pandgv.Controls.Add(Me.lbdgv)
        Me.pandgv.Controls.Add(Me.DGV)
        Me.pandgv.Dock = System.Windows.Forms.DockStyle.Left
        Me.pandgv.Location = New System.Drawing.Point(0, 94)
        Me.pandgv.Name = "pandgv"
        Me.pandgv.Size = New System.Drawing.Size(695, 308)
        Me.pandgv.TabIndex = 17
        '
        'lbdgv
        '
        Me.lbdgv.AutoSize = True
        Me.lbdgv.Location = New System.Drawing.Point(12, 12)
        Me.lbdgv.Name = "lbdgv"
        Me.lbdgv.Size = New System.Drawing.Size(113, 12)
        Me.lbdgv.TabIndex = 7
        Me.lbdgv.Text = "员工下单待处理单据"
        '
        'Timer_dsh
        '
        '
        'chkhide_no_look_curr_storename_dj_hide
        '
        Me.chkhide_no_look_curr_storename_dj_hide.AutoSize = True
        Me.chkhide_no_look_curr_storename_dj_hide.Location = New System.Drawing.Point(219, 12)
        Me.chkhide_no_look_curr_storename_dj_hide.Name = "chkhide_no_look_curr_storename_dj_hide"
        Me.chkhide_no_look_curr_storename_dj_hide.Size = New System.Drawing.Size(474, 16)
        Me.chkhide_no_look_curr_storename_dj_hide.TabIndex = 9
        Me.chkhide_no_look_curr_storename_dj_hide.Text = "将没有查看【"" & OC_Curr_StoreName & ""】门店权限的传入账号上传的单据隐藏不显示"
        Me.chkhide_no_look_curr_storename_dj_hide.UseVisualStyleBackColor = True
        '
        'frmreport_wxxcx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1311, 572)
        Me.Controls.Add(Me.Panel4)
        Me.Name = "frmreport_wxxcx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "微信--商家小程序"
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nudTX_Dsh_auto_refert_minute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.pandgvkh.ResumeLayout(False)
        Me.pandgvkh.PerformLayout()
        CType(Me.DGVkh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pandgv.ResumeLayout(False)
        Me.pandgv.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnlookdj As System.Windows.Forms.Button
    Friend WithEvents btncreat As System.Windows.Forms.Button
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnhelp As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents btncls As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents nudTX_Dsh_auto_refert_minute As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkTX_Dsh_auto_refert As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Timer_dsh As System.Windows.Forms.Timer
    Friend WithEvents btndjhb As System.Windows.Forms.Button
    Friend WithEvents chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbdgv As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbdgvkh As System.Windows.Forms.Label
    Friend WithEvents DGVkh As System.Windows.Forms.DataGridView
    Friend WithEvents pandgvkh As System.Windows.Forms.Panel
    Friend WithEvents pandgv As System.Windows.Forms.Panel
    Friend WithEvents btnset As System.Windows.Forms.Button
    Friend WithEvents btnkh_find As Button
    Friend WithEvents Uc_kh1 As Uc_kh
    Friend WithEvents chkhide_no_look_curr_storename_dj_hide As CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmwxxcx_khgys_list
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
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnhy = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnhelp5 = New System.Windows.Forms.Button()
        Me.btnprn = New System.Windows.Forms.Button()
        Me.btndel = New System.Windows.Forms.Button()
        Me.btnchg = New System.Windows.Forms.Button()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.btnfind = New System.Windows.Forms.Button()
        Me.txtval0 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtval5 = New System.Windows.Forms.TextBox()
        Me.txttile5 = New System.Windows.Forms.TextBox()
        Me.txtval4 = New System.Windows.Forms.TextBox()
        Me.txttile4 = New System.Windows.Forms.TextBox()
        Me.txtval3 = New System.Windows.Forms.TextBox()
        Me.txttile3 = New System.Windows.Forms.TextBox()
        Me.txtval2 = New System.Windows.Forms.TextBox()
        Me.txttile2 = New System.Windows.Forms.TextBox()
        Me.txtval1 = New System.Windows.Forms.TextBox()
        Me.txttile1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnsave_sjxx = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optkhenter_kcsl_nozero = New System.Windows.Forms.RadioButton()
        Me.optkhenter_kcsl_all = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtval10 = New System.Windows.Forms.TextBox()
        Me.txttile10 = New System.Windows.Forms.TextBox()
        Me.txtval9 = New System.Windows.Forms.TextBox()
        Me.txttile9 = New System.Windows.Forms.TextBox()
        Me.txttile6 = New System.Windows.Forms.TextBox()
        Me.txtval8 = New System.Windows.Forms.TextBox()
        Me.txtval6 = New System.Windows.Forms.TextBox()
        Me.txttile8 = New System.Windows.Forms.TextBox()
        Me.txttile7 = New System.Windows.Forms.TextBox()
        Me.txtval7 = New System.Windows.Forms.TextBox()
        Me.btnhelp1 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnhelp3 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optgys = New System.Windows.Forms.RadioButton()
        Me.optkh = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Uc_Gys1 = New WindowsApplication1.Uc_Gys()
        Me.Uc_kh1 = New WindowsApplication1.Uc_kh()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage_yg = New System.Windows.Forms.TabPage()
        Me.btnhelp6 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnygxx = New System.Windows.Forms.Button()
        Me.TabPage_close = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage_yg.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(39, 151)
        Me.dgv.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 23
        Me.dgv.Size = New System.Drawing.Size(1041, 561)
        Me.dgv.TabIndex = 812
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(24, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(367, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "会员--登录微信商家小程序的操作设置"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(15, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(409, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "客户、供应商--登陆微信商家小程序的帐号"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(56, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 12)
        Me.Label4.TabIndex = 889
        Me.Label4.Text = "会员登录的操作及权限："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(56, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(305, 12)
        Me.Label5.TabIndex = 888
        Me.Label5.Text = "3.查阅店内商品、查看会员的消费、积分、余额变动记录"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(56, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(473, 12)
        Me.Label6.TabIndex = 887
        Me.Label6.Text = "2.修改会员自己的资料（姓名、出生日期、手机、密码【既是支付密码也是登录密码】）"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(56, 91)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(497, 12)
        Me.Label15.TabIndex = 886
        Me.Label15.Text = "1.查看会员自己的资料（卡号、姓名、出生日期、手机、电话、地址、卡内余额、可用积分）"
        '
        'btnhy
        '
        Me.btnhy.AutoSize = True
        Me.btnhy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhy.Location = New System.Drawing.Point(58, 182)
        Me.btnhy.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnhy.Name = "btnhy"
        Me.btnhy.Size = New System.Drawing.Size(124, 49)
        Me.btnhy.TabIndex = 5
        Me.btnhy.Text = "设 置"
        Me.btnhy.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnhelp5)
        Me.Panel3.Controls.Add(Me.btnprn)
        Me.Panel3.Controls.Add(Me.btndel)
        Me.Panel3.Controls.Add(Me.btnchg)
        Me.Panel3.Controls.Add(Me.btnadd)
        Me.Panel3.Controls.Add(Me.btnfind)
        Me.Panel3.Location = New System.Drawing.Point(19, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(20, 5, 4, 5)
        Me.Panel3.Size = New System.Drawing.Size(528, 45)
        Me.Panel3.TabIndex = 818
        '
        'btnhelp5
        '
        Me.btnhelp5.AutoSize = True
        Me.btnhelp5.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp5.Location = New System.Drawing.Point(419, 5)
        Me.btnhelp5.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnhelp5.Name = "btnhelp5"
        Me.btnhelp5.Size = New System.Drawing.Size(87, 35)
        Me.btnhelp5.TabIndex = 907
        Me.btnhelp5.Text = "查看使用说明"
        Me.btnhelp5.UseVisualStyleBackColor = True
        '
        'btnprn
        '
        Me.btnprn.AutoSize = True
        Me.btnprn.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnprn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprn.Location = New System.Drawing.Point(332, 5)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(87, 35)
        Me.btnprn.TabIndex = 2
        Me.btnprn.Text = "&P 打印、导出"
        Me.btnprn.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.AutoSize = True
        Me.btndel.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndel.Location = New System.Drawing.Point(257, 5)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(75, 35)
        Me.btndel.TabIndex = 0
        Me.btndel.Text = "&D 删除"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnchg
        '
        Me.btnchg.AutoSize = True
        Me.btnchg.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnchg.Location = New System.Drawing.Point(176, 5)
        Me.btnchg.Name = "btnchg"
        Me.btnchg.Size = New System.Drawing.Size(81, 35)
        Me.btnchg.TabIndex = 6
        Me.btnchg.Text = "&E 查看/更改"
        Me.btnchg.UseVisualStyleBackColor = True
        '
        'btnadd
        '
        Me.btnadd.AutoSize = True
        Me.btnadd.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnadd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnadd.Location = New System.Drawing.Point(95, 5)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(81, 35)
        Me.btnadd.TabIndex = 5
        Me.btnadd.Text = "&A 新增"
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'btnfind
        '
        Me.btnfind.AutoSize = True
        Me.btnfind.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnfind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfind.Location = New System.Drawing.Point(20, 5)
        Me.btnfind.Name = "btnfind"
        Me.btnfind.Size = New System.Drawing.Size(75, 35)
        Me.btnfind.TabIndex = 7
        Me.btnfind.Text = "&F 刷新表格"
        Me.btnfind.UseVisualStyleBackColor = True
        '
        'txtval0
        '
        Me.txtval0.Location = New System.Drawing.Point(170, 86)
        Me.txtval0.Name = "txtval0"
        Me.txtval0.Size = New System.Drawing.Size(665, 21)
        Me.txtval0.TabIndex = 901
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(54, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 12)
        Me.Label8.TabIndex = 900
        Me.Label8.Text = "显示的商家名称："
        '
        'txtval5
        '
        Me.txtval5.Location = New System.Drawing.Point(170, 256)
        Me.txtval5.Name = "txtval5"
        Me.txtval5.Size = New System.Drawing.Size(665, 21)
        Me.txtval5.TabIndex = 899
        '
        'txttile5
        '
        Me.txttile5.Location = New System.Drawing.Point(56, 256)
        Me.txttile5.Name = "txttile5"
        Me.txttile5.Size = New System.Drawing.Size(105, 21)
        Me.txttile5.TabIndex = 898
        '
        'txtval4
        '
        Me.txtval4.Location = New System.Drawing.Point(170, 229)
        Me.txtval4.Name = "txtval4"
        Me.txtval4.Size = New System.Drawing.Size(665, 21)
        Me.txtval4.TabIndex = 897
        '
        'txttile4
        '
        Me.txttile4.Location = New System.Drawing.Point(56, 229)
        Me.txttile4.Name = "txttile4"
        Me.txttile4.Size = New System.Drawing.Size(105, 21)
        Me.txttile4.TabIndex = 896
        '
        'txtval3
        '
        Me.txtval3.Location = New System.Drawing.Point(170, 202)
        Me.txtval3.Name = "txtval3"
        Me.txtval3.Size = New System.Drawing.Size(665, 21)
        Me.txtval3.TabIndex = 895
        '
        'txttile3
        '
        Me.txttile3.Location = New System.Drawing.Point(56, 202)
        Me.txttile3.Name = "txttile3"
        Me.txttile3.Size = New System.Drawing.Size(105, 21)
        Me.txttile3.TabIndex = 894
        '
        'txtval2
        '
        Me.txtval2.Location = New System.Drawing.Point(170, 175)
        Me.txtval2.Name = "txtval2"
        Me.txtval2.Size = New System.Drawing.Size(665, 21)
        Me.txtval2.TabIndex = 893
        '
        'txttile2
        '
        Me.txttile2.Location = New System.Drawing.Point(56, 175)
        Me.txttile2.Name = "txttile2"
        Me.txttile2.Size = New System.Drawing.Size(105, 21)
        Me.txttile2.TabIndex = 892
        '
        'txtval1
        '
        Me.txtval1.Location = New System.Drawing.Point(170, 148)
        Me.txtval1.Name = "txtval1"
        Me.txtval1.Size = New System.Drawing.Size(665, 21)
        Me.txtval1.TabIndex = 891
        '
        'txttile1
        '
        Me.txttile1.Location = New System.Drawing.Point(56, 148)
        Me.txttile1.Name = "txttile1"
        Me.txttile1.Size = New System.Drawing.Size(105, 21)
        Me.txttile1.TabIndex = 890
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(54, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 12)
        Me.Label7.TabIndex = 889
        Me.Label7.Text = "标题（如：手机)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(168, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 12)
        Me.Label10.TabIndex = 886
        Me.Label10.Text = "内容 ( 如：138xxxxxxxx )"
        '
        'btnsave_sjxx
        '
        Me.btnsave_sjxx.AutoSize = True
        Me.btnsave_sjxx.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsave_sjxx.Location = New System.Drawing.Point(60, 539)
        Me.btnsave_sjxx.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnsave_sjxx.Name = "btnsave_sjxx"
        Me.btnsave_sjxx.Size = New System.Drawing.Size(124, 48)
        Me.btnsave_sjxx.TabIndex = 5
        Me.btnsave_sjxx.Text = "保 存"
        Me.btnsave_sjxx.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage_yg)
        Me.TabControl1.Controls.Add(Me.TabPage_close)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl1.ItemSize = New System.Drawing.Size(150, 50)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1124, 797)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 821
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.txtval10)
        Me.TabPage1.Controls.Add(Me.txttile10)
        Me.TabPage1.Controls.Add(Me.txtval9)
        Me.TabPage1.Controls.Add(Me.txttile9)
        Me.TabPage1.Controls.Add(Me.txttile6)
        Me.TabPage1.Controls.Add(Me.txtval8)
        Me.TabPage1.Controls.Add(Me.txtval6)
        Me.TabPage1.Controls.Add(Me.txttile8)
        Me.TabPage1.Controls.Add(Me.txttile7)
        Me.TabPage1.Controls.Add(Me.txtval7)
        Me.TabPage1.Controls.Add(Me.btnhelp1)
        Me.TabPage1.Controls.Add(Me.txtval0)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtval5)
        Me.TabPage1.Controls.Add(Me.btnsave_sjxx)
        Me.TabPage1.Controls.Add(Me.txttile5)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtval4)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txttile4)
        Me.TabPage1.Controls.Add(Me.txttile1)
        Me.TabPage1.Controls.Add(Me.txtval3)
        Me.TabPage1.Controls.Add(Me.txtval1)
        Me.TabPage1.Controls.Add(Me.txttile3)
        Me.TabPage1.Controls.Add(Me.txttile2)
        Me.TabPage1.Controls.Add(Me.txtval2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 54)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1116, 739)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "商家信息"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbck)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.optkhenter_kcsl_nozero)
        Me.Panel1.Controls.Add(Me.optkhenter_kcsl_all)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Location = New System.Drawing.Point(47, 435)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(788, 84)
        Me.Panel1.TabIndex = 918
        '
        'optkhenter_kcsl_nozero
        '
        Me.optkhenter_kcsl_nozero.AutoSize = True
        Me.optkhenter_kcsl_nozero.Location = New System.Drawing.Point(547, 10)
        Me.optkhenter_kcsl_nozero.Name = "optkhenter_kcsl_nozero"
        Me.optkhenter_kcsl_nozero.Size = New System.Drawing.Size(149, 16)
        Me.optkhenter_kcsl_nozero.TabIndex = 917
        Me.optkhenter_kcsl_nozero.TabStop = True
        Me.optkhenter_kcsl_nozero.Text = "只显示库存大于0的商品"
        Me.optkhenter_kcsl_nozero.UseVisualStyleBackColor = True
        '
        'optkhenter_kcsl_all
        '
        Me.optkhenter_kcsl_all.AutoSize = True
        Me.optkhenter_kcsl_all.Location = New System.Drawing.Point(452, 10)
        Me.optkhenter_kcsl_all.Name = "optkhenter_kcsl_all"
        Me.optkhenter_kcsl_all.Size = New System.Drawing.Size(71, 16)
        Me.optkhenter_kcsl_all.TabIndex = 916
        Me.optkhenter_kcsl_all.TabStop = True
        Me.optkhenter_kcsl_all.Text = "全部显示"
        Me.optkhenter_kcsl_all.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(11, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(419, 12)
        Me.Label17.TabIndex = 915
        Me.Label17.Text = "登陆小程序--【客户登陆、商家员工登陆】自助下单(批销业务）--筛选商品："
        '
        'txtval10
        '
        Me.txtval10.Location = New System.Drawing.Point(170, 392)
        Me.txtval10.Name = "txtval10"
        Me.txtval10.Size = New System.Drawing.Size(665, 21)
        Me.txtval10.TabIndex = 914
        '
        'txttile10
        '
        Me.txttile10.Location = New System.Drawing.Point(56, 392)
        Me.txttile10.Name = "txttile10"
        Me.txttile10.Size = New System.Drawing.Size(105, 21)
        Me.txttile10.TabIndex = 913
        '
        'txtval9
        '
        Me.txtval9.Location = New System.Drawing.Point(170, 365)
        Me.txtval9.Name = "txtval9"
        Me.txtval9.Size = New System.Drawing.Size(665, 21)
        Me.txtval9.TabIndex = 912
        '
        'txttile9
        '
        Me.txttile9.Location = New System.Drawing.Point(56, 365)
        Me.txttile9.Name = "txttile9"
        Me.txttile9.Size = New System.Drawing.Size(105, 21)
        Me.txttile9.TabIndex = 911
        '
        'txttile6
        '
        Me.txttile6.Location = New System.Drawing.Point(56, 284)
        Me.txttile6.Name = "txttile6"
        Me.txttile6.Size = New System.Drawing.Size(105, 21)
        Me.txttile6.TabIndex = 905
        '
        'txtval8
        '
        Me.txtval8.Location = New System.Drawing.Point(170, 338)
        Me.txtval8.Name = "txtval8"
        Me.txtval8.Size = New System.Drawing.Size(665, 21)
        Me.txtval8.TabIndex = 910
        '
        'txtval6
        '
        Me.txtval6.Location = New System.Drawing.Point(170, 284)
        Me.txtval6.Name = "txtval6"
        Me.txtval6.Size = New System.Drawing.Size(665, 21)
        Me.txtval6.TabIndex = 906
        '
        'txttile8
        '
        Me.txttile8.Location = New System.Drawing.Point(56, 338)
        Me.txttile8.Name = "txttile8"
        Me.txttile8.Size = New System.Drawing.Size(105, 21)
        Me.txttile8.TabIndex = 909
        '
        'txttile7
        '
        Me.txttile7.Location = New System.Drawing.Point(56, 311)
        Me.txttile7.Name = "txttile7"
        Me.txttile7.Size = New System.Drawing.Size(105, 21)
        Me.txttile7.TabIndex = 907
        '
        'txtval7
        '
        Me.txtval7.Location = New System.Drawing.Point(170, 311)
        Me.txtval7.Name = "txtval7"
        Me.txtval7.Size = New System.Drawing.Size(665, 21)
        Me.txtval7.TabIndex = 908
        '
        'btnhelp1
        '
        Me.btnhelp1.AutoSize = True
        Me.btnhelp1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp1.Location = New System.Drawing.Point(60, 597)
        Me.btnhelp1.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnhelp1.Name = "btnhelp1"
        Me.btnhelp1.Size = New System.Drawing.Size(231, 49)
        Me.btnhelp1.TabIndex = 904
        Me.btnhelp1.Text = "查看使用说明、获取试用商家编号与帐号"
        Me.btnhelp1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(27, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(619, 20)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "微信商家小程序--点击【商家活动公示】出来的窗口上显示的信息"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnhelp3)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.btnhy)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Location = New System.Drawing.Point(4, 54)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1116, 739)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "会员登陆"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnhelp3
        '
        Me.btnhelp3.AutoSize = True
        Me.btnhelp3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp3.Location = New System.Drawing.Point(58, 246)
        Me.btnhelp3.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnhelp3.Name = "btnhelp3"
        Me.btnhelp3.Size = New System.Drawing.Size(231, 49)
        Me.btnhelp3.TabIndex = 906
        Me.btnhelp3.Text = "查看使用说明、获取试用商家编号与帐号"
        Me.btnhelp3.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.dgv)
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 54)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1116, 739)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "客户、供应商登陆"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optgys)
        Me.Panel2.Controls.Add(Me.optkh)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Uc_Gys1)
        Me.Panel2.Controls.Add(Me.Uc_kh1)
        Me.Panel2.Location = New System.Drawing.Point(31, 119)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(758, 27)
        Me.Panel2.TabIndex = 902
        '
        'optgys
        '
        Me.optgys.AutoSize = True
        Me.optgys.Location = New System.Drawing.Point(428, 10)
        Me.optgys.Name = "optgys"
        Me.optgys.Size = New System.Drawing.Size(14, 13)
        Me.optgys.TabIndex = 901
        Me.optgys.UseVisualStyleBackColor = True
        '
        'optkh
        '
        Me.optkh.AutoSize = True
        Me.optkh.Checked = True
        Me.optkh.Location = New System.Drawing.Point(53, 10)
        Me.optkh.Name = "optkh"
        Me.optkh.Size = New System.Drawing.Size(14, 13)
        Me.optkh.TabIndex = 900
        Me.optkh.TabStop = True
        Me.optkh.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(6, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 12)
        Me.Label20.TabIndex = 899
        Me.Label20.Text = "筛选："
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Gys1.Location = New System.Drawing.Point(451, 2)
        Me.Uc_Gys1.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(296, 29)
        Me.Uc_Gys1.TabIndex = 898
        '
        'Uc_kh1
        '
        Me.Uc_kh1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_kh1.Location = New System.Drawing.Point(69, 4)
        Me.Uc_kh1.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_kh1.Name = "Uc_kh1"
        Me.Uc_kh1.Size = New System.Drawing.Size(312, 23)
        Me.Uc_kh1.TabIndex = 897
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(715, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(149, 12)
        Me.Label11.TabIndex = 896
        Me.Label11.Text = "供应商登陆的操作及权限："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(745, 89)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(335, 12)
        Me.Label14.TabIndex = 895
        Me.Label14.Text = "在【商品档案】--【供应商】属性 等于 登陆的供应商 的商品"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(732, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(173, 12)
        Me.Label16.TabIndex = 894
        Me.Label16.Text = "1.查看供应商所供货的商品信息"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(558, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 12)
        Me.Label3.TabIndex = 893
        Me.Label3.Text = "客户登陆的操作及权限："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(575, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 12)
        Me.Label12.TabIndex = 891
        Me.Label12.Text = "2.查看客户的历史单据"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(575, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 890
        Me.Label13.Text = "1.自助下单"
        '
        'TabPage_yg
        '
        Me.TabPage_yg.Controls.Add(Me.btnhelp6)
        Me.TabPage_yg.Controls.Add(Me.Label18)
        Me.TabPage_yg.Controls.Add(Me.Label19)
        Me.TabPage_yg.Controls.Add(Me.btnygxx)
        Me.TabPage_yg.Location = New System.Drawing.Point(4, 54)
        Me.TabPage_yg.Name = "TabPage_yg"
        Me.TabPage_yg.Size = New System.Drawing.Size(1116, 739)
        Me.TabPage_yg.TabIndex = 3
        Me.TabPage_yg.Text = "员工设置"
        Me.TabPage_yg.UseVisualStyleBackColor = True
        '
        'btnhelp6
        '
        Me.btnhelp6.AutoSize = True
        Me.btnhelp6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp6.Location = New System.Drawing.Point(65, 185)
        Me.btnhelp6.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnhelp6.Name = "btnhelp6"
        Me.btnhelp6.Size = New System.Drawing.Size(231, 49)
        Me.btnhelp6.TabIndex = 903
        Me.btnhelp6.Text = "查看使用说明、获取试用商家编号与帐号"
        Me.btnhelp6.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(31, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(409, 20)
        Me.Label18.TabIndex = 890
        Me.Label18.Text = "员工信息--登录微信商家小程序的操作设置"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(63, 84)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(305, 12)
        Me.Label19.TabIndex = 895
        Me.Label19.Text = "员工权限--需要开启：【登陆商家小程序】，才可以登陆"
        '
        'btnygxx
        '
        Me.btnygxx.AutoSize = True
        Me.btnygxx.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnygxx.Location = New System.Drawing.Point(65, 124)
        Me.btnygxx.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnygxx.Name = "btnygxx"
        Me.btnygxx.Size = New System.Drawing.Size(124, 49)
        Me.btnygxx.TabIndex = 891
        Me.btnygxx.Text = "进入【员工信息】"
        Me.btnygxx.UseVisualStyleBackColor = True
        '
        'TabPage_close
        '
        Me.TabPage_close.Location = New System.Drawing.Point(4, 54)
        Me.TabPage_close.Name = "TabPage_close"
        Me.TabPage_close.Size = New System.Drawing.Size(1116, 739)
        Me.TabPage_close.TabIndex = 4
        Me.TabPage_close.Text = "关闭"
        Me.TabPage_close.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(305, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 12)
        Me.Label21.TabIndex = 918
        Me.Label21.Text = "显示库存籹量的仓库："
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(452, 43)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(244, 20)
        Me.cmbck.TabIndex = 919
        '
        'frmwxxcx_khgys_list
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1124, 797)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmwxxcx_khgys_list"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "微信商家小程序--登录操作设置【会员、客户、供应商】"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage_yg.ResumeLayout(False)
        Me.TabPage_yg.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnhy As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnchg As System.Windows.Forms.Button
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btnfind As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnsave_sjxx As System.Windows.Forms.Button
    Friend WithEvents txtval5 As System.Windows.Forms.TextBox
    Friend WithEvents txttile5 As System.Windows.Forms.TextBox
    Friend WithEvents txtval4 As System.Windows.Forms.TextBox
    Friend WithEvents txttile4 As System.Windows.Forms.TextBox
    Friend WithEvents txtval3 As System.Windows.Forms.TextBox
    Friend WithEvents txttile3 As System.Windows.Forms.TextBox
    Friend WithEvents txtval2 As System.Windows.Forms.TextBox
    Friend WithEvents txttile2 As System.Windows.Forms.TextBox
    Friend WithEvents txtval1 As System.Windows.Forms.TextBox
    Friend WithEvents txttile1 As System.Windows.Forms.TextBox
    Friend WithEvents txtval0 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage_yg As System.Windows.Forms.TabPage
    Friend WithEvents btnhelp6 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnygxx As System.Windows.Forms.Button
    Friend WithEvents btnhelp1 As System.Windows.Forms.Button
    Friend WithEvents btnhelp3 As System.Windows.Forms.Button
    Friend WithEvents TabPage_close As System.Windows.Forms.TabPage
    Friend WithEvents btnhelp5 As System.Windows.Forms.Button
    Friend WithEvents txtval10 As System.Windows.Forms.TextBox
    Friend WithEvents txttile10 As System.Windows.Forms.TextBox
    Friend WithEvents txtval9 As System.Windows.Forms.TextBox
    Friend WithEvents txttile9 As System.Windows.Forms.TextBox
    Friend WithEvents txttile6 As System.Windows.Forms.TextBox
    Friend WithEvents txtval8 As System.Windows.Forms.TextBox
    Friend WithEvents txtval6 As System.Windows.Forms.TextBox
    Friend WithEvents txttile8 As System.Windows.Forms.TextBox
    Friend WithEvents txttile7 As System.Windows.Forms.TextBox
    Friend WithEvents txtval7 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optkhenter_kcsl_nozero As System.Windows.Forms.RadioButton
    Friend WithEvents optkhenter_kcsl_all As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Uc_kh1 As WindowsApplication1.Uc_kh
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optgys As System.Windows.Forms.RadioButton
    Friend WithEvents optkh As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Uc_Gys1 As WindowsApplication1.Uc_Gys
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_wmsp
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbspinfo1 = New System.Windows.Forms.Label()
        Me.BtnSelect_sp1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanBtn = New System.Windows.Forms.Panel()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btncls = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtspbh1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkgdlll1 = New System.Windows.Forms.CheckBox()
        Me.nudmll1 = New System.Windows.Forms.NumericUpDown()
        Me.lbmll = New System.Windows.Forms.Label()
        Me.chkgdlll2 = New System.Windows.Forms.CheckBox()
        Me.nudmll2 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtspbh2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbspinfo2 = New System.Windows.Forms.Label()
        Me.BtnSelect_sp2 = New System.Windows.Forms.Button()
        Me.chkgdlll3 = New System.Windows.Forms.CheckBox()
        Me.nudmll3 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtspbh3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbspinfo3 = New System.Windows.Forms.Label()
        Me.BtnSelect_sp3 = New System.Windows.Forms.Button()
        Me.chkgdlll4 = New System.Windows.Forms.CheckBox()
        Me.nudmll4 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtspbh4 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbspinfo4 = New System.Windows.Forms.Label()
        Me.BtnSelect_sp4 = New System.Windows.Forms.Button()
        Me.chkgdlll5 = New System.Windows.Forms.CheckBox()
        Me.nudmll5 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtspbh5 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbspinfo5 = New System.Windows.Forms.Label()
        Me.BtnSelect_sp5 = New System.Windows.Forms.Button()
        Me.PanBtn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudmll1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudmll2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudmll3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudmll4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudmll5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(64, 689)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(231, 14)
        Me.Label3.TabIndex = 739
        Me.Label3.Text = "适用于不固定价格的商品进行操作。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(61, 715)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(693, 14)
        Me.Label2.TabIndex = 738
        Me.Label2.Text = "【无码商品】需要关联到一个具体商品（既也需要先创建一个商品档案），与其它商品一样会有库存数的变化。"
        '
        'lbspinfo1
        '
        Me.lbspinfo1.AutoSize = True
        Me.lbspinfo1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbspinfo1.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbspinfo1.Location = New System.Drawing.Point(337, 116)
        Me.lbspinfo1.Name = "lbspinfo1"
        Me.lbspinfo1.Size = New System.Drawing.Size(126, 14)
        Me.lbspinfo1.TabIndex = 737
        Me.lbspinfo1.Text = "花生、克、12.50元"
        '
        'BtnSelect_sp1
        '
        Me.BtnSelect_sp1.AutoSize = True
        Me.BtnSelect_sp1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_sp1.Location = New System.Drawing.Point(239, 104)
        Me.BtnSelect_sp1.Name = "BtnSelect_sp1"
        Me.BtnSelect_sp1.Size = New System.Drawing.Size(80, 31)
        Me.BtnSelect_sp1.TabIndex = 733
        Me.BtnSelect_sp1.Text = "选择商品"
        Me.BtnSelect_sp1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 637)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(644, 14)
        Me.Label1.TabIndex = 736
        Me.Label1.Text = "说明 : 前台零售--点击【无码商品】按钮，会自动录入此商品，并会弹窗要求录入金额，数量默认=1。"
        '
        'PanBtn
        '
        Me.PanBtn.BackColor = System.Drawing.Color.Silver
        Me.PanBtn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanBtn.Controls.Add(Me.btnclose)
        Me.PanBtn.Controls.Add(Me.btncls)
        Me.PanBtn.Controls.Add(Me.btnsave)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanBtn.Location = New System.Drawing.Point(0, 35)
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanBtn.Size = New System.Drawing.Size(1008, 44)
        Me.PanBtn.TabIndex = 734
        '
        'btnclose
        '
        Me.btnclose.AutoSize = True
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnclose.Location = New System.Drawing.Point(140, 5)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(2)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(68, 30)
        Me.btnclose.TabIndex = 2
        Me.btnclose.Text = "X 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btncls
        '
        Me.btncls.AutoSize = True
        Me.btncls.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncls.Location = New System.Drawing.Point(72, 5)
        Me.btncls.Margin = New System.Windows.Forms.Padding(2)
        Me.btncls.Name = "btncls"
        Me.btncls.Size = New System.Drawing.Size(68, 30)
        Me.btncls.TabIndex = 1
        Me.btncls.Text = "清除设置"
        Me.btncls.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.AutoSize = True
        Me.btnsave.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnsave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnsave.Location = New System.Drawing.Point(4, 5)
        Me.btnsave.Margin = New System.Windows.Forms.Padding(2)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(68, 30)
        Me.btnsave.TabIndex = 0
        Me.btnsave.Text = "&S 保存"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(10, 7)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(367, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "定义前台零售的无码商品(无固定价格)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(64, 663)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(203, 14)
        Me.Label4.TabIndex = 740
        Me.Label4.Text = "既直接以录入的金额进行销售。"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 35)
        Me.Panel1.TabIndex = 735
        '
        'txtspbh1
        '
        Me.txtspbh1.Location = New System.Drawing.Point(98, 110)
        Me.txtspbh1.Name = "txtspbh1"
        Me.txtspbh1.Size = New System.Drawing.Size(135, 21)
        Me.txtspbh1.TabIndex = 741
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(15, 117)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 743
        Me.Label23.Text = "1、商品编号:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(64, 774)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(329, 14)
        Me.Label7.TabIndex = 748
        Me.Label7.Text = "如不打勾，则会取商品档案里的成本价进行利润核算"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(64, 752)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(539, 14)
        Me.Label6.TabIndex = 747
        Me.Label6.Text = "无码商品的利润核算方式设置适用于 【零售 、批发销售】  两项业务的成本利润核算"
        '
        'chkgdlll1
        '
        Me.chkgdlll1.AutoSize = True
        Me.chkgdlll1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkgdlll1.Location = New System.Drawing.Point(102, 144)
        Me.chkgdlll1.Name = "chkgdlll1"
        Me.chkgdlll1.Size = New System.Drawing.Size(687, 16)
        Me.chkgdlll1.TabIndex = 745
        Me.chkgdlll1.Text = "此商品不按商品档案窗口设定的成本价进行核算利润。（因为售价是不固定的，如按档案中设定的成本则利润不准" & Global.Microsoft.VisualBasic.ChrW(65289) & _
            Global.Microsoft.VisualBasic.vbCrLf
        Me.chkgdlll1.UseVisualStyleBackColor = True
        '
        'nudmll1
        '
        Me.nudmll1.DecimalPlaces = 2
        Me.nudmll1.Location = New System.Drawing.Point(256, 165)
        Me.nudmll1.Name = "nudmll1"
        Me.nudmll1.Size = New System.Drawing.Size(70, 21)
        Me.nudmll1.TabIndex = 744
        Me.nudmll1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbmll
        '
        Me.lbmll.AutoSize = True
        Me.lbmll.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbmll.Location = New System.Drawing.Point(116, 169)
        Me.lbmll.Name = "lbmll"
        Me.lbmll.Size = New System.Drawing.Size(245, 14)
        Me.lbmll.TabIndex = 746
        Me.lbmll.Text = "利润设置为固定值：               %"
        '
        'chkgdlll2
        '
        Me.chkgdlll2.AutoSize = True
        Me.chkgdlll2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkgdlll2.Location = New System.Drawing.Point(102, 248)
        Me.chkgdlll2.Name = "chkgdlll2"
        Me.chkgdlll2.Size = New System.Drawing.Size(687, 16)
        Me.chkgdlll2.TabIndex = 754
        Me.chkgdlll2.Text = "此商品不按商品档案窗口设定的成本价进行核算利润。（因为售价是不固定的，如按档案中设定的成本则利润不准" & Global.Microsoft.VisualBasic.ChrW(65289) & _
            Global.Microsoft.VisualBasic.vbCrLf
        Me.chkgdlll2.UseVisualStyleBackColor = True
        '
        'nudmll2
        '
        Me.nudmll2.DecimalPlaces = 2
        Me.nudmll2.Location = New System.Drawing.Point(256, 269)
        Me.nudmll2.Name = "nudmll2"
        Me.nudmll2.Size = New System.Drawing.Size(70, 21)
        Me.nudmll2.TabIndex = 753
        Me.nudmll2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(116, 273)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(245, 14)
        Me.Label5.TabIndex = 755
        Me.Label5.Text = "利润设置为固定值：               %"
        '
        'txtspbh2
        '
        Me.txtspbh2.Location = New System.Drawing.Point(98, 214)
        Me.txtspbh2.Name = "txtspbh2"
        Me.txtspbh2.Size = New System.Drawing.Size(135, 21)
        Me.txtspbh2.TabIndex = 751
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 752
        Me.Label8.Text = "2、商品编号:"
        '
        'lbspinfo2
        '
        Me.lbspinfo2.AutoSize = True
        Me.lbspinfo2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbspinfo2.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbspinfo2.Location = New System.Drawing.Point(337, 220)
        Me.lbspinfo2.Name = "lbspinfo2"
        Me.lbspinfo2.Size = New System.Drawing.Size(126, 14)
        Me.lbspinfo2.TabIndex = 750
        Me.lbspinfo2.Text = "花生、克、12.50元"
        '
        'BtnSelect_sp2
        '
        Me.BtnSelect_sp2.AutoSize = True
        Me.BtnSelect_sp2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_sp2.Location = New System.Drawing.Point(239, 208)
        Me.BtnSelect_sp2.Name = "BtnSelect_sp2"
        Me.BtnSelect_sp2.Size = New System.Drawing.Size(80, 31)
        Me.BtnSelect_sp2.TabIndex = 749
        Me.BtnSelect_sp2.Text = "选择商品"
        Me.BtnSelect_sp2.UseVisualStyleBackColor = True
        '
        'chkgdlll3
        '
        Me.chkgdlll3.AutoSize = True
        Me.chkgdlll3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkgdlll3.Location = New System.Drawing.Point(102, 346)
        Me.chkgdlll3.Name = "chkgdlll3"
        Me.chkgdlll3.Size = New System.Drawing.Size(687, 16)
        Me.chkgdlll3.TabIndex = 761
        Me.chkgdlll3.Text = "此商品不按商品档案窗口设定的成本价进行核算利润。（因为售价是不固定的，如按档案中设定的成本则利润不准" & Global.Microsoft.VisualBasic.ChrW(65289) & _
            Global.Microsoft.VisualBasic.vbCrLf
        Me.chkgdlll3.UseVisualStyleBackColor = True
        '
        'nudmll3
        '
        Me.nudmll3.DecimalPlaces = 2
        Me.nudmll3.Location = New System.Drawing.Point(256, 367)
        Me.nudmll3.Name = "nudmll3"
        Me.nudmll3.Size = New System.Drawing.Size(70, 21)
        Me.nudmll3.TabIndex = 760
        Me.nudmll3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(116, 371)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(245, 14)
        Me.Label10.TabIndex = 762
        Me.Label10.Text = "利润设置为固定值：               %"
        '
        'txtspbh3
        '
        Me.txtspbh3.Location = New System.Drawing.Point(98, 312)
        Me.txtspbh3.Name = "txtspbh3"
        Me.txtspbh3.Size = New System.Drawing.Size(135, 21)
        Me.txtspbh3.TabIndex = 758
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 319)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 12)
        Me.Label11.TabIndex = 759
        Me.Label11.Text = "3、商品编号:"
        '
        'lbspinfo3
        '
        Me.lbspinfo3.AutoSize = True
        Me.lbspinfo3.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbspinfo3.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbspinfo3.Location = New System.Drawing.Point(337, 318)
        Me.lbspinfo3.Name = "lbspinfo3"
        Me.lbspinfo3.Size = New System.Drawing.Size(126, 14)
        Me.lbspinfo3.TabIndex = 757
        Me.lbspinfo3.Text = "花生、克、12.50元"
        '
        'BtnSelect_sp3
        '
        Me.BtnSelect_sp3.AutoSize = True
        Me.BtnSelect_sp3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_sp3.Location = New System.Drawing.Point(239, 306)
        Me.BtnSelect_sp3.Name = "BtnSelect_sp3"
        Me.BtnSelect_sp3.Size = New System.Drawing.Size(80, 31)
        Me.BtnSelect_sp3.TabIndex = 756
        Me.BtnSelect_sp3.Text = "选择商品"
        Me.BtnSelect_sp3.UseVisualStyleBackColor = True
        '
        'chkgdlll4
        '
        Me.chkgdlll4.AutoSize = True
        Me.chkgdlll4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkgdlll4.Location = New System.Drawing.Point(102, 449)
        Me.chkgdlll4.Name = "chkgdlll4"
        Me.chkgdlll4.Size = New System.Drawing.Size(687, 16)
        Me.chkgdlll4.TabIndex = 768
        Me.chkgdlll4.Text = "此商品不按商品档案窗口设定的成本价进行核算利润。（因为售价是不固定的，如按档案中设定的成本则利润不准" & Global.Microsoft.VisualBasic.ChrW(65289) & _
            Global.Microsoft.VisualBasic.vbCrLf
        Me.chkgdlll4.UseVisualStyleBackColor = True
        '
        'nudmll4
        '
        Me.nudmll4.DecimalPlaces = 2
        Me.nudmll4.Location = New System.Drawing.Point(256, 470)
        Me.nudmll4.Name = "nudmll4"
        Me.nudmll4.Size = New System.Drawing.Size(70, 21)
        Me.nudmll4.TabIndex = 767
        Me.nudmll4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(116, 474)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(245, 14)
        Me.Label13.TabIndex = 769
        Me.Label13.Text = "利润设置为固定值：               %"
        '
        'txtspbh4
        '
        Me.txtspbh4.Location = New System.Drawing.Point(98, 415)
        Me.txtspbh4.Name = "txtspbh4"
        Me.txtspbh4.Size = New System.Drawing.Size(135, 21)
        Me.txtspbh4.TabIndex = 765
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 422)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 766
        Me.Label14.Text = "4、商品编号:"
        '
        'lbspinfo4
        '
        Me.lbspinfo4.AutoSize = True
        Me.lbspinfo4.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbspinfo4.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbspinfo4.Location = New System.Drawing.Point(337, 421)
        Me.lbspinfo4.Name = "lbspinfo4"
        Me.lbspinfo4.Size = New System.Drawing.Size(126, 14)
        Me.lbspinfo4.TabIndex = 764
        Me.lbspinfo4.Text = "花生、克、12.50元"
        '
        'BtnSelect_sp4
        '
        Me.BtnSelect_sp4.AutoSize = True
        Me.BtnSelect_sp4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_sp4.Location = New System.Drawing.Point(239, 409)
        Me.BtnSelect_sp4.Name = "BtnSelect_sp4"
        Me.BtnSelect_sp4.Size = New System.Drawing.Size(80, 31)
        Me.BtnSelect_sp4.TabIndex = 763
        Me.BtnSelect_sp4.Text = "选择商品"
        Me.BtnSelect_sp4.UseVisualStyleBackColor = True
        '
        'chkgdlll5
        '
        Me.chkgdlll5.AutoSize = True
        Me.chkgdlll5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkgdlll5.Location = New System.Drawing.Point(102, 547)
        Me.chkgdlll5.Name = "chkgdlll5"
        Me.chkgdlll5.Size = New System.Drawing.Size(687, 16)
        Me.chkgdlll5.TabIndex = 775
        Me.chkgdlll5.Text = "此商品不按商品档案窗口设定的成本价进行核算利润。（因为售价是不固定的，如按档案中设定的成本则利润不准" & Global.Microsoft.VisualBasic.ChrW(65289) & _
            Global.Microsoft.VisualBasic.vbCrLf
        Me.chkgdlll5.UseVisualStyleBackColor = True
        '
        'nudmll5
        '
        Me.nudmll5.DecimalPlaces = 2
        Me.nudmll5.Location = New System.Drawing.Point(256, 568)
        Me.nudmll5.Name = "nudmll5"
        Me.nudmll5.Size = New System.Drawing.Size(70, 21)
        Me.nudmll5.TabIndex = 774
        Me.nudmll5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(116, 572)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(245, 14)
        Me.Label16.TabIndex = 776
        Me.Label16.Text = "利润设置为固定值：               %"
        '
        'txtspbh5
        '
        Me.txtspbh5.Location = New System.Drawing.Point(98, 513)
        Me.txtspbh5.Name = "txtspbh5"
        Me.txtspbh5.Size = New System.Drawing.Size(135, 21)
        Me.txtspbh5.TabIndex = 772
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 520)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 12)
        Me.Label17.TabIndex = 773
        Me.Label17.Text = "5、商品编号:"
        '
        'lbspinfo5
        '
        Me.lbspinfo5.AutoSize = True
        Me.lbspinfo5.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbspinfo5.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbspinfo5.Location = New System.Drawing.Point(337, 519)
        Me.lbspinfo5.Name = "lbspinfo5"
        Me.lbspinfo5.Size = New System.Drawing.Size(126, 14)
        Me.lbspinfo5.TabIndex = 771
        Me.lbspinfo5.Text = "花生、克、12.50元"
        '
        'BtnSelect_sp5
        '
        Me.BtnSelect_sp5.AutoSize = True
        Me.BtnSelect_sp5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_sp5.Location = New System.Drawing.Point(239, 507)
        Me.BtnSelect_sp5.Name = "BtnSelect_sp5"
        Me.BtnSelect_sp5.Size = New System.Drawing.Size(80, 31)
        Me.BtnSelect_sp5.TabIndex = 770
        Me.BtnSelect_sp5.Text = "选择商品"
        Me.BtnSelect_sp5.UseVisualStyleBackColor = True
        '
        'frmset_wmsp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 816)
        Me.Controls.Add(Me.chkgdlll5)
        Me.Controls.Add(Me.nudmll5)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtspbh5)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lbspinfo5)
        Me.Controls.Add(Me.BtnSelect_sp5)
        Me.Controls.Add(Me.chkgdlll4)
        Me.Controls.Add(Me.nudmll4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtspbh4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lbspinfo4)
        Me.Controls.Add(Me.BtnSelect_sp4)
        Me.Controls.Add(Me.chkgdlll3)
        Me.Controls.Add(Me.nudmll3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtspbh3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbspinfo3)
        Me.Controls.Add(Me.BtnSelect_sp3)
        Me.Controls.Add(Me.chkgdlll2)
        Me.Controls.Add(Me.nudmll2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtspbh2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbspinfo2)
        Me.Controls.Add(Me.BtnSelect_sp2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkgdlll1)
        Me.Controls.Add(Me.nudmll1)
        Me.Controls.Add(Me.lbmll)
        Me.Controls.Add(Me.txtspbh1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbspinfo1)
        Me.Controls.Add(Me.BtnSelect_sp1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanBtn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmset_wmsp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "定义前台零售的无码商品(无固定价格)"
        Me.PanBtn.ResumeLayout(False)
        Me.PanBtn.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudmll1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudmll2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudmll3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudmll4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudmll5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo1 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanBtn As System.Windows.Forms.Panel
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btncls As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtspbh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkgdlll1 As System.Windows.Forms.CheckBox
    Friend WithEvents nudmll1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbmll As System.Windows.Forms.Label
    Friend WithEvents chkgdlll2 As System.Windows.Forms.CheckBox
    Friend WithEvents nudmll2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtspbh2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo2 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp2 As System.Windows.Forms.Button
    Friend WithEvents chkgdlll3 As System.Windows.Forms.CheckBox
    Friend WithEvents nudmll3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtspbh3 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo3 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp3 As System.Windows.Forms.Button
    Friend WithEvents chkgdlll4 As System.Windows.Forms.CheckBox
    Friend WithEvents nudmll4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtspbh4 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo4 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp4 As System.Windows.Forms.Button
    Friend WithEvents chkgdlll5 As System.Windows.Forms.CheckBox
    Friend WithEvents nudmll5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtspbh5 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo5 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp5 As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhyxx_jf_use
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhyxx_jf_use))
        Me.LBmain = New System.Windows.Forms.Label
        Me.txtkyjf = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnok = New System.Windows.Forms.Button
        Me.cmbbz = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.DTPrq = New System.Windows.Forms.DateTimePicker
        Me.Label29 = New System.Windows.Forms.Label
        Me.txthykh = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnclose = New System.Windows.Forms.Button
        Me.txtjf = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxTxm = New System.Windows.Forms.TextBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtspbh1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSL1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.BtnSelect_sp1 = New System.Windows.Forms.Button
        Me.BtnSelect_sp2 = New System.Windows.Forms.Button
        Me.txtSL2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtspbh2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BtnSelect_sp3 = New System.Windows.Forms.Button
        Me.txtSL3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtspbh3 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.BtnSelect_sp4 = New System.Windows.Forms.Button
        Me.txtSL4 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtspbh4 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtnSelect_hykh = New System.Windows.Forms.Button
        Me.panzssp = New System.Windows.Forms.Panel
        Me.lbspinfo4 = New System.Windows.Forms.Label
        Me.lbspinfo3 = New System.Windows.Forms.Label
        Me.lbspinfo2 = New System.Windows.Forms.Label
        Me.lbspinfo1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbck = New System.Windows.Forms.ComboBox
        Me.Lbck = New System.Windows.Forms.Label
        Me.panbtn = New System.Windows.Forms.Panel
        Me.btnnew = New System.Windows.Forms.Button
        Me.btnprn = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.lbjfhgds1 = New System.Windows.Forms.Label
        Me.lbjfhgds2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lbjfhgds3 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lbjfhgds4 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panzssp.SuspendLayout()
        Me.panbtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(12, 12)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(93, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "使用积分"
        '
        'txtkyjf
        '
        Me.txtkyjf.BackColor = System.Drawing.SystemColors.Control
        Me.txtkyjf.Location = New System.Drawing.Point(142, 66)
        Me.txtkyjf.Name = "txtkyjf"
        Me.txtkyjf.ReadOnly = True
        Me.txtkyjf.Size = New System.Drawing.Size(138, 21)
        Me.txtkyjf.TabIndex = 700
        Me.txtkyjf.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(46, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 12)
        Me.Label2.TabIndex = 701
        Me.Label2.Text = "当前可用积分:"
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(70, 9)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(73, 33)
        Me.btnok.TabIndex = 0
        Me.btnok.Text = "&Y 确定"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'cmbbz
        '
        Me.cmbbz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbbz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbbz.FormattingEnabled = True
        Me.cmbbz.Location = New System.Drawing.Point(142, 150)
        Me.cmbbz.Name = "cmbbz"
        Me.cmbbz.Size = New System.Drawing.Size(192, 20)
        Me.cmbbz.TabIndex = 2
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(91, 158)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 12)
        Me.Label25.TabIndex = 699
        Me.Label25.Text = "备注:"
        '
        'DTPrq
        '
        Me.DTPrq.Location = New System.Drawing.Point(142, 122)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(138, 21)
        Me.DTPrq.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(91, 130)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 12)
        Me.Label29.TabIndex = 698
        Me.Label29.Text = "日期:"
        '
        'txthykh
        '
        Me.txthykh.BackColor = System.Drawing.SystemColors.Window
        Me.txthykh.Location = New System.Drawing.Point(142, 13)
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Size = New System.Drawing.Size(138, 21)
        Me.txthykh.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(91, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 695
        Me.Label10.Text = "姓名:"
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(227, 9)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(73, 33)
        Me.btnclose.TabIndex = 2
        Me.btnclose.Text = "&X 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'txtjf
        '
        Me.txtjf.Location = New System.Drawing.Point(142, 93)
        Me.txtjf.Name = "txtjf"
        Me.txtjf.Size = New System.Drawing.Size(138, 21)
        Me.txtjf.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(68, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 694
        Me.Label1.Text = "会员卡号:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 12)
        Me.Label4.TabIndex = 697
        Me.Label4.Text = "使用的积分数量:"
        '
        'TxTxm
        '
        Me.TxTxm.BackColor = System.Drawing.SystemColors.Control
        Me.TxTxm.Location = New System.Drawing.Point(142, 39)
        Me.TxTxm.Name = "TxTxm"
        Me.TxTxm.ReadOnly = True
        Me.TxTxm.Size = New System.Drawing.Size(138, 21)
        Me.TxTxm.TabIndex = 693
        Me.TxTxm.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(509, 8)
        Me.Panel5.TabIndex = 696
        Me.Panel5.Visible = False
        '
        'txtspbh1
        '
        Me.txtspbh1.Location = New System.Drawing.Point(109, 58)
        Me.txtspbh1.Name = "txtspbh1"
        Me.txtspbh1.Size = New System.Drawing.Size(104, 21)
        Me.txtspbh1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 704
        Me.Label3.Text = "1、商品编号:"
        '
        'txtSL1
        '
        Me.txtSL1.Location = New System.Drawing.Point(290, 58)
        Me.txtSL1.Name = "txtSL1"
        Me.txtSL1.Size = New System.Drawing.Size(43, 21)
        Me.txtSL1.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(250, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 706
        Me.Label5.Text = "数量:"
        '
        'BtnSelect_sp1
        '
        Me.BtnSelect_sp1.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_sp1.Location = New System.Drawing.Point(214, 58)
        Me.BtnSelect_sp1.Name = "BtnSelect_sp1"
        Me.BtnSelect_sp1.Size = New System.Drawing.Size(24, 20)
        Me.BtnSelect_sp1.TabIndex = 2
        Me.BtnSelect_sp1.UseVisualStyleBackColor = True
        '
        'BtnSelect_sp2
        '
        Me.BtnSelect_sp2.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_sp2.Location = New System.Drawing.Point(213, 104)
        Me.BtnSelect_sp2.Name = "BtnSelect_sp2"
        Me.BtnSelect_sp2.Size = New System.Drawing.Size(24, 20)
        Me.BtnSelect_sp2.TabIndex = 5
        Me.BtnSelect_sp2.UseVisualStyleBackColor = True
        '
        'txtSL2
        '
        Me.txtSL2.Location = New System.Drawing.Point(290, 104)
        Me.txtSL2.Name = "txtSL2"
        Me.txtSL2.Size = New System.Drawing.Size(43, 21)
        Me.txtSL2.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(250, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 711
        Me.Label6.Text = "数量:"
        '
        'txtspbh2
        '
        Me.txtspbh2.Location = New System.Drawing.Point(109, 104)
        Me.txtspbh2.Name = "txtspbh2"
        Me.txtspbh2.Size = New System.Drawing.Size(104, 21)
        Me.txtspbh2.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(28, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 709
        Me.Label7.Text = "2、商品编号:"
        '
        'BtnSelect_sp3
        '
        Me.BtnSelect_sp3.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_sp3.Location = New System.Drawing.Point(214, 149)
        Me.BtnSelect_sp3.Name = "BtnSelect_sp3"
        Me.BtnSelect_sp3.Size = New System.Drawing.Size(24, 20)
        Me.BtnSelect_sp3.TabIndex = 8
        Me.BtnSelect_sp3.UseVisualStyleBackColor = True
        '
        'txtSL3
        '
        Me.txtSL3.Location = New System.Drawing.Point(290, 149)
        Me.txtSL3.Name = "txtSL3"
        Me.txtSL3.Size = New System.Drawing.Size(43, 21)
        Me.txtSL3.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(250, 157)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 716
        Me.Label8.Text = "数量:"
        '
        'txtspbh3
        '
        Me.txtspbh3.Location = New System.Drawing.Point(109, 149)
        Me.txtspbh3.Name = "txtspbh3"
        Me.txtspbh3.Size = New System.Drawing.Size(104, 21)
        Me.txtspbh3.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 157)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 714
        Me.Label9.Text = "3、商品编号:"
        '
        'BtnSelect_sp4
        '
        Me.BtnSelect_sp4.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_sp4.Location = New System.Drawing.Point(214, 195)
        Me.BtnSelect_sp4.Name = "BtnSelect_sp4"
        Me.BtnSelect_sp4.Size = New System.Drawing.Size(24, 20)
        Me.BtnSelect_sp4.TabIndex = 11
        Me.BtnSelect_sp4.UseVisualStyleBackColor = True
        '
        'txtSL4
        '
        Me.txtSL4.Location = New System.Drawing.Point(290, 195)
        Me.txtSL4.Name = "txtSL4"
        Me.txtSL4.Size = New System.Drawing.Size(43, 21)
        Me.txtSL4.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(250, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 12)
        Me.Label11.TabIndex = 721
        Me.Label11.Text = "数量:"
        '
        'txtspbh4
        '
        Me.txtspbh4.Location = New System.Drawing.Point(109, 195)
        Me.txtspbh4.Name = "txtspbh4"
        Me.txtspbh4.Size = New System.Drawing.Size(104, 21)
        Me.txtspbh4.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(28, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 719
        Me.Label12.Text = "4、商品编号:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSelect_hykh)
        Me.Panel1.Controls.Add(Me.txtkyjf)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmbbz)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.DTPrq)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.txthykh)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtjf)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TxTxm)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 8)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(509, 188)
        Me.Panel1.TabIndex = 0
        '
        'BtnSelect_hykh
        '
        Me.BtnSelect_hykh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_hykh.Location = New System.Drawing.Point(283, 11)
        Me.BtnSelect_hykh.Name = "BtnSelect_hykh"
        Me.BtnSelect_hykh.Size = New System.Drawing.Size(25, 23)
        Me.BtnSelect_hykh.TabIndex = 3
        Me.BtnSelect_hykh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_hykh.UseVisualStyleBackColor = True
        '
        'panzssp
        '
        Me.panzssp.Controls.Add(Me.lbjfhgds4)
        Me.panzssp.Controls.Add(Me.Label20)
        Me.panzssp.Controls.Add(Me.lbjfhgds3)
        Me.panzssp.Controls.Add(Me.Label18)
        Me.panzssp.Controls.Add(Me.lbjfhgds2)
        Me.panzssp.Controls.Add(Me.Label16)
        Me.panzssp.Controls.Add(Me.lbjfhgds1)
        Me.panzssp.Controls.Add(Me.Label14)
        Me.panzssp.Controls.Add(Me.lbspinfo4)
        Me.panzssp.Controls.Add(Me.lbspinfo3)
        Me.panzssp.Controls.Add(Me.lbspinfo2)
        Me.panzssp.Controls.Add(Me.lbspinfo1)
        Me.panzssp.Controls.Add(Me.Label13)
        Me.panzssp.Controls.Add(Me.cmbck)
        Me.panzssp.Controls.Add(Me.Lbck)
        Me.panzssp.Controls.Add(Me.BtnSelect_sp4)
        Me.panzssp.Controls.Add(Me.txtSL4)
        Me.panzssp.Controls.Add(Me.Label11)
        Me.panzssp.Controls.Add(Me.txtspbh4)
        Me.panzssp.Controls.Add(Me.Label12)
        Me.panzssp.Controls.Add(Me.BtnSelect_sp3)
        Me.panzssp.Controls.Add(Me.txtSL3)
        Me.panzssp.Controls.Add(Me.Label8)
        Me.panzssp.Controls.Add(Me.txtspbh3)
        Me.panzssp.Controls.Add(Me.Label9)
        Me.panzssp.Controls.Add(Me.BtnSelect_sp2)
        Me.panzssp.Controls.Add(Me.txtSL2)
        Me.panzssp.Controls.Add(Me.Label6)
        Me.panzssp.Controls.Add(Me.txtspbh2)
        Me.panzssp.Controls.Add(Me.Label7)
        Me.panzssp.Controls.Add(Me.BtnSelect_sp1)
        Me.panzssp.Controls.Add(Me.txtSL1)
        Me.panzssp.Controls.Add(Me.Label5)
        Me.panzssp.Controls.Add(Me.txtspbh1)
        Me.panzssp.Controls.Add(Me.Label3)
        Me.panzssp.Dock = System.Windows.Forms.DockStyle.Top
        Me.panzssp.Location = New System.Drawing.Point(0, 196)
        Me.panzssp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.panzssp.Name = "panzssp"
        Me.panzssp.Size = New System.Drawing.Size(509, 252)
        Me.panzssp.TabIndex = 1
        '
        'lbspinfo4
        '
        Me.lbspinfo4.AutoSize = True
        Me.lbspinfo4.Location = New System.Drawing.Point(106, 219)
        Me.lbspinfo4.Name = "lbspinfo4"
        Me.lbspinfo4.Size = New System.Drawing.Size(107, 12)
        Me.lbspinfo4.TabIndex = 729
        Me.lbspinfo4.Text = "花生、克、12.50元"
        '
        'lbspinfo3
        '
        Me.lbspinfo3.AutoSize = True
        Me.lbspinfo3.Location = New System.Drawing.Point(106, 173)
        Me.lbspinfo3.Name = "lbspinfo3"
        Me.lbspinfo3.Size = New System.Drawing.Size(107, 12)
        Me.lbspinfo3.TabIndex = 728
        Me.lbspinfo3.Text = "花生、克、12.50元"
        '
        'lbspinfo2
        '
        Me.lbspinfo2.AutoSize = True
        Me.lbspinfo2.Location = New System.Drawing.Point(106, 128)
        Me.lbspinfo2.Name = "lbspinfo2"
        Me.lbspinfo2.Size = New System.Drawing.Size(107, 12)
        Me.lbspinfo2.TabIndex = 727
        Me.lbspinfo2.Text = "花生、克、12.50元"
        '
        'lbspinfo1
        '
        Me.lbspinfo1.AutoSize = True
        Me.lbspinfo1.Location = New System.Drawing.Point(106, 83)
        Me.lbspinfo1.Name = "lbspinfo1"
        Me.lbspinfo1.Size = New System.Drawing.Size(107, 12)
        Me.lbspinfo1.TabIndex = 726
        Me.lbspinfo1.Text = "花生、克、12.50元"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(14, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(253, 12)
        Me.Label13.TabIndex = 725
        Me.Label13.Text = "积分换购商品清单(无换购，可以不填写）:"
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(108, 30)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(226, 20)
        Me.cmbck.TabIndex = 0
        '
        'Lbck
        '
        Me.Lbck.AutoSize = True
        Me.Lbck.Location = New System.Drawing.Point(46, 34)
        Me.Lbck.Name = "Lbck"
        Me.Lbck.Size = New System.Drawing.Size(59, 12)
        Me.Lbck.TabIndex = 724
        Me.Lbck.Text = "出货仓库:"
        '
        'panbtn
        '
        Me.panbtn.Controls.Add(Me.btnnew)
        Me.panbtn.Controls.Add(Me.btnprn)
        Me.panbtn.Controls.Add(Me.btnok)
        Me.panbtn.Controls.Add(Me.btnclose)
        Me.panbtn.Dock = System.Windows.Forms.DockStyle.Top
        Me.panbtn.Location = New System.Drawing.Point(0, 448)
        Me.panbtn.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.panbtn.Name = "panbtn"
        Me.panbtn.Size = New System.Drawing.Size(509, 48)
        Me.panbtn.TabIndex = 2
        '
        'btnnew
        '
        Me.btnnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnnew.Location = New System.Drawing.Point(0, 21)
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Size = New System.Drawing.Size(42, 27)
        Me.btnnew.TabIndex = 10
        Me.btnnew.Text = "新单"
        Me.btnnew.UseVisualStyleBackColor = True
        '
        'btnprn
        '
        Me.btnprn.Location = New System.Drawing.Point(148, 9)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(73, 33)
        Me.btnprn.TabIndex = 1
        Me.btnprn.Text = "&P 打印"
        Me.btnprn.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(347, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 12)
        Me.Label14.TabIndex = 730
        Me.Label14.Text = "积分换购需要点数:"
        '
        'lbjfhgds1
        '
        Me.lbjfhgds1.AutoSize = True
        Me.lbjfhgds1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbjfhgds1.Location = New System.Drawing.Point(456, 65)
        Me.lbjfhgds1.Name = "lbjfhgds1"
        Me.lbjfhgds1.Size = New System.Drawing.Size(12, 12)
        Me.lbjfhgds1.TabIndex = 731
        Me.lbjfhgds1.Text = "0"
        '
        'lbjfhgds2
        '
        Me.lbjfhgds2.AutoSize = True
        Me.lbjfhgds2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbjfhgds2.Location = New System.Drawing.Point(456, 113)
        Me.lbjfhgds2.Name = "lbjfhgds2"
        Me.lbjfhgds2.Size = New System.Drawing.Size(12, 12)
        Me.lbjfhgds2.TabIndex = 733
        Me.lbjfhgds2.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(347, 113)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 12)
        Me.Label16.TabIndex = 732
        Me.Label16.Text = "积分换购需要点数:"
        '
        'lbjfhgds3
        '
        Me.lbjfhgds3.AutoSize = True
        Me.lbjfhgds3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbjfhgds3.Location = New System.Drawing.Point(456, 158)
        Me.lbjfhgds3.Name = "lbjfhgds3"
        Me.lbjfhgds3.Size = New System.Drawing.Size(12, 12)
        Me.lbjfhgds3.TabIndex = 735
        Me.lbjfhgds3.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(347, 158)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(107, 12)
        Me.Label18.TabIndex = 734
        Me.Label18.Text = "积分换购需要点数:"
        '
        'lbjfhgds4
        '
        Me.lbjfhgds4.AutoSize = True
        Me.lbjfhgds4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbjfhgds4.Location = New System.Drawing.Point(456, 203)
        Me.lbjfhgds4.Name = "lbjfhgds4"
        Me.lbjfhgds4.Size = New System.Drawing.Size(12, 12)
        Me.lbjfhgds4.TabIndex = 737
        Me.lbjfhgds4.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(347, 203)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(107, 12)
        Me.Label20.TabIndex = 736
        Me.Label20.Text = "积分换购需要点数:"
        '
        'frmhyxx_jf_use
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(509, 508)
        Me.Controls.Add(Me.panbtn)
        Me.Controls.Add(Me.panzssp)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmhyxx_jf_use"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "使用积分"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panzssp.ResumeLayout(False)
        Me.panzssp.PerformLayout()
        Me.panbtn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents txtkyjf As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents cmbbz As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents txtjf As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxTxm As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtspbh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSL1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp1 As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_sp2 As System.Windows.Forms.Button
    Friend WithEvents txtSL2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtspbh2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp3 As System.Windows.Forms.Button
    Friend WithEvents txtSL3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtspbh3 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp4 As System.Windows.Forms.Button
    Friend WithEvents txtSL4 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtspbh4 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents panzssp As System.Windows.Forms.Panel
    Friend WithEvents panbtn As System.Windows.Forms.Panel
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents Lbck As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_hykh As System.Windows.Forms.Button
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents btnnew As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo2 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo1 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo4 As System.Windows.Forms.Label
    Friend WithEvents lbspinfo3 As System.Windows.Forms.Label
    Friend WithEvents lbjfhgds4 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lbjfhgds3 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbjfhgds2 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lbjfhgds1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class

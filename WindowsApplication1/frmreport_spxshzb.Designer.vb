<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_spxshzb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmreport_spxshzb))
        Me.pandj = New System.Windows.Forms.Panel()
        Me.chkyw_ls = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkyw_pf = New System.Windows.Forms.CheckBox()
        Me.Uc_kh1 = New WindowsApplication1.Uc_kh()
        Me.chkdisp_kcsl = New System.Windows.Forms.CheckBox()
        Me.cmbStoreName = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbywy = New System.Windows.Forms.ComboBox()
        Me.cmbgh = New System.Windows.Forms.ComboBox()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnfind_sp = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.btnchart = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.btncreat_cg = New System.Windows.Forms.Button()
        Me.btndispgys = New System.Windows.Forms.Button()
        Me.Btnlookmx = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Pansp = New System.Windows.Forms.Panel()
        Me.BtnSelect_djbh = New System.Windows.Forms.Button()
        Me.UC_find_windows_sp1 = New WindowsApplication1.UC_find_windows_sp()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txtcxdjbh = New System.Windows.Forms.TextBox()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip_sp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.将当前选中行置为选取状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.取消当前选中行的选取状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.选取所有行ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.反向选取所有行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.取消所有行的选取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.隐藏没有选中的行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.隐藏选中的行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.显示所有行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pandj.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pansp.SuspendLayout()
        Me.Panmain.SuspendLayout()
        Me.Pan_find.SuspendLayout()
        Me.ContextMenuStrip_sp.SuspendLayout()
        Me.SuspendLayout()
        '
        'pandj
        '
        Me.pandj.Controls.Add(Me.chkyw_ls)
        Me.pandj.Controls.Add(Me.Label3)
        Me.pandj.Controls.Add(Me.chkyw_pf)
        Me.pandj.Controls.Add(Me.Uc_kh1)
        Me.pandj.Controls.Add(Me.chkdisp_kcsl)
        Me.pandj.Controls.Add(Me.cmbStoreName)
        Me.pandj.Controls.Add(Me.Label5)
        Me.pandj.Controls.Add(Me.cmbywy)
        Me.pandj.Controls.Add(Me.cmbgh)
        Me.pandj.Controls.Add(Me.cmbck)
        Me.pandj.Controls.Add(Me.Label2)
        Me.pandj.Controls.Add(Me.Label6)
        Me.pandj.Controls.Add(Me.btnfind_sp)
        Me.pandj.Controls.Add(Me.Label15)
        Me.pandj.Controls.Add(Me.DTPrq2)
        Me.pandj.Controls.Add(Me.DTPrq1)
        Me.pandj.Controls.Add(Me.Label1)
        Me.pandj.Controls.Add(Me.Label29)
        Me.pandj.Location = New System.Drawing.Point(5, 4)
        Me.pandj.Margin = New System.Windows.Forms.Padding(2)
        Me.pandj.Name = "pandj"
        Me.pandj.Size = New System.Drawing.Size(856, 95)
        Me.pandj.TabIndex = 0
        '
        'chkyw_ls
        '
        Me.chkyw_ls.AutoSize = True
        Me.chkyw_ls.Checked = True
        Me.chkyw_ls.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkyw_ls.Location = New System.Drawing.Point(115, 38)
        Me.chkyw_ls.Margin = New System.Windows.Forms.Padding(2)
        Me.chkyw_ls.Name = "chkyw_ls"
        Me.chkyw_ls.Size = New System.Drawing.Size(48, 16)
        Me.chkyw_ls.TabIndex = 723
        Me.chkyw_ls.Text = "零售"
        Me.chkyw_ls.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 722
        Me.Label3.Text = "业务:"
        '
        'chkyw_pf
        '
        Me.chkyw_pf.AutoSize = True
        Me.chkyw_pf.Checked = True
        Me.chkyw_pf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkyw_pf.Location = New System.Drawing.Point(58, 38)
        Me.chkyw_pf.Margin = New System.Windows.Forms.Padding(2)
        Me.chkyw_pf.Name = "chkyw_pf"
        Me.chkyw_pf.Size = New System.Drawing.Size(48, 16)
        Me.chkyw_pf.TabIndex = 721
        Me.chkyw_pf.Text = "批发"
        Me.chkyw_pf.UseVisualStyleBackColor = True
        '
        'Uc_kh1
        '
        Me.Uc_kh1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_kh1.Location = New System.Drawing.Point(10, 6)
        Me.Uc_kh1.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_kh1.Name = "Uc_kh1"
        Me.Uc_kh1.Size = New System.Drawing.Size(248, 27)
        Me.Uc_kh1.TabIndex = 0
        '
        'chkdisp_kcsl
        '
        Me.chkdisp_kcsl.AutoSize = True
        Me.chkdisp_kcsl.Location = New System.Drawing.Point(186, 68)
        Me.chkdisp_kcsl.Margin = New System.Windows.Forms.Padding(2)
        Me.chkdisp_kcsl.Name = "chkdisp_kcsl"
        Me.chkdisp_kcsl.Size = New System.Drawing.Size(84, 16)
        Me.chkdisp_kcsl.TabIndex = 717
        Me.chkdisp_kcsl.Text = "显示库存数"
        Me.chkdisp_kcsl.UseVisualStyleBackColor = True
        '
        'cmbStoreName
        '
        Me.cmbStoreName.FormattingEnabled = True
        Me.cmbStoreName.Location = New System.Drawing.Point(583, 10)
        Me.cmbStoreName.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbStoreName.Name = "cmbStoreName"
        Me.cmbStoreName.Size = New System.Drawing.Size(138, 20)
        Me.cmbStoreName.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(520, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 715
        Me.Label5.Text = "门店名称:"
        '
        'cmbywy
        '
        Me.cmbywy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbywy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbywy.FormattingEnabled = True
        Me.cmbywy.Location = New System.Drawing.Point(583, 64)
        Me.cmbywy.Name = "cmbywy"
        Me.cmbywy.Size = New System.Drawing.Size(138, 20)
        Me.cmbywy.TabIndex = 6
        '
        'cmbgh
        '
        Me.cmbgh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbgh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbgh.FormattingEnabled = True
        Me.cmbgh.Location = New System.Drawing.Point(340, 64)
        Me.cmbgh.Name = "cmbgh"
        Me.cmbgh.Size = New System.Drawing.Size(155, 20)
        Me.cmbgh.TabIndex = 3
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(583, 38)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(138, 20)
        Me.cmbck.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(531, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 705
        Me.Label2.Text = "业务员:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(299, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 703
        Me.Label6.Text = "工号:"
        '
        'btnfind_sp
        '
        Me.btnfind_sp.Location = New System.Drawing.Point(9, 69)
        Me.btnfind_sp.Margin = New System.Windows.Forms.Padding(2)
        Me.btnfind_sp.Name = "btnfind_sp"
        Me.btnfind_sp.Size = New System.Drawing.Size(134, 22)
        Me.btnfind_sp.TabIndex = 7
        Me.btnfind_sp.Text = "增加商品筛选条件▼"
        Me.btnfind_sp.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(542, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 12)
        Me.Label15.TabIndex = 684
        Me.Label15.Text = "仓库:"
        '
        'DTPrq2
        '
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.Location = New System.Drawing.Point(340, 37)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(155, 21)
        Me.DTPrq2.TabIndex = 2
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(340, 8)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(155, 21)
        Me.DTPrq1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(277, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 680
        Me.Label1.Text = "终止日期:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(277, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 12)
        Me.Label29.TabIndex = 679
        Me.Label29.Text = "起始日期:"
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(582, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(75, 30)
        Me.Btnclose.TabIndex = 7
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnclose)
        Me.Panel2.Controls.Add(Me.BtnDgvSet)
        Me.Panel2.Controls.Add(Me.btnchart)
        Me.Panel2.Controls.Add(Me.BtnPrn)
        Me.Panel2.Controls.Add(Me.btncreat_cg)
        Me.Panel2.Controls.Add(Me.btndispgys)
        Me.Panel2.Controls.Add(Me.Btnlookmx)
        Me.Panel2.Controls.Add(Me.BtnFind)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Size = New System.Drawing.Size(828, 40)
        Me.Panel2.TabIndex = 11
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(507, 5)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(75, 30)
        Me.BtnDgvSet.TabIndex = 6
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'btnchart
        '
        Me.btnchart.AutoSize = True
        Me.btnchart.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnchart.Location = New System.Drawing.Point(432, 5)
        Me.btnchart.Name = "btnchart"
        Me.btnchart.Size = New System.Drawing.Size(75, 30)
        Me.btnchart.TabIndex = 5
        Me.btnchart.Text = "显示图表"
        Me.btnchart.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(345, 5)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(87, 30)
        Me.BtnPrn.TabIndex = 4
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'btncreat_cg
        '
        Me.btncreat_cg.AutoSize = True
        Me.btncreat_cg.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncreat_cg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncreat_cg.Location = New System.Drawing.Point(253, 5)
        Me.btncreat_cg.Name = "btncreat_cg"
        Me.btncreat_cg.Size = New System.Drawing.Size(92, 30)
        Me.btncreat_cg.TabIndex = 3
        Me.btncreat_cg.Text = "生成采购订单"
        Me.btncreat_cg.UseVisualStyleBackColor = True
        '
        'btndispgys
        '
        Me.btndispgys.AutoSize = True
        Me.btndispgys.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndispgys.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndispgys.Location = New System.Drawing.Point(154, 5)
        Me.btndispgys.Name = "btndispgys"
        Me.btndispgys.Size = New System.Drawing.Size(99, 30)
        Me.btndispgys.TabIndex = 2
        Me.btndispgys.Text = "显示商品供应商"
        Me.btndispgys.UseVisualStyleBackColor = True
        '
        'Btnlookmx
        '
        Me.Btnlookmx.AutoSize = True
        Me.Btnlookmx.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnlookmx.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnlookmx.Location = New System.Drawing.Point(79, 5)
        Me.Btnlookmx.Name = "Btnlookmx"
        Me.Btnlookmx.Size = New System.Drawing.Size(75, 30)
        Me.Btnlookmx.TabIndex = 1
        Me.Btnlookmx.Text = "&L 查看明细"
        Me.Btnlookmx.UseVisualStyleBackColor = True
        '
        'BtnFind
        '
        Me.BtnFind.AutoSize = True
        Me.BtnFind.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind.Location = New System.Drawing.Point(4, 5)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(75, 30)
        Me.BtnFind.TabIndex = 0
        Me.BtnFind.Text = "&F 统计"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel2)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 40)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(873, 44)
        Me.Pan_btn.TabIndex = 0
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(10, 10)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(156, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "商品销售汇总表"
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
        Me.DGV.Location = New System.Drawing.Point(0, 303)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(873, 219)
        Me.DGV.TabIndex = 2
        '
        'Pansp
        '
        Me.Pansp.Controls.Add(Me.BtnSelect_djbh)
        Me.Pansp.Controls.Add(Me.UC_find_windows_sp1)
        Me.Pansp.Controls.Add(Me.Label24)
        Me.Pansp.Controls.Add(Me.Txtcxdjbh)
        Me.Pansp.Location = New System.Drawing.Point(5, 102)
        Me.Pansp.Margin = New System.Windows.Forms.Padding(2)
        Me.Pansp.Name = "Pansp"
        Me.Pansp.Size = New System.Drawing.Size(857, 111)
        Me.Pansp.TabIndex = 1
        '
        'BtnSelect_djbh
        '
        Me.BtnSelect_djbh.AutoSize = True
        Me.BtnSelect_djbh.Location = New System.Drawing.Point(686, 55)
        Me.BtnSelect_djbh.Name = "BtnSelect_djbh"
        Me.BtnSelect_djbh.Size = New System.Drawing.Size(63, 22)
        Me.BtnSelect_djbh.TabIndex = 731
        Me.BtnSelect_djbh.Text = "选择单号"
        Me.BtnSelect_djbh.UseVisualStyleBackColor = True
        '
        'UC_find_windows_sp1
        '
        Me.UC_find_windows_sp1.Cur_Focus_Object = Nothing
        Me.UC_find_windows_sp1.Disp_State_Flag = False
        Me.UC_find_windows_sp1.Location = New System.Drawing.Point(10, 3)
        Me.UC_find_windows_sp1.Margin = New System.Windows.Forms.Padding(4)
        Me.UC_find_windows_sp1.Name = "UC_find_windows_sp1"
        Me.UC_find_windows_sp1.Size = New System.Drawing.Size(508, 104)
        Me.UC_find_windows_sp1.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(561, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(119, 12)
        Me.Label24.TabIndex = 732
        Me.Label24.Text = "仅统计促销单中商品:"
        '
        'Txtcxdjbh
        '
        Me.Txtcxdjbh.Location = New System.Drawing.Point(579, 55)
        Me.Txtcxdjbh.Name = "Txtcxdjbh"
        Me.Txtcxdjbh.Size = New System.Drawing.Size(101, 21)
        Me.Txtcxdjbh.TabIndex = 730
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(873, 40)
        Me.Panmain.TabIndex = 28
        '
        'Pan_find
        '
        Me.Pan_find.BackColor = System.Drawing.Color.Gainsboro
        Me.Pan_find.Controls.Add(Me.Pansp)
        Me.Pan_find.Controls.Add(Me.pandj)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Location = New System.Drawing.Point(0, 84)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.Size = New System.Drawing.Size(873, 219)
        Me.Pan_find.TabIndex = 1
        '
        'ContextMenuStrip_sp
        '
        Me.ContextMenuStrip_sp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.将当前选中行置为选取状态ToolStripMenuItem, Me.取消当前选中行的选取状态ToolStripMenuItem, Me.ToolStripMenuItem8, Me.选取所有行ToolStripMenuItem1, Me.反向选取所有行ToolStripMenuItem, Me.取消所有行的选取ToolStripMenuItem, Me.ToolStripMenuItem13, Me.隐藏没有选中的行ToolStripMenuItem, Me.隐藏选中的行ToolStripMenuItem, Me.显示所有行ToolStripMenuItem})
        Me.ContextMenuStrip_sp.Name = "ContextMenuStrip_xsjr"
        Me.ContextMenuStrip_sp.Size = New System.Drawing.Size(245, 220)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(241, 6)
        '
        '将当前选中行置为选取状态ToolStripMenuItem
        '
        Me.将当前选中行置为选取状态ToolStripMenuItem.Name = "将当前选中行置为选取状态ToolStripMenuItem"
        Me.将当前选中行置为选取状态ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.将当前选中行置为选取状态ToolStripMenuItem.Text = "将当前选中行置为【选取】状态"
        '
        '取消当前选中行的选取状态ToolStripMenuItem
        '
        Me.取消当前选中行的选取状态ToolStripMenuItem.Name = "取消当前选中行的选取状态ToolStripMenuItem"
        Me.取消当前选中行的选取状态ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.取消当前选中行的选取状态ToolStripMenuItem.Text = "取消当前选中行的【选取】状态"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(241, 6)
        '
        '选取所有行ToolStripMenuItem1
        '
        Me.选取所有行ToolStripMenuItem1.Name = "选取所有行ToolStripMenuItem1"
        Me.选取所有行ToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.选取所有行ToolStripMenuItem1.Text = "选取所有行"
        '
        '反向选取所有行ToolStripMenuItem
        '
        Me.反向选取所有行ToolStripMenuItem.Name = "反向选取所有行ToolStripMenuItem"
        Me.反向选取所有行ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.反向选取所有行ToolStripMenuItem.Text = "反向选取所有行"
        '
        '取消所有行的选取ToolStripMenuItem
        '
        Me.取消所有行的选取ToolStripMenuItem.Name = "取消所有行的选取ToolStripMenuItem"
        Me.取消所有行的选取ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.取消所有行的选取ToolStripMenuItem.Text = "取消所有行的选取"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(241, 6)
        '
        '隐藏没有选中的行ToolStripMenuItem
        '
        Me.隐藏没有选中的行ToolStripMenuItem.Name = "隐藏没有选中的行ToolStripMenuItem"
        Me.隐藏没有选中的行ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.隐藏没有选中的行ToolStripMenuItem.Text = "隐藏没有选中的行"
        '
        '隐藏选中的行ToolStripMenuItem
        '
        Me.隐藏选中的行ToolStripMenuItem.Name = "隐藏选中的行ToolStripMenuItem"
        Me.隐藏选中的行ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.隐藏选中的行ToolStripMenuItem.Text = "隐藏选中的行"
        '
        '显示所有行ToolStripMenuItem
        '
        Me.显示所有行ToolStripMenuItem.Name = "显示所有行ToolStripMenuItem"
        Me.显示所有行ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.显示所有行ToolStripMenuItem.Text = "显示所有行"
        '
        'frmreport_spxshzb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(873, 522)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmreport_spxshzb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品销售汇总表"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pandj.ResumeLayout(False)
        Me.pandj.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pansp.ResumeLayout(False)
        Me.Pansp.PerformLayout()
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.Pan_find.ResumeLayout(False)
        Me.ContextMenuStrip_sp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pandj As System.Windows.Forms.Panel
    Friend WithEvents btnfind_sp As System.Windows.Forms.Button
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents Btnlookmx As System.Windows.Forms.Button
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Pansp As System.Windows.Forms.Panel
    Friend WithEvents UC_find_windows_sp1 As WindowsApplication1.UC_find_windows_sp
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents cmbywy As System.Windows.Forms.ComboBox
    Friend WithEvents cmbgh As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnchart As System.Windows.Forms.Button
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbStoreName As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkdisp_kcsl As System.Windows.Forms.CheckBox
    Friend WithEvents Uc_kh1 As WindowsApplication1.Uc_kh
    Friend WithEvents chkyw_ls As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkyw_pf As System.Windows.Forms.CheckBox
    Friend WithEvents btncreat_cg As System.Windows.Forms.Button
    Friend WithEvents btndispgys As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_djbh As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Txtcxdjbh As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip_sp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 将当前选中行置为选取状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 取消当前选中行的选取状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 选取所有行ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 反向选取所有行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 取消所有行的选取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 隐藏没有选中的行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 隐藏选中的行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示所有行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

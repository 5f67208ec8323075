Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports LitJson
Imports System.Web


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose(True) comes from an explicit Dispose or Close call, while Dispose(False) comes
        ' from the finalizer, where managed components must not be touched; that is why the
        ' disposing flag is tested below.
        Try
            ' components stays Nothing when the form holds no non-control components, so it must
            ' be checked before disposing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal sits in Finally so the form still releases its window handle and child
            ' controls if disposing the container throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSet_In_old_mdb))
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btnStartIn = New System.Windows.Forms.Button()
        Me.BtnSelectFile = New System.Windows.Forms.Button()
        Me.Btntestmdb = New System.Windows.Forms.Button()
        Me.TxtDbPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.optmdb = New System.Windows.Forms.RadioButton()
        Me.Btntestsql = New System.Windows.Forms.Button()
        Me.TxtSQLPassword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtSQLUsername = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSQLDBname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSQLServerName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.optsql = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnCls_All_Data = New System.Windows.Forms.Button()
        Me.BtnBak = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DTPrq = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnfrom_jxc_soft_in = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnclose
        '
        Me.btnclose.AutoSize = True
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(104, 346)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 30)
        Me.btnclose.TabIndex = 12
        Me.btnclose.Text = "&X 退出"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btnStartIn
        '
        Me.btnStartIn.AutoSize = True
        Me.btnStartIn.Location = New System.Drawing.Point(28, 346)
        Me.btnStartIn.Name = "btnStartIn"
        Me.btnStartIn.Size = New System.Drawing.Size(75, 30)
        Me.btnStartIn.TabIndex = 11
        Me.btnStartIn.Text = "&I 开始导入"
        Me.btnStartIn.UseVisualStyleBackColor = True
        '
        'BtnSelectFile
        '
        Me.BtnSelectFile.Image = My.Resources.Resources.文件夹
        Me.BtnSelectFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelectFile.Location = New System.Drawing.Point(416, 139)
        Me.BtnSelectFile.Name = "BtnSelectFile"
        Me.BtnSelectFile.Size = New System.Drawing.Size(65, 22)
        Me.BtnSelectFile.TabIndex = 3
        Me.BtnSelectFile.Text = "   &O选择"
        Me.BtnSelectFile.UseVisualStyleBackColor = True
        '
        'Btntestmdb
        '
        Me.Btntestmdb.Location = New System.Drawing.Point(487, 138)
        Me.Btntestmdb.Name = "Btntestmdb"
        Me.Btntestmdb.Size = New System.Drawing.Size(79, 22)
        Me.Btntestmdb.TabIndex = 4
        Me.Btntestmdb.Text = "&T 测试打开"
        Me.Btntestmdb.UseVisualStyleBackColor = True
        '
        'TxtDbPath
        '
        Me.TxtDbPath.Location = New System.Drawing.Point(44, 142)
        Me.TxtDbPath.Name = "TxtDbPath"
        Me.TxtDbPath.Size = New System.Drawing.Size(366, 21)
        Me.TxtDbPath.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 15)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "2、选择要导入的旧版数据库:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(851, 35)
        Me.Panel1.TabIndex = 117
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(10, 10)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(135, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "导入旧版数据"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(15, 0)
        Me.dgv.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dgv.Name = "dgv"
        Me.dgv.RowTemplate.Height = 27
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(821, 215)
        Me.dgv.TabIndex = 13
        '
        'optmdb
        '
        Me.optmdb.AutoSize = True
        Me.optmdb.Checked = True
        Me.optmdb.Location = New System.Drawing.Point(28, 121)
        Me.optmdb.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.optmdb.Name = "optmdb"
        Me.optmdb.Size = New System.Drawing.Size(311, 16)
        Me.optmdb.TabIndex = 2
        Me.optmdb.TabStop = True
        Me.optmdb.Text = "数据库文件名是 wjjxc.mdb  或是备份文件 wjjxc.bak"
        Me.optmdb.UseVisualStyleBackColor = True
        '
        'Btntestsql
        '
        Me.Btntestsql.Location = New System.Drawing.Point(487, 206)
        Me.Btntestsql.Name = "Btntestsql"
        Me.Btntestsql.Size = New System.Drawing.Size(79, 30)
        Me.Btntestsql.TabIndex = 10
        Me.Btntestsql.Text = "测试连接"
        Me.Btntestsql.UseVisualStyleBackColor = True
        '
        'TxtSQLPassword
        '
        Me.TxtSQLPassword.Location = New System.Drawing.Point(336, 217)
        Me.TxtSQLPassword.Name = "TxtSQLPassword"
        Me.TxtSQLPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSQLPassword.Size = New System.Drawing.Size(126, 21)
        Me.TxtSQLPassword.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(264, 225)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 127
        Me.Label4.Text = "用户密码:"
        '
        'TxtSQLUsername
        '
        Me.TxtSQLUsername.Location = New System.Drawing.Point(336, 190)
        Me.TxtSQLUsername.Name = "TxtSQLUsername"
        Me.TxtSQLUsername.Size = New System.Drawing.Size(126, 21)
        Me.TxtSQLUsername.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(266, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = "登录用户:"
        '
        'TxtSQLDBname
        '
        Me.TxtSQLDBname.Location = New System.Drawing.Point(121, 217)
        Me.TxtSQLDBname.Name = "TxtSQLDBname"
        Me.TxtSQLDBname.Size = New System.Drawing.Size(126, 21)
        Me.TxtSQLDBname.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 225)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 12)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "数据库名称:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtSQLServerName
        '
        Me.TxtSQLServerName.Location = New System.Drawing.Point(121, 190)
        Me.TxtSQLServerName.Name = "TxtSQLServerName"
        Me.TxtSQLServerName.Size = New System.Drawing.Size(126, 21)
        Me.TxtSQLServerName.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "服务器地址:"
        '
        'optsql
        '
        Me.optsql.AutoSize = True
        Me.optsql.Location = New System.Drawing.Point(28, 171)
        Me.optsql.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.optsql.Name = "optsql"
        Me.optsql.Size = New System.Drawing.Size(77, 16)
        Me.optsql.TabIndex = 5
        Me.optsql.TabStop = True
        Me.optsql.Text = "SQL数据库"
        Me.optsql.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(320, 15)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "1、导入前要先清空当前软件里的所有的数据"
        '
        'BtnCls_All_Data
        '
        Me.BtnCls_All_Data.AutoSize = True
        Me.BtnCls_All_Data.Location = New System.Drawing.Point(186, 46)
        Me.BtnCls_All_Data.Name = "BtnCls_All_Data"
        Me.BtnCls_All_Data.Size = New System.Drawing.Size(130, 30)
        Me.BtnCls_All_Data.TabIndex = 1
        Me.BtnCls_All_Data.Text = "清空所有数据"
        Me.BtnCls_All_Data.UseVisualStyleBackColor = True
        '
        'BtnBak
        '
        Me.BtnBak.AutoSize = True
        Me.BtnBak.Location = New System.Drawing.Point(35, 46)
        Me.BtnBak.Name = "BtnBak"
        Me.BtnBak.Size = New System.Drawing.Size(143, 30)
        Me.BtnBak.TabIndex = 0
        Me.BtnBak.Text = "建议清空前先备份数据"
        Me.BtnBak.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 322)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 15)
        Me.Label7.TabIndex = 131
        Me.Label7.Text = "4、开始导入"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnfrom_jxc_soft_in)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.DTPrq)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.btnStartIn)
        Me.Panel2.Controls.Add(Me.BtnBak)
        Me.Panel2.Controls.Add(Me.BtnCls_All_Data)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.optsql)
        Me.Panel2.Controls.Add(Me.Btntestsql)
        Me.Panel2.Controls.Add(Me.TxtSQLPassword)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.TxtSQLUsername)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TxtSQLDBname)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TxtSQLServerName)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.optmdb)
        Me.Panel2.Controls.Add(Me.BtnSelectFile)
        Me.Panel2.Controls.Add(Me.Btntestmdb)
        Me.Panel2.Controls.Add(Me.TxtDbPath)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 35)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(851, 382)
        Me.Panel2.TabIndex = 132
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(42, 286)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(167, 12)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "早于这个时间前的单据不导入:"
        '
        'DTPrq
        '
        Me.DTPrq.Location = New System.Drawing.Point(211, 280)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(161, 21)
        Me.DTPrq.TabIndex = 133
        Me.DTPrq.Value = New Date(2011, 1, 1, 0, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 256)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 15)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "3、导入的业务单据时间"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgv)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 417)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(851, 215)
        Me.Panel3.TabIndex = 133
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(836, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(15, 215)
        Me.Panel5.TabIndex = 15
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(15, 215)
        Me.Panel4.TabIndex = 14
        '
        'btnfrom_jxc_soft_in
        '
        Me.btnfrom_jxc_soft_in.AutoSize = True
        Me.btnfrom_jxc_soft_in.Location = New System.Drawing.Point(290, 86)
        Me.btnfrom_jxc_soft_in.Name = "btnfrom_jxc_soft_in"
        Me.btnfrom_jxc_soft_in.Size = New System.Drawing.Size(549, 30)
        Me.btnfrom_jxc_soft_in.TabIndex = 135
        Me.btnfrom_jxc_soft_in.Text = "从 销售管理系统导入 [商品、记忆价格、库存、仓库、客户、供应商、批发单、进货单、" & _
            "单据编号】"
        Me.btnfrom_jxc_soft_in.UseVisualStyleBackColor = True
        '
        'FrmSet_In_old_mdb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(851, 632)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "FrmSet_In_old_mdb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "导入旧版数据"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Pressing Esc closes the form with DialogResult.Cancel through this button, because it is
    ''' both the form's CancelButton and set to Cancel. WithEvents is what lets Handles clauses bind
    ''' to these controls, so removing it unhooks those handlers.
    ''' </summary>
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnSelectFile As System.Windows.Forms.Button
    Friend WithEvents Btntestmdb As System.Windows.Forms.Button
    Friend WithEvents TxtDbPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents btnStartIn As System.Windows.Forms.Button
    ''' <summary>
    ''' Users cannot add or delete rows here, and a click selects the whole row. The grid is docked
    ''' Fill inside Panel3, so it takes the space left between the 15-pixel Panel4 and Panel5
    ''' strips.
    ''' </summary>
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' optmdb and optsql both sit directly in Panel2, so WinForms makes them mutually exclusive.
    ''' optmdb starts checked, which makes the database file path the default source.
    ''' </summary>
    Friend WithEvents optmdb As System.Windows.Forms.RadioButton
    Friend WithEvents Btntestsql As System.Windows.Forms.Button
    ''' <summary>
    ''' Its PasswordChar is ChrW(42), an asterisk, so typed characters are masked on screen, but the
    ''' Text property still holds the plain value.
    ''' </summary>
    Friend WithEvents TxtSQLPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLDBname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optsql As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnCls_All_Data As System.Windows.Forms.Button
    Friend WithEvents BtnBak As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' InitializeComponent gives this picker a fixed initial value, and Label9 describes it as the
    ''' cutoff before which documents are not imported.
    ''' </summary>
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnfrom_jxc_soft_in As System.Windows.Forms.Button

    ''' <summary>
    ''' A class-level Dim is Private, and the field holds Nothing until some code assigns a row.
    ''' </summary>
    Dim dr As DataRow
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdoc_xlh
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LBmain = New System.Windows.Forms.Label
        Me.Btnclose = New System.Windows.Forms.Button
        Me.BtnSave = New System.Windows.Forms.Button
        Me.TxtXLH = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtJhrq = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtGys = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txtjhdh = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtXsdh = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtXsrq = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtKh = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CmbXslx = New System.Windows.Forms.ComboBox
        Me.BtnSelect_khbh = New System.Windows.Forms.Button
        Me.BtnSelect_gysbh = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(408, 44)
        Me.Panel1.TabIndex = 50
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 9)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(90, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "序列号"
        '
        'Btnclose
        '
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Location = New System.Drawing.Point(239, 372)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 9
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(131, 373)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 38)
        Me.BtnSave.TabIndex = 8
        Me.BtnSave.Text = "&A 增加"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'TxtXLH
        '
        Me.TxtXLH.Location = New System.Drawing.Point(132, 80)
        Me.TxtXLH.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtXLH.Name = "TxtXLH"
        Me.TxtXLH.Size = New System.Drawing.Size(207, 25)
        Me.TxtXLH.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 90)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "序列号:"
        '
        'TxtJhrq
        '
        Me.TxtJhrq.Location = New System.Drawing.Point(132, 113)
        Me.TxtJhrq.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtJhrq.Name = "TxtJhrq"
        Me.TxtJhrq.Size = New System.Drawing.Size(207, 25)
        Me.TxtJhrq.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 123)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "进货日期:"
        '
        'txtGys
        '
        Me.txtGys.Location = New System.Drawing.Point(132, 179)
        Me.txtGys.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGys.Name = "txtGys"
        Me.txtGys.Size = New System.Drawing.Size(207, 25)
        Me.txtGys.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 189)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "供应商:"
        '
        'Txtjhdh
        '
        Me.Txtjhdh.Location = New System.Drawing.Point(132, 146)
        Me.Txtjhdh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtjhdh.Name = "Txtjhdh"
        Me.Txtjhdh.Size = New System.Drawing.Size(207, 25)
        Me.Txtjhdh.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 156)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "进货单号:"
        '
        'txtXsdh
        '
        Me.txtXsdh.Location = New System.Drawing.Point(132, 245)
        Me.txtXsdh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtXsdh.Name = "txtXsdh"
        Me.txtXsdh.Size = New System.Drawing.Size(207, 25)
        Me.txtXsdh.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 255)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "销售单号:"
        '
        'txtXsrq
        '
        Me.txtXsrq.Location = New System.Drawing.Point(132, 212)
        Me.txtXsrq.Margin = New System.Windows.Forms.Padding(4)
        Me.txtXsrq.Name = "txtXsrq"
        Me.txtXsrq.Size = New System.Drawing.Size(207, 25)
        Me.txtXsrq.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(42, 222)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "销售日期:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(42, 321)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "销售类型:"
        '
        'txtKh
        '
        Me.txtKh.Location = New System.Drawing.Point(132, 278)
        Me.txtKh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKh.Name = "txtKh"
        Me.txtKh.Size = New System.Drawing.Size(207, 25)
        Me.txtKh.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(42, 288)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "客户:"
        '
        'CmbXslx
        '
        Me.CmbXslx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbXslx.FormattingEnabled = True
        Me.CmbXslx.Location = New System.Drawing.Point(132, 313)
        Me.CmbXslx.Name = "CmbXslx"
        Me.CmbXslx.Size = New System.Drawing.Size(207, 23)
        Me.CmbXslx.TabIndex = 7
        '
        'BtnSelect_khbh
        '
        Me.BtnSelect_khbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_khbh.Location = New System.Drawing.Point(345, 276)
        Me.BtnSelect_khbh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_khbh.Name = "BtnSelect_khbh"
        Me.BtnSelect_khbh.Size = New System.Drawing.Size(35, 26)
        Me.BtnSelect_khbh.TabIndex = 11
        Me.BtnSelect_khbh.UseVisualStyleBackColor = True
        '
        'BtnSelect_gysbh
        '
        Me.BtnSelect_gysbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_gysbh.Location = New System.Drawing.Point(345, 177)
        Me.BtnSelect_gysbh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_gysbh.Name = "BtnSelect_gysbh"
        Me.BtnSelect_gysbh.Size = New System.Drawing.Size(35, 26)
        Me.BtnSelect_gysbh.TabIndex = 10
        Me.BtnSelect_gysbh.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(344, 90)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 15)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = "F1"
        '
        'frmdoc_xlh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 461)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.BtnSelect_gysbh)
        Me.Controls.Add(Me.BtnSelect_khbh)
        Me.Controls.Add(Me.CmbXslx)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtKh)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtXsdh)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtXsrq)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtGys)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txtjhdh)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtJhrq)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Btnclose)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtXLH)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmdoc_xlh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "序列号"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents TxtXLH As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtJhrq As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGys As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtjhdh As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtXsdh As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtXsrq As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtKh As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbXslx As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSelect_khbh As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_gysbh As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class

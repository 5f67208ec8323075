<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdoc_in_out_item_select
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmdoc_in_out_item_select))
        Me.chklsj = New System.Windows.Forms.CheckBox
        Me.chkcxj = New System.Windows.Forms.CheckBox
        Me.chkhyj = New System.Windows.Forms.CheckBox
        Me.chkcbdj = New System.Windows.Forms.CheckBox
        Me.chkzhjhj = New System.Windows.Forms.CheckBox
        Me.chkbzq = New System.Windows.Forms.CheckBox
        Me.chkjhj = New System.Windows.Forms.CheckBox
        Me.chkhjh = New System.Windows.Forms.CheckBox
        Me.chkfgsp = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkgys = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnok = New System.Windows.Forms.Button
        Me.btncancel = New System.Windows.Forms.Button
        Me.chkhyzk = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'chklsj
        '
        Me.chklsj.AutoSize = True
        Me.chklsj.Checked = True
        Me.chklsj.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chklsj.Location = New System.Drawing.Point(22, 14)
        Me.chklsj.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chklsj.Name = "chklsj"
        Me.chklsj.Size = New System.Drawing.Size(60, 16)
        Me.chklsj.TabIndex = 0
        Me.chklsj.Text = "零售价"
        Me.chklsj.UseVisualStyleBackColor = True
        '
        'chkcxj
        '
        Me.chkcxj.AutoSize = True
        Me.chkcxj.Checked = True
        Me.chkcxj.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcxj.Location = New System.Drawing.Point(22, 118)
        Me.chkcxj.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkcxj.Name = "chkcxj"
        Me.chkcxj.Size = New System.Drawing.Size(60, 16)
        Me.chkcxj.TabIndex = 5
        Me.chkcxj.Text = "促销价"
        Me.chkcxj.UseVisualStyleBackColor = True
        '
        'chkhyj
        '
        Me.chkhyj.AutoSize = True
        Me.chkhyj.Checked = True
        Me.chkhyj.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkhyj.Location = New System.Drawing.Point(22, 98)
        Me.chkhyj.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkhyj.Name = "chkhyj"
        Me.chkhyj.Size = New System.Drawing.Size(60, 16)
        Me.chkhyj.TabIndex = 4
        Me.chkhyj.Text = "会员价"
        Me.chkhyj.UseVisualStyleBackColor = True
        '
        'chkcbdj
        '
        Me.chkcbdj.AutoSize = True
        Me.chkcbdj.Location = New System.Drawing.Point(22, 77)
        Me.chkcbdj.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkcbdj.Name = "chkcbdj"
        Me.chkcbdj.Size = New System.Drawing.Size(72, 16)
        Me.chkcbdj.TabIndex = 3
        Me.chkcbdj.Text = "成本单价"
        Me.chkcbdj.UseVisualStyleBackColor = True
        '
        'chkzhjhj
        '
        Me.chkzhjhj.AutoSize = True
        Me.chkzhjhj.Location = New System.Drawing.Point(22, 56)
        Me.chkzhjhj.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkzhjhj.Name = "chkzhjhj"
        Me.chkzhjhj.Size = New System.Drawing.Size(84, 16)
        Me.chkzhjhj.TabIndex = 2
        Me.chkzhjhj.Text = "最后进货价"
        Me.chkzhjhj.UseVisualStyleBackColor = True
        '
        'chkbzq
        '
        Me.chkbzq.AutoSize = True
        Me.chkbzq.Checked = True
        Me.chkbzq.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkbzq.Location = New System.Drawing.Point(22, 139)
        Me.chkbzq.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkbzq.Name = "chkbzq"
        Me.chkbzq.Size = New System.Drawing.Size(60, 16)
        Me.chkbzq.TabIndex = 6
        Me.chkbzq.Text = "保质期"
        Me.chkbzq.UseVisualStyleBackColor = True
        '
        'chkjhj
        '
        Me.chkjhj.AutoSize = True
        Me.chkjhj.Location = New System.Drawing.Point(22, 35)
        Me.chkjhj.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkjhj.Name = "chkjhj"
        Me.chkjhj.Size = New System.Drawing.Size(60, 16)
        Me.chkjhj.TabIndex = 1
        Me.chkjhj.Text = "进货价"
        Me.chkjhj.UseVisualStyleBackColor = True
        '
        'chkhjh
        '
        Me.chkhjh.AutoSize = True
        Me.chkhjh.Checked = True
        Me.chkhjh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkhjh.Location = New System.Drawing.Point(22, 160)
        Me.chkhjh.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkhjh.Name = "chkhjh"
        Me.chkhjh.Size = New System.Drawing.Size(60, 16)
        Me.chkhjh.TabIndex = 7
        Me.chkhjh.Text = "货架号"
        Me.chkhjh.UseVisualStyleBackColor = True
        '
        'chkfgsp
        '
        Me.chkfgsp.AutoSize = True
        Me.chkfgsp.Checked = True
        Me.chkfgsp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkfgsp.Location = New System.Drawing.Point(21, 9)
        Me.chkfgsp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkfgsp.Name = "chkfgsp"
        Me.chkfgsp.Size = New System.Drawing.Size(168, 16)
        Me.chkfgsp.TabIndex = 0
        Me.chkfgsp.Text = "已存在的商品进行覆盖更新"
        Me.chkfgsp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "说明:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(15, 54)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "【保质期】 不打勾:商品没有保质期"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(15, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(353, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "【零售价、进货价、最后进货价、会员价、促销价】 不打勾: = 0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(15, 74)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "【货架号】 不打勾:则为空"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(15, 114)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(389, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "【已存在的商品进行覆盖更新】 不打勾:商品编号已存在的资料不会导入"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(15, 174)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(293, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "导入时只限于接收示例软件导出生成的数据库格式文件"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(15, 154)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(305, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "如需输出excel、TXT等文件，请使用【打印、导出】功能"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(15, 134)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(383, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "导出生成的是mdb数据库文件格式，只限于示例软件之间进行数据交换用"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkhyzk)
        Me.Panel1.Controls.Add(Me.chkgys)
        Me.Panel1.Controls.Add(Me.chkhjh)
        Me.Panel1.Controls.Add(Me.chkjhj)
        Me.Panel1.Controls.Add(Me.chkbzq)
        Me.Panel1.Controls.Add(Me.chkzhjhj)
        Me.Panel1.Controls.Add(Me.chkcbdj)
        Me.Panel1.Controls.Add(Me.chkhyj)
        Me.Panel1.Controls.Add(Me.chkcxj)
        Me.Panel1.Controls.Add(Me.chklsj)
        Me.Panel1.Location = New System.Drawing.Point(15, 18)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(196, 240)
        Me.Panel1.TabIndex = 0
        '
        'chkgys
        '
        Me.chkgys.AutoSize = True
        Me.chkgys.Location = New System.Drawing.Point(22, 180)
        Me.chkgys.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkgys.Name = "chkgys"
        Me.chkgys.Size = New System.Drawing.Size(60, 16)
        Me.chkgys.TabIndex = 8
        Me.chkgys.Text = "供应商"
        Me.chkgys.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkfgsp)
        Me.Panel2.Location = New System.Drawing.Point(15, 258)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(196, 36)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(215, 18)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 276)
        Me.Panel3.TabIndex = 19
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(56, 303)
        Me.btnok.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(75, 38)
        Me.btnok.TabIndex = 2
        Me.btnok.Text = "&Y 确认"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Location = New System.Drawing.Point(136, 303)
        Me.btncancel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 38)
        Me.btncancel.TabIndex = 3
        Me.btncancel.Text = "&X 取消"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'chkhyzk
        '
        Me.chkhyzk.AutoSize = True
        Me.chkhyzk.Checked = True
        Me.chkhyzk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkhyzk.Location = New System.Drawing.Point(22, 200)
        Me.chkhyzk.Margin = New System.Windows.Forms.Padding(2)
        Me.chkhyzk.Name = "chkhyzk"
        Me.chkhyzk.Size = New System.Drawing.Size(72, 16)
        Me.chkhyzk.TabIndex = 9
        Me.chkhyzk.Text = "会员折扣"
        Me.chkhyzk.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(15, 94)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "【会员折扣】 不打勾: = 1"
        '
        'frmdoc_in_out_item_select
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(632, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "frmdoc_in_out_item_select"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品项目选择"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chklsj As System.Windows.Forms.CheckBox
    Friend WithEvents chkcxj As System.Windows.Forms.CheckBox
    Friend WithEvents chkhyj As System.Windows.Forms.CheckBox
    Friend WithEvents chkcbdj As System.Windows.Forms.CheckBox
    Friend WithEvents chkzhjhj As System.Windows.Forms.CheckBox
    Friend WithEvents chkbzq As System.Windows.Forms.CheckBox
    Friend WithEvents chkjhj As System.Windows.Forms.CheckBox
    Friend WithEvents chkhjh As System.Windows.Forms.CheckBox
    Friend WithEvents chkfgsp As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents chkgys As System.Windows.Forms.CheckBox
    Friend WithEvents chkhyzk As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmqt_Hy_Lsqk_Js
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmqt_Hy_Lsqk_Js))
        Me.BtnSelect_hykh = New System.Windows.Forms.Button()
        Me.txthykh = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbQkje = New System.Windows.Forms.Label()
        Me.BtnJs_All = New System.Windows.Forms.Button()
        Me.BtnJs_Bf = New System.Windows.Forms.Button()
        Me.BtnLookMx = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnSelect_hykh
        '
        Me.BtnSelect_hykh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_hykh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelect_hykh.Location = New System.Drawing.Point(328, 37)
        Me.BtnSelect_hykh.Name = "BtnSelect_hykh"
        Me.BtnSelect_hykh.Size = New System.Drawing.Size(40, 24)
        Me.BtnSelect_hykh.TabIndex = 1
        Me.BtnSelect_hykh.Text = "F8"
        Me.BtnSelect_hykh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_hykh.UseVisualStyleBackColor = True
        '
        'txthykh
        '
        Me.txthykh.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txthykh.Location = New System.Drawing.Point(114, 38)
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Size = New System.Drawing.Size(210, 24)
        Me.txthykh.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 45)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "会员卡号:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 82)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "欠款金额:"
        '
        'lbQkje
        '
        Me.lbQkje.AutoSize = True
        Me.lbQkje.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbQkje.Location = New System.Drawing.Point(113, 82)
        Me.lbQkje.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbQkje.Name = "lbQkje"
        Me.lbQkje.Size = New System.Drawing.Size(61, 15)
        Me.lbQkje.TabIndex = 6
        Me.lbQkje.Text = "999.22"
        '
        'BtnJs_All
        '
        Me.BtnJs_All.AutoSize = True
        Me.BtnJs_All.Location = New System.Drawing.Point(34, 144)
        Me.BtnJs_All.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnJs_All.Name = "BtnJs_All"
        Me.BtnJs_All.Size = New System.Drawing.Size(83, 30)
        Me.BtnJs_All.TabIndex = 2
        Me.BtnJs_All.Text = "全部结清 F1"
        Me.BtnJs_All.UseVisualStyleBackColor = True
        '
        'BtnJs_Bf
        '
        Me.BtnJs_Bf.AutoSize = True
        Me.BtnJs_Bf.Location = New System.Drawing.Point(122, 144)
        Me.BtnJs_Bf.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnJs_Bf.Name = "BtnJs_Bf"
        Me.BtnJs_Bf.Size = New System.Drawing.Size(83, 30)
        Me.BtnJs_Bf.TabIndex = 3
        Me.BtnJs_Bf.Text = "部分结清 F2"
        Me.BtnJs_Bf.UseVisualStyleBackColor = True
        '
        'BtnLookMx
        '
        Me.BtnLookMx.AutoSize = True
        Me.BtnLookMx.Location = New System.Drawing.Point(209, 144)
        Me.BtnLookMx.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnLookMx.Name = "BtnLookMx"
        Me.BtnLookMx.Size = New System.Drawing.Size(105, 30)
        Me.BtnLookMx.TabIndex = 4
        Me.BtnLookMx.Text = "查看欠款明细 F3"
        Me.BtnLookMx.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.AutoSize = True
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Location = New System.Drawing.Point(312, 144)
        Me.BtnClose.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(83, 30)
        Me.BtnClose.TabIndex = 5
        Me.BtnClose.Text = "关闭 Esc"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'Frmqt_Hy_Lsqk_Js
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(428, 187)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnLookMx)
        Me.Controls.Add(Me.BtnJs_Bf)
        Me.Controls.Add(Me.BtnJs_All)
        Me.Controls.Add(Me.lbQkje)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnSelect_hykh)
        Me.Controls.Add(Me.txthykh)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Frmqt_Hy_Lsqk_Js"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "会员欠款结算"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnSelect_hykh As System.Windows.Forms.Button
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbQkje As System.Windows.Forms.Label
    Friend WithEvents BtnJs_All As System.Windows.Forms.Button
    Friend WithEvents BtnJs_Bf As System.Windows.Forms.Button
    Friend WithEvents BtnLookMx As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
End Class

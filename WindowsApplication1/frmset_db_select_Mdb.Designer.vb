<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_db_select_Mdb
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtDbPath = New System.Windows.Forms.TextBox()
        Me.BtnSelectPath = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.panbak = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtBakFile = New System.Windows.Forms.TextBox()
        Me.btnrestore = New System.Windows.Forms.Button()
        Me.panbak.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "主数据库所在文件夹："
        '
        'TxtDbPath
        '
        Me.TxtDbPath.Location = New System.Drawing.Point(12, 36)
        Me.TxtDbPath.Name = "TxtDbPath"
        Me.TxtDbPath.Size = New System.Drawing.Size(330, 21)
        Me.TxtDbPath.TabIndex = 0
        '
        'BtnSelectPath
        '
        Me.BtnSelectPath.Location = New System.Drawing.Point(348, 34)
        Me.BtnSelectPath.Name = "BtnSelectPath"
        Me.BtnSelectPath.Size = New System.Drawing.Size(60, 25)
        Me.BtnSelectPath.TabIndex = 1
        Me.BtnSelectPath.Text = "浏览..."
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(252, 72)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(75, 27)
        Me.btnok.TabIndex = 2
        Me.btnok.Text = "确定"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(333, 72)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 27)
        Me.btnclose.TabIndex = 3
        Me.btnclose.Text = "关闭"
        Me.btnclose.Visible = False
        '
        'panbak
        '
        Me.panbak.Controls.Add(Me.Label2)
        Me.panbak.Controls.Add(Me.TxtBakFile)
        Me.panbak.Controls.Add(Me.btnrestore)
        Me.panbak.Location = New System.Drawing.Point(0, 140)
        Me.panbak.Name = "panbak"
        Me.panbak.Size = New System.Drawing.Size(420, 70)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "从备份文件恢复主数据库："
        '
        'TxtBakFile
        '
        Me.TxtBakFile.Location = New System.Drawing.Point(12, 29)
        Me.TxtBakFile.Name = "TxtBakFile"
        Me.TxtBakFile.Size = New System.Drawing.Size(315, 21)
        Me.TxtBakFile.TabIndex = 4
        '
        'btnrestore
        '
        Me.btnrestore.Location = New System.Drawing.Point(333, 26)
        Me.btnrestore.Name = "btnrestore"
        Me.btnrestore.Size = New System.Drawing.Size(75, 27)
        Me.btnrestore.TabIndex = 5
        Me.btnrestore.Text = "恢复"
        '
        'frmset_db_select_Mdb
        '
        Me.AcceptButton = Me.btnok
        Me.ClientSize = New System.Drawing.Size(420, 210)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtDbPath)
        Me.Controls.Add(Me.BtnSelectPath)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.panbak)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmset_db_select_Mdb"
        Me.Text = "设置主数据库"
        Me.panbak.ResumeLayout(False)
        Me.panbak.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDbPath As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelectPath As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents panbak As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtBakFile As System.Windows.Forms.TextBox
    Friend WithEvents btnrestore As System.Windows.Forms.Button
End Class

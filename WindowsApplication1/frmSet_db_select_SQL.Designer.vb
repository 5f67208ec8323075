<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSet_db_select_SQL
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
        Me.SuspendLayout()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "服务器名："
        Me.TxtSQLServerName = New System.Windows.Forms.TextBox()
        Me.TxtSQLServerName.Location = New System.Drawing.Point(90, 15)
        Me.TxtSQLServerName.Name = "TxtSQLServerName"
        Me.TxtSQLServerName.Size = New System.Drawing.Size(220, 21)
        Me.TxtSQLServerName.TabIndex = 0
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "数据库名："
        Me.TxtSQLDBname = New System.Windows.Forms.TextBox()
        Me.TxtSQLDBname.Location = New System.Drawing.Point(90, 45)
        Me.TxtSQLDBname.Name = "TxtSQLDBname"
        Me.TxtSQLDBname.Size = New System.Drawing.Size(220, 21)
        Me.TxtSQLDBname.TabIndex = 1
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "用户名："
        Me.TxtSQLUsername = New System.Windows.Forms.TextBox()
        Me.TxtSQLUsername.Location = New System.Drawing.Point(90, 75)
        Me.TxtSQLUsername.Name = "TxtSQLUsername"
        Me.TxtSQLUsername.Size = New System.Drawing.Size(220, 21)
        Me.TxtSQLUsername.TabIndex = 2
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "密码："
        Me.TxtSQLPassword = New System.Windows.Forms.TextBox()
        Me.TxtSQLPassword.Location = New System.Drawing.Point(90, 105)
        Me.TxtSQLPassword.Name = "TxtSQLPassword"
        Me.TxtSQLPassword.Size = New System.Drawing.Size(220, 21)
        Me.TxtSQLPassword.TabIndex = 3
        Me.TxtSQLPassword.PasswordChar = "*"c
        Me.btnok = New System.Windows.Forms.Button()
        Me.btnok.Location = New System.Drawing.Point(154, 140)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(75, 27)
        Me.btnok.TabIndex = 4
        Me.btnok.Text = "确定"
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btnclose.Location = New System.Drawing.Point(235, 140)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 27)
        Me.btnclose.TabIndex = 5
        Me.btnclose.Text = "关闭"
        Me.btnclose.Visible = False
        Me.AcceptButton = Me.btnok
        Me.ClientSize = New System.Drawing.Size(325, 180)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtSQLServerName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtSQLDBname)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtSQLUsername)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtSQLPassword)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.btnclose)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSet_db_select_SQL"
        Me.Text = "设置SQL Server数据库"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLDBname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class

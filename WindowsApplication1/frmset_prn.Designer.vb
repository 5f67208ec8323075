<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmset_prn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnok As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnselectlsth As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtlsth As System.Windows.Forms.TextBox
    Friend WithEvents btnselectjhth As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtjhth As System.Windows.Forms.TextBox
    Friend WithEvents btnselectpd As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtpd As System.Windows.Forms.TextBox
    Friend WithEvents btnselectzc As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtzc As System.Windows.Forms.TextBox
    Friend WithEvents btnselectjh As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtjh As System.Windows.Forms.TextBox
    Friend WithEvents btnselectls As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtls As System.Windows.Forms.TextBox
    Friend WithEvents btnselectpf As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtpf As System.Windows.Forms.TextBox
    Friend WithEvents btnselectcj As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtcj As System.Windows.Forms.TextBox
    Friend WithEvents btnselectbs As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtbs As System.Windows.Forms.TextBox
    Friend WithEvents btnselectpfth As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtpfth As System.Windows.Forms.TextBox
    Friend WithEvents btnselectby As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtby As System.Windows.Forms.TextBox
    Friend WithEvents btnselectrj As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtrj As System.Windows.Forms.TextBox
    Friend WithEvents btnselecthycz As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txthycz As System.Windows.Forms.TextBox
    Friend WithEvents btnsetjh As System.Windows.Forms.Button
    Friend WithEvents btnsetjhth As System.Windows.Forms.Button
    Friend WithEvents btnselectspbq As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtspbq As System.Windows.Forms.TextBox
    Friend WithEvents BTNSETPFTH As System.Windows.Forms.Button
    Friend WithEvents BTNSETPF As System.Windows.Forms.Button
    Friend WithEvents btnsetpd As System.Windows.Forms.Button
    Friend WithEvents btnsetzc As System.Windows.Forms.Button
    Friend WithEvents btnsetbs As System.Windows.Forms.Button
    Friend WithEvents btnsetby As System.Windows.Forms.Button
    Friend WithEvents btnsetcj As System.Windows.Forms.Button
    Friend WithEvents btnsetrj As System.Windows.Forms.Button
    Friend WithEvents btnsetls As System.Windows.Forms.Button
    Friend WithEvents btnsetlsth As System.Windows.Forms.Button
    Friend WithEvents btnsethycz As System.Windows.Forms.Button
    Friend WithEvents btnsetdb As System.Windows.Forms.Button
    Friend WithEvents btnselectdb As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtdb As System.Windows.Forms.TextBox
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents btnsetreport As System.Windows.Forms.Button
    Friend WithEvents btnselectreport As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtreport As System.Windows.Forms.TextBox
    Friend WithEvents btnsetspbq As System.Windows.Forms.Button
    Friend WithEvents DGVtest As System.Windows.Forms.DataGridView
    Friend WithEvents btnsetfyzc As System.Windows.Forms.Button
    Friend WithEvents btnsetqtsr As System.Windows.Forms.Button
    Friend WithEvents btnselectfyzc As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtfyzc As System.Windows.Forms.TextBox
    Friend WithEvents btnselectqtsr As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtqtsr As System.Windows.Forms.TextBox
    Friend WithEvents btnsetjhtk As System.Windows.Forms.Button
    Friend WithEvents btnselectjhtk As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtjhtk As System.Windows.Forms.TextBox
    Friend WithEvents btnsetpftk As System.Windows.Forms.Button
    Friend WithEvents btnselectpftk As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtpftk As System.Windows.Forms.TextBox
    Friend WithEvents btnsetJFUse As System.Windows.Forms.Button
    Friend WithEvents btnselectJFUse As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtJFUse As System.Windows.Forms.TextBox
    Friend WithEvents btnsetjbbb As System.Windows.Forms.Button
    Friend WithEvents btnselectjbbb As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtjbbb As System.Windows.Forms.TextBox
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents btnsetkhbq As System.Windows.Forms.Button
    Friend WithEvents btnselectkhbq As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtkhbq As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbprn_zk_xsd As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnsetickcz As System.Windows.Forms.Button
    Friend WithEvents btnselectickcz As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtickcz As System.Windows.Forms.TextBox
    Friend WithEvents btnsetdgvprn As System.Windows.Forms.Button
    Friend WithEvents btnselectdgvprn As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtdgvprn As System.Windows.Forms.TextBox
    Friend WithEvents btnsetyfkd As System.Windows.Forms.Button
    Friend WithEvents btnsetyskd As System.Windows.Forms.Button
    Friend WithEvents btnselectyfkd As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtyfkd As System.Windows.Forms.TextBox
    Friend WithEvents btnselectyskd As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtyskd As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnset2ls As System.Windows.Forms.Button
    Friend WithEvents btnselect2ls As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txt2ls As System.Windows.Forms.TextBox
End Class

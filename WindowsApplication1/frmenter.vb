Option Compare Text
Imports System.Data.OleDb
''' <summary>
''' An employee enters his 工号 and password. With rights given (several separated by |) he must
''' hold one of them, to allow what the signed-in employee may not do; with none it is the sign-in.
''' </summary>
Public Class frmenter
    Private Qx_List As String

    Public Sub New(ByVal Qx As String)
        InitializeComponent()
        Qx_List = Qx
        If Qx <> "" Then lbqx.Text = "需要权限：" & Qx.Replace("|", " 或 ")
        Dim Rs As OleDbDataReader = Nothing
        Try
            Rs = CNmain.RunSql_Para_Reader("select 工号 from 员工信息 where 停用=? order by 工号", False)
            Do While Rs.Read
                Cmbgh.Items.Add(OC_DbFiledVal_Ret_StrVal(Rs("工号")))
            Loop
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
        If Cmbgh.Items.Count > 0 Then Cmbgh.SelectedIndex = 0
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Dim Pass As Object = CNmain.RunSql_Para_Scalar("select 密码 from 员工信息 where 工号=? and 停用=?", Cmbgh.Text, False)
        If Pass Is Nothing OrElse OC_DbFiledVal_Ret_StrVal(Pass) <> TxtPass.Text Then
            MessageBox.Show("工号或密码不正确！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtPass.Focus()
            Exit Sub
        End If
        If Qx_List <> "" AndAlso Not Qx_List.Split("|"c).Any(Function(Qx) MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Qx, False, Cmbgh.Text)) Then
            MessageBox.Show("该员工没有此权限！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class

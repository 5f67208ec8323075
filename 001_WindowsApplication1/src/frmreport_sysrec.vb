Option Compare Text

''' <summary>系统操作记录: the operation log (Sysrec_Add) of a period, by employee and words in it.</summary>
Public Class frmreport_sysrec
    Inherits Form

    Friend DTPrq1 As New DateTimePicker
    Friend DTPrq2 As New DateTimePicker
    Friend txtgh As New TextBox
    Friend txtnr As New TextBox
    Friend WithEvents BtnFind As New Button
    Friend WithEvents Btnclose As New Button
    Friend DGV As New DataGridView
    Dim Class_Dgv As New Class_SQLRD_DT_DGV

    Public Sub New()
        Me.Name = "frmreport_sysrec"
        Me.Text = "系统操作记录"
        Me.Size = New Size(900, 560)
        Me.StartPosition = FormStartPosition.CenterScreen
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 72}
        Report_Add_Field(Pan, "起始时间:", DTPrq1, 8, 8, 150)
        Report_Add_Field(Pan, "终止时间:", DTPrq2, 240, 8, 150)
        Report_Add_Field(Pan, "工号:", txtgh, 8, 40, 100)
        Report_Add_Field(Pan, "操作内容:", txtnr, 190, 40, 180)
        Report_Add_Buttons(Pan, 460, 38, BtnFind, Btnclose)
        BtnFind.Text = "查询" : Btnclose.Text = "关闭"
        Report_Format_Dates(DTPrq1, DTPrq2)
        DTPrq1.Value = Today
        DTPrq2.Value = Today.AddDays(1).AddSeconds(-1)
        DGV.Name = "DGV" : DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan)
        Me.AcceptButton = BtnFind
    End Sub

    Private Sub me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Find_Rec()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnFind.Click
        Find_Rec()
    End Sub

    Public Sub Find_Rec()
        Dim Para As New List(Of Object)
        Dim Sqlstr As String = "select 时间,工号,操作内容,门店名称,机器编号 from 系统操作记录 where 时间 between ? and ?"
        Para.Add(DTPrq1.Value.ToString(OC_format_DateTime)) : Para.Add(DTPrq2.Value.ToString(OC_format_DateTime))
        If txtgh.Text <> "" Then Sqlstr &= " and 工号=?" : Para.Add(txtgh.Text)
        If txtnr.Text <> "" Then Sqlstr &= " and 操作内容 like ?" : Para.Add("%" & txtnr.Text & "%")
        Sqlstr &= " order by 时间 desc"
        Try
            Report_Dt_To_Dgv(Class_Dgv, CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray), Me, DGV, "", Nothing)
        Catch ex As Exception
            MsgBox("查询系统操作记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class

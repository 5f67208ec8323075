Option Compare Text

''' <summary>
''' What the record searches frmqt_crj_find, frmreport_jbbb and frmreport_sysrec share: the panel Pan
''' on top with the period (起始时间, 终止时间) where each adds its own fields and buttons, 查询 and
''' 关闭, and the grid below; the search runs on opening and on 查询.
''' </summary>
Public Class frmreport_Find_Base
    Inherits Form

    Friend DTPrq1 As New DateTimePicker
    Friend DTPrq2 As New DateTimePicker
    Friend WithEvents BtnFind As New Button
    Friend WithEvents Btnclose As New Button
    Friend DGV As New DataGridView
    Protected Class_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>The panel of the fields and buttons above the grid.</summary>
    Protected Pan As New Panel With {.Dock = DockStyle.Top, .Height = 72}
    Private Find As Action

    ''' <summary>
    ''' Lays out the form Form_Name titled Title, Width wide: the period from today until Rq2 at the top
    ''' of Pan and the grid below it; Find_Sub is the search.
    ''' </summary>
    Protected Sub Init_Layout(ByVal Form_Name As String, ByVal Title As String, ByVal Width As Integer, ByVal Rq2 As Date, ByVal Find_Sub As Action)
        Me.Name = Form_Name
        Me.Text = Title
        Me.Size = New Size(Width, 560)
        Me.StartPosition = FormStartPosition.CenterScreen
        Find = Find_Sub
        Report_Add_Field(Pan, "起始时间:", DTPrq1, 8, 8, 150)
        Report_Add_Field(Pan, "终止时间:", DTPrq2, 240, 8, 150)
        Report_Format_Dates(DTPrq1, DTPrq2)
        DTPrq1.Value = Today
        DTPrq2.Value = Rq2
        BtnFind.Text = "查询" : Btnclose.Text = "关闭"
        DGV.Name = "DGV" : DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan)
    End Sub

    Private Sub me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Find()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnFind.Click
        Find()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class

Option Compare Text
Imports WindowsApplication1.MyHD

''' <summary>
''' 零售活动: every promotion (零售活动) in the order they are tried (参加顺序), with its time and
''' stores. New / 修改 open frmqt_hd_input for the kinds it edits (满就减金额, 满就再打折,
''' 购指定商品赠送商品); 删除, 停止/启用 and 上移/下移 act on the selected promotion.
''' </summary>
Public Class frmqt_hd
    Inherits Form

    ''' <summary>
    ''' Fill_HD binds this grid to a DataTable. Because it is read-only with single full-row
    ''' selection, CurrentRow picks out exactly one promotion for Cur_HD.
    ''' </summary>
    Friend DGV As New DataGridView
    ''' <summary>
    ''' The promotion kinds this form can create and edit. btnadd passes its text as the type of a
    ''' new promotion, and btnchg refuses any row whose type is not one of these items.
    ''' </summary>
    Friend cmbhdtype As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 140}
    Friend WithEvents btnadd As New Button With {.Text = "新增"}
    Friend WithEvents btnchg As New Button With {.Text = "修改"}
    Friend WithEvents btndel As New Button With {.Text = "删除"}
    Friend WithEvents btnstop As New Button With {.Text = "停止/启用"}
    Friend WithEvents btnup As New Button With {.Text = "上移"}
    Friend WithEvents btndown As New Button With {.Text = "下移"}
    Friend WithEvents btnclose As New Button With {.Text = "关闭"}

    Public Sub New()
        Me.Text = "零售活动"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(900, 500)
        Dim Panbtn As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 36, .Padding = New Padding(4)}
        cmbhdtype.Items.AddRange(New Object() {LSHD.MJJE, LSHD.MJZK, LSHD.GSPZSP})
        ' Selecting the first item up front means the text is never empty when 新增 is clicked.
        cmbhdtype.SelectedIndex = 0
        Panbtn.Controls.AddRange(New Control() {cmbhdtype, btnadd, btnchg, btndel, btnstop, btnup, btndown, btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.MultiSelect = False
        Me.Controls.Add(DGV)
        ' The grid is added before the panel so that docking lays out the panel first. The panel
        ' takes its 36 pixels at the top and the Fill grid gets what remains.
        Me.Controls.Add(Panbtn)
    End Sub

    Private Sub frmqt_hd_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' An empty name matches no row, so no promotion is selected by name on first load.
        Fill_HD("")
    End Sub

    ''' <summary>Lists the promotions and selects the one named Select_Mc.</summary>
    Private Sub Fill_HD(ByVal Select_Mc As String)
        Try
            ' Rows are sorted by 参加顺序 and then id, so promotions with the same order value still
            ' appear in a stable sequence. The up/down buttons change this order.
            Dim Dt As DataTable = CNmain.RunSql_Para_Table("select 参加顺序,活动类型,活动名称,活动详情,活动范围,活动要求,停止 from 零售活动 order by 参加顺序,id")
            ' SetOrdinal(4) puts 活动时间 straight after 活动详情 (ordinal 3), which pushes 活动范围 to
            ' ordinal 5.
            Dt.Columns.Add("活动时间", GetType(String)).SetOrdinal(4)
            Dt.Columns.Add("要求", GetType(String))
            For Each r As DataRow In Dt.Rows
                ' Each row's schedule is read by its type and name. `& ""` turns a missing summary
                ' into an empty string.
                Dim t As _HD_time = HDtime_read(r("活动类型").ToString, r("活动名称").ToString)
                r("活动时间") = t.readme & ""
                ' The integer requirement is turned into text in the appended 要求 column. The raw
                ' 活动要求 column is dropped after the loop, so only the text shows.
                r("要求") = Get_HdYq_Text(OC_DbFiledVal_Ret_IntegetVal(r("活动要求")))
            Next
            Dt.Columns.Remove("活动要求")
            DGV.DataSource = Dt
            ' This keeps the named promotion current after an edit, a stop toggle or a move. If
            ' several rows share the name, the last one matched wins.
            For Each r As DataGridViewRow In DGV.Rows
                If r.Cells("活动名称").Value.ToString = Select_Mc Then DGV.CurrentCell = r.Cells("活动名称")
            Next
        Catch ex As Exception
            ' A failure before DataSource is assigned leaves the grid showing the previous list.
            MessageBox.Show("读取零售活动失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>The selected promotion's type and name; False (with a prompt) when none is selected.</summary>
    Private Function Cur_HD(ByRef Hdtype As String, ByRef Hdmc As String) As Boolean
        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先在表格中选择一个活动！")
            Return False
        End If
        ' Cells are read by column name, so 活动类型 and 活动名称 must stay in the query in Fill_HD.
        Hdtype = DGV.CurrentRow.Cells("活动类型").Value.ToString
        Hdmc = DGV.CurrentRow.Cells("活动名称").Value.ToString
        Return True
    End Function

    ''' <summary>Opens the editor on a new (Hdmc "") or an existing promotion and lists again after a save.</summary>
    Private Sub Open_Input(ByVal Hdtype As String, ByVal Hdmc As String)
        Dim frm As New frmqt_hd_input
        ' When Load_HD returns False the editor is disposed without being shown and nothing is
        ' refreshed.
        If Not frm.Load_HD(Hdtype, Hdmc) Then
            frm.Dispose()
            Exit Sub
        End If
        ' The list is reselected by the trimmed name from the editor, so a renamed promotion stays
        ' selected.
        If frm.ShowDialog = DialogResult.OK Then Fill_HD(frm.txthdmc.Text.Trim)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here on
        ' both paths.
        frm.Dispose()
    End Sub

    Private Sub btnadd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnadd.Click
        Open_Input(cmbhdtype.Text, "")
    End Sub

    Private Sub btnchg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnchg.Click
        Dim Hdtype As String = "", Hdmc As String = ""
        If Not Cur_HD(Hdtype, Hdmc) Then Exit Sub
        ' Promotions of other kinds can still be deleted, stopped and moved here, but not edited.
        If Not cmbhdtype.Items.Contains(Hdtype) Then
            MessageBox.Show("【" & Hdtype & "】类的活动不能在这里修改！")
            Exit Sub
        End If
        Open_Input(Hdtype, Hdmc)
    End Sub

    Private Sub btndel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndel.Click
        Dim Hdtype As String = "", Hdmc As String = ""
        If Not Cur_HD(Hdtype, Hdmc) Then Exit Sub
        If MessageBox.Show("确定要删除活动【" & Hdmc & "】吗？", "删除活动", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        ' The log entry is written only when Del_hdmc reports success, but the list is refreshed
        ' either way.
        If Del_hdmc(Hdmc) Then Sysrec_Add(Now, OC_Curr_Gh, "删除零售活动:" & Hdmc)
        Fill_HD("")
    End Sub

    Private Sub btnstop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnstop.Click
        Dim Hdtype As String = "", Hdmc As String = ""
        If Not Cur_HD(Hdtype, Hdmc) Then Exit Sub
        ' The current 停止 value is inverted: a stopped promotion is enabled and a running one is
        ' stopped.
        HD_Chg_Stop_Flag(Hdtype, Hdmc, Not CBool(DGV.CurrentRow.Cells("停止").Value))
        Fill_HD(Hdmc)
    End Sub

    ''' <summary>
    ''' One handler serves both buttons, and the sender decides the direction.
    ''' </summary>
    Private Sub btnup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnup.Click, btndown.Click
        Dim Hdtype As String = "", Hdmc As String = ""
        If Not Cur_HD(Hdtype, Hdmc) Then Exit Sub
        If sender Is btnup Then HD_Sort_up_1(Hdtype, Hdmc) Else HD_Sort_down_1(Hdtype, Hdmc)
        ' Reselecting by name keeps the promotion current at its new position, so repeated clicks
        ' keep moving the same one.
        Fill_HD(Hdmc)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class

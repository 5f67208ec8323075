Option Compare Text
''' <summary>
''' 查找批发单: lists the wholesale documents (正式单 or 待审核单) of a date range, optionally of
''' one customer. A double-click opens one: a final document read only, a draft in a wholesale
''' window where it can be changed and saved.
''' </summary>
Public Class frmpf_find
    Inherits Form

    ''' <summary>
    ''' The two options choose which documents Find_Dj lists and how Open_Dj opens a row. WithEvents
    ''' is needed because opt_CheckedChanged handles their CheckedChanged events and runs the search
    ''' again.
    ''' </summary>
    Public WithEvents optdjtype_zsd As New RadioButton, optdjtype_ydd As New RadioButton
    Public dtpstart As New DateTimePicker, dtpend As New DateTimePicker
    Public Txtkh As New TextBox
    Public DGV As New DataGridView
    Public WithEvents BtnFind As New Button, Btnclose As New Button

    Public Sub New()
        Text = "查找批发单"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(900, 480)
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 40}
        optdjtype_zsd.Text = "正式单" : optdjtype_zsd.SetBounds(10, 10, 70, 22) : optdjtype_zsd.Checked = True
        optdjtype_ydd.Text = "待审核单" : optdjtype_ydd.SetBounds(85, 10, 80, 22)
        Pan.Controls.Add(New Label With {.Text = "日期:", .Location = New Point(175, 13), .AutoSize = True})
        dtpstart.SetBounds(215, 9, 120, 22) : dtpstart.Format = DateTimePickerFormat.Short : dtpstart.Value = Today.AddDays(-30)
        dtpend.SetBounds(345, 9, 120, 22) : dtpend.Format = DateTimePickerFormat.Short : dtpend.Value = Today
        Pan.Controls.Add(New Label With {.Text = "客户:", .Location = New Point(475, 13), .AutoSize = True})
        Txtkh.SetBounds(515, 9, 150, 22)
        BtnFind.Text = "查找" : BtnFind.SetBounds(680, 6, 75, 28)
        Btnclose.Text = "关闭" : Btnclose.SetBounds(765, 6, 75, 28)
        Pan.Controls.AddRange(New Control() {optdjtype_zsd, optdjtype_ydd, dtpstart, dtpend, Txtkh, BtnFind, Btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Controls.Add(DGV)
        ' Pan is added after DGV, so it is docked first and takes the top 40 pixels, and the
        ' grid's Fill covers only the space left. If the two Add calls were swapped, the grid
        ' would run under the panel.
        Controls.Add(Pan)
        ' Pressing Enter in the date or customer fields runs the search.
        AcceptButton = BtnFind
        AddHandler DGV.CellDoubleClick, AddressOf Open_Dj
        ' The first search runs on Load with the default range, from 30 days ago to today, and an
        ' empty customer filter.
        AddHandler Me.Load, Sub(s, e) Find_Dj()
    End Sub

    ''' <summary>
    ''' Returns the draft type when 待审核单 is ticked, otherwise the final type. Find_Dj uses it to get
    ''' the table names, so the grid always matches the ticked option.
    ''' </summary>
    Private Function Cur_Type() As String
        Return IIf(optdjtype_ydd.Checked, YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd)
    End Function

    Private Sub Find_Dj()
        Dim Zb As String = "", Mx As String = ""
        ' Get_Ywdj_Table fills Zb (the header table) and Mx by reference, and only Zb is used. The
        ' call is outside the Try, so an error raised here does not show this method's message.
        Get_Ywdj_Table(Cur_Type(), Zb, Mx)
        Try
            ' The trimmed text is wrapped in %. For example, "ab" matches any code or name
            ' containing ab. An empty box gives "%%", which matches every non-null value, so the
            ' customer filter has no effect.
            Dim K As String = "%" & Trim(Txtkh.Text) & "%"
            ' The table name is placed in brackets inside the SQL, since a parameter cannot name a
            ' table. The ? marks are filled in order: start, end, then K twice, once for the code
            ' and once for the joined name. The end bound is 23:59:59, so documents saved during
            ' the last day are included.
            DGV.DataSource = CNmain.RunSql_Para_Table("select zb.单据编号,zb.日期,zb.业务类型,zb.客户编号,kh.客户,zb.仓库,zb.合计数量,zb.合计金额,zb.已收款,zb.应收款,zb.退货,zb.作废,zb.提货进度,zb.单据备注,zb.工号 from [" & Zb & "] zb left join 客户信息 kh on zb.客户编号=kh.客户编号" &
                                                      " where zb.日期>=? and zb.日期<=? and (zb.客户编号 like ? or kh.客户 like ?) order by zb.日期 desc",
                                                      dtpstart.Value.ToString("yyyy-MM-dd") & " 00:00:00", dtpend.Value.ToString("yyyy-MM-dd") & " 23:59:59", K, K)
        Catch ex As Exception
            ' If the query fails, the grid keeps the rows of the previous search.
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Open_Dj(sender As Object, e As DataGridViewCellEventArgs)
        ' A double-click on a column header gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The number is read from the 单据编号 column by name, so the Find_Dj query must keep
        ' returning that column.
        Dim Djbh As String = OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("单据编号").Value)
        ' A change of option re-runs the search, so the ticked option matches the rows on screen.
        ' Final documents go to Look_YWDJ.
        If optdjtype_zsd.Checked Then
            Look_YWDJ(YwDj_Type.Pf_zsd, Djbh, False, False)
            Exit Sub
        End If
        ' A draft opens in a new frmpf created for final documents. After Show,
        ' Set_Window_Work_State switches it to 更改待审核单, and Load_Dj reads the draft only if that
        ' switch returns True.
        Dim Frm As New frmpf(YwDj_Type.Pf_zsd, True)
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.Show()
        If Frm.Set_Window_Work_State("更改待审核单") = False Then Exit Sub
        Frm.Load_Dj(Djbh, YwDj_Type.Pf_ydd, False)
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_Dj()
    End Sub

    ''' <summary>
    ''' One handler serves both options. A change raises the event on the option being cleared and
    ''' on the one being set, and the Checked test makes only one of them search. IsHandleCreated
    ''' skips the event raised in the constructor by Checked = True, because the Load handler does
    ''' the first search.
    ''' </summary>
    Private Sub opt_CheckedChanged(sender As Object, e As EventArgs) Handles optdjtype_zsd.CheckedChanged, optdjtype_ydd.CheckedChanged
        If CType(sender, RadioButton).Checked AndAlso IsHandleCreated Then Find_Dj()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Close()
    End Sub
End Class

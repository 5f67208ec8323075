Option Compare Text
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单

''' <summary>
''' 零售记录查询: the retail sales of a period (by member card, number and settle state), a sale's
''' lines on double-click, and the settling of sales a member bought on credit (会员欠款): each
''' settled sale gets its 出入金记录 row, loses its 会员欠款 mark and comes off the member's
''' 零售未付欠款. Frmqt_Hy_Lsqk_Js settles all of a member's debt through Lsqk_Js_ALL or lists it
''' (Pan_find hidden) to settle some.
''' </summary>
Public Class frmqt_find
    Inherits Form

    Friend Pan_find As New Panel
    Friend DTPrq1 As New DateTimePicker
    Friend DTPrq2 As New DateTimePicker
    Friend txthykh As New TextBox
    Friend txtdjbh As New TextBox
    ''' <summary>
    ''' The two boxes filter by settle state: both checked lists all sales, one checked lists that
    ''' state only, and neither lists none.
    ''' </summary>
    Friend chkjszt_qk As New CheckBox
    Friend chkjszt_jq As New CheckBox
    Friend WithEvents BtnFind As New Button
    Friend cmbjsfs As New ComboBox
    Friend WithEvents BtnJs As New Button
    Friend WithEvents Btnclose As New Button
    Friend WithEvents DGV As New DataGridView
    ''' <summary>
    ''' Class_Dgv is passed to Report_Dt_To_Dgv for every listing of this form.
    ''' </summary>
    Dim Class_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Lsqk_Js uses Hy to lower the member's 零售未付欠款.
    ''' </summary>
    Dim Hy As New Class_hy

    Public Sub New()
        Me.Name = "frmqt_find"
        Me.Text = "零售记录查询"
        Me.Size = New Size(960, 580)
        Me.StartPosition = FormStartPosition.CenterScreen
        Pan_find.Dock = DockStyle.Top : Pan_find.Height = 70
        Report_Add_Field(Pan_find, "起始时间:", DTPrq1, 8, 8, 150)
        Report_Add_Field(Pan_find, "终止时间:", DTPrq2, 240, 8, 150)
        Report_Add_Field(Pan_find, "会员卡号:", txthykh, 472, 8, 120)
        Report_Add_Field(Pan_find, "单据编号:", txtdjbh, 8, 38, 150)
        chkjszt_qk.Text = "欠款" : chkjszt_qk.Checked = True : chkjszt_qk.SetBounds(240, 38, 60, 22)
        chkjszt_jq.Text = "结清" : chkjszt_jq.Checked = True : chkjszt_jq.SetBounds(304, 38, 60, 22)
        BtnFind.Text = "查询" : BtnFind.SetBounds(472, 36, 70, 28)
        Pan_find.Controls.AddRange(New Control() {chkjszt_qk, chkjszt_jq, BtnFind})
        Report_Format_Dates(DTPrq1, DTPrq2)
        ' The default period is the whole of today, from 00:00:00 to 23:59:59.
        DTPrq1.Value = Today
        DTPrq2.Value = Today.AddDays(1).AddSeconds(-1)

        Dim Pan_btn As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
        Pan_btn.Controls.Add(New Label With {.Text = "结算方式:", .Location = New Point(8, 12), .AutoSize = True})
        cmbjsfs.SetBounds(74, 8, 100, 22) : cmbjsfs.DropDownStyle = ComboBoxStyle.DropDownList
        BtnJs.Text = "结清所选欠款" : BtnJs.SetBounds(180, 6, 110, 28)
        Btnclose.Text = "关闭" : Btnclose.SetBounds(296, 6, 70, 28)
        Pan_btn.Controls.AddRange(New Control() {cmbjsfs, BtnJs, Btnclose})
        Fill_JSFS(cmbjsfs, YwDj_Type.Lsd, False)
        ' 会员欠款 is removed from the list of payment methods used for settling debts.
        cmbjsfs.Items.Remove("会员欠款")
        ' Cash is preferred, then the first item.
        If cmbjsfs.Items.Contains("现金") Then cmbjsfs.Text = "现金" Else If cmbjsfs.Items.Count > 0 Then cmbjsfs.SelectedIndex = 0

        DGV.Name = "DGV" : DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' Docked controls added later are docked first, so the top and bottom panels take their
        ' edges and the grid, added first, fills what is left.
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan_btn)
        Me.Controls.Add(Pan_find)
    End Sub

    Private Sub me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Lists today's sales as soon as the form loads.
        Find_sp("sql", "")
    End Sub

    Private Sub BtnFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnFind.Click
        Find_sp("sql", "")
    End Sub

    ''' <summary>
    ''' Lists the sales matching the panel (Find_Type "sql"); a Find_Text narrows them to the
    ''' document numbers containing it.
    ''' </summary>
    Public Sub Find_sp(ByVal Find_Type As String, ByVal Find_Text As String)
        Dim Para As New List(Of Object)
        ' iif turns the boolean 会员欠款 into the text column 结算状态 ("欠款" or "结清"), which BtnJs_Click
        ' reads.
        Dim Sqlstr As String = "select 日期,单据编号,退货,会员卡号,合计数量,合计金额,结算方式,iif(会员欠款,'欠款','结清') as 结算状态,工号,业务员,门店名称,机器编号,单据备注 from 零售总表 where 日期 between ? and ?"
        Para.Add(DTPrq1.Value) : Para.Add(DTPrq2.Value)
        If txthykh.Text <> "" Then Sqlstr &= " and 会员卡号=?" : Para.Add(txthykh.Text)
        ' %…% matches anywhere in the number. For example, "0012" finds every number that contains
        ' it.
        If txtdjbh.Text <> "" Then Sqlstr &= " and 单据编号 like ?" : Para.Add("%" & txtdjbh.Text & "%")
        ' Both number filters can apply together, each with its own parameter.
        If Find_Text <> "" Then Sqlstr &= " and 单据编号 like ?" : Para.Add("%" & Find_Text & "%")
        ' When exactly one box is checked, the sales are filtered on that state: only 欠款 gives
        ' 会员欠款 = True, and only 结清 gives False.
        If chkjszt_qk.Checked <> chkjszt_jq.Checked Then Sqlstr &= " and 会员欠款=?" : Para.Add(chkjszt_qk.Checked)
        ' With neither box checked, 1=0 returns no rows but still gives the grid its columns.
        If Not chkjszt_qk.Checked And Not chkjszt_jq.Checked Then Sqlstr &= " and 1=0"
        Sqlstr &= " order by 日期"
        Try
            Report_Dt_To_Dgv(Class_Dgv, CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray), Me, DGV, "单据编号", {"合计数量", "合计金额"})
        Catch ex As Exception
            MsgBox("查询零售记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' A double-click on the header row gives RowIndex −1.
        If e.RowIndex < 0 Then Exit Sub
        Dim Djbh As String = OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("单据编号").Value)
        ' Rows with no number, or whose number cell holds Class_SQLRD_DT_DGV.Con_Sum_Label, have
        ' no sale to open.
        If Djbh = "" Or Djbh = Class_SQLRD_DT_DGV.Con_Sum_Label Then Exit Sub
        Dim Frm As New Frmqt_dj_info
        ' The sale's lines are shown only when Load_Dj returns True. The form is disposed either
        ' way.
        If Frm.Load_Dj(Djbh) Then Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    ''' <summary>Settles the debt of the selected sales in the chosen payment method.</summary>
    Private Sub BtnJs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnJs.Click
        Dim Djbh_List As New List(Of String)
        ' Only selected rows marked 欠款 are taken, and settled ones are passed over silently. For
        ' example, three selected rows with one settled give 2 in the confirmation.
        For Each R As DataGridViewRow In DGV.SelectedRows
            If OC_DbFiledVal_Ret_StrVal(R.Cells("结算状态").Value) = "欠款" Then Djbh_List.Add(OC_DbFiledVal_Ret_StrVal(R.Cells("单据编号").Value))
        Next
        If Djbh_List.Count = 0 Then
            MessageBox.Show("请在表格中选择欠款的零售单！")
            Exit Sub
        End If
        If MessageBox.Show("您确认要结清所选的 " & Djbh_List.Count & " 笔欠款吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' The list is refreshed only on success. On failure Lsqk_Js has already shown the error.
        If Lsqk_Js(Djbh_List, cmbjsfs.Text) Then
            MessageBox.Show("所选欠款已结清！")
            Find_sp("sql", "")
        End If
    End Sub

    ''' <summary>Settles every sale member Hykh owes for (after the user confirms), in cash; False when there is none or it fails.</summary>
    Public Function Lsqk_Js_ALL(ByVal Hykh As String) As Boolean
        ' The True parameter matches 会员欠款, so only the member's unsettled sales come back, oldest
        ' first.
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select 单据编号,合计金额 from 零售总表 where 会员卡号=? and 会员欠款=? order by 日期", Hykh, True)
        If Dt.Rows.Count = 0 Then
            MessageBox.Show("会员【" & Hykh & "】没有欠款的零售单！")
            Return False
        End If
        ' The confirmation shows the total. For example, sales of 30 and 20.5 give 50.5.
        Dim Hjje As Decimal = Dt.Rows.Cast(Of DataRow).Sum(Function(R) OC_DbFiledVal_Ret_DecimalVal(R("合计金额")))
        If MessageBox.Show("您确认要结清会员【" & Hykh & "】的 " & Dt.Rows.Count & " 笔欠款，共 " & Hjje.ToString(LOA_Str_dj_xsd) & " 元吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return False
        ' Settling all of a member's debt always uses 现金, not the method chosen in cmbjsfs.
        Return Lsqk_Js(Dt.Rows.Cast(Of DataRow).Select(Function(R) OC_DbFiledVal_Ret_StrVal(R("单据编号"))).ToList, "现金")
    End Function

    ''' <summary>Settles the sales Djbh_List in one transaction, paid by Jsfs.</summary>
    Private Function Lsqk_Js(ByVal Djbh_List As List(Of String), ByVal Jsfs As String) As Boolean
        Try
            ' One transaction covers the whole list, so any failure rolls back every sale in it.
            CNmain.BeginTransaction()
            For Each Djbh As String In Djbh_List
                ' Each sale is re-read with 会员欠款 = True. A number already settled, not found, or
                ' listed twice is skipped, so it is settled at most once.
                Dim Dt As DataTable = CNmain.RunSql_Para_Table("select * from 零售总表 where 单据编号=? and 会员欠款=?", Djbh, True)
                If Dt.Rows.Count = 0 Then Continue For
                Dim R As DataRow = Dt.Rows(0)
                Dim Rec As New _DJStruct_Crjjr
                ' A sale whose 退货 column reads "退货" is recorded as a return (Lsthd); every other
                ' sale as a retail sale (Lsd).
                Rec.DjType = IIf(OC_DbFiledVal_Ret_StrVal(R("退货")) = "退货", YwDj_Type.Lsthd, YwDj_Type.Lsd)
                Rec.DjType_djbh = Djbh
                Rec.Rq = Now
                Rec.gh = OC_Curr_Gh
                Rec.Ywy = OC_DbFiledVal_Ret_StrVal(R("业务员"))
                Rec.Hykh = OC_DbFiledVal_Ret_StrVal(R("会员卡号"))
                Rec.Jsfs = Jsfs
                ' The record takes the sale's stored total, and the same value comes off the
                ' member's debt below.
                Rec.je = OC_DbFiledVal_Ret_DecimalVal(R("合计金额"))
                Rec.Bz = "会员欠款结算"
                Rec.Jsr = OC_Curr_Gh
                Rec.StoreName = OC_Curr_StoreName
                Rec.Jqbh = OC_Curr_jqbh
                ' Throwing jumps to Catch, which rolls back everything done so far.
                If Not Crjjr_Add(Rec) Then Throw New Exception("保存出入金记录失败！")
                ' Clearing the mark keeps the sale out of any later settling and listing as 欠款.
                CNmain.RunSql_Para("update 零售总表 set 会员欠款=? where 单据编号=?", False, Djbh)
                ' The negated total is added to the member's debt. For example, a 50 sale lowers
                ' it by 50.
                If Not Hy.Hy_LsWfQk_Add(Rec.Hykh, -Rec.je) Then Throw New Exception("更改会员零售欠款失败！")
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-会员欠款结算-零售单号:" & Djbh & ",金额:" & Rec.je.ToString(LOA_Str_dj_xsd))
            Next
            ' Committed only after every sale in the list has been handled.
            CNmain.Commit()
            Return True
        Catch ex As Exception
            ' Rolls back all sales of the list, shows the error and returns False.
            CNmain.Rollback()
            MessageBox.Show("会员欠款结算失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Private Sub Btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnclose.Click
        ' Closes the form.
        Me.Close()
    End Sub
End Class

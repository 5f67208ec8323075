Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 商品采购明细表: the purchase lines (进货单 in 库存动态表) of one product, opened from the product
''' archive's "more" button through doc_history_pf_more.
''' </summary>
Public Class frmreport_spcgmxb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LBmain's text is also the print title, so it carries the product once doc_history_pf_more
    ''' has run.
    ''' </summary>
    Friend WithEvents LBmain As New Label
    Friend WithEvents Pan_btn As New Panel
    Friend WithEvents DTPrq1 As New DateTimePicker
    Friend WithEvents DTPrq2 As New DateTimePicker
    Friend WithEvents cmbck As New ComboBox
    Friend WithEvents BtnFind As New Button
    Friend WithEvents BtnPrn As New Button
    Friend WithEvents Btnclose As New Button
    Friend WithEvents DGV As New DataGridView

    ''' <summary>
    ''' The helper that fills the grid and keeps its sum row; Dt holds the last result of the
    ''' search.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim Dt As New DataTable
    ''' <summary>
    ''' This stays empty until doc_history_pf_more sets it, and every search filters on it as the
    ''' product number.
    ''' </summary>
    Dim Doc_Spbh As String = ""

    Public Sub New()
        Me.Text = "商品采购明细表"
        Me.Size = New Size(900, 560)
        ' The grid is added to Controls before the panel, so the panel is docked at the top first
        ' and the grid fills the space that is left.
        Pan_btn.Dock = DockStyle.Top : Pan_btn.Height = 70
        LBmain.Text = "商品采购明细表" : LBmain.Font = New Font(LBmain.Font.FontFamily, 14, FontStyle.Bold)
        LBmain.SetBounds(8, 6, 500, 26)
        Dim Lb1 As New Label With {.Text = "起始时间:", .AutoSize = True, .Location = New Point(8, 42)}
        Dim Lb2 As New Label With {.Text = "终止时间:", .AutoSize = True, .Location = New Point(240, 42)}
        Dim Lb3 As New Label With {.Text = "仓库:", .AutoSize = True, .Location = New Point(472, 42)}
        DTPrq1.SetBounds(74, 38, 150, 22) : DTPrq2.SetBounds(306, 38, 150, 22) : cmbck.SetBounds(510, 38, 100, 22)
        Report_Format_Dates(DTPrq1, DTPrq2)
        BtnFind.Text = "查询" : BtnFind.SetBounds(620, 36, 70, 28)
        BtnPrn.Text = "打印" : BtnPrn.SetBounds(696, 36, 70, 28)
        Btnclose.Text = "关闭" : Btnclose.SetBounds(772, 36, 70, 28)
        Pan_btn.Controls.AddRange(New Control() {LBmain, Lb1, DTPrq1, Lb2, DTPrq2, Lb3, cmbck, BtnFind, BtnPrn, Btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan_btn)
    End Sub

    ''' <summary>
    ''' The period starts from the shared report default dates and the warehouse list is filled.
    ''' Find_sp treats "所有仓库" or an empty choice as no warehouse filter.
    ''' </summary>
    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        DTPrq1.Value = Get_ReportFind_Start_Date()
        DTPrq2.Value = Get_ReportFind_End_Date()
        Fill_Ck(cmbck, "", True, True, True)
    End Sub

    ''' <summary>The product archive's "more" button: the whole purchase history of product Spbh.</summary>
    Public Sub doc_history_pf_more(ByVal Spbh As String)
        Doc_Spbh = Spbh
        LBmain.Text = "商品采购明细表-" & Spbh & " " & New Class_SP().Get_Sp_mc(Spbh)
        ' Setting the earliest date a picker allows lists the whole history, up to the end date
        ' DTPrq2 already holds.
        DTPrq1.Value = DateTimePicker.MinimumDateTime
        Find_sp()
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    Sub Find_sp()
        ' The values follow the placeholders in order: the start and end of the period, then the
        ' business type (purchase, Jh_zsd), then the product. The optional warehouse value is
        ' added last because its clause is appended last.
        Dim Para As New List(Of Object) From {DTPrq1.Value, DTPrq2.Value, YwDj_Type.Jh_zsd, Doc_Spbh}
        Dim Sqlstr As String = "select 日期,单据编号,单位名称 as 供应商,仓库,数量 as 采购数量,单价,金额 as 采购金额,工号,门店名称 from 库存动态表 " &
            " where 日期 between ? and ? and 业务=? and 商品编号=?"
        If cmbck.Text <> "所有仓库" And cmbck.Text <> "" Then Sqlstr &= " and 仓库=?" : Para.Add(cmbck.Text)
        ' Sorting by date lists the purchases in time order.
        Sqlstr &= " order by 日期"
        Me.Cursor = Cursors.WaitCursor
        Try
            Dt = CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray)
            ' Totals are taken for 采购数量 and 采购金额. The sum row's 单据编号 is
            ' Class_SQLRD_DT_DGV.Con_Sum_Label, which the double-click handler skips.
            Report_Dt_To_Dgv(CLass_Dgv, Dt, Me, DGV, "单据编号", {"采购数量", "采购金额"})
            Set_DGV_YgQx(DGV, {"单价", "采购金额"}, {})
        Catch ex As Exception
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The wait cursor is reset even when the query fails.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        ' The print gets LBmain's text as its title, with the period from the two date pickers.
        Report_Prn_Dgv(Me, DGV, LBmain.Text, DTPrq1, DTPrq2)
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' A header cell has the row index -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim Djbh As String = OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("单据编号").Value)
        If Djbh = Class_SQLRD_DT_DGV.Con_Sum_Label Then Exit Sub
        ' Every row here comes from a purchase query, so it opens as a Jh_zsd document.
        Look_YWDJ(YwDj_Type.Jh_zsd, Djbh, False, False)
    End Sub
End Class

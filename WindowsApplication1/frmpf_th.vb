Option Compare Text
''' <summary>
''' 商品提货: records the goods a customer takes away of a saved wholesale document. Each line
''' shows its quantity and what was taken already; 确定 writes the quantities typed under 本次提货
''' to 提货进度表, adds them to the lines' 提货数量 and sets the document's 提货进度 (待提货, 部分提货,
''' 已提货). A product on several lines of one document has its lines updated together.
''' </summary>
Public Class frmpf_th
    Inherits Form

    ''' <summary>
    ''' DGV is bound to the DataTable T that New builds. Rows are read back through the grid cells,
    ''' not through T.
    ''' </summary>
    Public DGV As New DataGridView
    Public WithEvents BtnAll As New Button, BtnOk As New Button, Btnclose As New Button
    ''' <summary>
    ''' The number is copied from the wholesale window when this form is created, so later edits
    ''' there do not change it.
    ''' </summary>
    Private Djbh As String

    Public Sub New(ByVal Fpf As frmpf)
        Djbh = Fpf.Txtdjbh.Text
        Text = "商品提货 - " & Djbh
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(640, 400)
        Dim Pan As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
        BtnAll.Text = "全部提货" : BtnAll.SetBounds(10, 6, 90, 28)
        BtnOk.Text = "确定" : BtnOk.SetBounds(455, 6, 80, 28)
        Btnclose.Text = "取消" : Btnclose.SetBounds(545, 6, 80, 28) : Btnclose.DialogResult = DialogResult.Cancel
        Pan.Controls.AddRange(New Control() {BtnAll, BtnOk, Btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        Controls.Add(DGV)
        Controls.Add(Pan)
        ' Esc and 取消 both return Cancel without writing anything.
        CancelButton = Btnclose
        Dim T As New DataTable
        T.Columns.Add("商品编号", GetType(String))
        T.Columns.Add("商品名称", GetType(String))
        T.Columns.Add("数量", GetType(Decimal))
        T.Columns.Add("已提货数量", GetType(Decimal))
        T.Columns.Add("本次提货", GetType(Decimal))
        Try
            ' Each line of 批发明细表 gives one row, so a product on two lines appears twice.
            For Each r As DataRow In CNmain.RunSql_Para_Table("select mx.商品编号,sp.商品名称,mx.数量,mx.提货数量 from 批发明细表 mx left join 新商品信息 sp on mx.商品编号=sp.商品编号 where mx.单据编号=?", Djbh).Rows
                ' 数量 is taken as an absolute value, so a line of -5 counts as 5 to take. 本次提货
                ' starts at 0.
                T.Rows.Add(r("商品编号"), r("商品名称"), Math.Abs(OC_DbFiledVal_Ret_DecimalVal(r("数量"))), OC_DbFiledVal_Ret_DecimalVal(r("提货数量")), 0D)
            Next
        Catch ex As Exception
            MsgBox("读取单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
        ' If reading fails, T stays empty and the Load handler treats the document as unsaved.
        DGV.DataSource = T
        AddHandler Me.Load, Sub(s, e)
                                ' This runs in Load, after binding has created the columns. Only
                                ' 本次提货 can be edited.
                                For Each c As DataGridViewColumn In DGV.Columns
                                    c.ReadOnly = (c.Name <> "本次提货")
                                Next
                                If T.Rows.Count = 0 Then
                                    MessageBox.Show("单据:" & Djbh & " 还没有保存为正式单，不能提货！")
                                    BtnOk.Enabled = False
                                End If
                            End Sub
    End Sub

    Private Sub BtnAll_Click(sender As Object, e As EventArgs) Handles BtnAll.Click
        For Each r As DataGridViewRow In DGV.Rows
            ' Fills in the remainder of each row. For example, 数量 10 with 4 already taken gives 6,
            ' and 12 already taken gives 0, never a negative number.
            r.Cells("本次提货").Value = Math.Max(0D, CDec(r.Cells("数量").Value) - CDec(r.Cells("已提货数量").Value))
        Next
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Commits a cell still being edited, so its value is counted below.
        DGV.EndEdit()
        Dim Rq As String = Now.ToString(OC_format_Date)
        Try
            ' The inserts, line updates, header state and history entry share one transaction, so
            ' any failure rolls all of them back.
            CNmain.BeginTransaction()
            Dim Thsl, Sl As Decimal
            ' Xh is the row's 1-based position in the grid and is stored as 批发id.
            Dim Xh As Integer = 0
            For Each r As DataGridViewRow In DGV.Rows
                Xh += 1
                ' 本次提货 goes through the helper because the user can clear that cell. The other
                ' cells always hold numbers.
                Dim Bc As Decimal = OC_DbFiledVal_Ret_DecimalVal(r.Cells("本次提货").Value)
                ' The totals include rows with 0 this time, so the state reflects the whole
                ' document.
                Thsl += CDec(r.Cells("已提货数量").Value) + Bc
                Sl += CDec(r.Cells("数量").Value)
                If Bc = 0 Then Continue For
                Dim Spbh As String = r.Cells("商品编号").Value.ToString
                CNmain.RunSql_Para_Insert("提货进度表", "单据类型,单据编号,商品编号,数量,日期,保存时间,备注,批发id", YwDj_Type.Pf_zsd, Djbh, Spbh, Bc, Rq, Now, "", Xh)
                ' The update matches on number and product. If product P is on two rows with 2 and
                ' 3 entered, each of its lines gets +2 and then +3.
                CNmain.RunSql_Para("update 批发明细表 set 提货数量=提货数量+?,提货日期=? where 单据编号=? and 商品编号=?", Bc, Rq, Djbh, Spbh)
            Next
            ' For example, with lines of 10 and 5, a total taken of 15 or more gives 已提货, 6 gives
            ' 部分提货, and 0 gives 待提货.
            Dim Thjd As String = IIf(Thsl <= 0, "待提货", IIf(Thsl >= Sl, "已提货", "部分提货"))
            CNmain.RunSql_Para("update 批发总表 set 提货进度=? where 单据编号=?", Thjd, Djbh)
            Dj_Operation_History_Add(YwDj_Type.Pf_zsd, Djbh, "商品提货", Thjd)
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("保存提货记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            ' The window stays open, so the user can change the quantities and try again.
            Exit Sub
        End Try
        ' This log entry is written after Commit, outside the transaction.
        Sysrec_Add(Now, OC_Curr_Gh, "批发销售-商品提货-单号:" & Djbh)
        ' When the form is shown with ShowDialog, this closes it and returns OK.
        DialogResult = DialogResult.OK
    End Sub
End Class

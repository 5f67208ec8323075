' A search form for gift records that shows either a summary table or a line-item list, filtered
' by an inclusive date range, an optional document-number substring and an optional exact member
' card number. Each query method builds its SQL, runs it through CNmain.RunSql to get a reader,
' and hands the reader, a fresh DataTable and the grid to the shared CLass_Dgv helper. That helper
' fills the table, appends a totals row and binds the result to DGV. The radio buttons decide
' which query runs. The selected row's document number opens that document, and printing sends the
' grid with the date range.
Option Compare Text

Imports WindowsApplication1.MyProg

Public Class frmqt_zpqd_find
    ''' <summary>
    ''' One helper instance is reused by every search, so header-click sorting acts on whatever the
    ''' last search loaded.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim SqlStr As String
    Dim Dt As New DataTable
    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' These only set the default range; each search reads the pickers again when it runs.
        DTPrq1.Value = Get_ReportFind_Start_Date()
        DTPrq2.Value = Get_ReportFind_End_Date()
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The print title is the text of whichever view option is checked, and the subtitle puts
        ' the start and end dates on separate lines.
        Dim xar As New frmprndgv(DGV, Me.Name & "." & DGV.Name, If(opthz.Checked, opthz.Text, optmx.Text), "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If xar Is Nothing OrElse xar.IsDisposed Then Exit Sub
        xar.ShowDialog()
        xar.Dispose()
    End Sub
    Private Sub BtnFind_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        find_sp()
    End Sub

    Private Sub find_sp()
        ' The summary query runs when opthz is checked; any other state falls through to the
        ' detail query.
        If opthz.Checked Then
            Find_sp_hz()
        Else
            Find_sp_mx()
        End If
    End Sub
    Private Sub btnlook_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook_dj.Click
        look_dj()
    End Sub

    Private Sub look_dj()
        ' CurrentRow is Nothing when the grid is empty or has no selection, so the cell lookup
        ' below would fail without this guard.
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If

        ' Both queries select this column, so the lookup works in either view.
        Dim xDjbh As String = DGV.CurrentRow.Cells("单据编号").Value.ToString
        Call Look_YWDJ(YwDj_Type.Lsd, xDjbh, False, False)
    End Sub
    Public Sub Find_sp_mx()
        ' The totals row puts its label in the member card column and sums only the amount column.
        Dim SumCol_Text As String = "会员卡号"
        Dim SumCols() As String = {"金额"}
        Dim Sjf As String = ""

        Dim Reader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            SqlStr = "select 日期,单据编号,  会员卡号,商品编号,数量,单价 , 金额  from 赠品清单"
            ' BETWEEN includes both ends of the range.
            SqlStr = SqlStr & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If Txtdjbh.Text <> "" Then
                ' Single quotes are doubled so the typed text stays inside the literal; for
                ' example, A'1 becomes '%A''1%'.
                SqlStr = SqlStr & " and [单据编号] like '%" & Replace(Txtdjbh.Text, "'", "''") & "%'"
            End If
            If txthykh.Text <> "" Then
                SqlStr = SqlStr & " and 会员卡号 ='" & Replace(txthykh.Text, "'", "''") & "'"
            End If
            ' Rows are sorted by date, and ties are broken by id.
            SqlStr = SqlStr & " order by 日期,id"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, Reader)

            ' A new table on each search keeps rows from the previous result from piling up.
            Dt = New DataTable
            With CLass_Dgv
                .T_Dt = Dt
                .T_SQLreader = Reader
                .T_Dgv = DGV
                .T_Sumcol_Text = SumCol_Text
                .T_Sumcol_hjcols = SumCols
                .T_Add_NO = True
                .T_RowHeadersVisible = True
                ' The option name is part of the table name, so the detail and summary views are
                ' registered under different names.
                .T_table_Name = Me.Name & "." & DGV.Name & "." & optmx.Name
                ' The order matters: fill from the reader, then add the totals row, then bind to
                ' the grid.
                .OC_SQLreader_fill_DT()
                .OC_DT_Add_SumRow(Nothing, Nothing, "", "")
                .OC_Dt_To_Dgv()

            End With

        Catch ex As Exception
            MsgBox("查找赠品清单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' This runs whether the query succeeded or failed, so the reader is closed, the cursor
            ' restored and the prompt dismissed in every case.
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub
    Public Sub Find_sp_hz()
        Dim SumCol_Text As String = "会员卡号"
        Dim SumCols() As String = {"金额"}
        Dim Sjf As String = ""

        Dim Reader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The summary query differs from the detail query only in its source table and in
            ' leaving out the item, quantity and price columns.
            SqlStr = "select 日期,单据编号,  会员卡号, 金额  from 赠品总表"
            SqlStr = SqlStr & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If Txtdjbh.Text <> "" Then
                SqlStr = SqlStr & " and [单据编号] like '%" & Replace(Txtdjbh.Text, "'", "''") & "%'"
            End If
            If txthykh.Text <> "" Then
                SqlStr = SqlStr & " and 会员卡号 ='" & Replace(txthykh.Text, "'", "''") & "'"
            End If
            SqlStr = SqlStr & " order by 日期,id"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, Reader)

            Dt = New DataTable
            With CLass_Dgv
                .T_Dt = Dt
                .T_SQLreader = Reader
                .T_Dgv = DGV
                .T_Sumcol_Text = SumCol_Text
                .T_Sumcol_hjcols = SumCols
                .T_Add_NO = True
                .T_RowHeadersVisible = True
                .T_table_Name = Me.Name & "." & DGV.Name & "." & opthz.Name
                .OC_SQLreader_fill_DT()
                .OC_DT_Add_SumRow(Nothing, Nothing, "", "")
                .OC_Dt_To_Dgv()

            End With

        Catch ex As Exception
            MsgBox("查找赠品总表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub DGV_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Only the right button opens the grid's context handling.
            proc_dgv_mouse_right(sender, e, Control.MousePosition, "")
        End If
    End Sub
    Private Sub opthz_CheckedChanged(sender As Object, e As EventArgs) Handles opthz.CheckedChanged
        ' Switching options raises CheckedChanged on both buttons, but only the newly checked one
        ' searches, so each switch runs one query. The Visible check skips searches while the form
        ' is not yet shown.
        If opthz.Checked And Me.Visible Then
            find_sp()
        End If
    End Sub

    Private Sub optmx_CheckedChanged(sender As Object, e As EventArgs) Handles optmx.CheckedChanged
        If optmx.Checked And Me.Visible Then
            find_sp()
        End If
    End Sub
End Class

Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' Lists in-stock goods whose expiry date falls within a chosen number of days from today, and lets
''' the user print, restyle and inspect them. The constructor closes the form when the staff
''' permission check for this report fails. On load the finder control is filled and its panel
''' sized. Find_sp builds the query from the day count and the finder's filter, adds a row number
''' and a days-to-expiry column, and hands the table to CLass_Dgv for totals and display. Check_Qx
''' runs after every fill and after grid settings change, so price-related columns follow the user's
''' rights.
''' </summary>
Public Class frmreport_dqsp
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private Dt As New DataTable
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        If Mdl_相关函数_员工.OC_Check_Ygqx("报表_到期商品", True, "") = False Then
            Me.Close()
        Else

        End If
    End Sub
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1_Resize(Me, Nothing)
    End Sub
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim frm As frmprndgv
        frm = New frmprndgv(Me.DGV, Get_Tab_Dgv_Name, "到期商品", "")
        If frm Is Nothing OrElse frm.IsDisposed Then
        Else
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub
    '********************************************************************************************
    '过程名：BtnFind_Click
    'Handles BtnFind.Click
    '过程说明：查找满足条件的记录
    '--------------------------------------------------------------------------------------------
    '调用说明：
    '被调用：
    '********************************************************************************************
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub
    ''' <summary>
    ''' Queries goods with a positive shelf life and quantity whose expiry date is on or before
    ''' today plus Nudday days. For example, with Nudday at 30, anything expiring within the next 30
    ''' days or already expired is listed.
    ''' </summary>
    Public Sub Find_sp()
        Dim DR As OleDb.OleDbDataReader = Nothing
        Dim Str_sum_col As String() = {"库存数量", "金额"}
        Dim Str_sumcol_text As String = "商品名称"
        Dim SQL_1 As String = ""
        Dim sql As String
        Dim I As Integer
        Dim DR_1 As DataRow
        Me.Cursor = Cursors.WaitCursor
        Try
            sql = "select 新商品信息.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.产地,新商品信息.类别,新商品信息.单位,生产日期,保质期,保质期单位,到期日期,新商品信息.数量 as 库存数量,成本单价,新商品信息.数量*成本单价 as 金额,新商品信息.其它属性2 as 供应商"
            sql &= " from 新商品信息 "
            sql &= " where  保质期>0"
            sql &= " and   到期日期 <= ###" & (Today.AddDays(Me.Nudday.Value)).ToString(OC_format_DateTime) & "### and 新商品信息.数量>0 "

            ' An empty filter from the finder adds no condition; otherwise the filter is wrapped
            ' in brackets so any OR inside it cannot escape the AND chain.
            SQL_1 = Me.UC_find_windows_sp1.Get_SQLstr("", "")
            If SQL_1 <> "" Then
                sql &= " and  (" & SQL_1 & ")"
            End If
            sql &= " order by 新商品信息.商品编号"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(sql, DR)

            ' A fresh table for each search, so columns added last time are not added twice.
            Dt = New DataTable
            Me.Dt.Load(DR)
            ' The row number is placed as the first column. It is numbered in the loop below in
            ' query order, which is product code.
            Me.Dt.Columns.Add("序号", Type.GetType("System.Int32")).SetOrdinal(0)
            Me.Dt.Columns.Add("离到期的天数", Type.GetType("System.Int32"))
            I = 0
            For Each DR_1 In Dt.Rows
                I += 1
                DR_1("序号") = I
 
                ' Whole days from today to the expiry date. It is negative for goods already
                ' expired, e.g. -10 for an item that expired ten days ago.
                DR_1("离到期的天数") = DateDiff(DateInterval.Day, Today, CDate(DR_1("到期日期")).Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

            Next
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Str_sumcol_text
            CLass_Dgv.T_Sumcol_hjcols = Str_sum_col
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            ' The sum row totals stock quantity and amount, with its label shown in the product
            ' name column.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            Check_Qx()
        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs even when the query fails, so the reader is closed and the cursor and progress
            ' prompt are always restored.
            If Not IsNothing(DR) Then DR.Close()

            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub
    Private Sub Check_Qx()
        '如果没有查看进货价格的权限的要进行相应的设置
        Set_DGV_YgQx(Me.DGV, New String() {"金额", "成本单价"}, New String() {"库存数量"})
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        ' The settings dialog opens at the mouse position and is keyed by the same form.grid name
        ' used for printing and layout.
        Dim frmdgvmenu_ As frmDgvMenu = New frmDgvMenu(Me, Me.DGV, Get_Tab_Dgv_Name, Nothing, Nothing)

        frmdgvmenu_.Left = MousePosition.X
        frmdgvmenu_.Top = MousePosition.Y
        frmdgvmenu_.ShowDialog()
        frmdgvmenu_.Dispose()
        ' Reapplied after the dialog so any column changes still respect the user's price-viewing
        ' rights.
        Check_Qx()
    End Sub
    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps the panel just tall enough to show the finder control's bottom edge.
        Me.Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
    Private Function Get_Tab_Dgv_Name() As String
        ' Used as the stored layout key, for example "frmreport_dqsp.DGV" if the grid is named
        ' DGV.
        Return Me.Name & "." & Me.DGV.Name
    End Function

    Private Sub btnlooksp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlooksp.Click
        Call Look_Doc()
    End Sub
    Private Sub Look_Doc()
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
        Else
            Dim CLass_sp As New Class_SP
            ' Opens the product view for the product code in the selected row.
            CLass_sp.OPEN_window_SP_Look(Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)
        End If

    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub
End Class

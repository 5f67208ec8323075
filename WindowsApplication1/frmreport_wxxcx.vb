' Shows pending documents from the 单据待处理导入汇总/明细 tables in two grids and turns them into real entry
' documents. DGV holds every business type except 自助下单, and DGVkh holds 自助下单 rows, optionally
' filtered by customer. re_load is the central refresh: check_use gates it, re_cmp_hjje rewrites
' header totals, then Find_kh and Find_sp reload the grids through the shared CLass_Dgv helper.
' oper_dgv records which grid last took focus, and the print, delete, view, create and merge
' actions all work on that grid. Create and view depend on MDL_wxxcx.read_dj having loaded the
' chosen document into DJinfo before they read it.
Option Compare Text
Imports System.Data
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.Wxxcx
Public Class frmreport_wxxcx
    ''' <summary>
    ''' Shared by Find_kh and Find_sp, so its later calls (header-click sorting, OC_Dgv_XH_rewrite)
    ''' act on whichever grid was configured last; after re_load that is DGV, because Find_sp runs
    ''' second.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Replaced by each query method, so it only ever holds the most recently loaded table.
    ''' </summary>
    Private Dt As New DataTable
    ''' <summary>
    ''' Grid that the toolbar actions target; it stays Nothing until the first load or grid focus.
    ''' Print, delete and grid settings exit early on Nothing, while view, create and merge read it
    ''' inside Try, so a Nothing there surfaces through their error message box.
    ''' </summary>
    Private oper_dgv As DataGridView = Nothing
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("登录微信小程序", True, "") Then
            Close()
        Else

        End If

    End Sub

    Private Sub frmreport_dsh_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The checkbox caption embeds the current store name, so the user sees which store the
        ' hide filter in hide_no_look_cur_storename_ywdj compares against.
        chkhide_no_look_curr_storename_dj_hide.Text = "将没有查看【" & OC_Curr_StoreName & "】门店权限的传入账号上传的单据隐藏不显示"
        ' Setting Checked here can raise chkauto_CheckedChanged, which mirrors the value onto
        ' Timer_dsh.Enabled before the explicit enable below.
        chkTX_Dsh_auto_refert.Checked = IIf(LOC_Int_Auto_Open_ywtx = 1, True, False)
        nudTX_Dsh_auto_refert_minute.Value = 5
        Try
            ' Minutes to milliseconds: the default of 5 gives 5 * 1000 * 60 = 300000; if the
            ' assignment throws, the Catch falls back to 600000 (ten minutes).
            Timer_dsh.Interval = CInt(nudTX_Dsh_auto_refert_minute.Value * 1000 * 60)
        Catch
            Timer_dsh.Interval = 1000 * 60 * 10
        End Try
        ' The timer is enabled whatever the checkbox says; Timer1_Tick re-checks the checkbox, so
        ' an unchecked box still means no refresh.
        Timer_dsh.Enabled = True
        Timer_dsh.Interval = 5 * 60 * 1000
        ' Restores the saved salesperson option from LOC_Int_wxxcx_pfxsd_zdr_set_ywy, where 1
        ' means checked and any other value unchecked.
        chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Checked = IIf(LOC_Int_wxxcx_pfxsd_zdr_set_ywy = 1, True, False)

        Uc_kh1.Fill_Val(True, Nothing)
        ' Text is cleared so Find_kh starts without a customer filter, since it only adds the 单位编号
        ' condition when GetBh is non-empty.
        Uc_kh1.cmbkh.Text = ""


    End Sub

    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Loading on Shown rather than Load lets the form appear before the queries and the wait
        ' prompt run.
        re_load()
    End Sub

    Private Sub re_load()
        Try
            ' Returning here still passes through Finally, so the cursor reset and
            ' Prompt_Proc_Close run even on this early exit.
            If check_use() = False Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' Totals are rewritten before either grid is queried, so both grids show the
            ' recomputed 合计金额.
            re_cmp_hjje()
            Find_kh()
            ' Find_sp must run last: Check_Qx calls CLass_Dgv.OC_Dgv_XH_rewrite, and that only
            ' renumbers DGV if the helper was last configured for DGV.
            Find_sp()


            DGV.Focus()
            ' Set explicitly because DGV_GotFocus, which also sets it, does not fire when DGV
            ' already has focus.
            oper_dgv = DGV

        Catch ex As Exception


        Finally
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        If oper_dgv Is Nothing Then Exit Sub
        ' The layout key Me.Name.gridName matches the T_table_Name that Find_sp and Find_kh give
        ' CLass_Dgv for the same grid.
        Dim frmprn As New frmprndgv(oper_dgv, Me.Name & "." & oper_dgv.Name, "微信小程序传入待处理单据", "")
        If frmprn Is Nothing OrElse frmprn.IsDisposed Then
            Exit Sub
        End If

        frmprn.ShowDialog()
        frmprn.Dispose()

    End Sub

    ''' <summary>
    ''' Both the customer search button and the general find button perform a full re_load, so DGV
    ''' is refreshed as well.
    ''' </summary>
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles btnkh_find.Click, BtnFind.Click
        re_load()
    End Sub
    ''' <summary>
    ''' Hides DGV rows whose uploading account (传入帐号) is not in the list of employees allowed to
    ''' view the current store; a Nothing list hides every row.
    ''' </summary>
    Private Sub hide_no_look_cur_storename_ywdj()
        ' Clearing the current cell first avoids the DataGridView error raised when the row
        ' holding the current cell is made invisible.
        DGV.CurrentCell = Nothing
        Dim arr_yg_look_ck() As String
        arr_yg_look_ck = MyYgxx.Mdl_相关函数_员工.Get_all_StoreName_Look_yg_arr(OC_Curr_StoreName, False)
        If IsNothing(arr_yg_look_ck) Then
            For i = 0 To DGV.Rows.Count - 1
                DGV.Rows(i).Visible = False
            Next
        Else
            For i = 0 To DGV.Rows.Count - 1
                ' Option Compare Text makes the comparison below case-insensitive, so "ab01"
                ' matches "AB01".
                Dim curr_yg_bh As String = OC_DbFiledVal_Ret_StrVal(DGV.Rows(i).Cells("传入帐号").Value.ToString)
                Dim flag As Boolean = False
                ' Linear search per row; the outer loop costs rows × allowed accounts comparisons.
                For j = 0 To arr_yg_look_ck.GetUpperBound(0)
                    If curr_yg_bh = arr_yg_look_ck(j) Then
                        flag = True
                        Exit For
                    End If

                Next
                If flag = False Then DGV.Rows(i).Visible = False
            Next
        End If
    End Sub

    Private Sub chkhide_no_look_curr_storename_dj_hide_Click(sender As Object, e As EventArgs) Handles chkhide_no_look_curr_storename_dj_hide.Click
        If chkhide_no_look_curr_storename_dj_hide.Checked = True Then
            hide_no_look_cur_storename_ywdj()

        Else
            DGV.CurrentCell = Nothing
            For i = 0 To DGV.Rows.Count - 1
                DGV.Rows(i).Visible = True

            Next

        End If

    End Sub
    ''' <summary>
    ''' Loads every pending header except 自助下单, newest 传入时间 first, into DGV; 单位编号 is aliased 单位_接收仓库
    ''' because for transfer documents it holds the receiving warehouse (see btncreat_Click).
    ''' </summary>
    Sub Find_sp()
        Dim sumcol() As String = {"合计数量", "合计金额"}
        Dim sumcoltext As String = "业务类型"

        Dim rdh As OleDb.OleDbDataReader = Nothing
        Try

            Dt = New DataTable
            Dim sql_str As String = ""
            Dim sumsql_str As String = ""
            sql_str = "select 传入时间,业务类型,单据编号,仓库,单位编号 as 单位_接收仓库,合计数量,合计金额,备注,传入帐号"
            sql_str = sql_str & " from 单据待处理导入汇总  "
            sql_str = sql_str & " where 业务类型 <> '自助下单'"
            sql_str = sql_str & "  order by 传入时间 desc"
            If Not IsNothing(rdh) Then rdh.Close()
            CNmain.RunSql(sql_str, rdh)
            Dt.Load(rdh)
            ' 序号 is added after loading and moved to ordinal 0, so it becomes the first grid
            ' column.
            Dt.Columns.Add("序号", GetType(Integer))
            Dt.Columns("序号").SetOrdinal(0)


            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = sumcoltext
            CLass_Dgv.T_Sumcol_hjcols = sumcol
            ' The click handlers and the merge rely on a 选取 column in the grid, and Check_Qx and
            ' the selection handlers treat the last grid row specially.
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_Add_Select = True
            CLass_Dgv.OC_Dt_Add_Select()
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_Dt_To_Dgv()
            ' Permission filtering runs after binding and before the store filter, so hiding only
            ' applies to rows the employee may see at all.
            Check_Qx()
            If chkhide_no_look_curr_storename_dj_hide.Checked = True Then hide_no_look_cur_storename_ywdj()

        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)

        Finally
            If Not IsNothing(rdh) Then rdh.Close()

        End Try


    End Sub
    ''' <summary>
    ''' Gate for every refresh. It first re-syncs the timer interval from the minutes box, then
    ''' returns False with a message when the merchant number is empty, when retval_is_lock is
    ''' non-zero, or when retval_sjxcx_use_flag is 0, checked in that order.
    ''' </summary>
    Private Function check_use()
        Timer_dsh.Interval = CInt(nudTX_Dsh_auto_refert_minute.Value * 1000 * 60)
        If Class_ocean.SOFTID = "" Then
            MessageBox.Show("请先在菜单【增值服务】--【设置商家编号】")
            Return False
        End If
        If Class_ocean.retval_is_lock <> 0 Then
            MessageBox.Show("商家编号已被锁定,请联系管理员")
            Return False
        End If
        If Class_ocean.retval_sjxcx_use_flag = 0 Then
            MessageBox.Show("您没有开启使用【商家版小程序】功能")
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' For each pending 自助下单 or 批发销售单 document whose number does not start with car, sums 金额 over
    ''' its detail lines and writes the sum into the header's 合计金额; for example, lines of 10 and
    ''' 25.5 give 35.5.
    ''' </summary>
    Private Sub re_cmp_hjje()
        Dim rdh As OleDb.OleDbDataReader = Nothing
        Try

            Dt = New DataTable
            Dim sql_str As String = ""
            Dim sumsql_str As String = ""
            sql_str = "select 单据编号,sum(金额) as hjje "
            sql_str = sql_str & " from 单据待处理导入明细 where 业务类型 in ('自助下单','批发销售单') and 单据编号 not like 'car%' group by 单据编号  "

            If Not IsNothing(rdh) Then rdh.Close()
            CNmain.RunSql(sql_str, rdh)
            While rdh.Read
                ' Single quotes in the document number are doubled so the literal stays intact;
                ' OC_DbFiledVal_Ret_DecimalVal converts the summed database value to a Decimal
                ' before concatenation.
                sql_str = "update 单据待处理导入汇总 set 合计金额 = " & OC_DbFiledVal_Ret_DecimalVal(rdh("hjje")) & " where 单据编号 = '" & rdh("单据编号").ToString.Replace("'", "''") & "'"
                CNmain.RunSql(sql_str)
            End While
        Catch ex As Exception
            MsgBox("重新核算合计金额失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)

        Finally
            If Not IsNothing(rdh) Then rdh.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Loads the 自助下单 headers into DGVkh; the left join keeps headers whose 单位编号 has no row in
    ''' 客户信息, and for those 客户名称 is empty. Unlike Find_sp, no permission or store filtering is
    ''' applied here.
    ''' </summary>
    Sub Find_kh()
        Dim sumcol() As String = {"合计数量", "合计金额"}
        Dim sumcoltext As String = "业务类型"

        Dim rdh As OleDb.OleDbDataReader = Nothing
        Try

            Dt = New DataTable
            Dim sql_str As String = ""
            Dim sumsql_str As String = ""
            sql_str = "select zb.传入时间,zb.业务类型,zb.单据编号,zb.单位编号 as 客户编号,kh.客户 as 客户名称,合计数量,合计金额,zb.备注,仓库,传入帐号"
            sql_str = sql_str & " from 单据待处理导入汇总 zb left join 客户信息 kh on zb.单位编号=kh.客户编号  "
            sql_str = sql_str & " where zb.业务类型 = '自助下单'"
            sql_str = sql_str & " and zb.单据编号 not like 'car-%'"

            ' The customer filter applies only when a customer is chosen in Uc_kh1; otherwise
            ' every 自助下单 header is listed.
            If Uc_kh1.GetBh <> "" Then sql_str = sql_str & " and 单位编号='" & Uc_kh1.GetBh.Replace("'", "''") & "'"

            sql_str = sql_str & "  order by zb.传入时间 desc"
            If Not IsNothing(rdh) Then rdh.Close()
            CNmain.RunSql(sql_str, rdh)
            Dt.Load(rdh)
            Dt.Columns.Add("序号", GetType(Integer))
            Dt.Columns("序号").SetOrdinal(0)

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGVkh
            CLass_Dgv.T_Sumcol_Text = sumcoltext
            CLass_Dgv.T_Sumcol_hjcols = sumcol
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_Add_Select = True
            CLass_Dgv.OC_Dt_Add_Select()
            CLass_Dgv.T_table_Name = Me.Name & "." & DGVkh.Name
            CLass_Dgv.OC_Dt_To_Dgv()
        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)

        Finally
            If Not IsNothing(rdh) Then rdh.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the 选取 cell (DBNull becomes True, otherwise the value is inverted). A click on the
    ''' last row then copies its new value to every row, so in a five-row grid, checking row index 4
    ''' checks all five.
    ''' </summary>
    Private Sub DGV_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.CellMouseClick
        If e.ColumnIndex = -1 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        If DGV.Columns(e.ColumnIndex).Name <> "选取" Then Exit Sub

        If IsDBNull(DGV.Rows(e.RowIndex).Cells("选取").Value) Then
            DGV.Rows(e.RowIndex).Cells("选取").Value = True
        Else
            DGV.Rows(e.RowIndex).Cells("选取").Value = Not DGV.Rows(e.RowIndex).Cells("选取").Value

        End If
        Dim curr_val As Boolean = DGV.Rows(e.RowIndex).Cells("选取").Value
        If e.RowIndex = DGV.Rows.Count - 1 Then
            For i = 0 To DGV.Rows.Count - 1
                DGV.Rows(i).Cells("选取").Value = curr_val
            Next

        End If
    End Sub

    ''' <summary>
    ''' Same selection behaviour as DGV_CellMouseClick, applied to the 自助下单 grid.
    ''' </summary>
    Private Sub DGVkh_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVkh.CellMouseClick
        If e.ColumnIndex = -1 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        If DGVkh.Columns(e.ColumnIndex).Name <> "选取" Then Exit Sub

        If IsDBNull(DGVkh.Rows(e.RowIndex).Cells("选取").Value) Then
            DGVkh.Rows(e.RowIndex).Cells("选取").Value = True
        Else
            DGVkh.Rows(e.RowIndex).Cells("选取").Value = Not DGVkh.Rows(e.RowIndex).Cells("选取").Value

        End If
        Dim curr_val As Boolean = DGVkh.Rows(e.RowIndex).Cells("选取").Value
        If e.RowIndex = DGVkh.Rows.Count - 1 Then
            For i = 0 To DGVkh.Rows.Count - 1
                DGVkh.Rows(i).Cells("选取").Value = curr_val
            Next

        End If
    End Sub

    ''' <summary>
    ''' Removes DGV rows whose 业务类型 the employee may not view, then renumbers 序号 so the remaining
    ''' rows have no gaps.
    ''' </summary>
    Private Sub Check_Qx()
        Dim col_yg_Qx_Hide() As String = {}
        Dim col_yg_Qx_Ro() As String = {}
        Set_DGV_YgQx(DGV, col_yg_Qx_Hide, col_yg_Qx_Ro)

        Dim ywlx As String
        ' Walks backwards so that RemoveAt does not shift rows not yet visited; it starts at Count
        ' - 2, leaving the last row untouched.
        For i = DGV.Rows.Count - 2 To 0 Step -1
            ywlx = DGV.Rows(i).Cells("业务类型").Value.ToString
            Select Case ywlx
                Case "转仓单"
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_查看单据", False, "") Then
                        DGV.Rows.RemoveAt(i)
                    Else

                    End If
                    Continue For
                Case "盘点单"
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存盘点_查看单据", False, "") Then
                        DGV.Rows.RemoveAt(i)
                    Else

                    End If
                    Continue For
                Case "批发销售单", "批发退货单", "自助下单"
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("批发销售_查看单据", False, "") Then
                        DGV.Rows.RemoveAt(i)
                    Else

                    End If
                    Continue For
                Case "采购进货单", "采购退货单"
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购进货_查看单据", False, "") Then
                        DGV.Rows.RemoveAt(i)
                    Else

                    End If
                    Continue For
                Case "收款单", "预收单"
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("销售收款_查看", False, "") Then
                        DGV.Rows.RemoveAt(i)
                    Else

                    End If
                    Continue For
                Case "付款单", "预付单"
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购付款_查看", False, "") Then
                        DGV.Rows.RemoveAt(i)
                    Else

                    End If
                    Continue For
                Case Else
                    ' Any other type builds its permission key from the type name, so type X is
                    ' checked against X_查看单据.
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(ywlx & "_查看单据", False, "") Then
                        DGV.Rows.RemoveAt(i)
                    Else

                    End If
                    Continue For

            End Select

        Next

        CLass_Dgv.OC_Dgv_XH_rewrite()
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting is delegated to CLass_Dgv; only DGV is wired to this handler.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        If oper_dgv Is Nothing Then Exit Sub
        ' The settings dialog opens at the mouse pointer and is modal; afterwards Check_Qx
        ' re-filters DGV even when oper_dgv is DGVkh.
        Dim frmgdv As New frmDgvMenu(Me, oper_dgv, Me.Name & "." & oper_dgv.Name, Nothing, Nothing)
        frmgdv.Left = MousePosition.X
        frmgdv.Top = MousePosition.Y
        frmgdv.ShowDialog()
        frmgdv.Dispose()
        Check_Qx()
    End Sub

    Private Sub chkauto_CheckedChanged(sender As Object, e As EventArgs) Handles chkTX_Dsh_auto_refert.CheckedChanged

        Timer_dsh.Enabled = chkTX_Dsh_auto_refert.Checked
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer_dsh.Tick

        ' The timer can be enabled while the box is unchecked (see the Load handler), so this
        ' check is what stops the refresh.
        If chkTX_Dsh_auto_refert.Checked = False Then Exit Sub
        re_load()
    End Sub

    Private Sub nudsecond_ValueChanged(sender As Object, e As EventArgs) Handles nudTX_Dsh_auto_refert_minute.ValueChanged
        ' Minutes to milliseconds, for example 3 gives 180000.
        Timer_dsh.Interval = CInt(nudTX_Dsh_auto_refert_minute.Value * 1000 * 60)
    End Sub

    Private Sub btndel_Click(sender As Object, e As EventArgs) Handles btndel.Click
        If oper_dgv Is Nothing Then Exit Sub
        If oper_dgv.CurrentRow Is Nothing Then
            MessageBox.Show("请先选择表格中的单据！")
            Exit Sub
        End If
        Dim djbh As String
        ' Deletion targets the grid's current row, not the 选取 check marks.
        djbh = oper_dgv.CurrentRow.Cells("单据编号").Value.ToString
        If MessageBox.Show("确认要删除单据:" & djbh, "del", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        MDL_wxxcx.deldj(djbh)
        re_load()
    End Sub
    Private Sub btncls_Click(sender As Object, e As EventArgs) Handles btncls.Click

        ' The prompt defaults to No (DefaultButton2); an empty document number is passed to deldj
        ' for this clear-all action.
        If MsgBox("确认要删除所有员工提交上来的单据吗?" & vbCrLf & vbCrLf & "注：客户自助下单提交上来的单据需要选中单据进行删除，不可以直接删除所有",
                  MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "删除所有") = MsgBoxResult.No Then Exit Sub
        MDL_wxxcx.deldj("")
        re_load()
    End Sub
    Private Sub btnlookdj_Click(sender As Object, e As EventArgs) Handles btnlookdj.Click
        Try
            If oper_dgv.CurrentRow Is Nothing Then
                MessageBox.Show("请先选择表格中的单据！")
                Exit Sub
            End If
            Dim djbh As String
            djbh = oper_dgv.CurrentRow.Cells("单据编号").Value.ToString
            ' DJinfo is read right after read_dj returns True, so this code depends on that call
            ' having loaded the chosen document into it.
            If MDL_wxxcx.read_dj(djbh) = False Then
                MessageBox.Show("单据不存在,请刷新 ")
                Exit Sub
            End If
            If IsNothing(DJinfo.djmx) Then
                MessageBox.Show("单据无明细!")
                Exit Sub
            End If
            Dim fr_rep As New frmFrom_Report
            ' The report form is shown before its grid is bound, so the table is assigned to an
            ' already visible form.
            fr_rep.Show()
            Dim sp As New Class_SP
            Dim dt_mx As New DataTable
            Dim rdr As DataRow
            dt_mx.Columns.Add("序号", GetType(Long))
            dt_mx.Columns.Add("商品编号", GetType(String))
            dt_mx.Columns.Add("条形码", GetType(String))
            dt_mx.Columns.Add("商品名称", GetType(String))
            dt_mx.Columns.Add("数量", GetType(Decimal))
            dt_mx.Columns.Add("单价", GetType(Decimal))
            dt_mx.Columns.Add("折扣", GetType(Decimal))
            dt_mx.Columns.Add("金额", GetType(Decimal))
            dt_mx.Columns.Add("备注", GetType(String))

            For i = 0 To DJinfo.djmx.GetUpperBound(0)
                rdr = dt_mx.NewRow
                rdr("序号") = i + 1

                ' Barcode and name are not in the pending lines, so each product number is looked
                ' up through Class_SP.SP_Read before those two cells are filled.
                sp.SP_Read(DJinfo.djmx(i).spbh, False)
                rdr("商品编号") = DJinfo.djmx(i).spbh
                rdr("条形码") = sp.Spxx.Txm
                rdr("商品名称") = sp.Spxx.Spmc
                rdr("数量") = DJinfo.djmx(i).sl
                rdr("单价") = DJinfo.djmx(i).dj
                rdr("折扣") = DJinfo.djmx(i).zk
                rdr("金额") = DJinfo.djmx(i).je
                rdr("备注") = DJinfo.djmx(i).bz
                dt_mx.Rows.Add(rdr)
            Next

            fr_rep.DGV.DataSource = dt_mx
            fr_rep.DGV.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            fr_rep.DGV.AutoResizeRows(DataGridViewAutoSizeRowsMode.DisplayedCells)
            fr_rep.DGV.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            fr_rep.DGV.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Catch ex As Exception
            MessageBox.Show("查看单据失败!" & vbCrLf & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the entry form that matches the current row's 业务类型, copies the header fields from
    ''' DJinfo onto it, and passes its lines through the shared Ret_Input_Val array, which 批量增加行
    ''' reads right after it is filled. A type matching no Case opens nothing, but the grids still
    ''' reload.
    ''' </summary>
    Private Sub btncreat_Click(sender As Object, e As EventArgs) Handles btncreat.Click
        Try


            If oper_dgv.CurrentRow Is Nothing Then
                MessageBox.Show("请先选择表格中的单据！")
                Exit Sub
            End If
            Dim djlx As String = ""
            djlx = OC_DbFiledVal_Ret_StrVal(oper_dgv.CurrentRow.Cells("业务类型").Value.ToString)
            If djlx = "" Then Exit Sub
            Dim djbh As String = ""
            djbh = OC_DbFiledVal_Ret_StrVal(oper_dgv.CurrentRow.Cells("单据编号").Value.ToString)
            If djbh = "" Then Exit Sub
            If MessageBox.Show("您确认要导入单据:" & djbh & " 吗?", "填写并生成单据", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
            If MDL_wxxcx.read_dj(djbh) = False Then
                MessageBox.Show("单据不存在,请刷新 ")
                Exit Sub
            End If
            Select Case djlx
                Case YwDj_Type.Zc_zsd
                    Dim frmzc As New frmkczc(True)
                    frmzc.Show()
                    frmzc.wxxcx_in_djbh = djbh
                    frmzc.DTPrq.Value = DJinfo.send_rqsj
                    frmzc.cmbckout.Text = DJinfo.ckname
                    ' For transfers, DJinfo.ckname is the outgoing warehouse and dwbh the
                    ' receiving one, matching the 单位_接收仓库 alias in Find_sp.
                    frmzc.cmbckin.Text = DJinfo.dwbh
                    frmzc.Txtdjbh.Text = DJinfo.djbh
                    frmzc.cmbdjbz.Text = DJinfo.bz
                    ' Ret_Input_Val is sized to the document's line count; if DJinfo.djmx is
                    ' Nothing, GetUpperBound throws and the Catch reports the failure.
                    ReDim Ret_Input_Val(DJinfo.djmx.GetUpperBound(0))
                    For i = 0 To Ret_Input_Val.GetUpperBound(0)
                        Ret_Input_Val(i).spbh = DJinfo.djmx(i).spbh
                        Ret_Input_Val(i).sl = DJinfo.djmx(i).sl
                        Ret_Input_Val(i).Bz = DJinfo.djmx(i).bz
                    Next

                    frmzc.批量增加行(False)

                Case YwDj_Type.Pd_zsd
                    Dim frmpd As New frmkcpd(True)
                    frmpd.Show()
                    frmpd.wxxcx_in_djbh = djbh
                    frmpd.DTPrq.Value = DJinfo.send_rqsj
                    frmpd.cmbck.Text = DJinfo.ckname
                    frmpd.Txtdjbh.Text = DJinfo.djbh
                    frmpd.cmbdjbz.Text = DJinfo.bz
                    ReDim Ret_Input_Val(DJinfo.djmx.GetUpperBound(0))
                    For i = 0 To Ret_Input_Val.GetUpperBound(0)
                        Ret_Input_Val(i).spbh = DJinfo.djmx(i).spbh
                        Ret_Input_Val(i).sl = DJinfo.djmx(i).sl
                    Next

                    frmpd.批量增加行(False)
                Case "批发销售单", "批发退货单", "自助下单"
                    Dim frmpf As frmpf

                    ' Only 批发退货单 opens the return window; 批发销售单 and 自助下单 both open the sale
                    ' window.
                    If djlx = "批发退货单" Then
                        frmpf = Mdl_单据打开_删除.Creat_New_Windows_pf_th("")
                    Else
                        frmpf = Mdl_单据打开_删除.Creat_New_Windows_pf_xs("")
                    End If

                    frmpf.Show()
                    frmpf.wxxcx_in_djbh = djbh
                    frmpf.DTPrq.Value = DJinfo.send_rqsj
                    frmpf.Uc_kh1.SetBh(DJinfo.dwbh)
                    frmpf.cmbck.Text = DJinfo.ckname
                    frmpf.cmbdjbz.Text = DJinfo.bz
                    ReDim Ret_Input_Val(DJinfo.djmx.GetUpperBound(0))
                    For i = 0 To Ret_Input_Val.GetUpperBound(0)
                        Ret_Input_Val(i).spbh = DJinfo.djmx(i).spbh
                        Ret_Input_Val(i).Dj = DJinfo.djmx(i).dj
                        Ret_Input_Val(i).sl = DJinfo.djmx(i).sl
                        Ret_Input_Val(i).Zk = DJinfo.djmx(i).zk
                        Ret_Input_Val(i).Bz = DJinfo.djmx(i).bz

                    Next

                    frmpf.批量增加行(False)
                    ' When the option is checked, the submitting account is placed into the
                    ' salesperson box.
                    If chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Checked = True Then frmpf.cmbywy.Text = DJinfo.send_id

                Case "采购进货单", "采购退货单"
                    Dim frm_jh As Frmjh
                    If djlx = "采购退货单" Then
                        frm_jh = Mdl_单据打开_删除.Creat_New_Windows_Cg_th("")
                    Else
                        frm_jh = Mdl_单据打开_删除.Creat_New_Windows_Cg_jh("")
                    End If

                    frm_jh.Show()
                    frm_jh.wxxcx_in_djbh = djbh
                    frm_jh.DTPrq.Value = DJinfo.send_rqsj
                    frm_jh.Uc_Gys1.SetBh(DJinfo.dwbh)
                    frm_jh.cmbck.Text = DJinfo.ckname
                    frm_jh.cmbdjbz.Text = DJinfo.bz
                    ReDim Ret_Input_Val(DJinfo.djmx.GetUpperBound(0))
                    For i = 0 To Ret_Input_Val.GetUpperBound(0)
                        Ret_Input_Val(i).spbh = DJinfo.djmx(i).spbh
                        Ret_Input_Val(i).Dj = DJinfo.djmx(i).dj
                        Ret_Input_Val(i).sl = DJinfo.djmx(i).sl
                        Ret_Input_Val(i).Zk = DJinfo.djmx(i).zk
                        Ret_Input_Val(i).Bz = DJinfo.djmx(i).bz
                        ' Production date, expiry and shelf-life fields are reset, since the
                        ' pending lines carry none.
                        Ret_Input_Val(i).Scrq = ""
                        Ret_Input_Val(i).Dqrq = ""
                        Ret_Input_Val(i).Bzq = 0
                        Ret_Input_Val(i).BzqDw = ""
                    Next

                    frm_jh.批量增加行(False) ''采购进货
                Case "收款单"

                    Dim frmsk As New frmsk
                    If frmsk Is Nothing OrElse frmsk.IsDisposed Then
                        Exit Sub
                    End If
                    frmsk.Show()
                    ' Receipt and payment forms load the pending document themselves by number, so
                    ' no lines are copied here.
                    frmsk.load_wxxcx_dj(djbh)
                Case "付款单"
                    Dim frmfk As New frmfk
                    If frmfk Is Nothing OrElse frmfk.IsDisposed Then
                        Exit Sub
                    End If
                    frmfk.Show()
                    frmfk.load_wxxcx_dj(djbh)
                Case "预收单"
                    Dim frmsk_ys As New frmsk_ys(True)
                    If frmsk_ys Is Nothing OrElse frmsk_ys.IsDisposed Then
                        Exit Sub
                    End If
                    frmsk_ys.Show()
                    ' Advance receipt and advance payment forms receive the header values directly
                    ' from DJinfo.
                    frmsk_ys.load_wxxcx_dj(DJinfo.djbh, DJinfo.dwbh, DJinfo.ckname, DJinfo.hjje, DJinfo.bz)
                Case "预付单"
                    Dim Frmfk_yf As New Frmfk_yf(True)
                    If Frmfk_yf Is Nothing OrElse Frmfk_yf.IsDisposed Then
                        Exit Sub
                    End If
                    Frmfk_yf.Show()
                    Frmfk_yf.load_wxxcx_dj(DJinfo.djbh, DJinfo.dwbh, DJinfo.ckname, DJinfo.hjje, DJinfo.bz)

            End Select
            ' The reload runs whether or not a form was opened, refreshing both grids.
            re_load()
        Catch ex As Exception
            MessageBox.Show("创建单据失败!" & vbCrLf & ex.Message)
        End Try

    End Sub
    Private Sub DGV_DoubleClick(sender As Object, e As EventArgs) Handles DGV.DoubleClick
        btnlookdj_Click(Me, Nothing)
    End Sub
    Private Sub DGVkh_DoubleClick(sender As Object, e As EventArgs) Handles DGVkh.DoubleClick
        btnlookdj_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Makes DGV the action target and highlights it: a bold 12-point label and white panel for the
    ''' active grid, a 9-point label and grey panel for the other.
    ''' </summary>
    Private Sub DGV_GotFocus(sender As Object, e As EventArgs) Handles DGV.GotFocus
        oper_dgv = DGV
        lbdgv.Font = New Font("宋体", 12, FontStyle.Bold)
        lbdgvkh.Font = New Font("宋体", 9)
        pandgv.BackColor = Color.White
        pandgvkh.BackColor = Color.LightGray

    End Sub

    Private Sub DGVkh_GotFocus(sender As Object, e As EventArgs) Handles DGVkh.GotFocus
        oper_dgv = DGVkh
        lbdgvkh.Font = New Font("宋体", 12, FontStyle.Bold)
        lbdgv.Font = New Font("宋体", 9)
        pandgvkh.BackColor = Color.White
        pandgv.BackColor = Color.LightGray


    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = MouseButtons.Right Then
            ' The right-click menu is handled by the shared proc_dgv_mouse_right for both grids.
            proc_dgv_mouse_right(sender, e, MousePosition, "")

        End If
    End Sub

    Private Sub DGVkh_MouseUp(sender As Object, e As MouseEventArgs) Handles DGVkh.MouseUp
        If e.Button = MouseButtons.Right Then
            proc_dgv_mouse_right(sender, e, MousePosition, "")

        End If
    End Sub

    Private Sub btnhelp_Click(sender As Object, e As EventArgs) Handles btnhelp.Click
        Show_Help("商家小程序")
    End Sub

    ''' <summary>
    ''' Merges the checked (选取) rows of oper_dgv into a single document. All checked rows must share
    ''' one 业务类型, and at least two must be checked.
    ''' </summary>
    Private Sub btndjhb_Click(sender As Object, e As EventArgs) Handles btndjhb.Click
        Try

            Dim rdh As OleDb.OleDbDataReader = Nothing
            Dim sqlstr As String = ""
            Dim spbh_str As String
            If MessageBox.Show("你确认要将表格中选中的单据合并为一张单据?" & vbCrLf & vbCrLf &
                               "只会合并业务类型相同的单据", "合并", MessageBoxButtons.YesNo) _
                = Windows.Forms.DialogResult.No Then Exit Sub
            Dim old_djlx As String = ""
            ' This pre-check counts grid rows, not checked rows; the real count test comes after
            ' the loop.
            If oper_dgv.Rows.Count <= 1 Then
                MessageBox.Show("至少要选择表格中的两个单据才可以合并!")
                Exit Sub
            End If

            Dim djbh() As String = Nothing
            Dim djbh_n As Integer = -1
            For Each r As DataGridViewRow In oper_dgv.Rows
                ' Unchecked rows are either DBNull or False and are skipped.
                If IsDBNull(r.Cells("选取").Value) OrElse r.Cells("选取").Value = False Then Continue For
                If old_djlx = "" Then
                    old_djlx = r.Cells("业务类型").Value.ToString
                Else
                    If old_djlx <> r.Cells("业务类型").Value.ToString Then
                        MessageBox.Show("只可以合并业务类型是相同的单据!")
                        Exit Sub

                    End If
                End If

                djbh_n += 1
                ReDim Preserve djbh(djbh_n)
                djbh(djbh_n) = r.Cells("单据编号").Value.ToString
            Next
            If djbh_n < 1 Then
                MessageBox.Show("至少要选择表格中的两个单据才可以合并!")
                Exit Sub
            End If
            ' Despite its name, spbh_str lists every checked document number, for example 'A','B';
            ' djbh_hb_str lists all but the first, for example 'B'.
            spbh_str = ""
            For i = 0 To djbh_n
                spbh_str = spbh_str & "'" & djbh(i).Replace("'", "''") & "',"
            Next
            spbh_str = spbh_str.Trim(",")
            Dim djbh_hb_str As String = ""
            For i = 1 To djbh_n
                djbh_hb_str = djbh_hb_str & "'" & djbh(i).Replace("'", "''") & "',"
            Next
            djbh_hb_str = djbh_hb_str.Trim(",")

            Dim hjsl As Decimal = 0
            Dim hjje As Decimal = 0
            Dim newdjbh As String = ""
            ' Inserts the merged lines under a new number and returns their quantity and amount
            ' totals through ByRef; hjsl and hjje start at 0 here.
            hbdj_spbh(old_djlx, djbh, spbh_str, hjsl, hjje, newdjbh)
            If Not IsNothing(rdh) Then rdh.Close()

            ' The first checked header is kept, renamed to the new number and given the merged
            ' totals.
            sqlstr = "update 单据待处理导入汇总 set 单据编号='" & newdjbh.Replace("'", "''") & "', 合计数量=" & hjsl & ",合计金额=" & hjje & "  where 单据编号='" & djbh(0).Replace("'", "''") & "'"
            CNmain.RunSql(sqlstr)

            ' The remaining headers are deleted, so for A and B only the renamed A header
            ' survives.
            sqlstr = "delete * from 单据待处理导入汇总 where 单据编号 in (" & djbh_hb_str & ")"
            CNmain.RunSql(sqlstr)

            ' The old lines of every checked document are deleted; the merged lines survive
            ' because they are stored under newdjbh, which is not in this list.
            sqlstr = "delete * from 单据待处理导入明细 where 单据编号 in (" & spbh_str & ")"
            CNmain.RunSql(sqlstr)


            re_load()
        Catch ex As Exception
            MessageBox.Show("单据合并失败!" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' newdjbh is the type, a dash and the current time formatted with OC_format_DateTime.
    ''' Quantities are summed per product across the listed documents, and each product then takes
    ''' its price, discount, remark and 数量2 from its highest-id line.
    ''' </summary>
    Private Sub hbdj_spbh(ywlx As String, djbh() As String, djbh_str As String, ByRef hjsl As Decimal, ByRef hjje As Decimal, ByRef newdjbh As String)
        Dim rdh As OleDb.OleDbDataReader = Nothing
        newdjbh = ywlx & "-" & Now.ToString(OC_format_DateTime)
        Dim imax As Integer = -1
        Dim curr_spbh() As String = Nothing
        Dim sl() As Decimal = Nothing
        Dim sqlstr As String = ""
        sqlstr = "select 商品编号, sum(数量) as sl   "
        sqlstr = sqlstr & " from 单据待处理导入明细 where 单据编号 in (" & djbh_str & ") group by 商品编号"
        If Not IsNothing(rdh) Then rdh.Close()
        CNmain.RunSql(sqlstr, rdh)
        While rdh.Read
            imax += 1
            ReDim Preserve curr_spbh(imax)
            curr_spbh(imax) = rdh("商品编号")
            ReDim Preserve sl(imax)
            ' Parallel arrays: curr_spbh(i) and sl(i) describe the same product.
            sl(imax) = rdh("sl")
        End While
        Dim curr_dj As Decimal
        Dim curr_je As Decimal
        Dim curr_zk As Decimal
        Dim curr_bz As String
        Dim curr_sl2 As Decimal
        Dim curr_bh As String

        For i = 0 To imax

            sqlstr = "insert into 单据待处理导入明细 (业务类型,单据编号,商品编号, 数量,单价,折扣,金额,备注,数量2 ) values ("
            sqlstr = sqlstr & "'" & ywlx.Replace("'", "''") & "'"
            sqlstr = sqlstr & ",'" & newdjbh.Replace("'", "''") & "'"
            sqlstr = sqlstr & ",'" & curr_spbh(i).Replace("'", "''") & "'"
            If Not IsNothing(rdh) Then rdh.Close()
            CNmain.RunSql("select 单据编号,[商品编号], [数量],[单价],[折扣],[金额],[备注],数量2  from 单据待处理导入明细 where 商品编号='" & curr_spbh(i).Replace("'", "''") & "' and 单据编号 in (" & djbh_str & ") order by id desc ", rdh)

            ' A row is expected because curr_spbh came from these same documents; order by id desc
            ' makes it the newest line for the product.
            rdh.Read()

            curr_dj = 0
            curr_zk = 0
            curr_je = 0
            curr_bz = ""
            curr_sl2 = 0
            curr_bh = ""

            curr_dj = OC_DbFiledVal_Ret_DecimalVal(rdh("单价"))
            curr_zk = OC_DbFiledVal_Ret_DecimalVal(rdh("折扣"))
            curr_sl2 = OC_DbFiledVal_Ret_DecimalVal(rdh("数量2"))
            ' The amount is recomputed from the summed quantity: if A has 2 units of P and newer B
            ' has 3 at price 12 with discount 1, this gives 5 × 12 × 1 = 60.
            curr_je = sl(i) * curr_dj * curr_zk
            curr_bz = rdh("备注").ToString
            If Not IsNothing(rdh) Then rdh.Close()

            sqlstr = sqlstr & "," & sl(i) & ""
            sqlstr = sqlstr & "," & curr_dj & ""
            sqlstr = sqlstr & "," & curr_zk & ""
            sqlstr = sqlstr & "," & curr_je & ""
            sqlstr = sqlstr & ",'" & curr_bz.Replace("'", "''") & "'"
            sqlstr = sqlstr & "," & curr_sl2 & ""

            sqlstr = sqlstr & ")"
            CNmain.RunSql(sqlstr)

            ' hjsl and hjje are ByRef and accumulate onto the values the caller passed in.
            hjsl = hjsl + sl(i)
            hjje = hjje + curr_je
        Next
        If Not IsNothing(rdh) Then rdh.Close()
    End Sub

    Private Sub chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy_Click(sender As Object, e As EventArgs) Handles chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Click
        ' The option is kept as 1 or 0, both in the module variable read by the Load handler and
        ' through write_gsxx_simp_para.
        LOC_Int_wxxcx_pfxsd_zdr_set_ywy = IIf(chkLOC_Int_wxxcx_pfxsd_zdr_set_ywy.Checked, 1, 0)
        write_gsxx_simp_para("LOC_Int_wxxcx_pfxsd_zdr_set_ywy", LOC_Int_wxxcx_pfxsd_zdr_set_ywy.ToString)
    End Sub

    Private Sub btnset_Click(sender As Object, e As EventArgs) Handles btnset.Click
        Dim myfrm As New frmwxxcx_khgys_list
        If myfrm Is Nothing OrElse myfrm.IsDisposed Then
            Exit Sub
        End If

        ' The list form opens non-modally, so this form stays usable while it is open.
        myfrm.Show()
    End Sub
End Class

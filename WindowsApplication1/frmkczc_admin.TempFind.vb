Option Compare Text
Imports System.Data.OleDb
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Partial Public Class frmkczc_admin
    Inherits System.Windows.Forms.Form
#Region "公共变量"
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim SP As New Class_SP
    Dim SqlStr As String = ""
    Dim Dt As New DataTable
    Dim Work_State_str As String = ""

    Dim selectnum As Integer = -1
#End Region

#Region "窗体事件"
    Public Sub New()
        InitializeComponent()

        ' Without the view permission the form closes at once and all of the setup below is
        ' skipped, so none of the tabs get defaults or an initial search.
        If Not Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_查看单据", True, "") Then
            Me.Close()
        Else

            ' The function-button on the all tab is enabled only when the user is not restricted
            ' to their own store's documents.
            Me.btnfun_all.Enabled = Not Mdl_相关函数_员工.OC_Check_Ygqx("只允许修改删除自已门店的单据", False, "")
            DTPrq1_temp.Value = Mdl_公共子程序.Get_UpMonth_First_Date000000()
            DTPrq2_temp.Value = Mdl_公共子程序.Get_CurToday_DateAndTime235959()
            Mdl_公共子程序.Fill_Uc_Find_windows_Sp(UC_find_windows_sp_temp)
            ' The temporary tab filters only by incoming warehouse. The text "所有仓库" is what the
            ' query builders read as "no warehouse condition".
            Fill_Ck(Me.cmbckin_temp, YwDj_Type.Zc_zsd, True, False, False)
            cmbckin_temp.Text = "所有仓库"


            dtpzdrq1_zc.Value = Mdl_公共子程序.Get_UpMonth_First_Date000000()
            dtpzdrq2_zc.Value = Mdl_公共子程序.Get_CurToday_DateAndTime235959()
            dtpshrq1_zc.Value = Mdl_公共子程序.Get_UpMonth_First_Date000000()
            dtpshrq2_zc.Value = Mdl_公共子程序.Get_CurToday_DateAndTime235959()
            Mdl_公共子程序.Fill_Uc_Find_windows_Sp(UC_find_windows_sp_zc)
            Fill_CK_In_StoreName(cmbckout_zc, OC_Curr_StoreName)
            Fill_Ck(Me.cmbckin_zc, YwDj_Type.Zc_zsd, True, False, False)
            cmbckin_zc.Text = "所有仓库"

            cmbjszt_zc.Items.Clear()
            cmbjszt_zc.Items.Add("所有")
            cmbjszt_zc.Items.Add("等待接收")
            cmbjszt_zc.Items.Add("完成")
            cmbjszt_zc.Items.Add("完成_全部接收")
            cmbjszt_zc.Items.Add("完成_有拒收")
            cmbjszt_zc.Text = "等待接收"

            dtpzdrq1_zr.Value = Mdl_公共子程序.Get_UpMonth_First_Date000000()
            dtpzdrq2_zr.Value = Mdl_公共子程序.Get_CurToday_DateAndTime235959()
            dtpshrq1_zr.Value = Mdl_公共子程序.Get_UpMonth_First_Date000000()
            dtpshrq2_zr.Value = Mdl_公共子程序.Get_CurToday_DateAndTime235959()
            Mdl_公共子程序.Fill_Uc_Find_windows_Sp(UC_find_windows_sp_zr)
            Fill_CK_In_StoreName(cmbckin_zr, OC_Curr_StoreName)
            Fill_Ck(Me.cmbckout_zr, YwDj_Type.Zc_zsd, True, False, False)
            cmbckout_zr.Text = "所有仓库"

            cmbjszt_zr.Items.Clear()
            cmbjszt_zr.Items.Add("所有")
            cmbjszt_zr.Items.Add("等待接收")
            cmbjszt_zr.Items.Add("完成")
            cmbjszt_zr.Items.Add("完成_全部接收")
            cmbjszt_zr.Items.Add("完成_有拒收")
            cmbjszt_zr.Text = "等待接收"

            dtpzdrq1_all.Value = Mdl_公共子程序.Get_UpMonth_First_Date000000()
            dtpzdrq2_all.Value = Mdl_公共子程序.Get_CurToday_DateAndTime235959()
            dtpshrq1_all.Value = Mdl_公共子程序.Get_UpMonth_First_Date000000()
            dtpshrq2_all.Value = Mdl_公共子程序.Get_CurToday_DateAndTime235959()
            Mdl_公共子程序.Fill_Uc_Find_windows_Sp(UC_find_windows_sp_all)
            Fill_Ck(Me.cmbckin_all, YwDj_Type.Zc_zsd, True, False, False)
            Fill_Ck(Me.cmbckout_all, YwDj_Type.Zc_zsd, True, False, False)
            cmbckin_all.Text = "所有仓库"
            cmbckout_all.Text = "所有仓库"

            cmbjszt_all.Items.Clear()
            cmbjszt_all.Items.Add("所有")
            cmbjszt_all.Items.Add("等待接收")
            cmbjszt_all.Items.Add("完成")
            cmbjszt_all.Items.Add("完成_全部接收")
            cmbjszt_all.Items.Add("完成_有拒收")
            cmbjszt_all.Text = "所有"
            chkshrq_all.Checked = True

            ' The save-as-formal button stays enabled if the user holds any one of these three
            ' permissions. It is disabled only when all three are missing.
            If Not Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_存为正式单", False, "") And Not Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_存为正式单_待收接状态", False, "") And Not Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_存为正式单_已接收状态", False, "") Then
                Me.BtnDjsh_temp.Enabled = False
            End If
            If Not Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_临时单_删除", False, "") Then
                Me.btndel_temp.Enabled = False
            End If
            If Not Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_正式单_撤消为临时单", False, "") Then
                Me.btnToTemp_zc.Enabled = False
                Me.撤消为临时单据ToolStripMenuItem.Enabled = False
            End If
            ' A single receive/reject permission gates six controls: three buttons and three
            ' context-menu items.
            If Not Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_正式单_接收拒收商品", False, "") Then
                Me.btnnojs_select_sp_zr.Enabled = False
                Me.btnrec_select_sp_zr.Enabled = False
                Me.btnwriteSL_zr.Enabled = False
                Me.更改商品的转仓数拒收数ToolStripMenuItem.Enabled = False
                Me.选中商品全部接收ToolStripMenuItem.Enabled = False
                Me.选中商品全部拒收ToolStripMenuItem.Enabled = False
            End If
            If Not Mdl_相关函数_员工.OC_Check_Ygqx("库存转仓_正式单_更改单据数量", False, "") Then
                Me.btnchg_djsl_nojssl_zc.Enabled = False
                Me.商品填写接收与拒收数量ToolStripMenuItem.Enabled = False
            End If

            ' The display-mode options must be set before the searches run, because each Find_*
            ' routine picks its query from whichever option is checked. Here "dj" selects the
            ' per-document summary for the temporary tab.
            Me.Optdispmode_temp_dj.Checked = True
            Me.Optdispmode_zc_mx.Checked = True
            Me.Optdispmode_zr_mx.Checked = True
            Me.Optdispmode_all_mx.Checked = True
            ' Passing "sql" makes each search use its own tab's product-filter control rather than
            ' an external filter string.
            Find_temp_sp("sql", "")
            Find_zc_sp("sql", "")
            Find_zr_sp("sql", "")
            Find_all_sp("sql", "")
        End If
    End Sub

#Region "把拒收数>0的设为红色，实收与转仓数不相等的行，底色设为灰色"
    ''' <summary>
    ''' Detects a summary grid by the presence of "合计接收数"; otherwise it expects the detail columns.
    ''' If any column it needs is missing, it leaves the grid unstyled. A row with any rejected
    ''' quantity gets the Row_Color_Fsl text colour. A row whose received quantity equals its
    ''' quantity gets a WhiteSmoke background, and any other row gets white. Example: quantity 10,
    ''' received 10, rejected 0 gives WhiteSmoke. Quantity 10, received 8, rejected 2 only changes
    ''' the text colour.
    ''' </summary>
    Private Sub Dgv_NoJs_Row_Bkcolor(ByRef dgv As DataGridView)
        Dim WhiteSmoke As Color = Color.WhiteSmoke
        If Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgv, "合计接收数") Then
            If Not Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgv, "合计拒收数") Then Exit Sub
            If Not Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgv, "合计数量") Then Exit Sub
            If Not Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgv, "合计接收数") Then Exit Sub
            For Each r As DataGridViewRow In dgv.Rows
                If Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(r.Cells("合计拒收数").Value) > 0 Then
                    r.DefaultCellStyle.ForeColor = Row_Color_Fsl
                ElseIf Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(r.Cells("合计接收数").Value) = Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(r.Cells("合计数量").Value) Then
                    r.DefaultCellStyle.BackColor = WhiteSmoke
                Else
                    r.DefaultCellStyle.BackColor = Color.White
                End If
            Next
        Else
            If Not Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgv, "拒收数量") Then Exit Sub
            If Not Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgv, "数量") Then Exit Sub
            If Not Mdl_公共子程序.Check_DGV_ColName_Exist_Flag(dgv, "接收数量") Then Exit Sub
            For Each r As DataGridViewRow In dgv.Rows
                If Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(r.Cells("拒收数量").Value) > 0 Then
                    r.DefaultCellStyle.ForeColor = Row_Color_Fsl
                ElseIf Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(r.Cells("接收数量").Value) = Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(r.Cells("数量").Value) Then
                    r.DefaultCellStyle.BackColor = WhiteSmoke
                Else
                    r.DefaultCellStyle.BackColor = Color.White
                End If
            Next
        End If
    End Sub
#End Region
    ''' <summary>
    ''' In "单选" mode the form becomes a picker. Three tabs are removed, the select button appears,
    ''' copy/new/function buttons and the mode options are hidden, and whole rows are selected. Any
    ''' other value only hides the select button. The result is always True.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "单选"
                Me.TabControl1.TabPages.Remove(Me.TabPage_temp)
                Me.TabControl1.TabPages.Remove(Me.TabPage_myzc)
                Me.TabControl1.TabPages.Remove(Me.TabPage_inmy)
                Me.btnselect_djbh_all.Visible = True
                Me.btncopydj_all.Visible = False
                Me.btnnewadd_all.Visible = False
                Me.btnfun_all.Visible = False
                Me.Optdispmode_all_mx.Visible = False
                Me.Optdispmode_all_tj.Visible = False
                Me.dgv_all.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Me.TabControl1.SelectedTab = Me.TabPage_all
                Me.TabControl1.TabPages(0).Hide()

            Case Else
                Me.btnselect_djbh_all.Visible = False
        End Select

        Return True
    End Function
#End Region
#Region "查看权限"
    ''' <summary>
    ''' Hides the cost and amount columns in all four grids. This must run after every refill,
    ''' because rebinding the DataSource regenerates the columns and drops the earlier hiding.
    ''' </summary>
    Private Sub Check_Qx()
        Dim Hide_ColName_Str() As String = {"成本单价", "成本金额", "合计金额"}
        Dim Disable_ColName_Str() As String = {}
        Mdl_公共子程序.Set_DGV_YgQx(DGV_temp, Hide_ColName_Str, Disable_ColName_Str)
        Mdl_公共子程序.Set_DGV_YgQx(DGV_temp, Hide_ColName_Str, Disable_ColName_Str)
        Mdl_公共子程序.Set_DGV_YgQx(dgv_zr, Hide_ColName_Str, Disable_ColName_Str)
        Mdl_公共子程序.Set_DGV_YgQx(dgv_zr, Hide_ColName_Str, Disable_ColName_Str)
        Mdl_公共子程序.Set_DGV_YgQx(dgv_zc, Hide_ColName_Str, Disable_ColName_Str)
        Mdl_公共子程序.Set_DGV_YgQx(dgv_zc, Hide_ColName_Str, Disable_ColName_Str)
        Mdl_公共子程序.Set_DGV_YgQx(dgv_all, Hide_ColName_Str, Disable_ColName_Str)
        Mdl_公共子程序.Set_DGV_YgQx(dgv_all, Hide_ColName_Str, Disable_ColName_Str)

    End Sub
#End Region

#Region "临时单据"


    ''' <summary>
    ''' Keeps the caption label in step with the selected tab's text.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        LBmain.Text = Me.TabControl1.SelectedTab.Text
    End Sub

    ''' <summary>
    ''' Grows the filter panel with the product-filter control so the control is never clipped.
    ''' </summary>
    Private Sub UC_find_windows_sp_temp_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp_temp.Resize
        Pan_find_temp.Height = UC_find_windows_sp_temp.Height + UC_find_windows_sp_temp.Top
    End Sub

    ''' <summary>
    ''' Resets Select_djbh to a single element holding the current row's document number. It returns
    ''' False with a message when no row is current or the number is blank, leaving the element as
    ''' an empty string.
    ''' </summary>
    Private Function Ret_djbh_temp() As Boolean
        ReDim Select_djbh(0)
        Select_djbh(0) = ""
        If DGV_temp.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If
        ReDim Select_djbh(0)
        Select_djbh(0) = DGV_temp.Rows(DGV_temp.CurrentRow.Index).Cells("单据编号").Value.ToString
        If Select_djbh(0) = "" Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The print form's heading carries the start and end times of the search range. The disposed
    ''' check covers a print form that closed itself during construction.
    ''' </summary>
    Private Sub BtnPrn_temp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrn_temp.Click
        Dim frm1 As New frmprndgv(DGV_temp, Get_Tab_Dgv_Name_temp(), "转仓单", "起始时间:" & DTPrq1_temp.Text & vbCrLf & "终止时间:" & DTPrq2_temp.Text)
        If frm1 Is Nothing Then Exit Sub
        If frm1.IsDisposed Then Exit Sub
        frm1.ShowDialog()
        frm1.Dispose()
    End Sub

    Private Sub BtnFind_temp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnFind_temp.Click
        Find_temp_sp("sql", "")
    End Sub

    ''' <summary>
    ''' Action buttons are hidden in statistics mode and shown in the other modes. Visibility is
    ''' updated even when the form is hidden, but the query is skipped then. So the constructor's
    ''' call (made before the form is shown) only sets buttons, and no search runs.
    ''' </summary>
    Public Sub Find_temp_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Me.btnlook_temp.Visible = False
        Me.btncopydj_temp.Visible = False
        Me.btndel_temp.Visible = False
        Me.BtnDjsh_temp.Visible = False

        If Not Me.Optdispmode_temp_tj.Checked Then
            Me.btnlook_temp.Visible = True
            Me.btncopydj_temp.Visible = True
            Me.btndel_temp.Visible = True
            Me.BtnDjsh_temp.Visible = True
        End If

        If Me.Visible = False Then Exit Sub
        ' Each mode option runs its own query. Afterwards the row colouring is applied to whatever
        ' columns that query produced.
        If Me.Optdispmode_temp_dj.Checked Then Find_temp_sp_hz(Find_Type, Outform_in_Sqlstr)
        If Me.Optdispmode_temp_mx.Checked Then Find_temp_sp_mx(Find_Type, Outform_in_Sqlstr)
        If Me.Optdispmode_temp_tj.Checked Then Find_temp_sp_tj(Find_Type, Outform_in_Sqlstr)
        Dgv_NoJs_Row_Bkcolor(DGV_temp)
    End Sub

    ''' <summary>
    ''' Lists each line of the pending transfer table joined to product details. Filters are date
    ''' range, document-number substring, current store, optional incoming warehouse and product
    ''' filter. The totals row sums 数量 and 成本金额, with its label placed in the 商品名称 column.
    ''' </summary>
    Private Sub Find_temp_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim hjtext As String = "商品名称"
        Dim Hjcols() As String = {"数量", "成本金额"}
        Dim fil As String = ""
        Dim st As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Columns that exist in both joined tables, such as 商品编号 and 成本单价, are prefixed with
            ' this table name so the join stays unambiguous.
            Dim Tab_Name As String = "[转仓待审核单]"
            SqlStr = "select 单据编号, 日期, 转出仓库, 转入仓库"
            SqlStr &= "," & Tab_Name & ".[商品编号],[条形码],[商品名称],[类别],[单位],[零售价]"
            SqlStr &= "," & Tab_Name & ".成本单价," & Tab_Name & ".数量," & Tab_Name & ".成本金额," & Tab_Name & ".备注,工号,门店名称"
            SqlStr &= ",[规格型号],产地,品牌,其它属性1 as 微商城分类,其它属性2 as 供应商"
            SqlStr &= " from " & Tab_Name
            SqlStr &= " left join [新商品信息] on " & Tab_Name & ".[商品编号]=[新商品信息].[商品编号] "
            ' BETWEEN includes both ends, so rows stamped exactly at the start or end time are
            ' kept.
            SqlStr &= " where [日期] between ###" & DTPrq1_temp.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2_temp.Value.ToString(OC_format_DateTime) & "###"
            If Not Txtdjbh_temp.Text = "" Then
                ' Single quotes are doubled so typed text stays inside the literal. The
                ' surrounding % signs match anywhere, so "0012" matches "ZC0012" and "ZC00120".
                SqlStr &= " and [单据编号] like '%" & Txtdjbh_temp.Text.Replace("'", "''") & "%'"
            End If
            SqlStr &= " and 门店名称='" & OC_Curr_StoreName & "'"

            If Not cmbckin_temp.Text = "所有仓库" Then
                SqlStr &= " and [转入仓库]='" & cmbckin_temp.Text.Replace("'", "''") & "'"
            End If
            ' Find_Type is compared in lower case. Any value other than the two handled leaves fil
            ' empty, so no product condition is added.
            Select Case Find_Type.ToLower
                Case "sql" : fil = UC_find_windows_sp_temp.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr" : fil = Outform_in_Sqlstr
            End Select
            If Not fil = "" Then
                SqlStr &= " and (" & fil & ")"
            End If

            ' Ordering by line id after document number keeps each document's lines in entry
            ' order.
            SqlStr &= " order by [单据编号]," & Tab_Name & ".[id] "

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' The reader is handed to the grid helper and is always closed in Finally, even if
            ' filling fails.
            CNmain.RunSql(SqlStr.ToString, st)
            ' A fresh table is used on every search so earlier results are not mixed into the new
            ' ones.
            Dt = New DataTable

            ' Unbinding first lets the helper rebuild the grid's columns from the new table.
            DGV_temp.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = st
            CLass_Dgv.T_Dgv = DGV_temp
            CLass_Dgv.T_Sumcol_Text = hjtext
            CLass_Dgv.T_Sumcol_hjcols = Hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_temp()

            ' These three calls must stay in this order: fill from the reader, append the totals
            ' row, then bind to the grid.
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            ' Runs after binding, since the columns it hides exist only once the grid is rebound.
            Check_Qx()
        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(st) Then
                st.Close()
            End If

            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one row per document from the same pending table. DISTINCT over header-only columns
    ''' collapses a document's line rows into one, provided their header values match. The totals
    ''' row sums 合计数量 and 合计金额, with its label in the 转出仓库 column.
    ''' </summary>
    Private Sub Find_temp_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim hjtext As String = "转出仓库"
        Dim Hjcols() As String = {"合计数量", "合计金额"}
        Dim fil As String = ""
        Dim st As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Tab_Name As String = "[转仓待审核单]"
            SqlStr = "select distinct 单据编号, 日期, 转出仓库, 转入仓库"
            SqlStr &= " ,合计数量,合计金额,单据备注,工号,门店名称,机器编号"
            SqlStr &= " from " & Tab_Name
            SqlStr &= " where [日期] between ###" & DTPrq1_temp.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2_temp.Value.ToString(OC_format_DateTime) & "###"
            If Not Txtdjbh_temp.Text = "" Then
                SqlStr &= " and [单据编号] like '%" & Txtdjbh_temp.Text.Replace("'", "''") & "%'"
            End If
            SqlStr &= " and 门店名称='" & OC_Curr_StoreName & "'"
            If Not cmbckin_temp.Text = "所有仓库" Then
                SqlStr &= " and [转入仓库]='" & cmbckin_temp.Text.Replace("'", "''") & "'"
            End If
            Select Case Find_Type.ToLower
                Case "sql" : fil = UC_find_windows_sp_temp.Get_SQLstr(OC_Curr_StoreName, "所有仓库")
                Case "outform_in_sqlstr" : fil = Outform_in_Sqlstr
            End Select
            If Not fil = "" Then
                ' The product filter goes through a subquery on item numbers. A document appears
                ' if any of its lines matches, and it then shows its full header totals, not just
                ' the matching lines.
                SqlStr &= " and [商品编号] in (select [商品编号] from [新商品信息] where " & fil & ")"
            End If

            ' Ordering by document number alone is enough here, because each document contributes
            ' a single row.
            SqlStr &= " order by [单据编号]"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, st)
            Dt = New DataTable

            DGV_temp.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = st
            CLass_Dgv.T_Dgv = DGV_temp
            CLass_Dgv.T_Sumcol_Text = hjtext
            CLass_Dgv.T_Sumcol_hjcols = Hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name_temp()

            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()
        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(st) Then
                st.Close()
            End If

            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub


#End Region
End Class

' Lists the Kh and Gys mini-program login accounts in a grid and edits a set of sjxx title/value
' pairs with two stock-display settings. On Shown, and after every add, change or delete dialog,
' find_val calls dgv_init to rebuild the column arrays and a fresh Dt. It then reads the account
' records, filters them by the Kh or Gys picker and fills Dt. Load copies sjxx and the LOA_
' settings into the controls, and btnsave_sjxx_Click writes them back. The column names set in
' dgv_init are used as lookup keys in find_val, btnchg_Click and btndel_Click, so they must stay
' identical.
Option Compare Text
Option Explicit On
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports System.ComponentModel

Public Class frmwxxcx_khgys_list
    ''' <summary>
    ''' Parallel column arrays: index i in each describes the same grid column. They are sized for
    ''' 101 entries, and dgv_init shrinks them to the columns it actually defines.
    ''' </summary>
    Dim DGVCOL_name(100) As String
    Dim DGVCOL_Type(100) As Type
    Dim DGVCOL_DispFlag(100) As Boolean
    Dim DGVCOL_Sort(100) As String
    Dim Class_Dgv As New Class_SQLRD_DT_DGV
    Private KH As New Class_Kh
    Dim Dt As New DataTable

    Public Sub New()
        InitializeComponent()
        ' Runs the permission check for "系统设置" before the form is used and calls Close when it
        ' returns False.
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("系统设置", True, "") Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns the field array itself, not a copy, so Class_Dgv sees the trimmed array that
    ''' dgv_init produced.
    ''' </summary>
    Public ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            Return DGVCOL_name
        End Get

    End Property
    Public ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get

    End Property

    ''' <summary>
    ''' Defines 10 columns (i ends at 9), trims the arrays to upper bound 9, builds a new Dt with
    ''' one typed column per entry, and hands Dt and the grid to Class_Dgv for binding.
    ''' </summary>
    Private Sub dgv_init()
        Dim i As Integer = 0
        '-------------------------------------
        DGVCOL_name(i) = "序号"
        DGVCOL_Type(i) = GetType(Integer)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""
        '-------------------
        i = i + 1
        DGVCOL_name(i) = "登录帐号"
        DGVCOL_Type(i) = GetType(String)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""

        i = i + 1
        DGVCOL_name(i) = "显示呢称"
        DGVCOL_Type(i) = GetType(String)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""
        i = i + 1
        DGVCOL_name(i) = "身份类型"
        DGVCOL_Type(i) = GetType(String)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""
        i = i + 1
        DGVCOL_name(i) = "单位编号"
        DGVCOL_Type(i) = GetType(String)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""

        '----------------------------------------------------------
        i = i + 1
        DGVCOL_name(i) = "单位名称"
        DGVCOL_Type(i) = GetType(String)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""
        i = i + 1
        DGVCOL_name(i) = "停用"
        DGVCOL_Type(i) = GetType(Boolean)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""
        i = i + 1
        DGVCOL_name(i) = "有效期"
        DGVCOL_Type(i) = GetType(String)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""
        i = i + 1
        DGVCOL_name(i) = "有效期起始"
        DGVCOL_Type(i) = GetType(String)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""
        i = i + 1
        DGVCOL_name(i) = "有效期终止"
        DGVCOL_Type(i) = GetType(String)
        DGVCOL_DispFlag(i) = True
        DGVCOL_Sort(i) = ""
        '------------------------------
        ReDim Preserve DGVCOL_name(i)
        ReDim Preserve DGVCOL_Type(i)
        ReDim Preserve DGVCOL_DispFlag(i)
        ' A new table is created on every call, so columns are never added twice when find_val
        ' runs again.
        Dt = New DataTable

        '--------------
        Dim idx As Integer
        For idx = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(idx), DGVCOL_Type(idx))
        Next
        '---------------------------------------------
        Class_Dgv.T_Add_NO = True
        Class_Dgv.T_Dgv = Me.dgv
        Class_Dgv.T_Dt = Me.Dt
        Class_Dgv.T_RowHeadersVisible = True '显示行序号
        Class_Dgv.T_SQLreader = Nothing
        Class_Dgv.T_Sumcol_hjcols = {}
        Class_Dgv.T_Sumcol_Text = ""
        ' The same form-and-grid name key is passed to frmprndgv in BtnPrn_Click.
        Class_Dgv.T_table_Name = Me.Name & "." & dgv.Name
        Class_Dgv.T_DGVCOL_name = Me.Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Me.Get_DGVCOL_DispFlag
        Class_Dgv.OC_Dt_To_Dgv()
        dgv.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch. Any exception is shown as a message, and the grid is left as
    ''' far as it got.
    ''' </summary>
    Private Sub find_val()
        Dim Cnt As Integer
        Dim i As Integer
        Try
            dgv_init()
            ' Returns the record count and fills Wxxcx_khgys_info_arr, read below at indexes 0 to
            ' Cnt-1.
            Cnt = mdl_wxxcx_khgys.KhGys_Info_read("")
            ' With no records, the jump skips the fill, and the grid keeps the empty table that
            ' dgv_init just bound.
            If Cnt = 0 Then GoTo errproc
            Dt.Rows.Clear()
            Dim j As Integer = 0
            Dim kh_bh As String = Me.Uc_kh1.GetBh()
            Dim Gys_bh As String = Me.Uc_Gys1.GetBh()
            For i = 0 To Cnt - 1
                With Wxxcx_khgys_info_arr(i)
                    ' The Kh filter applies only when that option is checked and a Kh is picked.
                    ' For example, with kh_bh "K1", a Gys record with dwbh "K1" is still skipped
                    ' because its zhtype differs.
                    If Me.optkh.Checked And kh_bh <> "" Then
                        If .zhtype <> YwDj_DwType.Kh _
                            Or .dwbh <> kh_bh Then Continue For
                    End If
                    ' Same rule for the Gys picker. An empty bh means no filtering.
                    If Me.optgys.Checked And Gys_bh <> "" Then
                        If .zhtype <> YwDj_DwType.Gys _
                            Or .dwbh <> Gys_bh Then Continue For
                    End If
                    ' j counts only the kept rows, so 序号 runs 1, 2, 3 without gaps even when
                    ' records are skipped.
                    j = j + 1
                    Dim Row As DataRow = Dt.NewRow
                    Row("序号") = j
                    Row("登录帐号") = .zh
                    Row("显示呢称") = .nc
                    Row("身份类型") = .zhtype
                    Row("单位编号") = .dwbh
                    Row("单位名称") = .dwmc
                    Row("停用") = .Stop_Flag
                    ' Yxq_Flag picks the label text, and the start and end cells stay empty when
                    ' it is False.
                    Row("有效期") = IIf(.Yxq_Flag, "有登录期限", "永久无期限")
                    Row("有效期起始") = IIf(.Yxq_Flag, CDate(.yxq_start).ToString(OC_format_DateTime), "")
                    Row("有效期终止") = IIf(.Yxq_Flag, CDate(.yxq_end).ToString(OC_format_DateTime), "")
                    Dt.Rows.Add(Row)
                End With
            Next
            dgv.DataSource = Dt

' Target of the GoTo for zero records; it jumps straight to the end of the Try block.
errproc:
        Catch ex As Exception
            MessageBox.Show("显示失败!" & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub frmwxxcx_kh_enter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        load_sjxx()
    End Sub
    ''' <summary>
    ''' Fills sjxx first. Entry 0 carries only a value, and entries 1 to 10 carry both a title and a
    ''' value.
    ''' </summary>
    Private Sub load_sjxx()
        Call sjxx_read()
        '----商家信息
        txtval0.Text = sjxx(0).val
        txttile1.Text = sjxx(1).title : txtval1.Text = sjxx(1).val
        txttile2.Text = sjxx(2).title : txtval2.Text = sjxx(2).val
        txttile3.Text = sjxx(3).title : txtval3.Text = sjxx(3).val
        txttile4.Text = sjxx(4).title : txtval4.Text = sjxx(4).val
        txttile5.Text = sjxx(5).title : txtval5.Text = sjxx(5).val
        txttile6.Text = sjxx(6).title : txtval6.Text = sjxx(6).val
        txttile7.Text = sjxx(7).title : txtval7.Text = sjxx(7).val
        txttile8.Text = sjxx(8).title : txtval8.Text = sjxx(8).val
        txttile9.Text = sjxx(9).title : txtval9.Text = sjxx(9).val
        txttile10.Text = sjxx(10).title : txtval10.Text = sjxx(10).val
        ' A stored 0 selects the all option, and any other number selects the nozero option.
        If LOA_int_xcx_khenter_sp_kcsl_condition = 0 Then
            optkhenter_kcsl_all.Checked = True
        Else
            optkhenter_kcsl_nozero.Checked = True
        End If
        Call Fill_Ck(Me.cmbck, YwDj_Type.Pf_zsd, True, False, False)
        ' An empty stored warehouse name is shown as "所有仓库". btnsave_sjxx_Click maps that text
        ' back to empty, so the setting round-trips.
        Me.cmbck.Text = IIf(LOA_Str_Wxxcx_kh_enter_disp_kcsl_ckname = "", "所有仓库", LOA_Str_Wxxcx_kh_enter_disp_kcsl_ckname)
        ' Both pickers are filled and then cleared, so the first find_val from Shown applies no Kh
        ' or Gys filter.
        Call Me.Uc_kh1.Fill_Val(True, Nothing)
        Me.Uc_kh1.cmbkh.Text = ""
        Call Me.Uc_Gys1.Fill_Val(True, Nothing)
        Me.Uc_Gys1.cmbgys.Text = ""


    End Sub

    ''' <summary>
    ''' Mirror of load_sjxx. Both LOA_ settings are persisted under their lower-case keys before
    ''' sjxx_save runs, and the confirmation appears only when sjxx_save returns True.
    ''' </summary>
    Private Sub btnsave_sjxx_Click(sender As Object, e As EventArgs) Handles btnsave_sjxx.Click
        Dim Flag As Boolean
        '----商家信息
        sjxx(0).val = txtval0.Text
        sjxx(1).title = txttile1.Text : sjxx(1).val = txtval1.Text
        sjxx(2).title = txttile2.Text : sjxx(2).val = txtval2.Text
        sjxx(3).title = txttile3.Text : sjxx(3).val = txtval3.Text
        sjxx(4).title = txttile4.Text : sjxx(4).val = txtval4.Text
        sjxx(5).title = txttile5.Text : sjxx(5).val = txtval5.Text
        sjxx(6).title = txttile6.Text : sjxx(6).val = txtval6.Text
        sjxx(7).title = txttile7.Text : sjxx(7).val = txtval7.Text
        sjxx(8).title = txttile8.Text : sjxx(8).val = txtval8.Text
        sjxx(9).title = txttile9.Text : sjxx(9).val = txtval9.Text
        sjxx(10).title = txttile10.Text : sjxx(10).val = txtval10.Text
        If optkhenter_kcsl_all.Checked Then LOA_int_xcx_khenter_sp_kcsl_condition = 0
        If optkhenter_kcsl_nozero.Checked Then LOA_int_xcx_khenter_sp_kcsl_condition = 1
        LOA_Str_Wxxcx_kh_enter_disp_kcsl_ckname = IIf(Me.cmbck.Text = "所有仓库", "", Me.cmbck.Text)

        Call write_sysinfo_simp_para("loa_int_xcx_khenter_sp_kcsl_condition", LOA_int_xcx_khenter_sp_kcsl_condition.ToString)
        Call write_sysinfo_simp_para("loa_str_wxxcx_kh_enter_disp_kcsl_ckname", LOA_Str_Wxxcx_kh_enter_disp_kcsl_ckname.ToString)
        Flag = mdl_wxxcx_khgys.sjxx_save
        If Flag Then MessageBox.Show("信息已保存!")
    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        ' An empty account opens the info form for a new entry. After the modal dialog closes, the
        ' list is reloaded.
        Dim frm As New frmwxxcx_khgys_info("")

        frm.ShowDialog()
        Call find_val()
    End Sub
    ''' <summary>
    ''' The first fill happens here rather than in Load, after load_sjxx has set up the pickers.
    ''' </summary>
    Private Sub frmwxxcx_khgys_list_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call find_val()
    End Sub

    Private Sub btnchg_Click(sender As Object, e As EventArgs) Handles btnchg.Click
        Dim Cbh As String = ""
        ' Stops with a prompt when no row is current. Otherwise the 登录帐号 cell supplies the account
        ' to edit.
        If IsNothing(Me.dgv.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        Else
            Cbh = Me.dgv.CurrentRow.Cells("登录帐号").Value.ToString
        End If
        Dim frm As New frmwxxcx_khgys_info(Cbh)
        frm.ShowDialog()

        Call find_val()
    End Sub

    Private Sub btndel_Click(sender As Object, e As EventArgs) Handles btndel.Click

        Dim X_Bh() As String
        Dim flag As Boolean
        Dim i As Integer
        ' Asks for confirmation before collecting the selection.
        If MsgBox("您确认要删除这些选中的登录帐号吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        X_Bh = {}
        ' Collects the 登录帐号 values of the selected rows into X_Bh. A False result means nothing
        ' was selected.
        flag = Select_Dgv_Rows(Me.dgv, "登录帐号", X_Bh, False, False, True, False)
        If flag Then
            If IsNothing(X_Bh) Then Exit Sub
            ' Deletes in selection order and stops at the first failed delete. The remaining
            ' accounts are left untouched, but the completion message still appears.
            For i = 0 To X_Bh.GetUpperBound(0)
                If Not KhGys_Info_del(X_Bh(i)) Then
                    Exit For
                End If

            Next

            ' Renumbers 序号 in the grid. find_val then rebuilds the whole table from the stored
            ' records.
            Class_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Call find_val()
        Else
            MsgBox("您还没有选中单据，请点击表格进行选择")
        End If
    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles btnprn.Click
        '可以导出excel
        Dim frm As New frmprndgv(Me.dgv, Me.Name & "." & dgv.Name, "商家小程序登录帐号", "")
        ' Shows the print/export dialog only if construction left the form usable, and disposes it
        ' afterwards.
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub dgv_DoubleClick(sender As System.Object, e As System.EventArgs) Handles dgv.DoubleClick
        ' Double-clicking a row edits it through the same path as the change button.
        Call btnchg_Click(Me.dgv, e)
    End Sub

    Private Sub btnfind_Click(sender As System.Object, e As System.EventArgs) Handles btnfind.Click
        Call find_val()
    End Sub

    Private Sub btnhy_Click(sender As System.Object, e As System.EventArgs) Handles btnhy.Click
        Dim frm As New frmwxxcx_hy_enter()
        frm.ShowDialog()


    End Sub

    Private Sub btnygxx_Click(sender As System.Object, e As System.EventArgs) Handles btnygxx.Click
        Dim frm As New FrmYgxx_Find
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.ShowDialog()
        frm.Dispose()


    End Sub


    ''' <summary>
    ''' 单击【关闭】页时，关闭窗口
    ''' </summary>
    Private Sub TabPage_close_Click(sender As Object, e As EventArgs) Handles TabPage_close.Click
        Me.Close()
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Only a tab page with no controls can trigger this, and of those only TabPage_close
        ' closes the form.
        If Me.TabControl1.SelectedTab.Controls.Count = 0 Then
            Dim TabName As String = Me.TabControl1.SelectedTab.Name
            Select Case TabName
                Case Me.TabPage_close.Name
                    Me.Close()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Four help buttons share this handler and all open the same help topic.
    ''' </summary>
    Private Sub btnhelp1_Click(sender As Object, e As EventArgs) Handles btnhelp1.Click, btnhelp6.Click, btnhelp3.Click, btnhelp5.Click
        Call Show_Help("商家小程序")
    End Sub
End Class

' Handles several sale-screen side tasks: it mirrors the sale grid and total onto the optional
' second screen, opens and places the touch-screen product finder, and keeps the reservation panel
' whose contents YD_save writes as one row of 零售预订单. It also sells a configured wmsp product at a
' typed-in price. Here select_wmsp picks the code, and add_wmsp asks for the price and passes a
' quantity-1 row to Add_row. Option Compare Text makes every string "=" here ignore case.
Option Compare Text
Option Explicit On
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.Screen2

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when no second-screen form exists. Otherwise both grids share one DataSource,
    ''' so the second screen always shows the same rows as DGV.
    ''' </summary>
    Private Sub disp_pic2()
        If MdlScreen2.Fscreen2 Is Nothing Then Exit Sub
        With MdlScreen2.Fscreen2
            .DGV.DataSource = DGV.DataSource
            .lbhjje.Text = "￥" & txthjje.Text
            If .DGV.RowCount > 0 Then
                ' Selecting the last row scrolls the customer-facing grid to the newest item. The
                ' RowCount guard is needed because Rows(-1) would throw on an empty grid.
                .DGV.CurrentCell = .DGV.Rows(.DGV.Rows.Count - 1).Cells(0)
            End If
            .DGV.Refresh()
            ' In "动态" mode with items, the ad timers stop and .Pic shows the picture of the last
            ' row's 商品编号. With an empty grid Timerqt2_disp_GG runs again. The two modes are
            ' different strings, so at most one branch runs.
            If LOC_Str_Screen2_Pic_Disp_Mode = "动态" Then
                If DGV.Rows.Count > 0 Then
                    .Panleft.Visible = True
                    .Timer1.Enabled = False
                    Timerqt2_disp_GG.Enabled = False
                    SP.SP_Read_Pic(DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号").Value, .Pic)
                Else
                    Timerqt2_disp_GG.Enabled = True
                End If
            End If
            If LOC_Str_Screen2_Pic_Disp_Mode = "动态一直" Then
                Timerqt2_disp_GG.Enabled = True
            End If
        End With

    End Sub

    Private Sub Btnaddsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnaddsp.Click, MnuAddsp.Click
        SP.OPEN_window_SP_Add(False, "", False)
    End Sub

    Private Sub BtnFindSp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFindSp.Click
        Dim frm As frmqt_TouchScreen_findSp
        ' An open finder is closed first, so only one exists and the new one is built bound to
        ' this form.
        Dim frmOpen As Object = Check_WinForm_Open("frmqt_TouchScreen_findSp")
        If Not IsNothing(frmOpen) Then
            CType(frmOpen, frmqt_TouchScreen_findSp).Close()
        End If

        frm = New frmqt_TouchScreen_findSp(Me)
        frm.chklike.Checked = chklike.Checked
        Dim height As Long, width As Long, top As Long, left As Long
        width = (frm.BtnA.Width + 2) * 10
        ' Only this width counts; it is BtnNum0's right edge plus a 10 px margin, e.g. Left 500 +
        ' Width 60 + 10 = 570.
        width = frm.BtnNum0.Left + frm.BtnNum0.Width + 10
        height = frm.Pantext.Height + (frm.BtnA.Height + 2) * 4

        top = SplitContainer_Sp.Top + SplitContainer_Sp.Height
        ' Pulls the window up when it would pass the working area's bottom. Example: height 400,
        ' area 1040, top 700 gives 1100 > 1040, so top = 1040 - 400 - 20 = 620.
        If top + height > Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height Then
            top = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - height - 20
        End If

        ' Right-aligns the window 20 px inside the primary screen's working area.
        left = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - width - 20

        frm.WindowState = FormWindowState.Normal
        frm.StartPosition = FormStartPosition.Manual
        frm.Width = width
        frm.Height = height
        frm.Top = top
        frm.Left = left
        frm.Show()

        frm.TopMost = True

    End Sub

    Private Sub btnyd_input_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnyd_input.Click, Mnuyd_input.Click
        ' When LOA_Int_Qtls_YD is 0, the button only hides and clears the panel. Otherwise it
        ' toggles the panel, and the fields are cleared on every click.
        If LOA_Int_Qtls_YD = 0 Then
            Call YD_Close()
            Exit Sub
        End If
        panyd.Visible = Not panyd.Visible
        txtydkh.Text = ""
        txtyddh.Text = ""
        dtpydsj.Value = Now
    End Sub

    Private Sub btnyd_find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnyd_find.Click, Mnuyd_find.Click, btnyd_find2.Click
        If LOA_Int_Qtls_YD = 0 Then Exit Sub
        Dim frm As New frmqt_yd
        frm.ShowDialog()

    End Sub
    Private Sub YD_Close()
        panyd.Visible = False
        txtydkh.Text = ""
        txtyddh.Text = ""
        dtpydsj.Value = Now
    End Sub
    ''' <summary>
    ''' Returns True when there is nothing to save, which is when the panel is hidden or the
    ''' customer is blank. It returns False only after an exception, such as a non-numeric txthjje
    ''' in CDec, has been shown to the user.
    ''' </summary>
    Private Function YD_save() As Boolean
        Try
            If Me.panyd.Visible = False Or txtydkh.Text = "" Then Return True
            Dim strSql As String
            ' Text values have single quotes doubled before concatenation. 取单状态 always starts as
            ' false.
            strSql = "insert into 零售预订单(单据编号,金额,客户,预订单号,取单时间,备注,门店名称,机器编号,取单状态) values ("
            strSql = strSql & "'" & Replace(txtdjbh.Text, "'", "''") & "'," & CDec(txthjje.Text) & ",'" _
                & Replace(txtydkh.Text, "'", "''") & "','" & Replace(txtyddh.Text, "'", "''") & "','" & Me.dtpydsj.Value.ToString(OC_format_DateTime) & "','" _
                & Replace(Me.cmbdjbz.Text, "'", "''") & "','" & Replace(OC_Curr_StoreName, "'", "''") & "','" & Replace(OC_Curr_jqbh, "'", "''") & "',false)"
            CNmain.RunSql(strSql)
            Return True
        Catch ex As Exception
            MessageBox.Show("保存预订信息失败!" & vbNewLine & ex.Message)
            Return False
        End Try
    End Function

    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Mdl_公共子程序.proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub

    Private Sub btnwmsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnwmsp.Click
        Dim wmsp_spbh As String
        wmsp_spbh = select_wmsp()
        If wmsp_spbh = "" Then Exit Sub
        Call add_wmsp(wmsp_spbh)
    End Sub

    Private Function select_wmsp() As String
        Dim frm As frmDoc_Find
        Dim txt As TextBox
        Dim wmsp As String = ""
        Dim wmsp_count As Integer = 0
        Dim wmsp_1 As String = ""
        ' Each non-empty setting of the five adds ",'code'" and raises the count; wmsp_1 keeps the
        ' last non-empty one. Example: wmsp = "A" and wmsp3 = "B" give ",'A','B'" and count 2.
        If LOA_Str_wmsp <> "" Then
            wmsp_count += 1
            wmsp &= ",'" & Replace(LOA_Str_wmsp, "'", "''") & "'"
            wmsp_1 = LOA_Str_wmsp
        End If
        If LOA_Str_wmsp2 <> "" Then
            wmsp_count += 1
            wmsp &= ",'" & Replace(LOA_Str_wmsp2, "'", "''") & "'"
            wmsp_1 = LOA_Str_wmsp2
        End If
        If LOA_Str_wmsp3 <> "" Then
            wmsp_count += 1
            wmsp &= ",'" & Replace(LOA_Str_wmsp3, "'", "''") & "'"
            wmsp_1 = LOA_Str_wmsp3
        End If
        If LOA_Str_wmsp4 <> "" Then
            wmsp_count += 1
            wmsp &= ",'" & Replace(LOA_Str_wmsp4, "'", "''") & "'"
            wmsp_1 = LOA_Str_wmsp4
        End If
        If LOA_Str_wmsp5 <> "" Then
            wmsp_count += 1
            wmsp &= ",'" & Replace(LOA_Str_wmsp5, "'", "''") & "'"
            wmsp_1 = LOA_Str_wmsp5
        End If

        ' Removes the leading comma, leaving "'A','B'" for the IN list.
        wmsp = wmsp.Trim(","c)

        If wmsp_count = 0 Then
            MessageBox.Show("您还没有设置关联的无码商品." & vbNewLine & _
                "请在软件的主窗口--左上角--基础数据维护--【定义无码商品】" & vbNewLine & _
                "适用于不固定价格的商品进行操作，既直接以录入的金额进行销售。")
            Return ""
        ElseIf wmsp_count = 1 Then
            Return wmsp_1
        End If

        frm = New frmDoc_Find
        If frm Is Nothing OrElse frm.IsDisposed Then
            Return ""
        End If

        frm.Set_Window_Work_State("单选")
        txt = Nothing
        ' The finder runs in single-select mode, limited to the configured codes, with its search
        ' panel hidden.
        frm.Set_Window_Findsql("新商品信息.[商品编号] in (" & wmsp & ")", False)
        frm.WindowState = FormWindowState.Normal
        frm.Pan_find.Visible = False
        If frm.ShowDialog() = DialogResult.OK Then
            ' Returns the first selected code; Cancel returns "" so btnwmsp_Click stops.
            select_wmsp = frm.Select_SP_2(0)
            frm.Dispose()
            Exit Function
        Else
            frm.Dispose()
            Return ""
        End If

    End Function

    Private Sub add_wmsp(ByVal wmsp_spbh As String)
        Dim frm As frmqt_chg_dj
        frm = New frmqt_chg_dj()
        frm.txtsl.Text = ""
        Dim ret_val As _Ret_Input_Val
        Dim dj As Decimal
        If frm.ShowDialog() = DialogResult.OK Then
            ' The price is read from txtsl, and the row is added with quantity 1 and Zk 1.
            dj = CDec(frm.txtsl.Text)
            frm.Dispose()
            ret_val = New _Ret_Input_Val()
            ret_val.spbh = wmsp_spbh
            ret_val.sl = 1
            ret_val.Dj = dj
            ret_val.Zk = 1
            If Add_row(ret_val, "=", False, False, False) = False Then Exit Sub
        End If
        frm.Dispose()
        ' Focus goes back to the barcode box after Cancel as well as after a successful add.
        TxtBhTm_SetFocus()
    End Sub

    ''' <summary>
    ''' Being a Structure, assigning it copies all six fields rather than sharing one instance.
    ''' </summary>
    Public Structure _Struct_DispInfo
        Public spbh As String
        Public spmc As String
        Public dw As String
        Public lsj As Decimal
        Public cbdj As Decimal
        Public kcsl As Decimal
    End Structure

End Class

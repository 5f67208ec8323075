' Button and menu handlers for the frmqt sales form. Most handlers open a dialog and then return
' focus to txtbhtm. Chg_SL is the core routine: it checks the purchase limit and stock, logs the
' change, rewrites the quantity and amount of the current DGV row, then rechecks promotions and
' recomputes totals. The txt and Excel import handlers pass the IN_ arrays through
' Mult_Sp_RetInputVal into Ret_Input_Val, then call 批量增加行. Under Option Compare Text, string
' comparisons in this file, such as those against "", are text comparisons rather than binary
' ones.
Option Compare Text
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Math
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDevice
Imports WindowsApplication1.MyHD
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyInData
Partial Public Class frmqt
    Inherits System.Windows.Forms.Form
    '锁屏    
    Private Sub btnlock_screen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock_Screen.Click, MnuLock_Screen.Click
        Dim FrmLock As New frmqt_LockScreen
        ' ShowDialog blocks this form until the lock dialog closes, so txtbhtm only gets focus
        ' back after that.
        FrmLock.ShowDialog()
        txtbhtm.Focus()
    End Sub
    Private Sub btncj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCj.Click, MnuCj.Click
        Dim crjcz As New frmqt_crj(YwDj_Type.Cj, True)
        ' Exits if the new form is already disposed by the time its constructor returns, so
        ' ShowDialog is never called on a disposed form.
        If crjcz Is Nothing OrElse crjcz.IsDisposed Then
            Exit Sub
        End If
        crjcz.ShowDialog()
        txtbhtm.Focus()
    End Sub
    Private Sub btnrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRj.Click, MnuRj.Click
        Dim crjcz As New frmqt_crj(YwDj_Type.Rj, True)
        If crjcz Is Nothing OrElse crjcz.IsDisposed Then
            Exit Sub
        End If
        crjcz.ShowDialog()
        txtbhtm.Focus()
    End Sub

    Private Sub btnother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnother.Click
        ' MousePosition is in screen coordinates, so the menu opens where the cursor is.
        ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        txtbhtm.Focus()
    End Sub
    Private Sub btndoc_find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndoc_find.Click, MnuDoc_Find.Click
        Dim DocFindDlg As New frmDoc_Find
        Dim Row As Integer
        DocFindDlg.Set_Window_Work_State("多选")
        If DocFindDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Each selected entry goes into txtbhtm and through Bhtm_Keydown("="), the same path
            ' as typed input, one entry at a time; empty entries are skipped.
            For Row = 0 To DocFindDlg.Select_SP_2.GetUpperBound(0)
                txtbhtm.Text = DocFindDlg.Select_SP_2.GetValue(Row)
                If txtbhtm.Text <> "" Then
                    Call Bhtm_Keydown("=")
                End If
            Next
        End If
        DocFindDlg.Dispose()
        txtbhtm.Focus()
    End Sub
    Private Sub btnchgSL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgSL.Click, MnuChgSL.Click
        Chg_SL()
        txtbhtm.Focus()
    End Sub
    ''' <summary>
    ''' Asks for confirmation through frmenter("零售_删除商品") before selecting row r and calling Chg_SL;
    ''' any result other than OK leaves the grid untouched. r must be a valid row index, and this
    ''' part runs outside Chg_SL's Try.
    ''' </summary>
    Public Sub zzsy_chg_sl(ByVal r As Integer)
        Dim yzdlg As New frmenter("零售_删除商品")
        If yzdlg.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        DGV.CurrentCell() = DGV.Rows(r).Cells(0)
        DGV.Rows(r).Selected = True
        Chg_SL()
    End Sub
    ''' <summary>
    ''' Returns True only when the quantity was actually changed; cancels, failed checks and
    ''' exceptions return False. The Finally block refocuses txtbhtm on every path.
    ''' </summary>
    Private Function Chg_SL() As Boolean
        Try
            If DGV.Rows.Count = 0 Then
                MessageBox.Show("没有商品可以修改！")
                Return False
            End If
            If DGV.CurrentRow Is Nothing Then
                DGV.Rows(DGV.Rows.Count - 1).Selected = True
            End If
            Dim sl_dlg = New frmqt_chg_sl
            sl_dlg.txtsl.Text = DGV.CurrentRow.Cells("数量").FormattedValue.ToString
            ' 1 is the numeric value of DialogResult.OK.
            If sl_dlg.ShowDialog() <> 1 Then
                Return False
            End If
            ' The text is converted implicitly to Decimal; non-numeric input throws and ends in
            ' the "更改数量失败" message from the Catch block.
            Dim curr_sl As Decimal = sl_dlg.txtsl.Text
            Dim spbh As String = DGV.CurrentRow.Cells("商品编号").Value
            If optxs.Checked Then
                ' The limit check is given the new quantity plus Get_Sp_Dgv_hjSL(spbh) for the
                ' product; for example, a new quantity of 3 with a result of 5 checks 8.
                If Not SP.SP_Check_xgsl(spbh, curr_sl + Get_Sp_Dgv_hjSL(spbh)) Then
                    System.Windows.Forms.MessageBox.Show("此商品是限购的，您销售的数量超出了限购数，不可以销售！")
                    Return False
                End If
            End If

            ' The old quantity and amount must be read before the cell is overwritten below,
            ' because JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, ...) needs both to adjust the totals.
            Dim ori_sl As Decimal = DGV.CurrentRow.Cells("数量").Value
            Dim ori_je As Decimal = DGV.CurrentRow.Cells("金额").Value
            '二.检查库存
            If Not TH_Flag Then
                '库存检查方法1：
                If Not SP.SPKC_Check_FKC({spbh}, {(curr_sl - ori_sl + Get_Sp_Dgv_hjSL(spbh)) * -1}, cmbck.Text, True) Then
                    Return False
                End If
            End If
            ' The log line is written before the cell is overwritten, so it can still read the old
            ' 数量 value from the grid.
            If LOA_Int_Qtls_Sysrec_ALL = 1 Then
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-更改数量-商品编号:" & DGV.CurrentRow.Cells("商品编号").Value.ToString & ",原数量:" & DGV.CurrentRow.Cells("数量").Value.ToString & ",新数量:" & curr_sl.ToString)
            End If
            DGV.CurrentRow.Cells("数量").Value = curr_sl
            ' Amount = 单价 × 数量 × 折扣, passed through MyDJ.je_to_zero; for example, 10 × 3 × 0.9
            ' gives 27 before je_to_zero.
            DGV.CurrentRow.Cells("金额").Value = MyDJ.je_to_zero(CDec(DGV.CurrentRow.Cells("单价").Value * DGV.CurrentRow.Cells("数量").Value * DGV.CurrentRow.Cells("折扣").Value))
            ' The index is saved so that Pd_Disp reads the same row by index after JE_Row_Chg has
            ' run.
            Dim curr_index As Integer = DGV.CurrentRow.Index
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, DGV.CurrentRow, ori_sl, ori_je)
            Pd_Disp("商品", DGV.Rows(curr_index).Cells("商品名称").Value.ToString, DGV.Rows(curr_index).Cells("单价").Value, txthjje.Text, 0)

            ' If the row belongs to a promotion, the rows for that promotion name are cleared and
            ' promotions are rechecked. After that, totals are recomputed with JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, ...),
            ' so this order must be kept.
            If DGV.CurrentRow.Cells("活动名称").Value.ToString <> "" Then
                Dim tmp_str() As String = {DGV.CurrentRow.Cells("活动名称").Value.ToString}
                Call Clear_Hdmc_Samp_Row(tmp_str)
            End If
            Dim Frm As frmqt
            Frm = Me
            ' Check_HD runs on every quantity change, not only for promotion rows, and the full
            ' recompute afterwards covers whatever it changes.
            Check_HD(Frm, "")
            JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
            txtbhtm.Focus()

            Return True

        Catch ex As Exception
            MessageBox.Show("更改数量失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            txtbhtm.Focus()
        End Try
    End Function
    Private Sub btncomputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnComputer.Click, MnuComputer.Click
        ' Shell starts the process and returns without waiting for it.
        Shell("calc.exe", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub BtnChg_Gh_Click(sender As System.Object, e As System.EventArgs) Handles BtnChg_Gh.Click, MnuChg_GH.Click
        Chg_Yg(True)
    End Sub

    Private Sub BtnCrjjr_Find_Click(sender As System.Object, e As System.EventArgs) Handles BtnCrjjr_Find.Click, MnuCrjjr_Find.Click
        Dim crjjr_find_dlg = New frmqt_crj_find
        ' Show is non-modal, so this form stays usable and focus is not moved back to txtbhtm.
        crjjr_find_dlg.Show()
    End Sub

    Private Sub BtnLsjr_FInd_Click(sender As System.Object, e As System.EventArgs) Handles BtnLsjr_Find.Click, MnuLsjr_Find.Click
        Dim Dlg = New frmqt_find
        If Dlg Is Nothing OrElse Dlg.IsDisposed Then
            Exit Sub
        End If
        Dlg.Show()
    End Sub
    Private Sub BtnSet_Table_Click(sender As System.Object, e As System.EventArgs) Handles BtnSet_Table.Click, MnuSet_Table.Click
        Dim bhtm_dlg As frmDgvMenu
        ' The grid, its column names and display flags are handed to frmDgvMenu, which opens at
        ' the cursor.
        bhtm_dlg = New frmDgvMenu(Me, DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
        bhtm_dlg.Left = MousePosition.X
        bhtm_dlg.Top = MousePosition.Y
        bhtm_dlg.ShowDialog()
        bhtm_dlg.Dispose()
        txtbhtm.Focus()
    End Sub
    Private Sub BtnSet_Wjsb_Click(sender As System.Object, e As System.EventArgs) Handles BtnSet_Wjsb.Click, MnuSet_Wjsb.Click
        ' Each click creates a new frmset; Set_CurFrm is called after Show and picks btnwjsb here
        ' and btnls in the next handler.
        Dim Frm = New frmset()
        If Frm Is Nothing OrElse Frm.IsDisposed Then
            Exit Sub
        End If
        Frm.Show()
        Frm.Set_CurFrm(Frm.btnwjsb)
    End Sub
    Private Sub BtnSet_Para_Click(sender As System.Object, e As System.EventArgs) Handles BtnSet_Para.Click, MnuSet_Para.Click
        Dim Frm = New frmset()
        If Frm Is Nothing OrElse Frm.IsDisposed Then
            Exit Sub
        End If
        Frm.Show()
        Frm.Set_CurFrm(Frm.btnls)
    End Sub

    Private Sub BtnAddHy_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddHy.Click, MnuAddHy.Click
        Call hy.OPEN_window_HY_Add()
    End Sub

    Private Sub 从txt文件导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从txt文件导入ToolStripMenuItem.Click, 从txt文件导入ToolStripMenuItem2.Click
        ' Import only runs when Check_Input_conditon passes. Afterwards Ret_Input_Val is reset to
        ' one element whose spbh is Con_NotStr, which empties the input buffer.
        If Not Check_Input_conditon() Then Exit Sub
        Call Read_txt_In(YwDj_Type.Lsd, "")
        '输入栏清空
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = Con_NotStr
    End Sub
    Private Sub Read_txt_In(ByVal DjType As String, ByVal ReadFileName As String)
        Dim readOk As Boolean
        readOk = MyInData.Mdl_导入数据.InData_From_Txtfile(DjType, ReadFileName)
        ' The IN_ arrays are passed on only when the reader reports success.
        If readOk Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IN_DJ, IN_ZK, IN_Sou_Text)
        End If
    End Sub
    Private Sub 从excel文件导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从Excel文件导入ToolStripMenuItem.Click, 从Excel文件导入ToolStripMenuItem2.Click
        If Not Check_Input_conditon() Then Exit Sub
        Call Read_excel_In(YwDj_Type.Lsd, "")
        '输入栏清空
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = Con_NotStr
    End Sub
    Private Sub Read_excel_In(ByVal DjType As String, ByVal ReadFileName As String)
        Dim readOk As Boolean
        readOk = MyInData.Mdl_导入数据.InData_From_Xlsfile(DjType)
        If readOk Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IN_DJ, IN_ZK, IN_Sou_Text)
        End If
    End Sub
    ''' <summary>
    ''' The parallel arrays are read up to Ret_spbh's upper bound, so Ret_SL, Ret_dj, Ret_zk and
    ''' IN_Sou_Text must be at least that long. Sou_Text is read from IN_Sou_Text, not from
    ''' ret_Sou_text.
    ''' </summary>
    Private Sub Mult_Sp_RetInputVal(ByVal Ret_spbh() As String, ByVal Ret_SL() As Decimal, ByVal Ret_dj() As Decimal, ByVal Ret_zk() As Decimal, ret_Sou_text() As String)
        Dim lsj, lszk As Decimal
        lsj = 0 : lszk = 0
        ReDim Ret_Input_Val(Ret_spbh.GetUpperBound(0))
        For i As Integer = 0 To Ret_spbh.GetUpperBound(0)
            Ret_Input_Val(i).spbh = Ret_spbh(i)
            Ret_Input_Val(i).sl = Ret_SL(i)
            ' lsj and lszk are set up by Get_Ls_DjANDZk as the defaults for this product and
            ' quantity.
            Call Get_Ls_DjANDZk(Ret_spbh(i), Ret_SL(i), lsj, lszk, LOC_Int_QTLS_chgdj)
            ' Con_NotVal marks a missing price or discount, which falls back to the looked-up
            ' value.
            If Ret_dj(i) = Con_NotVal Then
                Ret_Input_Val(i).Dj = lsj
            Else
                Ret_Input_Val(i).Dj = Ret_dj(i)
            End If
            If Ret_zk(i) = Con_NotVal Then
                Ret_Input_Val(i).Zk = lszk
            Else
                Ret_Input_Val(i).Zk = Ret_zk(i)
            End If

            ' A discount outside 0 to 10 is reset to 1: for example, 12 or -1 becomes 1, while
            ' 0.85 and 10 are kept.
            If Ret_Input_Val(i).Zk < 0 Or Ret_Input_Val(i).Zk > 10 Then
                Ret_Input_Val(i).Zk = 1
            End If
            Ret_Input_Val(i).Sou_Text = IN_Sou_Text(i)

        Next i
        批量增加行(True, "=", True)
    End Sub


    Private Sub btnopencash_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenCash.Click, MnuOpenCash.Click
        ' When LOC_Int_QTLS_kx_pass is 0, the password dialog appears only if OC_Check_Ygqx denies
        ' "开钱箱" to the current user. Any other value always asks. Cancelling returns without
        ' logging or opening the drawer.
        If LOC_Int_QTLS_kx_pass = 0 Then
            If Not OC_Check_Ygqx("开钱箱", False, "") Then
                Dim yzdlg As New frmenter("开钱箱")
                If yzdlg.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    txtbhtm.Focus()
                    Exit Sub
                End If
            End If
        Else
            Dim yzdlg As New frmenter("开钱箱")
            If yzdlg.ShowDialog <> Windows.Forms.DialogResult.OK Then
                txtbhtm.Focus()
                Exit Sub
            End If
        End If
        If LOA_Int_Qtls_Sysrec_ALL = 1 Then
            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-非销售时开钱箱")
        End If
        OPEN_CASH("", "")
        txtbhtm.Focus()
    End Sub

    Private Sub cmbck_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbck.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbhtm.Focus()
        End If
    End Sub

    Private Sub cmbck_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        '同步当前仓库中  此时商品的库存
        If DGV.Rows.Count <= 0 Then
            Exit Sub
        End If
        Dim SP As New Class_SP
        Dim i As Integer '当前行号
        Dim str_hjmc As String
        Dim lsj, lszk, dj, zk As Decimal
        For i = 0 To DGV.Rows.Count - 1
            ' Stock is read for the warehouse now shown in cmbck.Text.
            DGV.Rows(i).Cells("当前仓库库存").Value = SP.Get_SP_KCSL(DGV.Rows(i).Cells("商品编号").Value.ToString, cmbck.Text)
            If LOA_Int_FDJG_Use = 1 Then '非定价经营   门市零售价销售
                ' The outputs are reset to 0, 1 and empty before each row, so the call starts from
                ' the same values for every product. Prices are read for OC_Curr_StoreName, not
                ' for the selected warehouse.
                lsj = 0 : lszk = 0 : dj = 0 : str_hjmc = ""
                zk = 1
                Call SP.SP_Read_LsjAndLszk(DGV.Rows(i).Cells("商品编号").Value, OC_Curr_StoreName, lsj, lszk, zk, str_hjmc, dj)
                DGV.Rows(i).Cells("零售价").Value = lsj
                DGV.Rows(i).Cells("零售折扣").Value = lszk
                DGV.Rows(i).Cells("货架号").Value = str_hjmc
                DGV.Rows(i).Cells("会员价").Value = dj
            End If
        Next i
        If LOA_Int_FDJG_Use = 1 Then
            ' Totals are recomputed once after the loop, and only in this pricing mode, because
            ' only then do the price cells change.
            Call JE_Row_Chg(MyVal.Con_Row_Proc_Mode.RepComputYsYfZk, Nothing, 0, 0)
        End If
    End Sub

    Private Sub cmbywy_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbywy.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbhtm.Focus()
        End If
    End Sub

    Private Sub cmbdjbz_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbdjbz.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbhtm.Focus()
        End If
    End Sub

    Private Sub BtnJbbb_Click(sender As System.Object, e As System.EventArgs) Handles BtnJbbb.Click, MnuJbbb.Click
        ' Same disposed check as the other launchers; the report opens non-modally.
        Dim frm As New frmreport_jbbb(True)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.Show()

    End Sub

    Private Sub btnexit_Click(sender As System.Object, e As System.EventArgs) Handles btnexit.Click, MnuExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSelectHD_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelectHD.Click, MnuSelectHd.Click
        ' The promotion picker opens only when Check_Input_conditon passes.
        If Not Check_Input_conditon() Then Exit Sub

        Dim frm As New frmqt_hd
        frm.ShowDialog()
        txtbhtm.Focus()
    End Sub

    Private Sub lbhy_info_click(sender As System.Object, e As System.EventArgs) Handles lbhy_info.Click
        ' With no member card number in lbhykh, there is nothing to look up.
        If lbhykh.Text = "" Then Exit Sub
        Call hy.OPEN_window_HY_LOOK(lbhykh.Text)
    End Sub

End Class

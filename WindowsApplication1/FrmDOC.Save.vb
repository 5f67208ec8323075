' Collects the goods form's text boxes, check boxes and grids into a Class_SP object, and drives
' the add and change commands. Write_xx_To_SP is the first step of both Save_Add and BtnChg_Click.
' When it returns False, each caller stops with the default cursor restored. After SP_Add or
' SP_Chg succeeds, UC_imglist1 saves its images under the product code, and the form is then
' cleared or kept depending on the Save_xx menu check. Other handlers fill the code box from
' SP.sp_auto_creat_spbh, or from the frmDoc_Find picker. Option Compare Text makes every string
' comparison below case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Data.SqlClient
Imports WindowsApplication1.oceanlib

Imports WindowsApplication1.MyProg.Mdl_公共子程序

Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every field and grid of the form into SP before it is saved. When
    ''' check_allow_user_flag returns False nothing is copied, SP keeps whatever it held before and
    ''' the result is False, so the caller saves nothing.
    ''' </summary>
    Public Function Write_xx_To_SP(ByRef SP As Class_SP) As Boolean
        If UC_imglist1.check_allow_user_flag() = False Then
            Return False
        End If
        Dim i As Integer
        ' Only these six text fields pass through OC_Str_Rules. Cd, Qtsx1, Pp, Hjh, Kczxspbh and
        ' SPjj further down are copied exactly as typed.
        SP.Spxx.Spbh = Mdl_公共子程序.OC_Str_Rules(TxtSpbh.Text)
        SP.Spxx.Spmc = Mdl_公共子程序.OC_Str_Rules(Txtspmc.Text)
        SP.Spxx.Txm = Mdl_公共子程序.OC_Str_Rules(TxtTxm.Text)
        '----商品信息
        SP.Spxx.Lb = Mdl_公共子程序.OC_Str_Rules(CmbLb.Text)
        SP.Spxx.Ggxh = Mdl_公共子程序.OC_Str_Rules(TxtGgxh.Text)
        SP.Spxx.Dw = Mdl_公共子程序.OC_Str_Rules(CmbDw.Text)
        '----吉罗价格
        If IsNumeric(Txtlsj.Text) Then
            ' Every numeric box follows the same pattern: IsNumeric decides, then CDec converts.
            ' For example, "12.5" becomes 12.5, while an empty box or "abc" becomes 0, so a bad
            ' entry never stops the save.
            SP.Spxx.Lsj = CDec(Txtlsj.Text)
        Else
            SP.Spxx.Lsj = 0
        End If
        If IsNumeric(Txthyj.Text) Then
            SP.Spxx.Hyj = CDec(Txthyj.Text)
        Else
            SP.Spxx.Hyj = 0
        End If
        If IsNumeric(Txtpfj1.Text) Then
            SP.Spxx.Pfj1 = CDec(Txtpfj1.Text)
        Else
            SP.Spxx.Pfj1 = 0
        End If
        If IsNumeric(Txtpfj2.Text) Then
            SP.Spxx.Pfj2 = CDec(Txtpfj2.Text)
        Else
            SP.Spxx.Pfj2 = 0
        End If
        If IsNumeric(Txtpfj3.Text) Then
            SP.Spxx.Pfj3 = CDec(Txtpfj3.Text)
        Else
            SP.Spxx.Pfj3 = 0
        End If
        If IsNumeric(Txtjhj.Text) Then
            SP.Spxx.Jhj = CDec(Txtjhj.Text)
        Else
            SP.Spxx.Jhj = 0
        End If
        '-----
        If IsNumeric(Txtcxj.Text) Then
            SP.Spxx.Cxj = CDec(Txtcxj.Text)
        Else
            SP.Spxx.Cxj = 0
        End If
        '------
        If IsNumeric(Txtjfj.Text) Then
            SP.Spxx.Jfj = CDec(Txtjfj.Text)
        Else
            SP.Spxx.Jfj = 0
        End If
        If IsNumeric(txtjfhgds.Text) Then
            SP.Spxx.Jfhgds = CDec(txtjfhgds.Text)
        Else
            SP.Spxx.Jfhgds = 0
        End If

        If IsNumeric(Txtlszk.Text) Then
            SP.Spxx.Lszk = CDec(Txtlszk.Text)
        Else
            SP.Spxx.Lszk = 0
        End If
        If IsNumeric(txthyzk.Text) Then
            SP.Spxx.Hyzk = CDec(txthyzk.Text)
        Else
            SP.Spxx.Hyzk = 0
        End If

        If IsNumeric(txtzdlsj.Text) Then
            SP.Spxx.Zdlsj = CDec(txtzdlsj.Text)
        Else
            SP.Spxx.Zdlsj = 0
        End If

        If IsNumeric(Txtfdl.Text) Then
            SP.Spxx.Fdl = CDec(Txtfdl.Text)
        Else
            SP.Spxx.Fdl = 0
        End If

        If IsNumeric(txtdxds.Text) Then
            SP.Spxx.Dxds = CDec(txtdxds.Text)
        Else
            SP.Spxx.Dxds = 0
        End If

        SP.Spxx.Cxsp_Flag = Chkcxsp_flag.Checked
        SP.Spxx.Jfsp_Flag = Chkjfsp_flag.Checked
        SP.Spxx.Stop_Flag = Chkstop_flag.Checked
        SP.Spxx.Fdsp_Flag = Chkfdsp_flag.Checked
        SP.Spxx.Dxsp_Flag = ChkDxsp_Flag.Checked
        SP.Spxx.Tjsp_Flag = Chktjsp_flag.Checked
        SP.Spxx.Cd = Cmbcd.Text
        SP.Spxx.Qtsx1 = cmbqtsx1.Text
        ' Qtsx2 is not read from a text box. It is the name returned by the supplier control
        ' Uc_Gys1.
        SP.Spxx.Qtsx2 = Uc_Gys1.Getmc()
        SP.Spxx.Pp = cmbpp.Text
        SP.Spxx.Hjh = Cmbhjh.Text
        If IsNumeric(Txtbzq.Text) Then
            ' CInt rounds to the nearest even integer on halves. So "6.5" gives 6 days, "7.5"
            ' gives 8, and "7.4" gives 7.
            SP.Spxx.Bzq_day = CInt(Txtbzq.Text)
        Else
            SP.Spxx.Bzq_day = 0
        End If
        SP.Spxx.Bzq_Dw = CmbBzq_dw.Text
        SP.Spxx.Scrq = DTPscrq.Value
        SP.Spxx.Dqrq = DTPdqrq.Value

        If IsNumeric(TxtXzsl.Text) Then
            ' Xzsl is never below 1. For example, "0", "-3" and "abc" all give 1, while "2.5"
            ' stays 2.5.
            SP.Spxx.Xzsl = CDec(TxtXzsl.Text)
            If SP.Spxx.Xzsl <= 0 Then
                SP.Spxx.Xzsl = 1
            End If
        Else
            SP.Spxx.Xzsl = 1
        End If
        SP.Spxx.Kczxspbh = TxtKczxspbh.Text
        If IsNumeric(Txtkcxx.Text) Then
            SP.Spxx.KcXx = CDec(Txtkcxx.Text)
        Else
            SP.Spxx.KcXx = 0
        End If


        If IsNumeric(Txtkcsx.Text) Then
            SP.Spxx.KcSx = CDec(Txtkcsx.Text)
        Else
            SP.Spxx.KcSx = 0
        End If

        If IsNumeric(Txtcbj.Text) Then
            SP.Spxx.Cbj = CDec(Txtcbj.Text)
        Else
            SP.Spxx.Cbj = 0
        End If

        If IsNumeric(txtzhjhj.Text) Then
            SP.Spxx.Zhjhj = CDec(txtzhjhj.Text)
        Else
            SP.Spxx.Zhjhj = 0
        End If

        If IsDate(txtZhjhsj.Text) Then
            ' A valid date is re-formatted through OC_format_DateTime, so the stored text does not
            ' depend on how the user typed it. An empty or unparseable box is stored as "".
            SP.Spxx.Zhjhsj = CDate(txtZhjhsj.Text).ToString(OC_format_DateTime)
        Else
            SP.Spxx.Zhjhsj = ""
        End If

        If IsDate(txtZhsalesj.Text) Then
            SP.Spxx.Zhsalesj = CDate(txtZhsalesj.Text).ToString(OC_format_DateTime)
        Else
            SP.Spxx.Zhsalesj = ""
        End If

        If IsNumeric(txttotalsalesl.Text) Then
            SP.Spxx.TotalSaleSL = CDec(txttotalsalesl.Text)
        Else
            SP.Spxx.TotalSaleSL = 0
        End If

        If IsNumeric(txttotaljhsl.Text) Then
            SP.Spxx.TotalJhSL = CDec(txttotaljhsl.Text)
        Else
            SP.Spxx.TotalJhSL = 0
        End If
        ' The picture path is always blanked here. The images themselves are stored by
        ' UC_imglist1.save after SP_Add or SP_Chg succeeds.
        SP.Spxx.Pic_Path_Filename = ""
        SP.Spxx.SPjj = Txtspjj.Text

        SP.Spxx.Xgsp_Flag = ChkXgsp_Flag.Checked
        SP.Spxx.Czsp_Flag = chkCzsp_flag.Checked
        If IsNumeric(Txtxgsl.Text) Then
            SP.Spxx.Xgsl = CDec(Txtxgsl.Text)
        Else
            SP.Spxx.Xgsl = 0
        End If
        ' The total Kcsl is zeroed. Per-warehouse quantities are carried in KcTable below.
        SP.Spxx.Kcsl = 0

        With DGVkcsl
            If .RowCount > 0 Then
                ' This loop stops at RowCount - 2, so the grid's last row is not copied. With
                ' RowCount 3, rows 0 and 1 become KcTable(0) and KcTable(1).
                For i = 0 To .RowCount - 2
                    If i = 0 Then
                        ' The plain ReDim on the first row discards whatever an earlier call left
                        ' in the array. ReDim Preserve then grows it by one slot per row, keeping
                        ' the slots already filled; for 3 rows the size goes 1, 2, 3.
                        ReDim SP.KcTable(0)
                    Else
                        ReDim Preserve SP.KcTable(i)
                    End If
                    SP.KcTable(i).Spbh = SP.Spxx.Spbh
                    SP.KcTable(i).Ckname = .Rows(i).Cells("仓库名称").Value.ToString
                    ' Grid quantities are taken only when LOA_Int_qcjz_flag is 1. Otherwise every
                    ' warehouse row is stored with Sl = 0.
                    If LOA_Int_qcjz_flag = 1 Then
                        SP.KcTable(i).Sl = CDec(.Rows(i).Cells("库存数量").Value.ToString)
                    Else
                        SP.KcTable(i).Sl = 0
                    End If
                Next
            Else
                ' An empty grid still produces a one-element array whose Spbh is "". The same rule
                ' applies to Storenamejg, Pfdj, Jhdj, Hyzk and XLH.
                ReDim SP.KcTable(0)
                SP.KcTable(0).Spbh = ""
            End If
        End With

        With DGVStoreNamejg
            If .RowCount > 0 Then
                For i = 0 To .RowCount - 1
                    If i = 0 Then
                        ReDim SP.Storenamejg(0)
                    Else
                        ReDim Preserve SP.Storenamejg(i)
                    End If
                    SP.Storenamejg(i).Spbh = SP.Spxx.Spbh
                    SP.Storenamejg(i).StoreName = .Rows(i).Cells("门店名称").Value.ToString
                    ' These cell values are assigned without CDec or ToString. They rely on Visual
                    ' Basic's implicit conversion to the field types.
                    SP.Storenamejg(i).Lsj = .Rows(i).Cells("零售价").Value
                    SP.Storenamejg(i).Lszk = .Rows(i).Cells("零售折扣").Value
                    SP.Storenamejg(i).UseFlag_YesNo = .Rows(i).Cells("有效").Value
                    SP.Storenamejg(i).Hjh = .Rows(i).Cells("货架号").Value.ToString
                    SP.Storenamejg(i).Hyj = .Rows(i).Cells("会员价").Value
                Next
            Else
                ReDim SP.Storenamejg(0)
                SP.Storenamejg(0).Spbh = ""
            End If
        End With
        '-------------------------------------------------------
        With DGVkhjg
            If .RowCount > 0 Then
                For i = 0 To .RowCount - 1
                    If i = 0 Then
                        ReDim SP.Pfdj(0)
                    Else
                        ReDim Preserve SP.Pfdj(i)
                    End If
                    SP.Pfdj(i).Spbh = SP.Spxx.Spbh
                    SP.Pfdj(i).Khbh = .Rows(i).Cells("客户编号").Value.ToString
                    ' Khspbh is always stored empty; the grid has no column feeding it.
                    SP.Pfdj(i).Khspbh = ""
                    ' The price and quantity cells are converted through ToString and then CDec,
                    ' so each must hold numeric text.
                    SP.Pfdj(i).Dj = CDec(.Rows(i).Cells("单价").Value.ToString)
                    SP.Pfdj(i).Sl = CDec(.Rows(i).Cells("客户购买数").Value.ToString)
                    SP.Pfdj(i).Rq_Str = .Rows(i).Cells("最后发生日期").Value.ToString
                Next
            Else
                ReDim SP.Pfdj(0)
                SP.Pfdj(0).Spbh = ""
            End If
        End With
        '-------------------------------------------------------
        With DGVgysjg
            If .RowCount > 0 Then
                For i = 0 To .RowCount - 1
                    If i = 0 Then
                        ReDim SP.Jhdj(0)
                    Else
                        ReDim Preserve SP.Jhdj(i)
                    End If
                    SP.Jhdj(i).Spbh = SP.Spxx.Spbh
                    SP.Jhdj(i).Gysbh = .Rows(i).Cells("供应商编号").Value.ToString
                    SP.Jhdj(i).Dj = CDec(.Rows(i).Cells("单价").Value.ToString)
                    SP.Jhdj(i).Sl = CDec(.Rows(i).Cells("供应商采购数").Value.ToString)
                    SP.Jhdj(i).Rq_Str = .Rows(i).Cells("最后发生日期").Value.ToString
                Next
            Else
                ReDim SP.Jhdj(0)
                SP.Jhdj(0).Spbh = ""
            End If
        End With


        '-------------------------------------------------------
        With DGVhylbzk
            If .RowCount > 0 Then
                For i = 0 To .RowCount - 1
                    If i = 0 Then
                        ReDim SP.Hyzk(0)
                    Else
                        ReDim Preserve SP.Hyzk(i)
                    End If
                    SP.Hyzk(i).Spbh = SP.Spxx.Spbh
                    SP.Hyzk(i).Hylb = .Rows(i).Cells("会员类别").Value.ToString

                    ' Which column fills Zk depends on LOA_Str_hyjjfs: "商品会员类别折扣" reads "折扣", and
                    ' "商品会员类别定价" reads "单价". If it matches neither, Zk keeps the default value
                    ' ReDim gives a new element.
                    If LOA_Str_hyjjfs = "商品会员类别折扣" Then SP.Hyzk(i).Zk = CDec(.Rows(i).Cells("折扣").Value.ToString)

                    If LOA_Str_hyjjfs = "商品会员类别定价" Then SP.Hyzk(i).Zk = CDec(.Rows(i).Cells("单价").Value.ToString)
                Next
            Else
                ReDim SP.Hyzk(0)
                SP.Hyzk(0).Spbh = ""
            End If
        End With

        '-------------------------------------------------------
        With DGVXLH
            If .RowCount > 0 Then
                For i = 0 To .RowCount - 1
                    If i = 0 Then
                        ReDim SP.XLH(0)
                    Else
                        ReDim Preserve SP.XLH(i)
                    End If
                    ' A fresh lookup object is created for every row. Suppliers and customers are
                    ' resolved from the displayed name to a number only when the name cell is not
                    ' empty.
                    Dim cls_GYs As New Class_GYS
                    Dim Cls_kh As New Class_Kh
                    SP.XLH(i).Spbh = SP.Spxx.Spbh
                    SP.XLH(i).Xlh = .Rows(i).Cells("序列号").Value.ToString
                    SP.XLH(i).Jhrq = .Rows(i).Cells("进货日期").Value.ToString
                    SP.XLH(i).Jhdh = .Rows(i).Cells("进货单号").Value.ToString
                    SP.XLH(i).Jhgysmc = .Rows(i).Cells("供应商").Value.ToString
                    SP.XLH(i).Jhgysbh = ""
                    If SP.XLH(i).Jhgysmc <> "" Then SP.XLH(i).Jhgysbh = cls_GYs.Get_Gys_BH(SP.XLH(i).Jhgysmc)
                    SP.XLH(i).Xsrq = .Rows(i).Cells("销售日期").Value.ToString
                    SP.XLH(i).Xsdh = .Rows(i).Cells("销售单号").Value.ToString
                    SP.XLH(i).Xskhmc = .Rows(i).Cells("客户").Value.ToString
                    SP.XLH(i).Xskhbh = ""
                    If SP.XLH(i).Xskhmc <> "" Then SP.XLH(i).Xskhbh = Cls_kh.Get_kh_BH(SP.XLH(i).Xskhmc)
                    SP.XLH(i).Xslx = .Rows(i).Cells("销售类型").Value.ToString
                Next
            Else
                ReDim SP.XLH(0)
                SP.XLH(0).Spbh = ""
            End If
        End With
        Return True
    End Function


    Private Sub 获取最新商品编码依据自动创建规则F8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 获取最新商品编码依据自动创建规则F8ToolStripMenuItem.Click
        ' Called with False to get a candidate code. An empty result means no automatic rule is
        ' set, and the user is told so.
        Dim sp_bh As String = SP.sp_auto_creat_spbh(False)
        If sp_bh = "" Then
            MessageBox.Show("请先设置编码自动创建规则!")
            Exit Sub
        Else
            TxtSpbh.Text = sp_bh
        End If
    End Sub

#Region "增加修改，删除商品"
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' A code is generated only when the box is empty. If no rule exists, sp_bh is "" and
        ' Save_Add runs with the empty code.
        If TxtSpbh.Text = "" Then
            Dim sp_bh As String = SP.sp_auto_creat_spbh(False)
            If sp_bh <> "" Then
                ' Answering No cancels the whole add. On Yes, the code is placed in the box and
                ' sp_auto_creat_spbh is called again with True before saving.
                If MessageBox.Show("软件自动生成商品编号：" & sp_bh & " ，您确认吗？", "自动创建商品编码", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    TxtSpbh.Text = sp_bh
                    SP.sp_auto_creat_spbh(True)
                End If
            End If
        End If

        ' BtnAdd always asks Save_Add to apply the clear and increment options after a successful
        ' save.
        Save_Add(True)
    End Sub
    Private Function Save_Add(Optional ByVal Clear_Windows As Boolean = True) As Boolean
        Me.Cursor = Cursors.WaitCursor
        ' The cursor is reset on each early exit so a refused write does not leave the wait cursor
        ' showing.
        If Not Write_xx_To_SP(SP) Then Me.Cursor = Cursors.Default : Return False
        ' The category is captured before saving and clearing, so it can be put back afterwards.
        Dim lb As String = CmbLb.Text
        If SP.SP_Add("增加商品", True) = False Then
            Me.Cursor = Cursors.Default
            Return False
        Else
            Dim cls_lib As New Class_oceanlib
            ' add_bk and the image save run only after SP_Add reports success. Both arguments to
            ' UC_imglist1.save are the new code, since a new record has no earlier code.
            cls_lib.add_bk(SP.Spxx)
            UC_imglist1.save(SP.Spxx.Spbh.ToString, SP.Spxx.Spbh.ToString)
            If Clear_Windows = True Then
                ' The code is read before Clear_Val runs, so the increment starts from the code
                ' just saved even if clearing empties the box.
                Dim spbh As String = TxtSpbh.Text
                If Save_xx_ToolStripMenuItem.Checked = False Then
                    Clear_Val(True)
                End If
                '-------清除商品窗口后，系统自动+1----------
                If bh_Add_1_ToolStripMenuItem.Checked = True Then
                    ' If the saved code was "A001", OC_Bh_Add_1 supplies the next code, ready for
                    ' the following entry.
                    TxtSpbh.Text = OC_Bh_Add_1(spbh)
                End If

            End If
            '---增加商品后，保留商品类别。
            CmbLb.Text = lb
            ' Focus returns to the code box whether or not the form was cleared.
            TxtSpbh.Focus()
            Me.Cursor = Cursors.Default
            Return True
        End If
    End Function
    Private Sub BtnChg_Click(sender As Object, e As EventArgs) Handles BtnChg.Click
        ' LbSou_Spbh holds the code of the record being edited. It is the key passed to SP_Chg and
        ' the old key passed to UC_imglist1.save.
        If LbSou_Spbh.Text = "" Then
            MsgBox("您还没有选择要修改的商品！", vbInformation)
            Exit Sub
        Else
            ' With Option Compare Text, "ab01" and "AB01" count as equal, so changing only letter
            ' case asks no confirmation.
            If LbSou_Spbh.Text <> TxtSpbh.Text Then
                If MessageBox.Show("您确认要更将原编号:" & LbSou_Spbh.Text & " 变更为新编号:" & TxtSpbh.Text & " 吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    TxtSpbh.Focus()
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            If Not Write_xx_To_SP(SP) Then Me.Cursor = Cursors.Default : Exit Sub
            ' On failure, the cursor is reset and the form keeps its contents for another attempt.
            If SP.SP_Chg(LbSou_Spbh.Text, "更改商品") = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                ' UC_imglist1.save receives the new code and the old code, so images follow a
                ' renamed product.
                UC_imglist1.save(SP.Spxx.Spbh.ToString, LbSou_Spbh.Text)
                Me.Cursor = Cursors.Default
                If Save_xx_ToolStripMenuItem.Checked = False Then
                    ' Editing clears with False, whereas adding clears with True.
                    Clear_Val(False)
                Else
                    TxtSpbh.Focus()
                End If
            End If
        End If
    End Sub
#End Region
    Private Sub BtnSelect_spbh_Click(sender As Object, e As EventArgs) Handles BtnSelect_spbh.Click
        Try
            Dim Cur_objFrm_Find As New frmDoc_Find
            If Cur_objFrm_Find IsNot Nothing AndAlso Not Cur_objFrm_Find.IsDisposed Then
                ' The picker opens in "单选" mode, and only the first selected code, Select_SP_2(0),
                ' is used.
                Cur_objFrm_Find.Set_Window_Work_State("单选")
                Cur_objFrm_Find.PanTv.Visible = True

                If TxtSpbh.Text <> "" Then
                    Cur_objFrm_Find.UC_find_windows_sp1.Txtspbh.Text = TxtSpbh.Text
                    ' A non-empty code box pre-filters the picker with a LIKE match. Single quotes
                    ' are doubled to keep the SQL literal intact; for example, "A'1" gives like
                    ' '%A''1%'.
                    Cur_objFrm_Find.Set_Window_Findsql("新商品信息.[商品编号] like '%" & TxtSpbh.Text.Replace("'", "''") & "%'", False)
                End If

                Cur_objFrm_Find.WindowState = FormWindowState.Normal
                If Cur_objFrm_Find.ShowDialog = DialogResult.OK Then
                    Load_Spxx(Cur_objFrm_Find.Select_SP_2(0), False)
                    ' Cur_skip runs only after Load_Spxx has loaded the chosen product.
                    Cur_skip()
                End If
                Cur_objFrm_Find.Dispose()
            End If
        Catch ex As Exception
            ' Any failure while opening or loading is reported with the exception message instead
            ' of propagating.
            MessageBox.Show("查询商品失败：" & vbCrLf & ex.Message)

        Finally
            ' The Finally block returns focus to the code box on success, cancel or error alike.
            TxtSpbh.Focus()
        End Try
    End Sub

    Private Sub BtnSelect_spbh_1_Click(sender As Object, e As EventArgs) Handles BtnSelect_spbh_1.Click
        Dim Cur_objFrm_Find As New frmDoc_Find
        If Cur_objFrm_Find IsNot Nothing AndAlso Not Cur_objFrm_Find.IsDisposed Then
            Cur_objFrm_Find.Set_Window_Work_State("单选")
            Cur_objFrm_Find.WindowState = FormWindowState.Normal
            If Cur_objFrm_Find.ShowDialog = DialogResult.OK Then
                ' This picker fills only TxtKczxspbh. Unlike BtnSelect_spbh, it has no pre-filter
                ' and no error handling.
                TxtKczxspbh.Text = Cur_objFrm_Find.Select_SP_2(0)
            End If
            Cur_objFrm_Find.Dispose()
        End If

    End Sub
End Class 'FrmDOC

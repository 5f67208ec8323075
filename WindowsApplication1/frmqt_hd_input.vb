' Edits one store promotion of one of three kinds: spend-and-reduce (MJJE), spend-and-discount
' (MJZK) and buy-item-get-item (GSPZSP). Load_HD resets the form with Clear_Val, records the kind
' and the name being edited, and then sends the work to the kind's loader, which adjusts the
' panels and fills them from the stored record. Save runs the kind's checker and saver, and each
' saver builds a record from the controls and hands it to Replace_Hd. The time settings live in
' the shared Hdtime field, which the time dialog, the loaders and the savers all read or replace.
' Option Compare Text makes the string comparisons and Select Case tests in this class
' case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyHD

Public Class frmqt_hd_input
    ''' <summary>
    ''' Resets every input to a blank new-promotion state and rebuilds both list grids, so nothing
    ''' from an earlier load remains visible when Load_HD runs.
    ''' </summary>
    Private Sub Clear_Val()
        txthdmc.Text = ""
        txthdxq.Text = ""
        opthdyq_noyq.Checked = True
        txtmzje.Text = ""
        txtmzspbh.Text = ""
        lbmzspinfo.Text = ""
        txtmzspsl.Text = ""
        txthdje.Text = ""
        txthdzk.Text = ""
        txthdspbh.Text = ""
        lbhdspinfo.Text = ""
        txthdspsl.Text = ""

        Uc_Select_StoreName1.Init_Val(True, False)
        ' The store picker starts with all stores selected, which a loaded record later overrides
        ' through Load_StoreName.
        Uc_Select_StoreName1.DgvStoreName_Set_StoreName_select("所有门店")

        Fill_All_Splb()
        Fill_All_Qtsx()

        ' These three texts are matched exactly by the loaders and savers, which turn them into
        ' member flag 0, 1 or 2.
        cmbhy.Items.Clear()
        cmbhy.Items.Add("不限")
        cmbhy.Items.Add("仅限会员参加")
        cmbhy.Items.Add("会员不可参加")
        cmbhy.Text = "不限"

        ' Hdtime goes back to its initial value, so a new promotion does not inherit the time
        ' settings of a promotion shown earlier.
        Call _hd_time_init(Hdtime)
        txthdtime_readme.Text = Hdtime.readme
    End Sub
#Region "活动读取"
    ''' <summary>
    ''' The name the promotion had when it was loaded. An empty value means a new promotion, and
    ''' Replace_Hd then deletes nothing before adding.
    ''' </summary>
    Dim Cur_HDName As String = ""
    ''' <summary>
    ''' Compared against the LSHD constants to choose the loader in Load_HD and the saver in
    ''' btnsave_Click.
    ''' </summary>
    Dim Cur_HDType As String
    Dim Hdtime As _HD_time
    ''' <summary>
    ''' Returns False for an unknown kind or a failed read. An empty HDname only lays out the form
    ''' for a new promotion of that kind and returns True.
    ''' </summary>
    Public Function Load_HD(ByVal HDtype As String, ByVal HDname As String) As Boolean
        Cur_HDName = HDname
        Cur_HDType = HDtype
        ' Clear_Val has to run before the kind-specific loader, because the loader then shows or
        ' hides panels and overwrites the defaults.
        Clear_Val()

        Me.Text = Cur_HDType
        LBmain.Text = Cur_HDType
        Select Case Cur_HDType
            ' Only the three listed kinds are handled, and any other type string makes the load
            ' fail.
            Case LSHD.MJJE
                Return Load_HD_MJJE(HDname)
            Case LSHD.MJZK
                Return Load_HD_MJZK(HDname)
            Case LSHD.GSPZSP
                Return Load_HD_GSPZSP(HDname)
            Case Else
                Return False
        End Select
    End Function
#Region "MJJE 类活动"
    Private Function Load_HD_MJJE(ByVal hdmc As String) As Boolean
        Try
            lbmzje.Text = "满足金额:"
            lbhdje.Text = "减免金额:"
            ' Spend-and-reduce uses the amount fields only, so the purchase-item, discount and
            ' gift-item panels are hidden and the product-scope panel is shown.
            panmzsp.Visible = False
            panhdzk.Visible = False
            panhdsp.Visible = False
            '------------------------------
            Pansplb.Visible = True
            '-----------------------------------
            opthdyq_NoSampTypeHd.Visible = False
            Panbs.Visible = True
            lbdpzk.Visible = False
            lbmjje.Visible = True

            lbhy.Visible = True
            cmbhy.Visible = True

            ' For a new promotion the layout is all that is needed, and the fields keep the
            ' defaults from Clear_Val.
            If hdmc = "" Then Return True

            ' Reads by name and uses only the first record returned. Nothing means the read
            ' failed.
            Dim Hd() As _HD_MJJE = HD_MJJE_Read_ALL(hdmc, "", False, True)
            If IsNothing(Hd) Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            txthdmc.Text = Hd(0).mc
            txthdxq.Text = Hd(0).bz
            txthdtime_readme.Text = Hd(0).hdtime.readme
            Hdtime = Hd(0).hdtime

            ' Stored 0, 1 or 2 picks the matching radio button. Any other value leaves the default
            ' no-restriction button checked by Clear_Val.
            Select Case Hd(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select

            ' Amounts are shown with the shared amount format, and the savers parse this text back
            ' into the record.
            txtmzje.Text = Hd(0).SaleJe.ToString(LOA_Str_dj_xsd)
            txthdje.Text = Hd(0).DecJe.ToString(LOA_Str_dj_xsd)
            chkhdmjje_bs.Checked = Hd(0).Bs_Flag

            Select Case Hd(0).OnlyHY_Flag
                Case 1
                    cmbhy.Text = "仅限会员参加"
                Case 2
                    cmbhy.Text = "会员不可参加"
                Case Else
                    cmbhy.Text = "不限"
            End Select


            chkstop.Checked = Hd(0).Stop_flag

            Load_StoreName(Hd(0).HdStoreName)

            ' The scope string is tested for the all-products marker first. Otherwise
            ' Salesp_fl_name chooses between the category list (0) and the other-attribute list
            ' (1).
            If Check_Splb(Hd(0).Salesplb, "所有商品") Then
                OptAll.Checked = True
            Else
                If Hd(0).Salesp_fl_name = 0 Then
                    Optsplb.Checked = True

                    Dim dt As New DataTable
                    ' The grid's bound table from Fill_All_Splb is reused, and clearing its rows
                    ' replaces the default contents.
                    dt = dgv.DataSource
                    dt.Rows.Clear()

                    Dim qob_name As String = Hd(0).Salesplb
                    ' Parses the "::"-delimited form written by Creat_Splb_String. For example
                    ' "::A::B::" becomes pieces "", "A", "B", "" and only A and B become rows.
                    qob_name = qob_name.Replace("::", vbLf)
                    Dim s() As String = qob_name.Split(CChar(vbLf))
                    For IX = 0 To s.GetUpperBound(0)
                        If s(IX) <> "" Then
                            Dim drn As DataRow = dt.NewRow
                            drn("商品类别") = s(IX)
                            dt.Rows.Add(drn)
                        End If
                    Next
                    dgv.DataSource = dt
                Else
                    Optqtsx.Checked = True

                    Dim dt As New DataTable
                    dt = dgvqtsx.DataSource
                    dt.Rows.Clear()

                    Dim qob_name As String = Hd(0).Salesplb
                    qob_name = qob_name.Replace("::", vbLf)
                    Dim s() As String = qob_name.Split(CChar(vbLf))
                    For IX = 0 To s.GetUpperBound(0)
                        If s(IX) <> "" Then
                            Dim drn As DataRow = dt.NewRow
                            drn("其它属性") = s(IX)
                            dt.Rows.Add(drn)
                        End If
                    Next
                    dgvqtsx.DataSource = dt
                End If
            End If

            ' Reaching this point means every field was filled without an exception.
            Return True
        Catch ex As Exception
            MessageBox.Show("读取活动详情失败！")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Checks only the name and the two amounts. For example, a threshold of 100 with a reduction
    ''' of 100 is rejected, while 99.99 is accepted.
    ''' </summary>
    Private Function Check_HD_MJJE() As Boolean
        If txthdmc.Text = "" Then
            MessageBox.Show("请先录入【活动名称】！")
            Return False
        End If
        If Not IsNumeric(txtmzje.Text) Then
            MessageBox.Show("请先录入【满足金额】！")
            Return False
        ElseIf CDec(txtmzje.Text) < 0 Then
            MessageBox.Show("【满足金额】不能小于0！")
            Return False
        End If
        If Not IsNumeric(txthdje.Text) Then
            MessageBox.Show("请先录入【减免金额】！")
            Return False
        ElseIf CDec(txthdje.Text) < 0 Then
            MessageBox.Show("【减免金额】不能小于0！")
            Return False
        ElseIf CDec(txthdje.Text) >= CDec(txtmzje.Text) Then
            MessageBox.Show("【减免金额】要求小于【满足金额】！")
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Returns True only when the checks pass and Replace_Hd stores the record. The dialog stays
    ''' open on False.
    ''' </summary>
    Private Function Save_HD_MJJE() As Boolean
        Try
            If Not Check_HD_MJJE() Then Return False

            Dim t As New _HD_MJJE
            t.mc = txthdmc.Text
            t.bz = txthdxq.Text
            t.hdtime = Hdtime
            t.HdStoreName = Save_StoreName()
            If opthdyq_noyq.Checked Then t.HDYQ = 0
            If opthdyq_NoSampTypeHd.Checked Then t.HDYQ = 1
            If opthdyq_NoAllHd.Checked Then t.HDYQ = 2

            ' The validated text is assigned to the numeric member, and the conversion relies on
            ' the earlier IsNumeric check.
            t.SaleJe = txtmzje.Text
            t.Bs_Flag = chkhdmjje_bs.Checked

            ' Turns the combo text back into the flag that Load_HD_MJJE reads: 1 for members only,
            ' 2 for no members, 0 otherwise.
            Select Case cmbhy.Text
                Case "仅限会员参加"
                    t.OnlyHY_Flag = 1
                Case "会员不可参加"
                    t.OnlyHY_Flag = 2
                Case Else
                    t.OnlyHY_Flag = 0
            End Select

            t.DecJe = txthdje.Text
            If t.DecJe > t.SaleJe Then
                MessageBox.Show("减免金额不能大于销售金额！")
                Return False
            End If

            ' Both the all-products and category options save as kind 0. The all-products case is
            ' told apart on load by its marker inside Salesplb.
            If OptAll.Checked Or Optsplb.Checked Then
                t.Salesp_fl_name = 0
            Else
                t.Salesp_fl_name = 1
            End If
            t.Salesplb = Creat_Splb_String()

            t.Stop_flag = chkstop.Checked

            ' The reader lambda uses Cur_HDName, the name the record was loaded under, so a
            ' renamed promotion still finds and replaces its old record.
            Return Replace_Hd(t, Function() HD_MJJE_Read_ALL(Cur_HDName, "", False, True), AddressOf HD_mjje_Add)
        Catch ex As Exception
            MessageBox.Show("保存活动失败！")
            Return False
        End Try
    End Function
#End Region

#Region "MJZK 类活动"
    ''' <summary>
    ''' The spend-and-discount layout hides the purchase-item, reduction-amount and gift-item
    ''' panels, leaving the threshold and discount fields.
    ''' </summary>
    Private Function Load_HD_MJZK(ByVal hdmc As String) As Boolean
        Try
            lbmzje.Text = "满足金额:"
            lbhdzk.Text = "折扣:"

            panmzsp.Visible = False
            panhdje.Visible = False
            panhdsp.Visible = False

            If hdmc = "" Then Return True

            ' As in the other loaders, Nothing means the read failed and only the first returned
            ' record is shown.
            Dim Hd() As _HD_MJZK = HD_MJZK_Read_ALL(hdmc, "", False, True)
            If Hd Is Nothing Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            txthdmc.Text = Hd(0).mc
            txthdxq.Text = Hd(0).bz
            Hdtime = Hd(0).hdtime
            txthdtime_readme.Text = Hdtime.readme
            Select Case Hd(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select
            txtmzje.Text = Hd(0).SaleJe.ToString(LOA_Str_dj_xsd)
            txthdzk.Text = Hd(0).HDZK.ToString(LOA_Str_dj_xsd)

            chkstop.Checked = Hd(0).Stop_flag

            Load_StoreName(Hd(0).HdStoreName)
            Return True
        Catch ex As Exception
            MessageBox.Show("读取活动详情失败！")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The discount has to lie in the closed range 0 to 1. For example 0.85 passes, while 1.2 or
    ''' -0.1 is rejected.
    ''' </summary>
    Private Function Check_HD_MJZK() As Boolean
        If txthdmc.Text = "" Then
            MessageBox.Show("请先录入【活动名称】！")
            Return False
        End If
        If Not IsNumeric(txtmzje.Text) Then
            MessageBox.Show("请先录入【满足金额】！")
            Return False
        ElseIf CDec(txtmzje.Text) < 0 Then
            MessageBox.Show("【满足金额】不能小于0！")
            Return False
        End If
        If Not IsNumeric(txthdzk.Text) Then
            MessageBox.Show("请先录入【折扣】！")
            Return False
        ElseIf CDec(txthdzk.Text) < 0 Or CDec(txthdzk.Text) > 1 Then
            MessageBox.Show("【折扣】要求不能小于0，不能大于1！")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Follows the same build-then-replace path as Save_HD_MJJE, but has no member or product-scope
    ''' fields.
    ''' </summary>
    Private Function Save_HD_MJZK() As Boolean
        Try
            If Not Check_HD_MJZK() Then Return False

            Dim t As New _HD_MJZK
            t.mc = txthdmc.Text
            t.bz = txthdxq.Text
            t.hdtime = Hdtime
            t.HdStoreName = Save_StoreName()
            If opthdyq_noyq.Checked Then t.HDYQ = 0
            If opthdyq_NoSampTypeHd.Checked Then t.HDYQ = 1
            If opthdyq_NoAllHd.Checked Then t.HDYQ = 2

            t.SaleJe = txtmzje.Text
            t.HDZK = txthdzk.Text

            t.Stop_flag = chkstop.Checked


            Return Replace_Hd(t, Function() HD_MJZK_Read_ALL(Cur_HDName, "", False, True), AddressOf HD_MJZK_Add)
        Catch ex As Exception
            MessageBox.Show("保存活动失败！")
            Return False
        End Try
    End Function
#End Region

#Region "GSPZSP 类活动"
    ''' <summary>
    ''' The buy-and-gift layout hides the threshold amount, reduction and discount panels and
    ''' relabels the item fields as purchased and gifted product.
    ''' </summary>
    Private Function Load_HD_GSPZSP(ByVal hdmc As String) As Boolean
        Try
            panmzje.Visible = False
            lbmzspbh.Text = "购买商品编号:"
            lbmzspsl.Text = "购买数量:"

            panhdje.Visible = False
            panhdzk.Visible = False
            lbhdspbh.Text = "赠送商品编号:"
            lbhdspsl.Text = "赠送数量:"

            lbdpzk.Visible = True
            lbmjje.Visible = False

            lbhy.Visible = True
            cmbhy.Visible = True

            If hdmc = "" Then Return True

            ' This reader takes one more string argument than the other two kinds' readers, and it
            ' is passed empty here.
            Dim Hd() As _HD_GSPZSP = HD_GSPZSP_Read_ALL(hdmc, "", "", False, True)
            If IsNothing(Hd) Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            txthdmc.Text = Hd(0).mc
            txthdxq.Text = Hd(0).bz
            txthdtime_readme.Text = Hd(0).hdtime.readme
            Hdtime = Hd(0).hdtime
            Select Case Hd(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select

            Dim sp_mc As String = Nothing, sp_gg As String = Nothing, sp_dw As String = Nothing

            txtmzspbh.Text = Hd(0).SaleSPbh
            ' Fills the three output variables with the product's name, spec and unit. A name of
            ' Nothing is treated as product not found and leaves the info label empty.
            SP.Get_Sp_mc_ggxh_dw(Hd(0).SaleSPbh, sp_mc, sp_gg, sp_dw)
            If Not IsNothing(sp_mc) Then
                lbmzspinfo.Text = "名称:" & sp_mc & "; 规格:" & sp_gg & "; 单位:" & sp_dw
            Else
                lbmzspinfo.Text = ""
            End If

            ' Quantities use the shared number format rather than the amount format used by the
            ' other kinds.
            txtmzspsl.Text = Hd(0).SaleSPsl.ToString(OC_format_Num)

            txthdspbh.Text = Hd(0).HDspbh
            SP.Get_Sp_mc_ggxh_dw(Hd(0).HDspbh, sp_mc, sp_gg, sp_dw)
            If Not IsNothing(sp_mc) Then
                lbhdspinfo.Text = "名称:" & sp_mc & "; 规格:" & sp_gg & "; 单位:" & sp_dw
            Else
                lbhdspinfo.Text = ""
            End If

            txthdspsl.Text = Hd(0).HDspsl.ToString(OC_format_Num)

            ' This kind stores the member restriction in OnlyHY_Flagaa, with the same 0, 1 and 2
            ' meanings as OnlyHY_Flag.
            Select Case Hd(0).OnlyHY_Flagaa
                Case 1
                    cmbhy.Text = "仅限会员参加"
                Case 2
                    cmbhy.Text = "会员不可参加"
                Case Else
                    cmbhy.Text = "不限"
            End Select


            chkstop.Checked = Hd(0).Stop_flag

            Load_StoreName(Hd(0).HdStoreName)

            Return True
        Catch ex As Exception
            MessageBox.Show("读取活动详情失败！")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' A product counts as present only when its info label is non-empty. The label is filled by
    ''' the lost-focus handlers, the product picker or the loader.
    ''' </summary>
    Private Function Check_HD_GSPZSP() As Boolean
        If txthdmc.Text = "" Then
            MessageBox.Show("请先录入【活动名称】！")
            Return False
        End If
        If txtmzspbh.Text = "" Then
            MessageBox.Show("请先选择【购买商品】！")
            Return False
        ElseIf lbmzspinfo.Text = "" Then
            MessageBox.Show("【购买商品】不存在，请重新选择！")
            Return False
        End If
        If Not IsNumeric(txtmzspsl.Text) Then
            MessageBox.Show("请先录入【购买商品的数量】！")
            Return False
        ElseIf CDec(txtmzspsl.Text) <= 0 Then
            MessageBox.Show("【购买商品的数量】要求大于0！")
            Return False
        End If
        If txthdspbh.Text = "" Then
            MessageBox.Show("请先选择【赠送商品】！")
            Return False
        ElseIf lbhdspinfo.Text = "" Then
            MessageBox.Show("【赠送商品】不存在，请重新选择！")
            Return False
        End If
        If Not IsNumeric(txthdspsl.Text) Then
            MessageBox.Show("请先录入【赠送商品的数量】！")
            Return False
        ElseIf CDec(txthdspsl.Text) <= 0 Then
            MessageBox.Show("【赠送商品的数量】要求大于0！")
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Stores the product codes and quantities as entered. The product lookup already happened
    ''' through the info labels checked in Check_HD_GSPZSP.
    ''' </summary>
    Private Function Save_HD_GSPZSP() As Boolean
        Try
            If Not Check_HD_GSPZSP() Then Return False

            Dim t As New _HD_GSPZSP
            t.mc = txthdmc.Text
            t.bz = txthdxq.Text
            t.hdtime = Hdtime
            t.HdStoreName = Save_StoreName()
            If opthdyq_noyq.Checked Then t.HDYQ = 0
            If opthdyq_NoSampTypeHd.Checked Then t.HDYQ = 1
            If opthdyq_NoAllHd.Checked Then t.HDYQ = 2

            t.SaleSPbh = txtmzspbh.Text
            t.SaleSPsl = txtmzspsl.Text

            t.HDspbh = txthdspbh.Text
            t.HDspsl = txthdspsl.Text

            Select Case cmbhy.Text
                Case "仅限会员参加"
                    t.OnlyHY_Flagaa = 1
                Case "会员不可参加"
                    t.OnlyHY_Flagaa = 2
                Case Else
                    t.OnlyHY_Flagaa = 0
            End Select
            t.Stop_flag = chkstop.Checked


            Return Replace_Hd(t, Function() HD_GSPZSP_Read_ALL(Cur_HDName, "", "", False, True), AddressOf HD_GSPZSP_Add)
        Catch ex As Exception
            MessageBox.Show("保存活动失败！")
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Saves New_Hd. Editing replaces the stored record: the record under the name it was loaded
    ''' with (read by Read_Old) is deleted before the new one is added, so renaming a promotion
    ''' leaves no entry under the old name. A record that could not be added gives the old one back.
    ''' </summary>
    Private Function Replace_Hd(Of T)(ByVal New_Hd As T, ByVal Read_Old As Func(Of T()), ByVal Add As Func(Of T, Boolean)) As Boolean
        ' Stays Nothing for a new promotion, and then there is nothing to restore if the add
        ' fails.
        Dim Old_Hd() As T = Nothing
        If Cur_HDName <> "" Then
            ' The old record has to be read before Del_hdmc runs, because afterwards it can no
            ' longer be read back.
            Old_Hd = Read_Old()
            ' If the delete fails, nothing is added and the stored data is unchanged.
            If Not Del_hdmc(Cur_HDName) Then Return False
        End If
        If Add(New_Hd) Then Return True
        ' The restore puts back the first record read. Its own result is not checked, and the save
        ' still reports False so the form stays open.
        If Not IsNothing(Old_Hd) Then Add(Old_Hd(0))
        Return False
    End Function

    ''' <summary>
    ''' Returns the store picker's selection as one string, which is stored in HdStoreName and later
    ''' passed back into Load_StoreName.
    ''' </summary>
    Private Function Save_StoreName() As String
        Return Uc_Select_StoreName1.Get_Select_StoreName_To_Str
    End Function
    Private Sub Load_StoreName(ByVal HDStoreName As String)
        Uc_Select_StoreName1.DgvStoreName_Set_StoreName_select(HDStoreName)
    End Sub
#End Region

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' Setting DialogResult closes a modal form without saving.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Type and name are written into Hdtime before the saver copies it into the record, so the
        ' time settings carry the current name, including a new one.
        Hdtime.hdtype = Cur_HDType
        Hdtime.mc = txthdmc.Text

        Select Case Cur_HDType
            Case LSHD.MJJE
                If Not Save_HD_MJJE() Then Exit Sub
            Case LSHD.MJZK
                If Not Save_HD_MJZK() Then Exit Sub
            Case LSHD.GSPZSP
                If Not Save_HD_GSPZSP() Then Exit Sub
        End Select

        ' OK is set only after the kind's saver returned True, so the caller can treat OK as
        ' saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnSelect_spbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp1.Click, BtnSelect_sp2.Click
        Dim txtbh As TextBox = Nothing
        Dim lbinfo As Label = Nothing


        ' Button 2 fills the purchased-product fields and button 1 fills the gift-product fields.
        Select Case CType(sender, Button).Name.ToUpper
            Case "BtnSelect_sp2".ToUpper
                txtbh = txtmzspbh
                lbinfo = lbmzspinfo
            Case "BtnSelect_sp1".ToUpper
                txtbh = txthdspbh
                lbinfo = lbhdspinfo
        End Select

        Dim t_frmDoc_Find As New frmDoc_Find
        If t_frmDoc_Find Is Nothing OrElse t_frmDoc_Find.IsDisposed Then Exit Sub

        t_frmDoc_Find.Set_Window_Work_State("单选")
        If txtbh.Text <> "" Then
            ' Single quotes are doubled before the text goes into the LIKE filter, so the typed
            ' code narrows the finder's list without breaking the SQL string.
            t_frmDoc_Find.Set_Window_Findsql("新商品信息.[商品编号] like '%" & txtbh.Text.Replace("'", "''") & "%'", False)
        End If
        t_frmDoc_Find.WindowState = FormWindowState.Normal
        If t_frmDoc_Find.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sp_mc As String = Nothing, sp_gg As String = Nothing, sp_dw As String = Nothing

            ' In single-select mode the first entry of Select_SP_2 is the chosen product code. It
            ' is looked up to build the info label that Check_HD_GSPZSP depends on.
            SP.Get_Sp_mc_ggxh_dw(t_frmDoc_Find.Select_SP_2(0), sp_mc, sp_gg, sp_dw)
            txtbh.Text = t_frmDoc_Find.Select_SP_2(0)
            lbinfo.Text = "名称:" & sp_mc & "; 规格:" & sp_gg & "; 单位:" & sp_dw
        End If
        t_frmDoc_Find.Dispose()
    End Sub
    ''' <summary>
    ''' Product lookup helper shared by the GSPZSP loader, the picker button and both lost-focus
    ''' handlers.
    ''' </summary>
    Private SP As New Class_SP
    ''' <summary>
    ''' Refreshes the gift product's info label whenever the code field loses focus. Clearing the
    ''' code or typing an unknown code empties the label, which the checker then rejects.
    ''' </summary>
    Private Sub txthdspbh_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthdspbh.LostFocus
        If txthdspbh.Text = "" Then
            lbhdspinfo.Text = ""
            Exit Sub
        End If

        Dim sp_mc As String = Nothing, sp_gg As String = Nothing, sp_dw As String = Nothing

        SP.Get_Sp_mc_ggxh_dw(txthdspbh.Text, sp_mc, sp_gg, sp_dw)
        If Not IsNothing(sp_mc) Then
            lbhdspinfo.Text = "名称:" & sp_mc & "; 规格:" & sp_gg & "; 单位:" & sp_dw
        Else
            lbhdspinfo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Does the same for the purchased product, keeping lbmzspinfo in step with the typed code.
    ''' </summary>
    Private Sub txtmzspbh_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmzspbh.LostFocus
        If txtmzspbh.Text = "" Then
            lbmzspinfo.Text = ""
            Exit Sub
        End If

        Dim sp_mc As String = Nothing, sp_gg As String = Nothing, sp_dw As String = Nothing

        SP.Get_Sp_mc_ggxh_dw(txtmzspbh.Text, sp_mc, sp_gg, sp_dw)
        If Not IsNothing(sp_mc) Then
            lbmzspinfo.Text = "名称:" & sp_mc & "; 规格:" & sp_gg & "; 单位:" & sp_dw
        Else
            lbmzspinfo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the next tab stop and wraps at the end, so a user can fill the fields without
    ''' the mouse. The multi-line details box is included too.
    ''' </summary>
    Private Sub txthdmc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthdmc.KeyDown, txthdspbh.KeyDown, txthdspsl.KeyDown, txthdxq.KeyDown, txtmzje.KeyDown, txtmzspbh.KeyDown, txtmzspsl.KeyDown, txthdje.KeyDown, txthdzk.KeyDown
        If e.KeyCode = Keys.Enter Then

            SelectNextControl(DirectCast(sender, Control), True, True, True, True)
        End If
    End Sub

#Region "参与活动的商品明细"
    ''' <summary>
    ''' Builds the stored scope string with "::" before and after every entry. For example,
    ''' categories A and B give "::A::B::", and all products gives "::所有商品::".
    ''' </summary>
    Private Function Creat_Splb_String() As String
        Dim str As String = "::"

        If OptAll.Checked Then
            str = str & "所有商品::"
        Else
            ' The category and attribute options are tested separately, but as radio buttons only
            ' one adds entries.
            If Optsplb.Checked Then
                For Each r As DataGridViewRow In dgv.Rows
                    str = str & r.Cells("商品类别").Value.ToString & "::"
                Next
            End If
            If Optqtsx.Checked Then
                For Each r As DataGridViewRow In dgvqtsx.Rows
                    str = str & r.Cells("其它属性").Value.ToString & "::"
                Next
            End If
        End If

        Return str
    End Function
#Region "全部商品列表-Fill"
    ''' <summary>
    ''' Creates the one-column category table and binds it to dgv through the shared grid helper
    ''' with no SQL reader, so the grid starts empty. Later code reads dgv.DataSource back as this
    ''' DataTable.
    ''' </summary>
    Private Sub Fill_All_Splb()
        Dim DT_DGV_OPRA As New Class_SQLRD_DT_DGV

        Dim T_DT = New DataTable
        T_DT.Columns.Add("商品类别", GetType(String))

        Try
            dgv.DataSource = Nothing

            DT_DGV_OPRA.T_Add_NO = False
            DT_DGV_OPRA.T_Dgv = dgv
            DT_DGV_OPRA.T_Dt = T_DT
            DT_DGV_OPRA.T_RowHeadersVisible = False
            DT_DGV_OPRA.T_SQLreader = Nothing
            DT_DGV_OPRA.T_Sumcol_hjcols = (New String() {})
            DT_DGV_OPRA.T_Sumcol_Text = ""
            DT_DGV_OPRA.T_table_Name = Me.Name & "." & dgv.Name
            DT_DGV_OPRA.OC_Dt_To_Dgv()

            ' The all-products scope is the default for every fresh form.
            OptAll.Checked = True

            dgv.Columns(0).Width = 180
        Catch ex As Exception
            MsgBox("初始化表格失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

#Region "选择商品类别"
    ''' <summary>
    ''' Opens the category tree with the categories already listed in the grid pre-ticked. On OK the
    ''' grid is replaced by the new selection.
    ''' </summary>
    Private Sub btnsale_selectsplb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsale_selectsplb.Click

        Optsplb.Checked = True

        ' Stays Nothing when the grid has no rows. Otherwise the array grows by one slot for each
        ' row through ReDim Preserve.
        Dim Node_Select() As String = Nothing
        Dim Node_last As Integer = -1
        For Each r As DataGridViewRow In dgv.Rows
            Node_last = Node_last + 1
            ReDim Preserve Node_Select(Node_last)
            Node_Select(Node_last) = r.Cells("商品类别").Value.ToString
        Next

        Dim tfrmlb As New frmlb
        If tfrmlb Is Nothing OrElse tfrmlb.IsDisposed Then Exit Sub

        tfrmlb.Set_Item_Type = "商品"
        tfrmlb.Allow_Edit = False
        tfrmlb.allow_mult_select_flag = True
        tfrmlb.Set_node_select_state(Node_Select)
        If tfrmlb.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dt As New DataTable
            dt = dgv.DataSource
            dt.Rows.Clear()

            For IX = 0 To tfrmlb.select_nodes.GetUpperBound(0)
                Dim drn As DataRow = dt.NewRow
                ' Each chosen node contributes the first element of its node_path as the category
                ' name stored in the grid.
                drn("商品类别") = tfrmlb.select_nodes(IX).node_path(0)
                dt.Rows.Add(drn)
            Next
            dgv.DataSource = dt
        End If
        tfrmlb.Dispose()

    End Sub
#End Region

#Region "其它属性"

#Region "其它属性_Fill"
    ''' <summary>
    ''' Works like Fill_All_Splb but for the other-attribute grid, and it leaves the scope option
    ''' unchanged.
    ''' </summary>
    Private Sub Fill_All_Qtsx()
        Dim DT_DGV_OPRA As New Class_SQLRD_DT_DGV

        Dim T_DT = New DataTable
        T_DT.Columns.Add("其它属性", GetType(String))

        Try
            dgvqtsx.DataSource = Nothing

            DT_DGV_OPRA.T_Add_NO = False
            DT_DGV_OPRA.T_Dgv = dgvqtsx
            DT_DGV_OPRA.T_Dt = T_DT
            DT_DGV_OPRA.T_RowHeadersVisible = False
            DT_DGV_OPRA.T_SQLreader = Nothing
            DT_DGV_OPRA.T_Sumcol_hjcols = (New String() {})
            DT_DGV_OPRA.T_Sumcol_Text = ""
            DT_DGV_OPRA.T_table_Name = Me.Name & "." & dgvqtsx.Name
            DT_DGV_OPRA.OC_Dt_To_Dgv()

            dgvqtsx.Columns(0).Width = 180
        Catch ex As Exception
            MsgBox("初始化表格失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Mirrors the category picker for other attributes, opening the tree with the item type
    ''' "其它属性1" and the existing grid values pre-ticked.
    ''' </summary>
    Private Sub btnsale_selectallqtsx_Click(sender As Object, e As EventArgs) Handles btnsale_selectallqtsx.Click
        Optqtsx.Checked = True

        Dim Node_Select() As String = Nothing
        Dim Node_last As Integer = -1
        For Each r As DataGridViewRow In dgvqtsx.Rows
            Node_last = Node_last + 1
            ReDim Preserve Node_Select(Node_last)
            Node_Select(Node_last) = r.Cells("其它属性").Value.ToString
        Next

        Dim tfrmlb As New frmlb
        If tfrmlb Is Nothing OrElse tfrmlb.IsDisposed Then Exit Sub

        tfrmlb.Set_Item_Type = "其它属性1"
        tfrmlb.Allow_Edit = False
        tfrmlb.allow_mult_select_flag = True
        tfrmlb.Set_node_select_state(Node_Select)
        If tfrmlb.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dt As New DataTable
            dt = dgvqtsx.DataSource
            dt.Rows.Clear()

            For IX = 0 To tfrmlb.select_nodes.GetUpperBound(0)
                Dim drn As DataRow = dt.NewRow
                drn("其它属性") = tfrmlb.select_nodes(IX).node_path(0)
                dt.Rows.Add(drn)
            Next
            dgvqtsx.DataSource = dt
        End If
        tfrmlb.Dispose()
    End Sub
#End Region

#End Region

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call _hd_time_init(Hdtime)
    End Sub

    Private Sub btnhdtime_Click(sender As Object, e As EventArgs) Handles btnhdtime.Click
        ' The shared Pub_HDtime passes the current settings into the time dialog and carries the
        ' edited settings back. They are taken only when the dialog returns OK.
        Pub_HDtime = Hdtime
        Dim t As New frmqt_hd_select_hdsj
        If t.ShowDialog = Windows.Forms.DialogResult.OK Then
            Hdtime = Pub_HDtime

            txthdtime_readme.Text = Hdtime.readme
        End If
        t.Dispose()
    End Sub
End Class

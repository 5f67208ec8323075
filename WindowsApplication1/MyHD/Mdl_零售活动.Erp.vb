' Handles retail promotions for the sales receipt form. The member check blocks saving when a
' promotion's member-only or non-member rule clashes with the member card field, and the stop-flag
' update switches a promotion on or off by type and name. The bundle-sale popup matches a scanned
' item against cached bundles, lets the cashier pick one, and hands the scaled item list to the
' form through the shared IN_ arrays. The gift prompt builds the module-level ZPQD gift list,
' which the save routine later writes, so the prompt must run before the save for the same
' receipt. Option Compare Text makes every string "=" here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyDJ
Namespace MyHD
    Partial Module Mdl_零售活动
#Region "不分ERP还是零售"
        ''' <summary>
        ''' Returns True when no promotion on the receipt clashes with the member state, and False
        ''' after a message naming the first activity that clashes; later activities are not checked
        ''' once one fails.
        ''' </summary>
        Public Function Check_Qt_Save_QTHD_Only_HY(ByRef FQt As frmqt) As Boolean
            'check是否存在 要求会员才可以参加参加的活动,不存在则返回true,存在则返回false 禁止保存本次小票,提示删除此活动商品
            If FQt.DGV.Rows.Count = 0 Then Return True
            ' Reached with or without a member card shown; an empty item grid returned True
            ' above.
            Dim SProNum As Integer = -1
            Dim SHDType() As String = Nothing
            Dim SHDName() As String = Nothing
            ' Collects one type/name pair per activity: Check_arr_samp_strval is given the names
            ' gathered so far and the current row's name, and only a False result appends a new
            ' slot.
            For i = 0 To FQt.DGV.Rows.Count - 1
                Dim hdtype As String = FQt.DGV.Rows(i).Cells("活动类型").Value.ToString
                Dim hdname As String = FQt.DGV.Rows(i).Cells("活动名称").Value.ToString
                If Not Check_arr_samp_strval(SHDName, hdname) Then
                    SProNum = SProNum + 1
                    ReDim Preserve SHDType(SProNum)
                    ReDim Preserve SHDName(SProNum)
                    SHDType(SProNum) = hdtype
                    SHDName(SProNum) = hdname
                End If
            Next
            ' SProNum is reassigned to i here and only used to pick the name shown in the
            ' messages.
            For i = 0 To SHDName.GetUpperBound(0)
                SProNum = i
                ' For each supported type the activity is read by name and element 0's
                ' OnlyHY_Flagaa decides: 1 means members only, so an empty card label blocks; 2
                ' means non-members only, so a filled card label blocks; any other value lets it
                ' through.
                Select Case SHDType(i)
                    Case LSHD.DPZK
                        Dim HDDPZK() As _HD_DPZK = HD_DPZK_Read_ALL(SHDName(i), "", "", False, False, False)
                        ' "And" does not short-circuit, so element 0 of the read array is
                        ' evaluated even when the card label is filled.
                        If FQt.lbhykh.Text = "" And HDDPZK(0).OnlyHY_Flagaa = 1 Then   '要求必须为会员才能参加的活动,在当前状态下不是会员,则禁止参加.
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "要求会员才可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                        If FQt.lbhykh.Text <> "" And HDDPZK(0).OnlyHY_Flagaa = 2 Then
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "会员不可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                    Case LSHD.GDZHXS
                        Dim HDGDZHXS() As _HD_GDZHXS = HD_GDZHXS_Read_ALL(SHDName(i), "", False, False)
                        If FQt.lbhykh.Text = "" And HDGDZHXS(0).OnlyHY_Flagaa = 1 Then   '要求必须为会员才能参加的活动,在当前状态下不是会员,则禁止参加.
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "要求会员才可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                        If FQt.lbhykh.Text <> "" And HDGDZHXS(0).OnlyHY_Flagaa = 2 Then
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "会员不可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                    Case LSHD.GSPZSP
                        Dim HDGSPZSP() As _HD_GSPZSP = HD_GSPZSP_Read_ALL(SHDName(i), "", "", False, False)
                        If FQt.lbhykh.Text = "" And HDGSPZSP(0).OnlyHY_Flagaa = 1 Then   '要求必须为会员才能参加的活动,在当前状态下不是会员,则禁止参加.
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "要求会员才可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                        If FQt.lbhykh.Text <> "" And HDGSPZSP(0).OnlyHY_Flagaa = 2 Then
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "会员不可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                    Case LSHD.KBXS
                        Dim HDKBXS() As _HD_KBXS = HD_KBXS_Read_ALL(SHDName(i), "", "", False, False)
                        If FQt.lbhykh.Text = "" And HDKBXS(0).OnlyHY_Flagaa = 1 Then   '要求必须为会员才能参加的活动,在当前状态下不是会员,则禁止参加.
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "要求会员才可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                        If FQt.lbhykh.Text <> "" And HDKBXS(0).OnlyHY_Flagaa = 2 Then
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "会员不可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                    Case LSHD.RXSPZH
                        Dim HDRXSPZH() As _HD_RXSPZH = HD_RXSPZH_Read_ALL(SHDName(i), "", "", False, False)
                        If FQt.lbhykh.Text = "" And HDRXSPZH(0).OnlyHY_Flagaa = 1 Then   '要求必须为会员才能参加的活动,在当前状态下不是会员,则禁止参加.
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "要求会员才可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                        If FQt.lbhykh.Text <> "" And HDRXSPZH(0).OnlyHY_Flagaa = 2 Then
                            MessageBox.Show("活动名称:" + SHDName(SProNum) + "  " + "会员不可以参加!" + vbCrLf + vbCrLf + "请删除此活动的商品,重新录入!")
                            Return False
                        End If
                    ' Activity types not listed here carry no member rule and never block saving.
                    Case Else
                End Select
            Next
            Return True
        End Function

        ''' <summary>
        ''' Sets the stop flag on every 零售活动 row that matches both type and name; returns True when
        ''' the update raises no exception and False after showing the error.
        ''' </summary>
        Function HD_Chg_Stop_Flag(ByVal hdtype As String, ByVal hdname As String, ByVal Stop_Flag As Boolean) As Boolean
            Try
                ' The Boolean is concatenated as its text form (True or False); single quotes in
                ' type and name are doubled so they stay inside the SQL literals.
                Dim rs As String = "update 零售活动 set 停止=" & Stop_Flag & " where 活动类型='" & Replace(hdtype, "'", "''") & "' and 活动名称='" & Replace(hdname, "'", "''") & "'"
                CNmain.RunSql(rs)
                Return True
            Catch ex As Exception
                MessageBox.Show("更新活动停止启用状态失败!" & vbCrLf & ex.Message)
                Return False
            End Try
        End Function
#End Region
#Region "盟大ERP"
#Region "捆绑销售 "
        ' 捆绑销售
        Public oem_all_kbxs() As _HD_KBXS
        ''' <summary>
        ''' Holds the bundles matched by the most recent popup call; it is cleared at the start of
        ''' each call and ret_bh_num inside each element is an upper bound, not a count.
        ''' </summary>
        Private oem_ret_kbxs() As _ome_ret_kbxs_stru
        ''' <summary>
        ''' One matched bundle: its activity name and the bundle's items already scaled to the
        ''' scanned quantity.
        ''' </summary>
        Structure _ome_ret_kbxs_stru
            Dim mc As String     '活动名称
            Dim ret_bh_sl_dj_zk() As _oem_bh_sl_dj_sk
            Dim ret_bh_num As Integer  '有限个条目
        End Structure

        ''' <summary>
        ''' One bundle line as handed to the form: item code, scaled quantity, unit price and
        ''' discount.
        ''' </summary>
        Structure _oem_bh_sl_dj_sk
            Dim spbh As String
            Dim sl As Decimal
            Dim dj As Decimal
            Dim zk As Decimal
        End Structure

        ''' <summary>
        ''' Returns 0 when auto-fill is off or no bundle matches, -1 when the dialog is cancelled,
        ''' "不参加" is chosen or adding the items fails, and 1 when the chosen bundle's items were
        ''' added.
        ''' </summary>
        Function oem_捆绑销售_弹窗_选择_增加所有活动商品(ByRef fqt As frmqt, ByVal input_spbh As String, ByVal input_sl As Decimal) As Integer
            If LOA_int_lshd_kbxs_autofill = 0 Then Return 0
            oem_ret_kbxs = Nothing
            oem_ret_kbxs_num = -1
            ' Bundles for the current store are read only once and kept in oem_all_kbxs; later
            ' calls reuse them until the array is reset to Nothing.
            If IsNothing(oem_all_kbxs) Then oem_all_kbxs = HD_KBXS_Read_ALL("", OC_Curr_StoreName, "", True, False)
            If IsNothing(oem_all_kbxs) Then Return 0
            For i = 0 To oem_all_kbxs.GetUpperBound(0)
                For k = 0 To oem_all_kbxs(i).HDspbh.GetUpperBound(0)
                    ' A bundle matches when one of its items has the scanned code and its required
                    ' quantity does not exceed the scanned quantity.
                    If oem_all_kbxs(i).HDspbh(k) = input_spbh And oem_all_kbxs(i).HDspsl(k) <= input_sl Then
                        oem_ret_kbxs_num = oem_ret_kbxs_num + 1
                        ReDim Preserve oem_ret_kbxs(oem_ret_kbxs_num)
                        With oem_ret_kbxs(oem_ret_kbxs_num)
                            .mc = oem_all_kbxs(i).mc
                            ' The scale factor stretches every line of the bundle: for a bundle of
                            ' A×2 + B×1 and 4 of A scanned, t1 = 4 / 2 = 2, giving A 4 and B 2;
                            ' scanning 3 gives t1 = 1.5 and B 1.5.
                            Dim t1 As Decimal = input_sl / oem_all_kbxs(i).HDspsl(k)
                            ReDim .ret_bh_sl_dj_zk(oem_all_kbxs(i).HDspbh.GetUpperBound(0))
                            .ret_bh_num = oem_all_kbxs(i).HDspbh.GetUpperBound(0)
                            For kk = 0 To oem_all_kbxs(i).HDspbh.GetUpperBound(0)
                                .ret_bh_sl_dj_zk(kk).spbh = oem_all_kbxs(i).HDspbh(kk)
                                .ret_bh_sl_dj_zk(kk).sl = oem_all_kbxs(i).HDspsl(kk) * t1
                                .ret_bh_sl_dj_zk(kk).dj = oem_all_kbxs(i).HDspdj(kk)
                                .ret_bh_sl_dj_zk(kk).zk = oem_all_kbxs(i).HDspzk(kk)
                            Next
                        End With
                        ' Only the first matching item of a bundle is used, so each bundle appears
                        ' in the list at most once.
                        Exit For
                    End If
                Next
            Next
            If IsNothing(oem_ret_kbxs) Then Return 0
            '选择活动
            Dim ret_dt As Data.DataTable = New Data.DataTable
            ret_dt.Columns.Add("活动名称", GetType(String))
            For i = 0 To oem_ret_kbxs.GetUpperBound(0)
                Dim t1_dr As Data.DataRow
                t1_dr = ret_dt.NewRow
                t1_dr("活动名称") = oem_ret_kbxs(i).mc
                ret_dt.Rows.Add(t1_dr)
            Next
            Dim t1_dr_b As Data.DataRow
            t1_dr_b = ret_dt.NewRow
            ' An extra "不参加" row lets the cashier decline all bundles; choosing it returns -1 like
            ' a cancel.
            t1_dr_b("活动名称") = "不参加"
            ret_dt.Rows.Add(t1_dr_b)

            Dim frmselect As New frmselect_dgv("选择活动", ret_dt)
            If frmselect.ShowDialog <> Windows.Forms.DialogResult.OK Then Return -1
            Dim ret_rec = frmselect.DGV.Rows(frmselect.cur_rowindex).Cells("活动名称").Value.ToString
            If ret_rec = "不参加" Then Return -1
            '选择完成
            Dim index As Integer = -1
            For i = 0 To oem_ret_kbxs.GetUpperBound(0)
                ' The choice is mapped back by name, so with duplicate bundle names the first one
                ' in the list is used.
                If oem_ret_kbxs(i).mc = ret_rec Then
                    index = i
                    Exit For
                End If
            Next
            If index = -1 Then Return -1
            '以上找到所选择活动在  oem_ret_kbxs 所处元素下标
            '开始替换 IN_XX
            IN_Rec_num = oem_ret_kbxs(index).ret_bh_num
            ReDim IN_spbh(oem_ret_kbxs(index).ret_bh_num)
            ReDim IN_SL(oem_ret_kbxs(index).ret_bh_num)
            ReDim IN_DJ(oem_ret_kbxs(index).ret_bh_num)
            ReDim IN_ZK(oem_ret_kbxs(index).ret_bh_num)
            ReDim IN_HDname(oem_ret_kbxs(index).ret_bh_num)
            ReDim IN_HDtype(oem_ret_kbxs(index).ret_bh_num)
            For i = 0 To oem_ret_kbxs(index).ret_bh_num
                IN_spbh(i) = oem_ret_kbxs(index).ret_bh_sl_dj_zk(i).spbh
                IN_SL(i) = oem_ret_kbxs(index).ret_bh_sl_dj_zk(i).sl
                IN_ZK(i) = oem_ret_kbxs(index).ret_bh_sl_dj_zk(i).zk
                IN_DJ(i) = oem_ret_kbxs(index).ret_bh_sl_dj_zk(i).dj
                IN_HDname(i) = oem_ret_kbxs(index).mc
                ' Every line is tagged with the bundle's name and the bundle-sale type.
                IN_HDtype(i) = LSHD.KBXS
            Next
            '完成替换,开始加入商品
            If fqt.HD_Add_SP() = False Then Return -1 Else Return 1
        End Function

#End Region

#Region "赠品活动现在 以赠品清单 导入到 报表中"
        ''' <summary>
        ''' Shared SQL buffer; the gift read function overwrites it on each call.
        ''' </summary>
        Private Strsql As String
        ''' <summary>
        ''' Gift list built by the gift prompt and written by the save routine; Zpqd_num is its
        ''' upper bound and -1 means no gifts.
        ''' </summary>
        Public ZPQD() As _zpqd

        ''' <summary>
        ''' Sums quantity and amount of the gift list rows for one receipt number into the ByRef
        ''' outputs; returns False only after a failed query.
        ''' </summary>
        Function oem_赠品活动弹窗及相关报表_zpqd_get_hjsl_hjje(ByVal lsd_djbh As String, ByRef ret_hjsl As Decimal, ByRef ret_hjje As Decimal) As Boolean
            Dim sql As String = ""
            Dim MyReader As OleDbDataReader = Nothing
            ' Outputs are zeroed first, so a failure or an empty result leaves both at 0.
            ret_hjsl = 0
            ret_hjje = 0
            Try

                sql = "select sum(数量) as hjsl , sum(金额) as hjje from 赠品清单 where 单据编号='" & Replace(lsd_djbh, "'", "''") & "'"
                CNmain.RunSql(sql, MyReader)
                ' The aggregate query yields a single row, so one Read is enough.
                If MyReader.HasRows Then
                    MyReader.Read()
                    ret_hjsl = OC_DbFiledVal_Ret_DecimalVal(MyReader("hjsl"))
                    ret_hjje = OC_DbFiledVal_Ret_DecimalVal(MyReader("hjje"))
                End If

                Return True
            Catch ex As Exception
                MessageBox.Show("获取赠品清单的数量、金额失败！" & vbCrLf & ex.Message)
                Return False
            Finally
                ' The reader is closed on every exit path, including the early Return inside Try.
                If Not IsNothing(MyReader) Then MyReader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Writes the current ZPQD lines under the receipt's number, card number and date, then one
        ''' summary row with their total amount.
        ''' </summary>
        Function oem_赠品活动弹窗及相关报表_zpqd_save(ByVal ZB As _DJStruct_Lsd_ZB) As Boolean
            Dim sql As String = ""
            Try
                Dim t_hjje As Decimal = 0
                ' With Zpqd_num at -1 the loop body never runs, nothing is inserted and the
                ' function still returns True.
                For i = 0 To Zpqd_num
                    sql = "insert into 赠品清单 (单据编号,会员卡号,日期,商品编号,数量,单价,金额) values ('" & Replace(ZB.djbh, "'", "''") & "','" & Replace(ZB.hykh, "'", "''") & "','" & ZB.rq.ToString(OC_format_DateTime) & "','" & Replace(ZPQD(i).spbh, "'", "''") & "'," & ZPQD(i).sl & "," & ZPQD(i).dj & "," & ZPQD(i).je & ")"
                    CNmain.RunSql(sql)
                    t_hjje = t_hjje + ZPQD(i).je
                Next
                ' The 赠品总表 summary row is written only when at least one gift line exists; each
                ' insert runs on its own, so an exception part-way leaves the earlier rows in
                ' place and returns False.
                If Not Zpqd_num < 0 Then
                    sql = "insert into 赠品总表 (单据编号,会员卡号,日期,金额) values ('" & Replace(ZB.djbh, "'", "''") & "','" & Replace(ZB.hykh, "'", "''") & "','" & ZB.rq.ToString(OC_format_DateTime) & "'," & t_hjje & ")"
                    CNmain.RunSql(sql)
                End If
                Return True
            Catch ex As Exception
                MessageBox.Show("赠品清单保存失败！" & vbCrLf & ex.Message)
                Return False
            End Try
        End Function
#End Region


        ''' <summary>
        ''' Works out every gift due on the current receipt, stores it in ZPQD, shows it in a report
        ''' dialog and returns a one-line summary prefixed "赠：", or "" when there is nothing or an
        ''' exception occurs.
        ''' </summary>
        Public Function oem_赠品活动弹窗及相关报表_CheckHD_ZB_gspzsp_prompt(ByRef Fqt As frmqt) As String
            '赠品清单提示用函数
            Zpqd_num = -1
            ' The previous gift list is dropped first, so a later save cannot write gifts from an
            ' earlier receipt.
            ZPQD = Nothing

            Dim CLS_sp As New Class_SP
            Try
                ' creat_qtdgv runs first, and qtdgv_bk_sql is passed afterwards as the item-code
                ' filter for the activity read.
                creat_qtdgv(Fqt)
                '获取所有商品指定赠送商品记录
                Dim HDGSPZSP() As _HD_GSPZSP = Nothing
                Dim ret_sp_num As Integer = -1
                Dim ret_bh() As String = Nothing
                Dim ret_sl() As Decimal = Nothing
                Dim ret_dj() As Decimal = Nothing
                Dim ret_je() As Decimal = Nothing
                '***********************
                '查找所有活动或者商品本身支持的活动,就有可能导致越查找越慢
                HDGSPZSP = oem_赠品活动弹窗及相关报表_HD_GSPZSP_Read_ALL_prompt("", OC_Curr_StoreName, qtdgv_bk_sql, True, False)
                If IsNothing(HDGSPZSP) Then Return ""
                For i = 0 To HDGSPZSP.GetUpperBound(0)
                    ' Activities whose requirement field fails the type check are skipped.
                    If check_hdtype_samp(LSHD.GSPZSP, HDGSPZSP(i).HDYQ) = False Then Continue For
                    Dim t_sp_name As String = ""
                    Dim t_sp_num As Decimal = 0
                    oem_赠品活动弹窗及相关报表_CheckHD_GspZsp_prompt_mode(Fqt, HDGSPZSP(i), t_sp_name, t_sp_num)
                    ' Gifts are merged by item code: if activity 1 gives X×2 at 5.00 (amount
                    ' 10.00) and activity 2 gives X×1, the line becomes 3 × 5.00 = 15.00.
                    If t_sp_name <> "" And t_sp_num > 0 Then
                        Dim FindFlag As Boolean = False
                        For ii = 0 To ret_sp_num
                            If ret_bh(ii) = t_sp_name Then
                                FindFlag = True
                                ret_sl(ii) += t_sp_num
                                ret_je(ii) = ret_sl(ii) * ret_dj(ii)
                                Exit For
                            End If
                        Next
                        If FindFlag = False Then
                            ret_sp_num = ret_sp_num + 1
                            ReDim Preserve ret_bh(ret_sp_num)
                            ret_bh(ret_sp_num) = t_sp_name
                            ReDim Preserve ret_sl(ret_sp_num)
                            ret_sl(ret_sp_num) = t_sp_num
                            ReDim Preserve ret_dj(ret_sp_num)
                            ' The unit price is the item's retail price, fetched once when the
                            ' code first appears and reused for later merges.
                            ret_dj(ret_sp_num) = CLS_sp.Get_Sp_Dj(t_sp_name, "零售价")
                            ReDim Preserve ret_je(ret_sp_num)
                            ret_je(ret_sp_num) = ret_sl(ret_sp_num) * ret_dj(ret_sp_num)
                        End If
                    End If
                Next
                Dim ptext As String = ""
                If ret_sp_num > -1 Then
                    '开始赋值给ZPQD
                    Zpqd_num = ret_sp_num
                    ' ZPQD is copied from the merged lines before the total row is appended, so
                    ' the total is never saved as a gift.
                    ReDim ZPQD(Zpqd_num)
                    Dim t_hjje As Decimal = 0
                    Dim t_hjsl As Decimal = 0
                    For i = 0 To ret_sp_num
                        t_hjsl = t_hjsl + ret_sl(i)
                        t_hjje = t_hjje + ret_je(i)
                        ptext = ptext & "【" & ret_bh(i) & "：" & ret_sl(i).ToString(OC_format_Num) & " * " & ret_dj(i).ToString("0.00") & " = " & ret_je(i).ToString("0.00") & "】,"
                        ZPQD(i).spbh = ret_bh(i)
                        ZPQD(i).sl = ret_sl(i)
                        ZPQD(i).dj = ret_dj(i)
                        ZPQD(i).je = ret_je(i)
                    Next
                    ' A "合计" row with total quantity, zero price and total amount is appended only
                    ' for the report display.
                    ret_sp_num = ret_sp_num + 1
                    ReDim Preserve ret_bh(ret_sp_num)
                    ret_bh(ret_sp_num) = "合计"
                    ReDim Preserve ret_sl(ret_sp_num)
                    ret_sl(ret_sp_num) = t_hjsl
                    ReDim Preserve ret_dj(ret_sp_num)
                    ret_dj(ret_sp_num) = 0
                    ReDim Preserve ret_je(ret_sp_num)
                    ret_je(ret_sp_num) = t_hjje
                    Dim frmr As New frmFrom_Report
                    frmr.Text = "赠送商品清单"
                    With frmr
                        .LBmain.Text = frmr.Text
                        .LB1.Text = frmr.Text
                        .lb2.Text = ""
                        .lb2.Visible = False
                        ' The count passed is the upper bound including the total row; the dialog
                        ' is modal, so the summary text returns after it closes.
                        .oem_赠品活动弹窗及相关报表_Disp_fqt_zssp(ret_sp_num, ret_bh, ret_sl, ret_dj, ret_je)
                        .ShowDialog()
                    End With
                End If
                If ptext = "" Then Return ""
                ' The trailing comma left by the per-item text is trimmed before the prefix is
                ' added; an exception after ZPQD was filled leaves those lines in ZPQD while
                ' returning "".
                ptext = ptext.Trim(","c)
                ptext = "赠：" & ptext
                Return ptext
            Catch ex As Exception
                Return ""
            End Try
        End Function


        ''' <summary>
        ''' Reads gift activities filtered by optional name, store and item-code list, ordered by
        ''' participation order then id; returns Nothing on no rows, on an exception, or when every
        ''' row is filtered out.
        ''' </summary>
        Public Function oem_赠品活动弹窗及相关报表_HD_GSPZSP_Read_ALL_prompt(ByVal mc As String, ByVal storename As String, ByVal spbh_sql As String, ByVal check_now_flag As Boolean, Optional ByVal Disp_stop_HD As Boolean = False) As _HD_GSPZSP()
            '赠品清单提示用函数
            '读取 特定名称 或者 主要商品编号的 赠品 
            Dim read_num As Integer = -1
            Dim hshdt_yingc As _HD_time

            Dim MyReader As OleDbDataReader = Nothing
            Dim HDGSPZSP() As _HD_GSPZSP = Nothing

            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.GSPZSP & "' "
            ' Stopped activities are excluded unless Disp_stop_HD is True.
            If Not Disp_stop_HD Then Strsql = Strsql & " and 停止=false"
            If Not mc = "" Then Strsql = Strsql + " and 活动名称='" & Replace(mc, "'", "''") & "'"
            ' A non-empty storename only switches the store filter on; the pattern itself uses
            ' OC_Curr_StoreName, matching either that name or "所有门店" inside the scope text.
            If Not storename = "" Then Strsql = Strsql + " and (活动范围 like '%所有门店%' or 活动范围 like '%" & Replace(OC_Curr_StoreName, "'", "''") & "%')"
            ' spbh_sql is inserted as-is, so it must already be a comma-separated list of SQL
            ' literals.
            If Not spbh_sql = "" Then Strsql = Strsql + " and 满足商品编号 in (" & spbh_sql & ")"
            ' The ordering sets the sequence in which the gift prompt evaluates and merges
            ' activities.
            Strsql = Strsql + " order by 参加顺序,id"
            Try
                CNmain.RunSql(Strsql, MyReader)
                If Not MyReader.HasRows Then Return Nothing
                Do While MyReader.Read()
                    hshdt_yingc = HDtime_read(LSHD.GSPZSP, MyReader("活动名称"))
                    ' Rows whose schedule fails check_now_flag_CHECK are skipped without taking an
                    ' array slot.
                    If Not check_now_flag_CHECK(check_now_flag, hshdt_yingc) Then
                        '不显示已结束的活动
                    Else
                        read_num = read_num + 1
                        ReDim Preserve HDGSPZSP(read_num)
                        HDGSPZSP(read_num).mc = MyReader("活动名称")
                        HDGSPZSP(read_num).bz = MyReader("活动详情")
                        HDGSPZSP(read_num).hdtime = HDtime_read(LSHD.GSPZSP, HDGSPZSP(read_num).mc)
                        HDGSPZSP(read_num).HdStoreName = MyReader("活动范围")
                        HDGSPZSP(read_num).HDYQ = MyReader("活动要求")

                        HDGSPZSP(read_num).SaleSPbh = MyReader("满足商品编号")
                        HDGSPZSP(read_num).SaleSPsl = MyReader("满足数量")

                        HDGSPZSP(read_num).HDspbh = MyReader("活动商品编号")
                        HDGSPZSP(read_num).HDspsl = MyReader("活动数量")

                        ' OnlyHY_Flagaa is filled from the 满足金额 column in this reader.
                        HDGSPZSP(read_num).OnlyHY_Flagaa = MyReader("满足金额")

                        ' The stop column is read as an integer and any nonzero value counts as
                        ' stopped.
                        HDGSPZSP(read_num).Stop_flag = OC_DbFiledVal_Ret_IntegetVal(MyReader("停止")) <> 0
                    End If
                Loop
                ' Still Nothing here when all rows were skipped, which callers treat the same as
                ' no activities.
                Return HDGSPZSP
            Catch ex As Exception
                Return Nothing
            Finally
                If Not IsNothing(MyReader) Then MyReader.Close()
            End Try
        End Function

#End Region

    End Module
End Namespace

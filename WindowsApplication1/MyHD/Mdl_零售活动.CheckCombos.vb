' Checks whether the unpromoted lines in a checkout grid qualify for three kinds of promotion and,
' when they do, rewrites the matching rows with the promotion's type, name, price, discount and
' amount. Each checker first applies the OnlyHY_Flagaa membership rule against the member card
' label. It then works only on rows of Fqt.DGV whose 活动类型 cell is empty. Rows are split with
' DGV_Row_SPLIT when only part of a line's quantity is used, and each changed row is reported
' through JE_Row_Chg. The fixed-combo path instead checks time, store and stacking rules, fills
' the shared import arrays in Mdl_导入数据, and hands them to Fqt.HD_Add_SP.
Option Compare Text
Imports WindowsApplication1.MyInData
Namespace MyHD
Partial Module Mdl_零售活动
    ''' <summary>
    ''' Assigns the exact quantity each listed item requires from unpromoted grid rows. It returns
    ''' True only if every item's quantity is fully covered and at least one row was marked.
    ''' Example: item A needs 3 and the rows hold A×2 and A×2. The first row gives 2 and the second
    ''' gives 1, so HjSL reaches 3 and the second row is later split to keep 1.
    ''' </summary>
    Private Function CheckHD_KBXS(ByRef Fqt As frmqt, HD_KBXS As _HD_KBXS) As Boolean
        Dim i, ii As Integer
        Dim dgvSPinfo() As _DGVSPinfo
        Dim has As Boolean = False
        Dim hdtype As String
        Dim sp_bh As String
        Dim sp_sl As Decimal
        Try
            If IsNothing(HD_KBXS.HDspbh) Then
                Return False
            End If
            ' OnlyHY_Flagaa 1 means members only, so an empty member card label rejects the
            ' promotion.
            If Fqt.lbhykh.Text = "" And HD_KBXS.OnlyHY_Flagaa = 1 Then
                '仅会员参与，非会员不参加
                Return False
            End If
            ' OnlyHY_Flagaa 2 means non-members only; for a member, rows already carrying this
            ' promotion's name are cleared before rejecting.
            If Fqt.lbhykh.Text <> "" And HD_KBXS.OnlyHY_Flagaa = 2 Then
                '非会员参与，会员不参加
                Fqt.Clear_Hdmc_Samp_Row({HD_KBXS.mc})
                Return False
            End If
            creat_qtdgv(Fqt)
            '检查可选商品是否还有库存
            For i = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                ' Any listed item that fails this check aborts before any grid row is touched.
                If check_hdspbh_exist(HD_KBXS.HDspbh(i), HD_KBXS.HDspsl(i)) = False Then
                    Return False
                End If
            Next
            hdtype = Mdl_全局变量.LSHD.KBXS
            ' dgvSPinfo runs parallel to HDspbh: entry i collects the rows and quantities used for
            ' item i, and HjSL is the running total taken.
            ReDim dgvSPinfo(HD_KBXS.HDspbh.GetUpperBound(0))
            For i = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                dgvSPinfo(i).HjSL = 0
            Next
            For i = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                For ii = 0 To Fqt.DGV.Rows.Count - 1
                    sp_bh = Fqt.DGV.Rows(ii).Cells("商品编号").Value.ToString()
                    sp_sl = CDec(Fqt.DGV.Rows(ii).Cells("数量").Value.ToString())
                    If Fqt.DGV.Rows(ii).Cells("活动类型").Value.ToString = "" Then
                        ' Once item i has its full quantity, the row scan for that item stops, so
                        ' later rows stay free for other items.
                        If HD_KBXS.HDspsl(i) - dgvSPinfo(i).HjSL = 0 Then
                            Exit For
                        End If
                        If sp_bh = HD_KBXS.HDspbh(i) And HD_KBXS.HDspsl(i) - dgvSPinfo(i).HjSL > 0 Then
                            Dim mm As Integer
                            ' HjSL of zero means nothing has been recorded yet, so the first entry
                            ' goes at index 0; later entries are appended after the current upper
                            ' bound.
                            If dgvSPinfo(i).HjSL = 0 Then
                                mm = 0
                            Else
                                mm = dgvSPinfo(i).DGVRowNum.GetUpperBound(0) + 1
                            End If
                            ReDim Preserve dgvSPinfo(i).UseSL(mm)
                            ReDim Preserve dgvSPinfo(i).DGVRowNum(mm)
                            Dim use_sl As Decimal = 0
                            use_sl = HD_KBXS.HDspsl(i) - dgvSPinfo(i).HjSL
                            ' A row either gives all of its quantity or only the shortfall, so
                            ' HjSL never exceeds HDspsl(i).
                            If use_sl >= sp_sl Then
                                dgvSPinfo(i).HjSL += sp_sl
                                dgvSPinfo(i).DGVRowNum(mm) = ii
                                dgvSPinfo(i).UseSL(mm) = sp_sl
                            Else
                                dgvSPinfo(i).HjSL += use_sl
                                dgvSPinfo(i).DGVRowNum(mm) = ii
                                dgvSPinfo(i).UseSL(mm) = use_sl
                            End If
                        End If
                    End If
                Next
            Next
            ' If any item is short, nothing has been modified yet and has is still False, so the
            ' grid is left unchanged.
            For i = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                If dgvSPinfo(i).HjSL <> HD_KBXS.HDspsl(i) Then
                    Return has
                End If
            Next

            For i = 0 To dgvSPinfo.GetUpperBound(0)
                For ii = 0 To dgvSPinfo(i).DGVRowNum.GetUpperBound(0)
                    Dim k, i_old As Integer
                    Dim sl_old, use_sl_old As Decimal
                    k = dgvSPinfo(i).DGVRowNum(ii)
                    sl_old = CDec(Fqt.DGV.Rows(k).Cells("数量").Value)
                    use_sl_old = dgvSPinfo(i).UseSL(ii)
                    ' When only part of a row is used, the row is split first so that only the
                    ' used quantity stays on row k before it is marked.
                    If use_sl_old < sl_old Then
                        If Fqt.DGV_Row_SPLIT(k, use_sl_old) = False Then
                            Return False
                        End If
                    End If
                    Fqt.DGV.Rows(k).Cells("活动类型").Value = hdtype
                    Fqt.DGV.Rows(k).Cells("活动名称").Value = HD_KBXS.mc
                    ' Price and discount arrays are optional; when absent, the row keeps its
                    ' existing value.
                    If Not IsNothing(HD_KBXS.HDspdj) Then Fqt.DGV.Rows(k).Cells("单价").Value = HD_KBXS.HDspdj(i)
                    If Not IsNothing(HD_KBXS.HDspzk) Then Fqt.DGV.Rows(k).Cells("折扣").Value = HD_KBXS.HDspzk(i)
                    ' The amount is quantity × unit price × discount factor, e.g. 2 × 10 × 0.8 =
                    ' 16.
                    Fqt.DGV.Rows(k).Cells("金额").Value = Fqt.DGV.Rows(k).Cells("数量").Value * Fqt.DGV.Rows(k).Cells("单价").Value * Fqt.DGV.Rows(k).Cells("折扣").Value
                    Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Fqt.DGV.Rows(k), Fqt.DGV.Rows(k).Cells("数量").Value, Fqt.DGV.Rows(k).Cells("金额").Value)
                    has = True
                Next
            Next
            Return has
        Catch ex As Exception
            MessageBox.Show("参加活动:" + HD_KBXS.mc + " 失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Applies the membership rule for a fixed-combo promotion and then the shared time, store and
    ''' stacking checks; Prompt_flag only controls whether failures show a message.
    ''' </summary>
    Private Function Check_HD_GDZHXS_Allow_Flag(ByRef Fqt As frmqt, GDZHXS As _HD_GDZHXS, Prompt_flag As Boolean) As Boolean

        If Fqt.lbhykh.Text = "" And GDZHXS.OnlyHY_Flagaa = 1 Then
            '仅会员参与，非会员不参加
            Return False
        End If
        If Fqt.lbhykh.Text <> "" And GDZHXS.OnlyHY_Flagaa = 2 Then
            '非会员参与，会员不参加
            Fqt.Clear_Hdmc_Samp_Row({GDZHXS.BH})
            Return False
        End If
        If Check_HD_HdType_Hdyq_Time_StoreName_Allow_Flag(Fqt, Mdl_全局变量.LSHD.GDZHXS, GDZHXS.HDYQ, GDZHXS.hdtime, GDZHXS.HdStoreName, Prompt_flag) = False Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Accepts a promotion only if the current time is inside Hdtime, the current store is listed,
    ''' and the hdyq stacking rule allows it against rows already in the grid. Any hdyq value other
    ''' than 0, 1 or 2 passes the stacking step.
    ''' </summary>
    Private Function Check_HD_HdType_Hdyq_Time_StoreName_Allow_Flag(ByRef Fqt As frmqt, HdType As String,
                            hdyq As Int64, Hdtime As _HD_time, HDStoreName As String, Prompt_flag As Boolean) As Boolean
        Dim i As Decimal = 0
        If check_now_flag_CHECK(True, Hdtime) = False Then
            If Prompt_flag = True Then MessageBox.Show("不在活动时间内，不能参加！")
            Return False
        End If
        ' HDStoreName is a colon-delimited list. ":所有门店:" admits every store; otherwise, e.g.
        ' ":A店:B店:" admits store B店 because ":B店:" is found.
        If HDStoreName.IndexOf(":所有门店:") < 0 Then
            If HDStoreName.IndexOf(":" + Mdl_全局变量.OC_Curr_StoreName + ":") < 0 Then
                If Prompt_flag = True Then MessageBox.Show("当前门店【" + Mdl_全局变量.OC_Curr_StoreName + "】，不参加此项活动！")
                Return False
            End If
        End If
        Select Case hdyq
            Case 0
                '可以和任意活动同时参加
            Case 1
                '不可以和同类型活动同时参加
                For Each row_one As DataGridViewRow In Fqt.DGV.Rows
                    ' hdyq 1 rejects if any grid row already carries a promotion of the same type.
                    If row_one.Cells("活动类型").Value = HdType Then
                        If Prompt_flag = True Then MessageBox.Show("当前活动不可以和同类型的活动同时参加！")
                        Return False
                    End If
                Next
            Case 2
                '当前不可以和任何活动同时参加
                For Each row_one As DataGridViewRow In Fqt.DGV.Rows
                    ' hdyq 2 rejects if any grid row carries any promotion at all.
                    If row_one.Cells("活动类型").Value <> "" Then
                        If Prompt_flag = True Then MessageBox.Show("当前不可以和任何活动同时参加！")
                        Return False
                    End If
                Next
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Loads the fixed-combo promotion HDBH for the current store and validates it with prompts. It
    ''' then copies its item list into the shared Mdl_导入数据 arrays, which must all be filled before
    ''' HD_Add_SP is called.
    ''' </summary>
    Private Function CheckHD_Fqt_HD_GDZHXS(ByRef Fqt As frmqt, HDBH As String) As Boolean
        Dim i As Integer
        If HDBH = "" Then Return False

        Dim GDZHXS_liushuihao_info_read(0) As _HD_GDZHXS
        GDZHXS_liushuihao_info_read = HD_GDZHXS_Read_ALL(HDBH, Mdl_全局变量.OC_Curr_StoreName, True, False)

        If GDZHXS_liushuihao_info_read Is Nothing Then Return False
        ' Only the first record read is used.
        If Check_HD_GDZHXS_Allow_Flag(Fqt, GDZHXS_liushuihao_info_read(0), True) = False Then Return False

        ' IN_Rec_num receives the upper bound, not the count: three items give 2, matching the
        ' arrays sized below.
        Mdl_导入数据.IN_Rec_num = GDZHXS_liushuihao_info_read(0).HDspbh.GetUpperBound(0)
        ReDim Mdl_导入数据.IN_spbh(GDZHXS_liushuihao_info_read(0).HDspbh.GetUpperBound(0))
        ReDim Mdl_导入数据.IN_SL(GDZHXS_liushuihao_info_read(0).HDspbh.GetUpperBound(0))
        ReDim Mdl_导入数据.IN_DJ(GDZHXS_liushuihao_info_read(0).HDspbh.GetUpperBound(0))
        ReDim Mdl_导入数据.IN_ZK(GDZHXS_liushuihao_info_read(0).HDspbh.GetUpperBound(0))
        ReDim Mdl_导入数据.IN_HDname(GDZHXS_liushuihao_info_read(0).HDspbh.GetUpperBound(0))
        ReDim Mdl_导入数据.IN_HDtype(GDZHXS_liushuihao_info_read(0).HDspbh.GetUpperBound(0))

        For i = 0 To GDZHXS_liushuihao_info_read(0).HDspbh.GetUpperBound(0)
            Mdl_导入数据.IN_spbh(i) = GDZHXS_liushuihao_info_read(0).HDspbh(i)
            Mdl_导入数据.IN_SL(i) = GDZHXS_liushuihao_info_read(0).HDspsl(i)
            Mdl_导入数据.IN_ZK(i) = GDZHXS_liushuihao_info_read(0).HDspzk(i)
            Mdl_导入数据.IN_DJ(i) = GDZHXS_liushuihao_info_read(0).HDspdj(i)
            ' Each imported line is tagged with the promotion's BH as its name and the fixed-combo
            ' type, so the added rows are marked as promoted.
            Mdl_导入数据.IN_HDname(i) = GDZHXS_liushuihao_info_read(0).BH
            Mdl_导入数据.IN_HDtype(i) = Mdl_全局变量.LSHD.GDZHXS
        Next
        Return Fqt.HD_Add_SP()
    End Function

    ''' <summary>
    ''' Handles a "buy any N of these items" promotion. It pools all unpromoted rows of the listed
    ''' items and uses only whole multiples of HDsl. Depending on HD_zslowdjsp, it either makes the
    ''' cheapest unit in each group free or applies the promotion's price and discount to the
    ''' qualifying quantity.
    ''' </summary>
    Private Function CheckHD_RXSPZH(ByRef Fqt As frmqt, HD_RXSPZH As _HD_RXSPZH) As Boolean
        Dim ii As Integer
        Dim spbhkey(-1) As Integer
        Dim spbhkeynum As Integer = -1
        Dim Hjsl, hd_sp_zslowdj_sl, spzslowdj, dgv_sl, SPDJ1, SPDJ2 As Decimal
        Dim dqsp_bh As String
        Dim ret As Boolean
        Dim dqsp_sl As Decimal
        Dim j, index_1, kk As Integer
        Dim spbhkeymin(-1) As Integer
        Dim spbhkeyhd() As Integer
        Try
            ret = False
            Dim hdtype As String = LSHD.RXSPZH
            If IsNothing(HD_RXSPZH.HDspbh) Then
                Return False
            End If
            If Fqt.lbhykh.Text = "" And HD_RXSPZH.OnlyHY_Flagaa = 1 Then
                '仅会员参与，非会员不参加

                Return False
            End If
            If Fqt.lbhykh.Text <> "" And HD_RXSPZH.OnlyHY_Flagaa = 2 Then
                '非会员参与，会员不参加
                Fqt.Clear_Hdmc_Samp_Row({HD_RXSPZH.mc})
                Return False
            End If

            ' spbhkey collects grid row indexes of matching unpromoted rows and Hjsl their total
            ' quantity; spbhkeynum stays -1 when none match.
            Hjsl = 0
            For ii = 0 To HD_RXSPZH.HDspbh.GetUpperBound(0)
                For j = 0 To Fqt.DGV.Rows.Count - 1
                    dqsp_bh = Fqt.DGV.Rows(j).Cells("商品编号").Value.ToString()
                    dqsp_sl = CDec(Fqt.DGV.Rows(j).Cells("数量").Value.ToString())
                    If Fqt.DGV.Rows(j).Cells("活动类型").Value.ToString() = "" Then
                        If dqsp_bh = HD_RXSPZH.HDspbh(ii) Then
                            spbhkeynum += 1
                            ReDim Preserve spbhkey(spbhkeynum)
                            spbhkey(spbhkeynum) = j
                            Hjsl += dqsp_sl
                        End If
                    End If
                Next
            Next
            If spbhkeynum = -1 Then
                '未找到参加活动商品，实施零售
                Return ret
            End If
            If Hjsl < HD_RXSPZH.HDsl Then
                '实施零售
                Return ret
            End If
            '进行排序
            Dim sp_slb As New Class_SP
            hd_sp_zslowdj_sl = 0
            ' Only whole groups count: with Hjsl = 7 and HDsl = 3, the qualifying quantity is
            ' Int(7/3) × 3 = 6, and one unit stays at normal price.
            hd_sp_zslowdj_sl = Int(Hjsl / HD_RXSPZH.HDsl) * HD_RXSPZH.HDsl
            ' Reorders spbhkey by unit price, highest first; after each outer pass, position ii
            ' holds the highest remaining price, so qualifying units are taken from the dearest
            ' rows.
            For ii = 0 To spbhkeynum - 1
                SPDJ1 = Fqt.DGV.Rows(spbhkey(ii)).Cells("单价").Value
                For j = ii + 1 To spbhkeynum
                    SPDJ2 = Fqt.DGV.Rows(spbhkey(j)).Cells("单价").Value
                    If SPDJ1 < SPDJ2 Then
                        kk = spbhkey(ii)
                        spbhkey(ii) = spbhkey(j)
                        spbhkey(j) = kk
                        SPDJ1 = SPDJ2
                    End If
                Next
            Next
            ' "是" selects the free-cheapest-unit mode.
            If HD_RXSPZH.HD_zslowdjsp = "是" Then
                Dim LSmin As Integer = -1
                spbhkeymin = Nothing
                For ii = 0 To spbhkeynum
                    j = spbhkey(ii)
                    ' Rows are taken until the qualifying quantity is used up; the last row taken
                    ' is split if it holds more than is still needed.
                    If hd_sp_zslowdj_sl <= 0 Then Exit For
                    spzslowdj = CDec(Fqt.DGV.Rows(j).Cells("数量").Value.ToString())
                    If hd_sp_zslowdj_sl < spzslowdj Then
                        '需要拆分
                        If Fqt.DGV_Row_SPLIT(j, hd_sp_zslowdj_sl) = False Then Return False
                    End If
                    LSmin += 1
                    ReDim Preserve spbhkeymin(LSmin)
                    spbhkeymin(LSmin) = j
                    ' spzslowdj is the row's quantity before any split, so after a split the
                    ' remainder goes to zero or below and the next pass exits.
                    hd_sp_zslowdj_sl -= spzslowdj
                Next
                ii = 0
                ' Breaks every chosen row into single units. After a split, the row added at the
                ' end of the grid is inserted into spbhkeymin right after ii, so it is visited
                ' next and split again. The result is one row per unit, all at retail price with
                ' discount 1, still ordered by price.
                Do While True
                    If ii > LSmin Then Exit Do
                    index_1 = spbhkeymin(ii)
                    dgv_sl = CDec(Fqt.DGV.Rows(index_1).Cells("数量").Value.ToString())
                    If dgv_sl > 1 Then
                        If Fqt.DGV_Row_SPLIT(index_1, 1) = False Then Return False
                        LSmin += 1
                        ReDim Preserve spbhkeymin(LSmin)
                        For kk = LSmin - 1 To ii + 1 Step -1
                            spbhkeymin(kk + 1) = spbhkeymin(kk)
                        Next
                        spbhkeymin(ii + 1) = Fqt.DGV.Rows.Count - 1
                        Dim index As Int32 = spbhkeymin(ii + 1)
                        Fqt.DGV.Rows(index).Cells("活动类型").Value = hdtype
                        Fqt.DGV.Rows(index).Cells("活动名称").Value = HD_RXSPZH.mc
                        Fqt.DGV.Rows(index).Cells("单价").Value = sp_slb.Get_Sp_Dj(Fqt.DGV.Rows(index).Cells("商品编号").Value, "零售价")
                        Fqt.DGV.Rows(index).Cells("折扣").Value = 1
                        Fqt.DGV.Rows(index).Cells("金额").Value = Fqt.DGV.Rows(index).Cells("数量").Value * Fqt.DGV.Rows(index).Cells("单价").Value * Fqt.DGV.Rows(index).Cells("折扣").Value
                        Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Fqt.DGV.Rows(index), Fqt.DGV.Rows(index).Cells("数量").Value, Fqt.DGV.Rows(index).Cells("金额").Value)
                    End If
                    Fqt.DGV.Rows(index_1).Cells("活动类型").Value = hdtype
                    Fqt.DGV.Rows(index_1).Cells("活动名称").Value = HD_RXSPZH.mc
                    Fqt.DGV.Rows(index_1).Cells("单价").Value = sp_slb.Get_Sp_Dj(Fqt.DGV.Rows(index_1).Cells("商品编号").Value, "零售价")
                    Fqt.DGV.Rows(index_1).Cells("折扣").Value = 1
                    Fqt.DGV.Rows(index_1).Cells("金额").Value = Fqt.DGV.Rows(index_1).Cells("数量").Value * Fqt.DGV.Rows(index_1).Cells("单价").Value * Fqt.DGV.Rows(index_1).Cells("折扣").Value
                    Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Fqt.DGV.Rows(index_1), Fqt.DGV.Rows(index_1).Cells("数量").Value, Fqt.DGV.Rows(index_1).Cells("金额").Value)
                    ii += 1
                Loop

                spbhkeyhd = Nothing
                ' The number of free units is units ÷ HDsl; index_1 is one less. Example: 6 units
                ' with HDsl 3 give index_1 = 1, so two units are free.
                index_1 = CInt((LSmin + 1) / HD_RXSPZH.HDsl - 1)
                ReDim spbhkeyhd(index_1)
                For ii = 0 To index_1
                    ' Takes every HDsl-th unit, at positions HDsl-1, 2·HDsl-1, and so on. Because
                    ' units are sorted by descending price, each of these is the cheapest in its
                    ' group: prices 10, 8, 6, 5, 4, 3 free the 6 and the 3.
                    spbhkeyhd(ii) = spbhkeymin((ii + 1) * HD_RXSPZH.HDsl - 1)
                Next
                For ii = 0 To index_1
                    j = spbhkeyhd(ii)
                    Fqt.DGV.Rows(j).Cells("活动类型").Value = hdtype
                    Fqt.DGV.Rows(j).Cells("活动名称").Value = HD_RXSPZH.mc
                    ' A discount factor of 0 makes the row's amount zero.
                    Fqt.DGV.Rows(j).Cells("折扣").Value = 0
                    Fqt.DGV.Rows(j).Cells("金额").Value = Fqt.DGV.Rows(j).Cells("数量").Value * Fqt.DGV.Rows(j).Cells("单价").Value * Fqt.DGV.Rows(j).Cells("折扣").Value
                    Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Fqt.DGV.Rows(j), Fqt.DGV.Rows(j).Cells("数量").Value, Fqt.DGV.Rows(j).Cells("金额").Value)
                    ret = True
                Next
                ' Runs only after every unit row of this promotion has been marked and priced.
                Dgv_Samp_HB(Fqt.DGV, hdtype, HD_RXSPZH.mc)
            Else
                ' Applies the promotion's price and discount to the qualifying quantity, taking
                ' the dearest rows first and splitting the last one to fit.
                For ii = 0 To spbhkeynum
                    j = spbhkey(ii)
                    If hd_sp_zslowdj_sl <= 0 Then Exit For
                    dqsp_bh = Fqt.DGV.Rows(j).Cells("商品编号").Value.ToString()
                    dgv_sl = CDec(Fqt.DGV.Rows(j).Cells("数量").Value.ToString())
                    If hd_sp_zslowdj_sl < dgv_sl Then
                        If Fqt.DGV_Row_SPLIT(j, hd_sp_zslowdj_sl) = False Then
                            Return False
                        End If
                    End If
                    Fqt.DGV.Rows(j).Cells("活动类型").Value = hdtype
                    Fqt.DGV.Rows(j).Cells("活动名称").Value = HD_RXSPZH.mc
                    ' An HDdj or HDZK value of -1 means "not set", and the row keeps its current
                    ' price or discount.
                    If Not (HD_RXSPZH.HDdj = -1) Then
                        Fqt.DGV.Rows(j).Cells("单价").Value = HD_RXSPZH.HDdj
                    End If
                    If Not (HD_RXSPZH.HDZK = -1) Then
                        Fqt.DGV.Rows(j).Cells("折扣").Value = HD_RXSPZH.HDZK
                    End If
                    Fqt.DGV.Rows(j).Cells("金额").Value = Fqt.DGV.Rows(j).Cells("数量").Value * Fqt.DGV.Rows(j).Cells("单价").Value * Fqt.DGV.Rows(j).Cells("折扣").Value
                    Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Fqt.DGV.Rows(j), Fqt.DGV.Rows(j).Cells("数量").Value, Fqt.DGV.Rows(j).Cells("金额").Value)
                    hd_sp_zslowdj_sl -= dgv_sl
                    ret = True
                Next
            End If
            Return ret
        Catch ex As Exception
            MessageBox.Show("参加活动:" + HD_RXSPZH.mc + " 失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
End Module
End Namespace

' Applies retail promotions to the rows of the front-counter sales grid and loads bundle-sale
' promotion definitions from the database. Dgv_Samp_HB folds identical promotion rows together,
' CheckHD_DPZK prices untagged rows by item code or category, and CheckHD_GspZsp tags a
' buy-X-get-Y-free pair by splitting rows to the eligible quantity. CheckHD_GspZsp first calls
' creat_qtdgv to fill the qtdgv_bk snapshot that check_hdspbh_exist scans. A row whose 活动类型 cell
' is already non-empty counts as taken and is skipped by both Check functions. The read functions
' take headers from 零售活动 and item lines from 零售活动_捆绑销售; Option Compare Text makes every string =
' and <> here a case-insensitive text comparison.
Option Compare Text

Imports WindowsApplication1.MyProg

Namespace MyHD
Partial Module Mdl_零售活动

    ''' <summary>
    ''' Compares every pair of rows (i before j); a later row that matches on type, name, code,
    ''' discount and unit price is added into the earlier one and its code is blanked to mark it.
    ''' Example: rows of qty 2/amount 10 and qty 1/amount 5 become one row of qty 3/amount 15.
    ''' </summary>
    Private Sub Dgv_Samp_HB(ByRef dgv As DataGridView, hdlx As String, hdmc As String)
        Dim num As Integer = 0
        For i As Integer = 0 To dgv.Rows.Count - 2
            For j As Integer = i + 1 To dgv.Rows.Count - 1
                ' The non-empty check on row i's code means a row already blanked never matches
                ' again, so no quantity is added twice.
                If dgv.Rows(i).Cells("活动类型").Value = dgv.Rows(j).Cells("活动类型").Value _
                    AndAlso dgv.Rows(i).Cells("活动名称").Value = dgv.Rows(j).Cells("活动名称").Value _
                    AndAlso dgv.Rows(i).Cells("商品编号").Value = dgv.Rows(j).Cells("商品编号").Value _
                    AndAlso dgv.Rows(i).Cells("折扣").Value = dgv.Rows(j).Cells("折扣").Value _
                    AndAlso dgv.Rows(i).Cells("单价").Value = dgv.Rows(j).Cells("单价").Value _
                    AndAlso dgv.Rows(i).Cells("商品编号").Value <> "" Then

                    dgv.Rows(i).Cells("数量").Value += dgv.Rows(j).Cells("数量").Value
                    dgv.Rows(i).Cells("金额").Value += dgv.Rows(j).Cells("金额").Value
                    dgv.Rows(j).Cells("商品编号").Value = ""
                    num += 1
                End If
            Next
        Next

        ' This runs backwards so a removal does not shift rows still to be visited. Every row with
        ' an empty code is removed, not only merged ones. The row goes from the grid's table, as
        ' Mono's RemoveAt on a bound grid removes another row.
        For i As Integer = dgv.Rows.Count - 1 To 0 Step -1
            If dgv.Rows(i).Cells("商品编号").Value = "" Then
                ' The cast expects the grid to be bound so that each row's DataBoundItem is a
                ' DataRowView; an unbound row would throw here.
                Dim R As DataRow = CType(dgv.Rows(i).DataBoundItem, DataRowView).Row
                R.Table.Rows.Remove(R)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True when at least one row was priced. OnlyHY_Flagaa 1 requires a member card in
    ''' lbhykh; 2 rejects carded sales, calling Clear_Hdmc_Samp_Row with this promotion's name
    ''' first.
    ''' </summary>
    Private Function CheckHD_DPZK(ByRef Fqt As frmqt, HD_DPZK As _HD_DPZK) As Boolean

        Dim Flag As Boolean
        Try
            Dim hdlx As String = LSHD.DPZK
            ' With no item lines, the GetUpperBound call below would fail, so the promotion is
            ' refused here.
            If IsNothing(HD_DPZK.HDspbh) Then Return False
            Flag = False

            If Fqt.lbhykh.Text = "" And HD_DPZK.OnlyHY_Flagaa = 1 Then
                Return False
            ElseIf Fqt.lbhykh.Text <> "" And HD_DPZK.OnlyHY_Flagaa = 2 Then
                Fqt.Clear_Hdmc_Samp_Row({HD_DPZK.mc})
                Return False
            End If

            For i As Integer = 0 To Fqt.DGV.Rows.Count - 1
                If Fqt.DGV.Rows(i).Cells("活动类型").Value.ToString <> "" Then Continue For
                Dim thporc As String = Fqt.DGV.Rows(i).Cells("商品编号").Value.ToString
                Dim thplb As String = Fqt.DGV.Rows(i).Cells("类别").Value.ToString
                ' HDsplb, HDspzk and HDspdj are indexed with the same j, so they must be at least
                ' as long as HDspbh. The loop does not stop at a match, so the last matching entry
                ' decides a row's discount.
                For j As Integer = 0 To HD_DPZK.HDspbh.GetUpperBound(0)

                    ' A non-empty category entry matches by category only and keeps the row's own
                    ' unit price. Example: qty 2, price 10, discount 0.8 gives amount 16.
                    If HD_DPZK.HDsplb(j) <> "" Then
                        Dim lb As String = HD_DPZK.HDsplb(j)
                        If lb = thplb Then
                            Fqt.DGV.Rows(i).Cells("活动类型").Value = hdlx
                            Fqt.DGV.Rows(i).Cells("活动名称").Value = HD_DPZK.mc
                            Fqt.DGV.Rows(i).Cells("折扣").Value = HD_DPZK.HDspzk(j)
                            Fqt.DGV.Rows(i).Cells("金额").Value = Fqt.DGV.Rows(i).Cells("数量").Value * Fqt.DGV.Rows(i).Cells("单价").Value * Fqt.DGV.Rows(i).Cells("折扣").Value
                            Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Fqt.DGV.Rows(i), Fqt.DGV.Rows(i).Cells("数量").Value, Fqt.DGV.Rows(i).Cells("金额").Value)
                            Flag = True
                        End If


                    ElseIf HD_DPZK.HDspbh(j) = thporc Then
                        Fqt.DGV.Rows(i).Cells("活动类型").Value = hdlx
                        Fqt.DGV.Rows(i).Cells("活动名称").Value = HD_DPZK.mc
                        Fqt.DGV.Rows(i).Cells("单价").Value = HD_DPZK.HDspdj(j)
                        Fqt.DGV.Rows(i).Cells("折扣").Value = HD_DPZK.HDspzk(j)
                        Fqt.DGV.Rows(i).Cells("金额").Value = Fqt.DGV.Rows(i).Cells("数量").Value * Fqt.DGV.Rows(i).Cells("单价").Value * Fqt.DGV.Rows(i).Cells("折扣").Value
                        Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Fqt.DGV.Rows(i), Fqt.DGV.Rows(i).Cells("数量").Value, Fqt.DGV.Rows(i).Cells("金额").Value)
                        Flag = True
                    End If
                Next

            Next
            Return Flag

        Catch ex As Exception
            ' Rows changed before the exception keep their changes; only the return value reports
            ' the failure.
            MessageBox.Show("参加活动:" & HD_DPZK.mc & " 失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Scans entries 0 through qtdgv_bknum inclusive and needs one single entry with the code and
    ''' at least sl units; quantities are not summed across entries. With sl 0 it is a presence
    ''' test.
    ''' </summary>
    Private Function check_hdspbh_exist(spbh As String, sl As Decimal) As Boolean
        For i As Integer = 0 To qtdgv_bknum
            If (qtdgv_bk(i).spbh = spbh) And (qtdgv_bk(i).sl >= sl) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Gives HDspsl units of HDspbh at zero price for every full SaleSPsl units of SaleSPbh,
    ''' limited by how many gift units are on the grid.
    ''' </summary>
    Private Function CheckHD_GspZsp(ByRef Fqt As frmqt, HD_GspZsp As _HD_GSPZSP) As Boolean
        Dim Flag As Boolean

        Try
            Dim Hdlx As String = LSHD.GSPZSP

            Flag = False
            If Fqt.lbhykh.Text = "" And HD_GspZsp.OnlyHY_Flagaa = 1 Then
                Return False
            ElseIf Fqt.lbhykh.Text <> "" And HD_GspZsp.OnlyHY_Flagaa = 2 Then
                Fqt.Clear_Hdmc_Samp_Row({HD_GspZsp.mc})
                Return False
            End If

            ' Must run before the two checks below, which read the qtdgv_bk snapshot it builds.
            creat_qtdgv(Fqt)
            If Not check_hdspbh_exist(HD_GspZsp.SaleSPbh, HD_GspZsp.SaleSPsl) Then Return False '前台没有足够数量的销售商品
            If Not check_hdspbh_exist(HD_GspZsp.HDspbh, 0) Then Return False '后台赠送商品

            Dim ZsSpSl As Decimal = 0
            Dim Zssl As Decimal = 0

            ' Only untagged rows are summed, so units already claimed by another promotion count
            ' toward neither the sale nor the gift.
            For i As Integer = 0 To Fqt.DGV.Rows.Count - 1
                If Fqt.DGV.Rows(i).Cells("活动类型").Value.ToString <> "" Then Continue For

                Dim thspbh As String = Fqt.DGV.Rows(i).Cells("商品编号").Value.ToString
                If HD_GspZsp.SaleSPbh = thspbh Then
                    ZsSpSl += Fqt.DGV.Rows(i).Cells("数量").Value
                End If

                If HD_GspZsp.HDspbh = thspbh Then
                    Zssl += Fqt.DGV.Rows(i).Cells("数量").Value
                End If
            Next


            If ZsSpSl <= 0 Or Zssl <= 0 Then Return Flag

            ' Example: SaleSPsl 2, HDspsl 1, 5 sale units, 3 gift units: 2 full sets and 2 gift
            ' units allowed; 3 ≥ 2, so 4 sale units and 2 gift units are tagged.
            Dim ThMlsl As Decimal = Int(ZsSpSl / HD_GspZsp.SaleSPsl) '可赠送商品的满量
            Dim ThcjKsl As Decimal = ThMlsl * HD_GspZsp.HDspsl '可赠送商品数量
            Dim ThSplitKsl As Decimal = 0
            Dim ThsplitZsl As Decimal = 0
            If Zssl >= ThcjKsl Then
                ThSplitKsl = ThcjKsl / HD_GspZsp.HDspsl * HD_GspZsp.SaleSPsl
                ThsplitZsl = ThcjKsl
            Else
                ThSplitKsl = Int(Zssl / HD_GspZsp.HDspsl) * HD_GspZsp.SaleSPsl
                ThsplitZsl = Int(ThSplitKsl / HD_GspZsp.SaleSPsl) * HD_GspZsp.HDspsl
            End If

            ' Zero here means not even one complete set fits.
            If ThSplitKsl = 0 Or ThsplitZsl = 0 Then Return False '如果前台商品或是赠送商品数量为0，不执行


            ' Spends the two budgets row by row; a row larger than what remains is first split
            ' through DGV_Row_SPLIT with the remaining count, and a failed split ends the method
            ' with False.
            For i As Integer = 0 To Fqt.DGV.Rows.Count - 1
                If Fqt.DGV.Rows(i).Cells("活动类型").Value.ToString <> "" Then Continue For
                Dim thspbh As String = Fqt.DGV.Rows(i).Cells("商品编号").Value.ToString
                ' Held as String; the comparisons and subtractions below convert it back to a
                ' number.
                Dim thsl As String = Fqt.DGV.Rows(i).Cells("数量").Value
                If HD_GspZsp.SaleSPbh = thspbh And ThSplitKsl > 0 Then
                    If ThSplitKsl < thsl Then
                        If Not Fqt.DGV_Row_SPLIT(i, ThSplitKsl) Then Return False
                    End If
                    Fqt.DGV.Rows(i).Cells("活动类型").Value = Hdlx
                    Fqt.DGV.Rows(i).Cells("活动名称").Value = HD_GspZsp.mc
                    Flag = True
                    ' The row's full quantity is subtracted, not the split count, so after a split
                    ' the budget falls to zero or below and no further rows are tagged. Example:
                    ' budget 4, row of 6 gives -2.
                    ThSplitKsl -= thsl
                End If

                If HD_GspZsp.HDspbh = thspbh And ThsplitZsl > 0 Then
                    If ThsplitZsl < thsl Then
                        If Not Fqt.DGV_Row_SPLIT(i, ThsplitZsl) Then Return False
                    End If
                    Fqt.DGV.Rows(i).Cells("活动类型").Value = Hdlx
                    Fqt.DGV.Rows(i).Cells("活动名称").Value = HD_GspZsp.mc
                    ' A discount of 0 makes the recomputed amount 0, which is what makes these
                    ' units free.
                    Fqt.DGV.Rows(i).Cells("折扣").Value = 0
                    Fqt.DGV.Rows(i).Cells("金额").Value = Fqt.DGV.Rows(i).Cells("数量").Value * Fqt.DGV.Rows(i).Cells("单价").Value * Fqt.DGV.Rows(i).Cells("折扣").Value
                    Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, Fqt.DGV.Rows(i), Fqt.DGV.Rows(i).Cells("数量").Value, Fqt.DGV.Rows(i).Cells("金额").Value)
                    Flag = True
                    ThsplitZsl -= thsl
                End If
            Next
            ' True when any row was tagged.
            Return Flag
        Catch ex As Exception
            MessageBox.Show("参加活动:" & HD_GspZsp.mc & " 失败！" & vbCrLf & ex.Message)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' 读取所有开笔销售活动 
    ''' </summary>
    ''' <param name="mc">活动名称，空间读取所有活动，非空只读取该名称活动</param>
    ''' <param name="storename">门店名称，空间读取所有门店活动，非空只读取有指定门店名称的活动</param>
    Public Function HD_KBXS_Read_ALL(mc As String, storename As String, spbh_sql As String, check_now_flag As Boolean, Disp_stop_HD As Boolean) As _HD_KBXS()

        ' Grows by one element per header that passes the time check; stays Nothing when none do.
        Dim HdKBXS() As _HD_KBXS = Nothing
        Dim thnum As Integer = -1
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr2 As OleDb.OleDbDataReader = Nothing

        Dim Flag_getszdata As Boolean = False
        Try
            ' Filters: this type, an exact name when mc is given, only non-stopped rows unless
            ' Disp_stop_HD, and a scope containing 所有门店 or the store name; single quotes are
            ' doubled.
            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.KBXS & "' "
            If mc <> "" Then
                Strsql &= " and 活动名称='" & Replace(mc, "'", "''") & "'"
            End If
            If Not Disp_stop_HD Then
                Strsql &= " and 停止=false"
            End If
            If storename <> "" Then
                Strsql &= " and (活动范围 like '%所有门店%' or 活动范围 like '%" & Replace(storename, "'", "''") & "%')"
            End If

            ' The query order (参加顺序, then id) is the order of the returned array.
            Strsql &= " order by 参加顺序,id"
            CNmain.RunSql(Strsql, dr1)

            ' The Finally block still closes dr1 on this early return.
            If Not dr1.HasRows Then '如果表中没有记录则返回
                Return Nothing
            End If
            Dim hd_time As _HD_time
            Dim thnumx As Integer
            Do While dr1.Read
                hd_time = HDtime_read(LSHD.KBXS, dr1("活动名称"))
                ' A header is skipped when check_now_flag_CHECK rejects it for check_now_flag and
                ' the time record read above.
                If Not check_now_flag_CHECK(check_now_flag, hd_time) Then Continue Do

                thnum += 1
                ReDim Preserve HdKBXS(thnum)

                HdKBXS(thnum).hdtime = hd_time
                HdKBXS(thnum).mc = dr1("活动名称")
                HdKBXS(thnum).bz = dr1("活动详情")

                HdKBXS(thnum).hdtime = HDtime_read(LSHD.KBXS, HdKBXS(thnum).mc)
                HdKBXS(thnum).HdStoreName = dr1("活动范围")
                HdKBXS(thnum).HDYQ = dr1("活动要求")
                HdKBXS(thnum).HDhjje = dr1("活动金额")
                HdKBXS(thnum).HDhjsl = dr1("活动折扣")
                HdKBXS(thnum).OnlyHY_Flagaa = dr1("满足金额")
                ' Any non-zero stored value counts as stopped.
                HdKBXS(thnum).Stop_flag = OC_DbFiledVal_Ret_IntegetVal(dr1("停止")) <> 0

                Strsql = "select * from 零售活动_捆绑销售 where 活动名称='" & Replace(HdKBXS(thnum).mc, "'", "''") & "' "

                ' The previous header's item reader is closed before dr2 is reused for this
                ' header's query.
                If Not IsNothing(dr2) Then dr2.Close()
                CNmain.RunSql(Strsql, dr2)

                ' A header without item lines keeps all four item arrays Nothing.
                If Not dr2.HasRows Then
                    HdKBXS(thnum).HDspbh = Nothing
                    HdKBXS(thnum).HDspsl = Nothing
                    HdKBXS(thnum).HDspdj = Nothing
                    HdKBXS(thnum).HDspzk = Nothing
                Else
                    thnumx = -1
                    Do While dr2.Read
                        ' Set once any header has at least one item line.
                        Flag_getszdata = True
                        thnumx += 1
                        ReDim Preserve HdKBXS(thnum).HDspbh(thnumx)
                        ReDim Preserve HdKBXS(thnum).HDspsl(thnumx)
                        ReDim Preserve HdKBXS(thnum).HDspdj(thnumx)
                        ReDim Preserve HdKBXS(thnum).HDspzk(thnumx)

                        HdKBXS(thnum).HDspbh(thnumx) = dr2("活动商品编号")
                        HdKBXS(thnum).HDspsl(thnumx) = dr2("活动数量")
                        HdKBXS(thnum).HDspdj(thnumx) = dr2("活动单价")
                        HdKBXS(thnum).HDspzk(thnumx) = dr2("活动折扣")
                    Loop
                End If

            Loop

            ' If no header had item lines, the whole result is Nothing even though headers were
            ' read. Example: two headers with zero items return Nothing.
            If Not Flag_getszdata Then HdKBXS = Nothing
            Return HdKBXS
        Catch ex As Exception
            ' Errors are not shown; the caller only sees Nothing.
            Return Nothing
        Finally
            If Not IsNothing(dr1) Then dr1.Close()
            If Not IsNothing(dr2) Then dr2.Close()
        End Try
    End Function

    ''' <summary>
    ''' 读取所有指定商品捆绑销售
    ''' </summary>
    Public Function HD_GDZHXS_Read_ALL(mc As String, storename As String, check_now_flag As Boolean, Disp_stop_HD As Boolean) As _HD_GDZHXS()

        ' Same shape as the bundle read above, but the name goes into BH, no message-free
        ' swallowing, and headers are returned even when none has item lines.
        Dim HdGDZHXS() As _HD_GDZHXS = Nothing
        Dim thnum As Integer = -1

        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr2 As OleDb.OleDbDataReader = Nothing
        Try
            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.GDZHXS & "' "
            If Not Disp_stop_HD Then
                Strsql &= " and 停止=false"
            End If
            If mc <> "" Then
                Strsql &= " and 活动名称='" & Replace(mc, "'", "''") & "'"
            End If
            If storename <> "" Then
                Strsql &= " and (活动范围 like '%所有门店%' or 活动范围 like '%" & Replace(storename, "'", "''") & "%')"
            End If

            Strsql &= " order by 参加顺序,id"
            CNmain.RunSql(Strsql, dr1)

            If Not dr1.HasRows Then '如果表中没有记录则返回
                Return Nothing
            End If
            Dim hd_time As _HD_time
            Dim thnumx As Integer
            Do While dr1.Read
                hd_time = HDtime_read(LSHD.GDZHXS, dr1("活动名称"))
                If Not check_now_flag_CHECK(check_now_flag, hd_time) Then Continue Do

                thnum += 1
                ReDim Preserve HdGDZHXS(thnum)

                HdGDZHXS(thnum).hdtime = hd_time
                HdGDZHXS(thnum).BH = dr1("活动名称")
                HdGDZHXS(thnum).bz = dr1("活动详情")

                HdGDZHXS(thnum).hdtime = HDtime_read(LSHD.GDZHXS, HdGDZHXS(thnum).BH)
                HdGDZHXS(thnum).HdStoreName = dr1("活动范围")
                HdGDZHXS(thnum).HDYQ = dr1("活动要求")
                HdGDZHXS(thnum).HDhjje = dr1("活动金额")
                HdGDZHXS(thnum).HDhjsl = dr1("活动折扣")
                HdGDZHXS(thnum).OnlyHY_Flagaa = dr1("满足金额")
                HdGDZHXS(thnum).Stop_flag = OC_DbFiledVal_Ret_IntegetVal(dr1("停止")) <> 0
                ' Item lines come from the same 零售活动_捆绑销售 table as the bundle read, keyed by
                ' promotion name.
                Strsql = "select * from 零售活动_捆绑销售 where 活动名称='" & Replace(HdGDZHXS(thnum).BH, "'", "''") & "' "

                If Not IsNothing(dr2) Then dr2.Close()
                CNmain.RunSql(Strsql, dr2)

                If Not dr2.HasRows Then
                    HdGDZHXS(thnum).HDspbh = Nothing
                    HdGDZHXS(thnum).HDspsl = Nothing
                    HdGDZHXS(thnum).HDspdj = Nothing
                    HdGDZHXS(thnum).HDspzk = Nothing
                Else
                    thnumx = -1
                    Do While dr2.Read
                        thnumx += 1
                        ReDim Preserve HdGDZHXS(thnum).HDspbh(thnumx)
                        ReDim Preserve HdGDZHXS(thnum).HDspsl(thnumx)
                        ReDim Preserve HdGDZHXS(thnum).HDspdj(thnumx)
                        ReDim Preserve HdGDZHXS(thnum).HDspzk(thnumx)

                        HdGDZHXS(thnum).HDspbh(thnumx) = dr2("活动商品编号")
                        HdGDZHXS(thnum).HDspsl(thnumx) = dr2("活动数量")
                        HdGDZHXS(thnum).HDspdj(thnumx) = dr2("活动单价")
                        HdGDZHXS(thnum).HDspzk(thnumx) = dr2("活动折扣")
                    Loop
                End If

            Loop
            Return HdGDZHXS
        Catch ex As Exception
            ' Unlike HD_KBXS_Read_ALL, a failure is reported in a message box before returning
            ' Nothing.
            MessageBox.Show("读取活动失败！" & vbCrLf & ex.Message)
            Return Nothing
        Finally
            If Not IsNothing(dr1) Then dr1.Close()
            If Not IsNothing(dr2) Then dr2.Close()
        End Try
    End Function

End Module
End Namespace

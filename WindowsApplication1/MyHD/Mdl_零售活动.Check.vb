' Loads and stores 零售活动 rows for the 满减折扣 and 购商品赠商品 promotion types, picks the 满减金额 promotion the
' till grid qualifies for and spreads its reduction over the grid lines, and drives the automatic
' promotion pass over that grid. Every query is built in the shared Strsql field and read through
' CNmain.RunSql with an OleDbDataReader that is closed in a Finally block. Check_HD loops over the
' promotion types through CheckHD_ZB. CheckHD_ZB first calls creat_qtdgv to fill the module-level
' qtdgv_* snapshot of the grid, which check_hdtype_samp and the type readers then rely on.
' Check_MjHD returns the name and amount that Set_MjHD_Dgv_Zk takes.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyConn
Imports WindowsApplication1.Smbfrom
Imports WindowsApplication1.MyProg
Imports AopSdk

Namespace MyHD
Partial Module Mdl_零售活动

#Region "满减折扣"
    ''' <summary>
    ''' Returns the matching 满减折扣 promotions in 参加顺序 then id order, keeping only those that
    ''' check_now_flag_CHECK accepts for their time settings. Nothing stands for no rows, for no row
    ''' passing the time check and for any error alike, so callers test with IsNothing before
    ''' indexing.
    ''' </summary>
    Public Function HD_MJZK_Read_ALL(ByVal mc As String, ByVal storename As String, ByVal check_now_flag As Boolean, ByVal Disp_stop_HD As Boolean) As _HD_MJZK()

        Dim ret_HD_MJZK() As _HD_MJZK = Nothing, ret_num As Integer = -1, rs As OleDbDataReader = Nothing
        Dim THblz As _HD_time
        Strsql = "select * from 零售活动 where 活动类型='" & LSHD.MJZK & "' "
        If Not Disp_stop_HD Then Strsql = Strsql & " and 停止=false"
        If mc <> "" Then Strsql = Strsql & " and 活动名称='" & Replace(mc, "'", "''") & "'"
        ' A non-empty storename only switches this filter on; the text matched is
        ' OC_Curr_StoreName, and any 活动范围 containing 所有门店 also passes.
        If storename <> "" Then Strsql = Strsql & " and (活动范围 like '%所有门店%' or 活动范围 like '%" & Replace(OC_Curr_StoreName, "'", "''") & "%')"
        Strsql = Strsql & " order by 参加顺序,id"
        Try
            CNmain.RunSql(Strsql, rs)
            If Not rs.HasRows Then Return Nothing
            Do While rs.Read()
                THblz = HDtime_read(LSHD.MJZK, rs("活动名称"))
                ' Rows failing the time check are skipped before ret_num moves, and the array
                ' grows by one per kept row, so ret_num is always its upper bound and there are no
                ' gaps.
                If Not check_now_flag_CHECK(check_now_flag, THblz) Then Continue Do
                ret_num += 1
                ReDim Preserve ret_HD_MJZK(ret_num)

                ret_HD_MJZK(ret_num).hdtime = THblz
                ret_HD_MJZK(ret_num).mc = rs("活动名称")
                ret_HD_MJZK(ret_num).bz = rs("活动详情")
                ret_HD_MJZK(ret_num).hdtime = HDtime_read(LSHD.MJZK, ret_HD_MJZK(ret_num).mc)
                ret_HD_MJZK(ret_num).HdStoreName = rs("活动范围")
                ret_HD_MJZK(ret_num).HDYQ = rs("活动要求")
                ret_HD_MJZK(ret_num).SaleJe = rs("满足金额")
                ret_HD_MJZK(ret_num).HDZK = rs("活动折扣")
                ret_HD_MJZK(ret_num).Stop_flag = OC_DbFiledVal_Ret_IntegetVal(rs("停止"))

            Loop
            Return ret_HD_MJZK

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then rs.Close()
        End Try

        Return Nothing
    End Function
    ''' <summary>
    ''' Writes a 满减折扣 promotion through HD_add, with the product, gift and category fields this type
    ''' does not use set to empty or 0, and ls_hd_Kbxs_table passed without any field set. The
    ''' result is HD_add's; an exception shows a message and returns False.
    ''' </summary>
    Public Function HD_MJZK_Add(ByVal HD_MJZK As _HD_MJZK) As Boolean
        Dim LS_HD_Table As _LS_HD_Table
        Dim ls_hd_Kbxs_table As _LS_HD_KBXS_Table
        Try
            LS_HD_Table.HDType = LSHD.MJZK
            LS_HD_Table.mc = HD_MJZK.mc
            LS_HD_Table.bz = HD_MJZK.bz
            LS_HD_Table.hdtime = HD_MJZK.hdtime
            LS_HD_Table.HdStoreName = HD_MJZK.HdStoreName
            LS_HD_Table.HDYQ = HD_MJZK.HDYQ
            LS_HD_Table.SaleJe = HD_MJZK.SaleJe

            LS_HD_Table.Salespbh = ""
            LS_HD_Table.Salespsl = 0

            LS_HD_Table.HdJe = 0
            LS_HD_Table.Hdzk = HD_MJZK.HDZK
            LS_HD_Table.HDspbh = ""
            LS_HD_Table.HDspsl = 0
            LS_HD_Table.Splb = ""
            LS_HD_Table.Stop_flag = HD_MJZK.Stop_flag
            HD_MJZK_Add = HD_add(LS_HD_Table, ls_hd_Kbxs_table)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" & vbCrLf & ex.Message)
            Return False
        Finally

        End Try
    End Function


#End Region

#Region "购商品赠商品"
    ''' <summary>
    ''' Works like HD_MJZK_Read_ALL plus a product filter: spbh_sql is a ready list of quoted codes,
    ''' as creat_qtdgv builds in qtdgv_bk_sql, placed unchanged inside IN (...).
    ''' </summary>
    Public Function HD_GSPZSP_Read_ALL(ByVal mc As String, ByVal storename As String, ByVal spbh_sql As String, ByVal check_now_flag As Boolean, ByVal Disp_stop_HD As Boolean) As _HD_GSPZSP()
        Dim ret_HD_GSPZSP() As _HD_GSPZSP = Nothing, ret_num As Integer = -1, rs As OleDbDataReader = Nothing
        Dim THblz As _HD_time
        Strsql = "select * from 零售活动 where 活动类型='" & LSHD.GSPZSP & "' "
        If Not Disp_stop_HD Then Strsql = Strsql & " and 停止=false"
        If mc <> "" Then Strsql = Strsql & " and 活动名称='" & Replace(mc, "'", "''") & "'"
        If storename <> "" Then Strsql = Strsql & " and (活动范围 like '%所有门店%' or 活动范围 like '%" & Replace(OC_Curr_StoreName, "'", "''") & "%')"
        ' Both conditions are joined by and, so a promotion is returned only when its required
        ' product and its gift product both appear in the list; an empty spbh_sql drops the
        ' product filter entirely.
        If spbh_sql <> "" Then Strsql = Strsql & " and 满足商品编号 in (" & spbh_sql & ")"
        If spbh_sql <> "" Then Strsql = Strsql & " and 活动商品编号 in (" & spbh_sql & ")"
        Strsql = Strsql & " order by 参加顺序,id"
        Try
            CNmain.RunSql(Strsql, rs)
            If Not rs.HasRows Then Return Nothing
            Do While rs.Read()
                THblz = HDtime_read(LSHD.GSPZSP, rs("活动名称"))
                If Not check_now_flag_CHECK(check_now_flag, THblz) Then Continue Do
                ret_num += 1
                ReDim Preserve ret_HD_GSPZSP(ret_num)

                ret_HD_GSPZSP(ret_num).mc = rs("活动名称")
                ret_HD_GSPZSP(ret_num).bz = rs("活动详情")
                ret_HD_GSPZSP(ret_num).hdtime = HDtime_read(LSHD.GSPZSP, ret_HD_GSPZSP(ret_num).mc)
                ret_HD_GSPZSP(ret_num).HdStoreName = rs("活动范围")
                ret_HD_GSPZSP(ret_num).HDYQ = rs("活动要求")
                ret_HD_GSPZSP(ret_num).SaleSPbh = rs("满足商品编号")
                ret_HD_GSPZSP(ret_num).SaleSPsl = rs("满足数量")
                ret_HD_GSPZSP(ret_num).HDspbh = rs("活动商品编号")
                ret_HD_GSPZSP(ret_num).HDspsl = rs("活动数量")
                ' For this type the 满足金额 column holds OnlyHY_Flagaa; HD_GSPZSP_Add writes it back
                ' to the same column through SaleJe, so reading and adding stay a matching pair.
                ret_HD_GSPZSP(ret_num).OnlyHY_Flagaa = rs("满足金额")
                ret_HD_GSPZSP(ret_num).Stop_flag = OC_DbFiledVal_Ret_IntegetVal(rs("停止"))
            Loop
            Return ret_HD_GSPZSP

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then rs.Close()
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same mapping as HD_MJZK_Add for the 购商品赠商品 fields, with HdJe and Hdzk set to 0.
    ''' </summary>
    Public Function HD_GSPZSP_Add(ByVal HD_GSPZSP As _HD_GSPZSP) As Boolean
        Dim LS_HD_Table As _LS_HD_Table
        Dim ls_hd_Kbxs_table As _LS_HD_KBXS_Table
        Try
            LS_HD_Table.HDType = LSHD.GSPZSP
            LS_HD_Table.mc = HD_GSPZSP.mc
            LS_HD_Table.bz = HD_GSPZSP.bz
            LS_HD_Table.hdtime = HD_GSPZSP.hdtime
            LS_HD_Table.HdStoreName = HD_GSPZSP.HdStoreName
            LS_HD_Table.HDYQ = HD_GSPZSP.HDYQ
            LS_HD_Table.Salespbh = HD_GSPZSP.SaleSPbh
            LS_HD_Table.Salespsl = HD_GSPZSP.SaleSPsl
            LS_HD_Table.HdJe = 0
            LS_HD_Table.Hdzk = 0
            LS_HD_Table.HDspbh = HD_GSPZSP.HDspbh
            LS_HD_Table.HDspsl = HD_GSPZSP.HDspsl
            LS_HD_Table.Splb = ""
            LS_HD_Table.SaleJe = HD_GSPZSP.OnlyHY_Flagaa
            LS_HD_Table.Stop_flag = HD_GSPZSP.Stop_flag
            HD_GSPZSP_Add = HD_add(LS_HD_Table, ls_hd_Kbxs_table)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" & vbCrLf & ex.Message)
            Return False
        Finally

        End Try
    End Function


#End Region

#Region "满减金额"
    ''' <summary>
    ''' Finds the first 满减金额 promotion the current grid qualifies for and returns True, with its
    ''' name in ret_hdmc and its reduction in ret_decje. Otherwise both stay empty and 0 and False
    ''' is returned, including when TH_Flag is set or anything throws.
    ''' </summary>
    Public Function Check_MjHD(ByRef Fqt As frmqt, ByRef ret_hdmc As String, ByRef ret_decje As Decimal) As Boolean
        Dim rs As OleDbDataReader = Nothing

        Check_MjHD = False

        Try
            ret_hdmc = ""
            ret_decje = 0.0
            If Fqt.TH_Flag Then Return False

            Dim have_only_hy_flag_hd As Boolean = False
            Dim have_nom_hd As Boolean = False

            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.MJJE & "'  "


            Strsql = Strsql & " and 停止=false"
            Strsql = Strsql & " and (活动范围 like '%所有门店%' or 活动范围 like '%" & Replace(OC_Curr_StoreName, "'", "''") & "%')"
            ' The order decides the winner: the loop returns on the first promotion that passes,
            ' so the one with the largest 活动金额, then 满足数量, is tried first.
            Strsql = Strsql & " order by 活动金额 desc,满足数量 desc"

            CNmain.RunSql(Strsql, rs)
            If Not rs.HasRows Then Return False
            Do While rs.Read()
                Dim THhdjebk() As _HD_MJJE = Nothing
                THhdjebk = HD_MJJE_Read_ALL(rs("活动名称"), OC_Curr_StoreName, True, False)
                ' Nothing when the promotion is outside its time: the next one is tried.
                If IsNothing(THhdjebk) Then Continue Do
                ' OnlyHY_Flag 1 needs text in lbhykh and 2 needs it empty; any other value puts no
                ' condition on it.
                If THhdjebk(0).OnlyHY_Flag = 1 And Fqt.lbhykh.Text = "" Then Continue Do
                If THhdjebk(0).OnlyHY_Flag = 2 And Fqt.lbhykh.Text <> "" Then Continue Do
                ' HDYQ 2 rules the promotion out once any grid line already carries a 活动名称.
                If THhdjebk(0).HDYQ = 2 Then If check_Have_hd_flag(Fqt) = True Then Continue Do

                Dim retnum As Integer
                Dim Splb_je As Decimal = Get_Qt_Dgv_Allow_Mj_je(Fqt, THhdjebk(0).Salesplb, THhdjebk(0).Salesp_fl_name)

                ' Only the grid lines in the promotion's categories count toward the threshold
                ' SaleJe.
                If Splb_je < THhdjebk(0).SaleJe Then Continue Do
                ret_hdmc = THhdjebk(0).mc
                If Not THhdjebk(0).Bs_Flag Then
                    ret_decje = THhdjebk(0).DecJe
                Else
                    ' With Bs_Flag the reduction repeats for each whole SaleJe reached: SaleJe
                    ' 100, DecJe 10 and 250 of eligible amount give Int(2.5) = 2, so 20 off.
                    ' Without it the reduction is DecJe once.
                    retnum = Int(Splb_je / THhdjebk(0).SaleJe)
                    ret_decje = THhdjebk(0).DecJe * retnum
                End If
                Return True
            Loop
            Return False
        Catch ex As Exception
            Return False
        Finally
            If Not IsNothing(rs) Then rs.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns True as soon as one grid row has a non-empty 活动名称, and False for a grid with none.
    ''' </summary>
    Private Function check_Have_hd_flag(ByRef Fqt As frmqt)
        Dim THsalspname As String
        For Each TRdgvr As DataGridViewRow In Fqt.DGV.Rows
            THsalspname = TRdgvr.Cells("活动名称").Value.ToString
            If Not THsalspname = "" Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Sums 金额 over grid lines whose category passes Check_Splb against Hdsplb, taken from 类别 when
    ''' salesp_lb_name is 0 and from 其它属性1 otherwise; lines with zero or negative 金额 are included.
    ''' On error a message is shown and 0 is returned, which no positive threshold reaches.
    ''' </summary>
    Public Function Get_Qt_Dgv_Allow_Mj_je(ByRef Fqt As frmqt, ByVal Hdsplb As String, ByVal salesp_lb_name As Long) As Decimal
        Try
            Dim ret_Salespzlnum As Decimal = 0.0
            For Each TRdgvr As DataGridViewRow In Fqt.DGV.Rows
                Dim Salespinfo As String = ""
                If salesp_lb_name = 0 Then
                    Salespinfo = TRdgvr.Cells("类别").Value.ToString
                Else
                    Salespinfo = TRdgvr.Cells("其它属性1").Value.ToString
                End If
                If Check_Splb(Hdsplb, Salespinfo) Then
                    ret_Salespzlnum += TRdgvr.Cells("金额").Value
                End If
            Next
            Return ret_Salespzlnum
        Catch ex As Exception
            MessageBox.Show("检查可以适用于满减的结算金额失败！" & vbCrLf & ex.Message)
            Return 0.0

        End Try
    End Function
    ''' <summary>
    ''' Spreads the 满减 reduction Decje of promotion Hdmc over the 交易折扣 (折扣) of the lines it
    ''' counts with a positive 金额 (a gift line stays at 0), in proportion to their 金额, so that the lines
    ''' and totals saved come to what is paid: 满30减5 on lines of 30 and 20 takes 3 and 2 off
    ''' (折扣 × 0.9). What rounding leaves goes on the last of them.
    ''' </summary>
    Public Sub Set_MjHD_Dgv_Zk(ByRef Fqt As frmqt, ByVal Hdmc As String, ByVal Decje As Decimal)
        ' When the reader returns Nothing, as for a promotion outside its time, the grid is left
        ' unchanged.
        Dim Hd() As _HD_MJJE = HD_MJJE_Read_ALL(Hdmc, OC_Curr_StoreName, True, False)
        If IsNothing(Hd) Then Exit Sub
        Dim Splb_je As Decimal = Get_Qt_Dgv_Allow_Mj_je(Fqt, Hd(0).Salesplb, Hd(0).Salesp_fl_name)
        ' This check also guards the division by Splb_je below.
        If Splb_je = 0 Then Exit Sub
        ' The column choice mirrors Get_Qt_Dgv_Allow_Mj_je, so the lines reduced are the ones its
        ' total counted, less those with 金额 of 0 or below.
        Dim Col As String = IIf(Hd(0).Salesp_fl_name = 0, "类别", "其它属性1")
        Dim Rows As List(Of DataGridViewRow) = Fqt.DGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) CDec(r.Cells("金额").Value) > 0 AndAlso Check_Splb(Hd(0).Salesplb, r.Cells(Col).Value.ToString)).ToList
        ' Rest is the part of Decje not yet taken off. The last line takes all of it, so the line
        ' reductions add up to Decje exactly whatever je_to_zero does to the others.
        Dim Rest As Decimal = Decje
        For Each dr As DataGridViewRow In Rows
            Dim Je_Old As Decimal = CDec(dr.Cells("金额").Value)
            Dim Je_New As Decimal = If(dr Is Rows.Last, Je_Old - Rest, MyDJ.Mdl_金额_收款单_付款单.je_to_zero(Je_Old * (1 - Decje / Splb_je)))
            Rest -= Je_Old - Je_New
            ' 折扣 is scaled by the same ratio as 金额 and read before 金额 is overwritten; rows with 金额
            ' of 0 were filtered out, so Je_Old is never 0 here.
            dr.Cells("折扣").Value = CDec(dr.Cells("折扣").Value) * Je_New / Je_Old
            dr.Cells("金额").Value = Je_New
            ' JE_Row_Chg runs after both cells hold their new values and gets the row's 数量 and the
            ' 金额 it had before.
            Fqt.JE_Row_Chg(MyVal.Con_Row_Proc_Mode.ChgRow, dr, CDec(dr.Cells("数量").Value), Je_Old)
        Next
    End Sub
    ''' <summary>
    ''' Counts grid lines in the Hdsplb categories, always judged by 类别, that have a positive 金额.
    ''' The Decimal total is returned as Integer, and 0 is returned on error after a message.
    ''' </summary>
    Public Function Get_Qt_Dgv_Allow_Mj_spzl(ByRef Fqt As frmqt, ByVal Hdsplb As String) As Integer
        Dim Salespinfo As String = ""
        Try
            Dim ret_Salespzlnum As Decimal = 0.0
            For Each TRdgvr As DataGridViewRow In Fqt.DGV.Rows
                Salespinfo = TRdgvr.Cells("类别").Value.ToString
                If Check_Splb(Hdsplb, Salespinfo) Then
                    If TRdgvr.Cells("金额").Value > 0 Then
                        ret_Salespzlnum += 1
                    End If
                End If
            Next
            Return ret_Salespzlnum
        Catch ex As Exception
            MessageBox.Show("检查可以适用于满减的商品表格行数失败！" & vbCrLf & ex.Message)
            Return 0
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Rebuilds the module-level snapshot of the grid. qtdgv_bk holds each 商品编号 once with its 数量
    ''' summed over all lines, qtdgv_hdtype holds each distinct non-empty 活动类型, and qtdgv_bk_sql
    ''' lists the codes quoted for an IN clause; a count of -1 marks an empty array.
    ''' </summary>
    Private Sub creat_qtdgv(ByVal Fqt As frmqt)
        Dim Qtspbh As String, Qtsl As Long, Qthdmc As String, Qthdtype As String

        ' Erase and the -1 counters clear the previous snapshot, so nothing from an earlier call
        ' carries over.
        Erase qtdgv_bk
        qtdgv_bknum = -1
        qtdgv_bk_sql = ""

        Erase qtdgv_hdtype
        qtdgv_hdtype_num = -1
        For Each Qtqt_rowi As DataGridViewRow In Fqt.DGV.Rows

            Qtspbh = Qtqt_rowi.Cells("商品编号").Value
            Qtsl = Qtqt_rowi.Cells("数量").Value
            Qthdmc = Qtqt_rowi.Cells("活动名称").Value.ToString
            Qthdtype = Qtqt_rowi.Cells("活动类型").Value.ToString

            If qtdgv_bknum = -1 Then
                qtdgv_bknum += 1
                ReDim Preserve qtdgv_bk(qtdgv_bknum)
                qtdgv_bk(qtdgv_bknum).spbh = Qtspbh
                qtdgv_bk(qtdgv_bknum).sl = Qtsl
            Else
                Dim have_samp As Boolean = False
                For bkii = 0 To qtdgv_bknum
                    ' Under Option Compare Text this match ignores case, so codes that differ only
                    ' in letter case merge into one entry.
                    If qtdgv_bk(bkii).spbh = Qtspbh Then
                        have_samp = True
                        qtdgv_bk(bkii).sl += Qtsl
                    End If
                Next
                If Not have_samp Then
                    qtdgv_bknum += 1
                    ReDim Preserve qtdgv_bk(qtdgv_bknum)
                    qtdgv_bk(qtdgv_bknum).spbh = Qtspbh
                    qtdgv_bk(qtdgv_bknum).sl = Qtsl
                End If
            End If
            If Not Qthdtype = "" Then
                If Not Check_arr_samp_strval(qtdgv_hdtype, Qthdtype) Then
                    qtdgv_hdtype_num += 1
                    ReDim Preserve qtdgv_hdtype(qtdgv_hdtype_num)
                    qtdgv_hdtype(qtdgv_hdtype_num) = Qthdtype
                End If
            End If

        Next
        qtdgv_bk_sql = ""
        If qtdgv_bknum > -1 Then
            For bkii = 0 To qtdgv_bknum
                ' Example: lines A×2, B×1 and A×3 give qtdgv_bk [A:5, B:1] and, once the trailing
                ' comma is trimmed, 'A','B'; single quotes in a code are doubled. An empty grid
                ' leaves the string empty, which turns the product filter off in the readers.
                qtdgv_bk_sql = qtdgv_bk_sql & "'" & Replace(qtdgv_bk(bkii).spbh, "'", "''") & "',"
            Next
            qtdgv_bk_sql = qtdgv_bk_sql.Trim(","c)
            qtdgv_bk_sql = qtdgv_bk_sql
        End If

    End Sub

    ''' <summary>
    ''' Decides from the grid snapshot whether a promotion may still apply. HDYQ 1 refuses when the
    ''' grid already has a line of the same 活动类型, 2 refuses when it has a line of any type, and 3 or
    ''' any other value allows it. It reads qtdgv_hdtype, so creat_qtdgv must have run first.
    ''' </summary>
    Private Function check_hdtype_samp(ByVal hdtype As String, ByVal hdyq As Integer) As Boolean
        Dim check_hdtype_samp_flag As Boolean = Check_arr_samp_strval(qtdgv_hdtype, hdtype)
        Dim check_hd_addup As Boolean = IIf(qtdgv_hdtype_num = -1, False, True)
        Select Case hdyq
            Case 1
                If check_hdtype_samp_flag Then Return False
            Case 2
                If check_hd_addup Then Return False
            Case 3
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Refreshes the snapshot, reads the active, in-time promotions of HdType that match the
    ''' current store and the products in the grid, and runs the type's own check on each one that
    ''' check_hdtype_samp lets through. Returns True when at least one of them returns True. The
    ''' snapshot is taken once, so all promotions in one call are judged against the grid as it was
    ''' on entry; an unknown type, no promotions or an error give False.
    ''' </summary>
    Private Function CheckHD_ZB(ByRef Fqt As frmqt, ByVal HdType As String) As Boolean
        Dim rs As OleDbDataReader = Nothing

        CheckHD_ZB = False

        Try
            creat_qtdgv(Fqt)
            Dim thHdKbxs() As _HD_KBXS = Nothing
            Dim HD_DPZK() As _HD_DPZK = Nothing
            Dim THhd_GSPZSP() As _HD_GSPZSP = Nothing
            Dim THhd_RXSPZH() As _HD_RXSPZH = Nothing
            Select Case HdType
                Case LSHD.KBXS
                    thHdKbxs = HD_KBXS_Read_ALL("", OC_Curr_StoreName, qtdgv_bk_sql, True, False)
                    If IsNothing(thHdKbxs) Then Return False
                    For ii = 0 To thHdKbxs.GetUpperBound(0)
                        If Not check_hdtype_samp(HdType, thHdKbxs(ii).HDYQ) Then Continue For
                        If CheckHD_KBXS(Fqt, thHdKbxs(ii)) = True Then CheckHD_ZB = True
                    Next
                Case LSHD.DPZK
                    HD_DPZK = HD_DPZK_Read_ALL("", OC_Curr_StoreName, qtdgv_bk_sql, True, False, True)
                    If IsNothing(HD_DPZK) Then Return False
                    For ii = 0 To HD_DPZK.GetUpperBound(0)
                        If Not check_hdtype_samp(HdType, HD_DPZK(ii).HDYQ) Then Continue For
                        If CheckHD_DPZK(Fqt, HD_DPZK(ii)) = True Then CheckHD_ZB = True
                    Next
                Case LSHD.GSPZSP
                    THhd_GSPZSP = HD_GSPZSP_Read_ALL("", OC_Curr_StoreName, qtdgv_bk_sql, True, False)
                    If IsNothing(THhd_GSPZSP) Then Return False
                    For ii = 0 To THhd_GSPZSP.GetUpperBound(0)
                        If Not check_hdtype_samp(HdType, THhd_GSPZSP(ii).HDYQ) Then Continue For
                        If CheckHD_GspZsp(Fqt, THhd_GSPZSP(ii)) = True Then CheckHD_ZB = True
                    Next
                Case LSHD.RXSPZH
                    THhd_RXSPZH = HD_RXSPZH_Read_ALL("", OC_Curr_StoreName, qtdgv_bk_sql, True, False)
                    If IsNothing(THhd_RXSPZH) Then Return False
                    For ii = 0 To THhd_RXSPZH.GetUpperBound(0)
                        If Not check_hdtype_samp(HdType, THhd_RXSPZH(ii).HDYQ) Then Continue For
                        If CheckHD_RXSPZH(Fqt, THhd_RXSPZH(ii)) = True Then CheckHD_ZB = True
                    Next

            End Select
            Return CheckHD_ZB
        Catch ex As Exception
            Return False
        Finally
            If Not IsNothing(rs) Then rs.Close()
        End Try


    End Function
    ''' <summary>
    ''' An empty HDBH runs the automatic pass over all promotion types; any other value goes to
    ''' CheckHD_Fqt_HD_GDZHXS.
    ''' </summary>
    Public Function Check_HD(ByRef Fqt As frmqt, ByVal HDBH As String) As Boolean
        Select Case HDBH
            Case ""
                Dim rs As OleDbDataReader = Nothing
                Try
                    Strsql = "select 活动类型 from 零售活动 where 停止=false"
                    CNmain.RunSql(Strsql, rs)
                    ' With no active 零售活动 row the pass is skipped. An error in this query is
                    ' swallowed, and the pass runs anyway.
                    If Not rs.HasRows Then Return False
                Catch ex As Exception
                Finally
                    If Not IsNothing(rs) Then rs.Close()
                End Try
                Dim retflag As Boolean = False
                ' Each time a type applies something the pass restarts from DPZK, so earlier types
                ' get another chance on the changed grid. Only a round in which every type tried
                ' returns False ends it, and KBXS takes part only when LOA_int_lshd_kbxs_autofill
                ' is 0.
                Do

                    retflag = CheckHD_ZB(Fqt, LSHD.DPZK)
                    If retflag = True Then Continue Do
                    If LOA_int_lshd_kbxs_autofill = 0 Then
                        retflag = CheckHD_ZB(Fqt, LSHD.KBXS)
                        If retflag = True Then Continue Do
                    End If

                    retflag = CheckHD_ZB(Fqt, LSHD.GSPZSP)
                    If retflag = True Then Continue Do

                    retflag = CheckHD_ZB(Fqt, LSHD.RXSPZH)
                    If retflag = True Then Continue Do

                    Exit Do
                Loop
                ' After the pass, 序号 is rewritten from 1 to n in grid order, and True is returned
                ' whether or not anything was applied.
                For i = 0 To Fqt.DGV.Rows.Count - 1
                    Fqt.DGV.Rows(i).Cells("序号").Value = i + 1
                Next
                Return True
            Case Else
                Return CheckHD_Fqt_HD_GDZHXS(Fqt, HDBH)
        End Select
    End Function

End Module
End Namespace

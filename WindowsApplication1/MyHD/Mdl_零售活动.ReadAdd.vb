' Loads and saves retail promotions of several kinds, using the 零售活动 header table and the
' 零售活动_捆绑销售 detail table. Each reader builds one query on the header table and walks its rows in
' 参加顺序, then id, order. It drops any row whose schedule from HDtime_read fails
' check_now_flag_CHECK, and for each kept row runs a second query for that promotion's product
' rows. Each Add function flattens its typed promotion into a shared _LS_HD_Table header and an
' _LS_HD_KBXS_Table detail, then passes both to HD_add. Option Compare Text makes the string
' comparisons below, including the time-of-day checks, compare as text without case sensitivity.
' Failures show a message box and return Nothing or False.
Option Compare Text

Imports WindowsApplication1.MyProg

Namespace MyHD
Partial Module Mdl_零售活动

    ''' <summary>
    ''' Returns the RXSPZH promotions that pass the filters. An empty mc means all names, and
    ''' Disp_stop_HD False hides stopped ones. A non-empty storename limits the result to scopes
    ''' that contain 所有门店 or the name in OC_Curr_StoreName. Returns Nothing when no header row
    ''' matches, on any error, or when no kept promotion has a detail row.
    ''' </summary>
    Public Function HD_RXSPZH_Read_ALL(ByVal mc As String, ByVal storename As String, ByVal spbh_sql As String, ByVal check_now_flag As Boolean, ByVal Disp_stop_HD As Boolean) As _HD_RXSPZH()
        Dim HD_array() As _HD_RXSPZH = Nothing
        Dim k_hd As Integer = -1

        Dim mydr As OleDb.OleDbDataReader = Nothing
        Dim mydr1 As OleDb.OleDbDataReader = Nothing

        Dim sign_flag = False

        Dim HDtime_ As _HD_time
        Try
            '总表
            Strsql = "select * from 零售活动 where 活动类型='" + LSHD.RXSPZH + "' "
            ' Single quotes are doubled so a name containing one stays inside the SQL literal.
            If mc <> "" Then Strsql = Strsql + " and 活动名称='" + Replace(mc, "'", "''") + "'"
            If Disp_stop_HD = False Then Strsql += " and 停止=false"
            If storename <> "" Then
                Strsql = Strsql + " and (活动范围 like '%所有门店%' or 活动范围 like '%" + Replace(OC_Curr_StoreName, "'", "''") + "%')"
            End If
            Strsql += " order by 参加顺序,id"

            ' Strsql is not local, so each query overwrites the shared text, and the detail query
            ' below replaces it again for every header row.
            CNmain.RunSql(Strsql, mydr)
            ' Returning here still runs the Finally block, which closes the reader.
            If mydr.HasRows = False Then Return Nothing
            While mydr.Read
                HDtime_ = HDtime_read(LSHD.RXSPZH, mydr.Item("活动名称"))
                ' With check_now_flag False every row passes; otherwise only promotions whose
                ' schedule covers this moment are kept.
                If check_now_flag_CHECK(check_now_flag, HDtime_) = False Then Continue While

                k_hd += 1

                ' The array grows by one element per kept row, so k_hd is always its upper bound.
                ReDim Preserve HD_array(k_hd)
                HD_array(k_hd).hdtime = HDtime_

                HD_array(k_hd).mc = mydr.Item("活动名称")
                HD_array(k_hd).bz = mydr.Item("活动详情")
                HD_array(k_hd).hdtime = HDtime_read(LSHD.RXSPZH, HD_array(k_hd).mc)

                HD_array(k_hd).HdStoreName = mydr.Item("活动范围")

                HD_array(k_hd).HDYQ = mydr.Item("活动要求")
                HD_array(k_hd).HDsl = mydr.Item("满足数量")
                HD_array(k_hd).HDdj = mydr.Item("活动金额")
                HD_array(k_hd).HDZK = mydr.Item("活动折扣")


                HD_array(k_hd).HDspzl = mydr.Item("活动数量")
                HD_array(k_hd).HD_zslowdjsp = mydr.Item("商品类别")

                '只会惠员
                HD_array(k_hd).OnlyHY_Flagaa = CType(mydr.Item("满足金额"), Integer)
                ' 停止 goes through an integer helper before CBool, so any nonzero result reads as
                ' stopped.
                HD_array(k_hd).Stop_flag = CBool(OC_DbFiledVal_Ret_IntegetVal(mydr.Item("停止")))

                '从明细表中把商品读出来
                Strsql = "select * from 零售活动_捆绑销售 where 活动名称='" & Replace(CStr(mydr.Item("活动名称")), "'", "''") & "' "
                ' The previous promotion's detail reader is closed before the variable is filled
                ' again, leaving only the last one for the Finally block.
                If Not IsNothing(mydr1) Then mydr1.Close()

                CNmain.RunSql(Strsql, mydr1)
                ' A promotion with no detail rows keeps HDspbh as Nothing and does not set
                ' sign_flag.
                If mydr1.HasRows = False Then
                    HD_array(k_hd).HDspbh = Nothing
                Else
                    '从明细表中把商品读出来

                    Dim k_v As Integer = -1
                    While mydr1.Read
                        sign_flag = True
                        k_v += 1
                        ' Each detail row extends HDspbh by one, so a promotion with three rows
                        ' ends with indexes 0 to 2.
                        ReDim Preserve HD_array(k_hd).HDspbh(k_v)
                        HD_array(k_hd).HDspbh(k_v) = mydr1("活动商品编号")
                    End While
                End If

            End While
            ' sign_flag is set only while reading detail rows, so if every kept promotion lacks
            ' products the whole result is Nothing even though headers matched.
            If sign_flag = False Then HD_array = Nothing
            Return HD_array
        Catch ex As Exception
            MessageBox.Show("读取活动失败！" + vbCrLf + ex.Message)
            Return Nothing
        Finally
            If IsNothing(mydr) = False Then mydr.Close()
            If IsNothing(mydr1) = False Then mydr1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Decides whether a schedule is active now. Returns True when check_now_flag is False or when
    ''' hdzxtype matches none of the cases, and False when the schedule is missing. Each case checks
    ''' a date range first and then, where it has one, a daily time window.
    ''' </summary>
    Private Function check_now_flag_CHECK(check_now_flag As Boolean, hdtime As _HD_time) As Boolean
        If check_now_flag = True Then
            If IsNothing(hdtime) Then Return False

            '检测现在时间是否符合活动时间 
            Dim timenow As String = Now.ToString(OC_format_Time)
            Dim mtsj_start As String
            Dim mtsj_end As String
            ' Taking yesterday's weekday counted from Sunday yields today's weekday counted from
            ' Monday. On a Monday, yesterday is Sunday, giving 1; on a Sunday it gives 7.
            Dim weekofday As Integer = Weekday(Now.AddDays(-1), FirstDayOfWeek.Sunday)

            mtsj_start = ""
            mtsj_end = ""

            Select Case hdtime.hdzxtype
                Case HD_time_type.sjfw
                    ' This kind compares full date-times only and has no separate daily window.
                    If hdtime.sjfw_sj_start > Now Or hdtime.sjfw_sj_end < Now Then Return False

                Case HD_time_type.day
                    If hdtime.day_cxrq_start > Now Or hdtime.day_cxrq_end < Now Then Return False

                    mtsj_start = hdtime.day_mtsj_start.ToString(OC_format_Time)
                    mtsj_end = hdtime.day_mtsj_end.ToString(OC_format_Time)
                    ' Both sides are formatted with OC_format_Time and compared as text, and equal
                    ' values pass, so both ends of the window are inclusive.
                    If mtsj_start > timenow Or mtsj_end < timenow Then Return False

                Case HD_time_type.week
                    If hdtime.week_cxrq_start > Now Or hdtime.week_cxrq_end < Now Then Return False

                    ' week_num is searched as text for the day digit, so a week_num holding "135"
                    ' admits Monday, Wednesday and Friday under the numbering above.
                    If hdtime.week_num.IndexOf(weekofday.ToString) < 0 Then Return False

                    mtsj_start = hdtime.week_mtsj_start.ToString(OC_format_Time)
                    mtsj_end = hdtime.week_mtsj_end.ToString(OC_format_Time)
                    If mtsj_start > timenow Or mtsj_end < timenow Then Return False

                Case HD_time_type.month
                    Dim mydt As DateTime

                    mydt = hdtime.month_cxrq_end
                    ' This widens the end to the last day of its month. For example, an end of 31
                    ' January moves to 1 January, plus one month is 1 February, and minus one day is 31 January.
                    mydt = mydt.AddDays(1 - mydt.Day).AddMonths(1).AddDays(-1)
                    ' The end is set to 23:59:59 on that last day so the whole final day counts.
                    mydt = CDate(mydt.ToString(OC_format_Date) + " 23:59:59")
                    Dim mydt1 As DateTime
                    ' The start is pulled back to the first of its month at 00:00:01, so a start
                    ' of 15 March becomes 1 March 00:00:01.
                    mydt1 = CDate(hdtime.month_cxrq_start.ToString(OC_format_yyyy_MM) + "-01 00:00:01")

                    If mydt1 > Now Or mydt < Now Then Return False
                    ' Within the month range, the day of the month must also lie between
                    ' month_zxrq_start and month_zxrq_end. With 5 to 10, the 11th is rejected.
                    If hdtime.month_zxrq_start > Now.Day Or hdtime.month_zxrq_end < Now.Day Then Return False

                    mtsj_start = hdtime.month_mtsj_start.ToString(OC_format_Time)
                    mtsj_end = hdtime.month_mtsj_end.ToString(OC_format_Time)
                    If mtsj_start > timenow Or mtsj_end < timenow Then Return False
            End Select
        End If
        ' Reached when check_now_flag is False or no case above rejected the schedule.
        Return True
    End Function

    ''' <summary>
    ''' Reads DPZK promotions with the same filters as HD_RXSPZH_Read_ALL, plus two more. A
    ''' non-empty spbh_sql keeps only promotions that have a detail row whose product code is in it
    ''' or is empty. With Load_spmx_flag False, the detail query is skipped and only headers are
    ''' returned.
    ''' </summary>
    Public Function HD_DPZK_Read_ALL(ByVal mc As String, ByVal storename As String, ByVal spbh_sql As String, ByVal check_now_flag As Boolean, ByVal Disp_stop_HD As Boolean, ByVal Load_spmx_flag As Boolean) As _HD_DPZK()
        Dim HD_array() As _HD_DPZK = Nothing
        Dim k_hd As Integer = -1

        Dim mydr As OleDb.OleDbDataReader = Nothing
        Dim mydr1 As OleDb.OleDbDataReader = Nothing


        Dim sign_flag = False
        Dim HDname As String = ""

        Dim HDtime_ As _HD_time
        Try
            '总表
            Strsql = "select * from 零售活动 where 活动类型='" + LSHD.DPZK + "' "
            If Disp_stop_HD = False Then Strsql += " and 停止 =false"
            If mc <> "" Then Strsql = Strsql + " and 活动名称='" + Replace(mc, "'", "''") + "'"

            If storename <> "" Then
                Strsql = Strsql + " and (活动范围 like '%所有门店%' or 活动范围 like '%" + Replace(OC_Curr_StoreName, "'", "''") + "%')"
            End If

            If spbh_sql <> "" Then
                HDname = "select 活动名称 from 零售活动_捆绑销售  "
                ' spbh_sql is inserted as-is, so it must already be valid SQL for an IN list. Rows
                ' with an empty 活动商品编号 match whatever the list holds.
                HDname = HDname + " where (活动商品编号 in (" + spbh_sql + ") or 活动商品编号='')"
                Strsql = Strsql + " and 活动名称 in (" + HDname + ")"
            End If

            Strsql += " order by 参加顺序,id"
            CNmain.RunSql(Strsql, mydr)
            If mydr.HasRows = False Then
                Return Nothing
            End If

            While mydr.Read
                HDtime_ = HDtime_read(LSHD.DPZK, mydr.Item("活动名称"))
                If check_now_flag_CHECK(check_now_flag, HDtime_) = False Then Continue While

                k_hd += 1

                ReDim Preserve HD_array(k_hd)

                HD_array(k_hd).hdtime = HDtime_
                HD_array(k_hd).mc = mydr.Item("活动名称")
                HD_array(k_hd).bz = mydr.Item("活动详情")
                HD_array(k_hd).HdStoreName = mydr.Item("活动范围")

                HD_array(k_hd).HDYQ = mydr.Item("活动要求")
                HD_array(k_hd).HDspzl = mydr.Item("活动数量")

                HD_array(k_hd).OnlyHY_Flagaa = CType(mydr.Item("满足金额"), Integer)
                HD_array(k_hd).Stop_flag = CBool(OC_DbFiledVal_Ret_IntegetVal(mydr.Item("停止")))

                '从明细表中把商品读出来
                If Load_spmx_flag = False Then
                    ' Without detail loading, every kept header counts as found, so the result is
                    ' Nothing only when no header passes the schedule check.
                    sign_flag = True
                    Continue While
                End If

                Strsql = "select * from 零售活动_捆绑销售 where 活动名称='" & Replace(CStr(mydr.Item("活动名称")), "'", "''") & "' "
                If spbh_sql <> "" Then
                    ' The same product filter applies to the detail rows, so HDspbh holds only
                    ' matching codes plus any empty-code rows.
                    Strsql = Strsql + " and ( 活动商品编号 in (" + spbh_sql + ")  or 活动商品编号='' )"
                End If

                If Not IsNothing(mydr1) Then mydr1.Close()
                CNmain.RunSql(Strsql, mydr1)
                If mydr1.HasRows = False Then
                    HD_array(k_hd).HDspbh = Nothing
                    HD_array(k_hd).HDspzk = Nothing
                Else
                    '从明细表中把商品读出来

                    Dim k_v As Integer = -1

                    While mydr1.Read
                        sign_flag = True
                        k_v += 1
                        ' The four detail arrays grow together, so index k_v refers to the same
                        ' detail row in each.
                        ReDim Preserve HD_array(k_hd).HDspbh(k_v)

                        ReDim Preserve HD_array(k_hd).HDspdj(k_v)
                        ReDim Preserve HD_array(k_hd).HDspzk(k_v)
                        ReDim Preserve HD_array(k_hd).HDsplb(k_v)

                        HD_array(k_hd).HDspbh(k_v) = mydr1("活动商品编号")
                        HD_array(k_hd).HDspdj(k_v) = mydr1("活动单价")
                        HD_array(k_hd).HDspzk(k_v) = mydr1("活动折扣")
                        HD_array(k_hd).HDsplb(k_v) = OC_DbFiledVal_Ret_StrVal(mydr1.Item("类别"))
                    End While
                End If

            End While
            If sign_flag = False Then HD_array = Nothing
            Return HD_array
        Catch ex As Exception
            MessageBox.Show("读取活动失败！" + vbCrLf + ex.Message)
            Return Nothing
        Finally
            If IsNothing(mydr) = False Then mydr.Close()
            If IsNothing(mydr1) = False Then mydr1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Saves a KBXS promotion by mapping it onto the shared header and detail structures and
    ''' returning HD_add's result. The header's product and sale fields are blanked, HDhjje goes
    ''' into HdJe and HDhjsl into Hdzk.
    ''' </summary>
    Public Function HD_KBXS_Add(ByVal HD_KBXS As _HD_KBXS) As Boolean
        Dim HD_time As _LS_HD_Table

        Try
            HD_time.HDType = LSHD.KBXS
            HD_time.mc = HD_KBXS.mc
            HD_time.bz = HD_KBXS.bz
            HD_time.hdtime = HD_KBXS.hdtime
            HD_time.HdStoreName = HD_KBXS.HdStoreName

            HD_time.HDYQ = HD_KBXS.HDYQ
            HD_time.Salespbh = ""
            HD_time.Salespsl = 0
            HD_time.HdJe = HD_KBXS.HDhjje
            HD_time.Hdzk = HD_KBXS.HDhjsl
            HD_time.HDspbh = ""
            HD_time.HDspsl = 0
            HD_time.Splb = ""

            ' OnlyHY_Flagaa is carried in SaleJe as a Decimal. The readers above take it back from
            ' the 满足金额 column as an Integer.
            HD_time.SaleJe = CDec(HD_KBXS.OnlyHY_Flagaa)
            HD_time.Stop_flag = HD_KBXS.Stop_flag

            Dim mmm_ As _LS_HD_KBXS_Table
            ' Without products, mmm_ is reset to its default, so HD_add receives a detail with no
            ' name and no arrays.
            If IsNothing(HD_KBXS.HDspbh) Then
                mmm_ = Nothing
            Else
                mmm_.mc = HD_time.mc
                ' Every detail array is sized from HDspbh, so HDspsl, HDspdj and HDspzk must have
                ' at least as many elements. A shorter one throws inside the loop, which the Catch
                ' turns into a message and False.
                ReDim mmm_.HDspbh(HD_KBXS.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspsl(HD_KBXS.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspdj(HD_KBXS.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspzk(HD_KBXS.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDsplb(HD_KBXS.HDspbh.GetUpperBound(0))

                For i = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                    mmm_.HDspbh(i) = HD_KBXS.HDspbh(i)
                    mmm_.HDspsl(i) = HD_KBXS.HDspsl(i)
                    mmm_.HDspdj(i) = HD_KBXS.HDspdj(i)
                    mmm_.HDspzk(i) = HD_KBXS.HDspzk(i)
                    mmm_.HDsplb(i) = ""
                Next
            End If
            Return HD_add(HD_time, mmm_)

        Catch ex As Exception
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Follows the same mapping as HD_KBXS_Add for a GDZHXS promotion, except that BH serves as the
    ''' promotion name in both the header and the detail.
    ''' </summary>
    Public Function HD_GDZHXS_Add(ByVal HD_GDZHXS As _HD_GDZHXS) As Boolean
        Dim HD_time As _LS_HD_Table

        Try
            HD_time.HDType = LSHD.GDZHXS
            HD_time.mc = HD_GDZHXS.BH
            HD_time.bz = HD_GDZHXS.bz
            HD_time.hdtime = HD_GDZHXS.hdtime
            HD_time.HdStoreName = HD_GDZHXS.HdStoreName

            HD_time.HDYQ = HD_GDZHXS.HDYQ
            HD_time.Salespbh = ""
            HD_time.Salespsl = 0
            HD_time.HdJe = HD_GDZHXS.HDhjje
            HD_time.Hdzk = HD_GDZHXS.HDhjsl
            HD_time.HDspbh = ""
            HD_time.HDspsl = 0
            HD_time.Splb = ""

            HD_time.SaleJe = CDec(HD_GDZHXS.OnlyHY_Flagaa)
            HD_time.Stop_flag = HD_GDZHXS.Stop_flag

            Dim mmm_ As _LS_HD_KBXS_Table
            If IsNothing(HD_GDZHXS.HDspbh) Then
                mmm_ = Nothing
            Else
                mmm_.mc = HD_time.mc
                ReDim mmm_.HDspbh(HD_GDZHXS.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspsl(HD_GDZHXS.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspdj(HD_GDZHXS.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspzk(HD_GDZHXS.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDsplb(HD_GDZHXS.HDspbh.GetUpperBound(0))

                For i = 0 To HD_GDZHXS.HDspbh.GetUpperBound(0)
                    mmm_.HDspbh(i) = HD_GDZHXS.HDspbh(i)
                    mmm_.HDspsl(i) = HD_GDZHXS.HDspsl(i)
                    mmm_.HDspdj(i) = HD_GDZHXS.HDspdj(i)
                    mmm_.HDspzk(i) = HD_GDZHXS.HDspzk(i)
                    mmm_.HDsplb(i) = ""
                Next
            End If

            Return HD_add(HD_time, mmm_)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Saves an RXSPZH promotion. Unlike the other kinds, its count, amount, discount, total
    ''' quantity and category go into Salespsl, HdJe, Hdzk, HDspsl and Splb. HD_RXSPZH_Read_ALL
    ''' fills those same struct fields from 满足数量, 活动金额, 活动折扣, 活动数量 and 商品类别.
    ''' </summary>
    Public Function HD_RXSPZH_Add(ByVal HD_RXSPZH As _HD_RXSPZH) As Boolean
        '日期时间
        Dim HD_time As _LS_HD_Table

        Try
            HD_time.HDType = LSHD.RXSPZH
            HD_time.mc = HD_RXSPZH.mc
            HD_time.bz = HD_RXSPZH.bz
            HD_time.hdtime = HD_RXSPZH.hdtime
            HD_time.HdStoreName = HD_RXSPZH.HdStoreName

            HD_time.HDYQ = HD_RXSPZH.HDYQ
            HD_time.Salespbh = ""
            HD_time.Salespsl = HD_RXSPZH.HDsl
            HD_time.HdJe = HD_RXSPZH.HDdj
            HD_time.Hdzk = HD_RXSPZH.HDZK
            HD_time.HDspbh = ""
            HD_time.HDspsl = HD_RXSPZH.HDspzl
            HD_time.Splb = HD_RXSPZH.HD_zslowdjsp

            HD_time.SaleJe = CDec(HD_RXSPZH.OnlyHY_Flagaa)
            HD_time.Stop_flag = HD_RXSPZH.Stop_flag

            Dim mmm_ As _LS_HD_KBXS_Table
            If IsNothing(HD_RXSPZH.HDspbh) Then
                mmm_ = Nothing
            Else
                mmm_.mc = HD_time.mc
                ReDim mmm_.HDspbh(HD_RXSPZH.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspsl(HD_RXSPZH.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspdj(HD_RXSPZH.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspzk(HD_RXSPZH.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDsplb(HD_RXSPZH.HDspbh.GetUpperBound(0))

                For i = 0 To HD_RXSPZH.HDspbh.GetUpperBound(0)
                    mmm_.HDspbh(i) = HD_RXSPZH.HDspbh(i)
                    ' Each detail row gets quantity, price and discount of 1, and the reader loads
                    ' only 活动商品编号 for this kind.
                    mmm_.HDspsl(i) = 1
                    mmm_.HDspdj(i) = 1
                    mmm_.HDspzk(i) = 1
                    mmm_.HDsplb(i) = ""
                Next
            End If

            Return HD_add(HD_time, mmm_)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Saves a DPZK promotion. HdJe and Hdzk are left at their defaults, and the total quantity
    ''' HDspzl goes into HDspsl.
    ''' </summary>
    Public Function HD_DPZK_Add(ByVal HD_DPZK As _HD_DPZK) As Boolean
        '日期时间
        Dim HD_time As _LS_HD_Table

        Try
            HD_time.HDType = LSHD.DPZK
            HD_time.mc = HD_DPZK.mc
            HD_time.bz = HD_DPZK.bz
            HD_time.hdtime = HD_DPZK.hdtime
            HD_time.HdStoreName = HD_DPZK.HdStoreName

            HD_time.HDYQ = HD_DPZK.HDYQ
            HD_time.Salespbh = ""
            HD_time.Salespsl = 0
            HD_time.HDspbh = ""
            HD_time.HDspsl = HD_DPZK.HDspzl
            HD_time.Splb = ""

            HD_time.SaleJe = CDec(HD_DPZK.OnlyHY_Flagaa)
            HD_time.Stop_flag = HD_DPZK.Stop_flag

            Dim mmm_ As _LS_HD_KBXS_Table
            If IsNothing(HD_DPZK.HDspbh) Then
                mmm_ = Nothing
            Else
                mmm_.mc = HD_time.mc
                ReDim mmm_.HDspbh(HD_DPZK.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspsl(HD_DPZK.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspdj(HD_DPZK.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDspzk(HD_DPZK.HDspbh.GetUpperBound(0))
                ReDim mmm_.HDsplb(HD_DPZK.HDspbh.GetUpperBound(0))

                For i = 0 To HD_DPZK.HDspbh.GetUpperBound(0)
                    mmm_.HDspbh(i) = HD_DPZK.HDspbh(i)
                    ' Per-product quantity is fixed at 1, while price, discount and category come
                    ' from the input; these are the three columns HD_DPZK_Read_ALL loads besides
                    ' the code. HDspdj, HDspzk and HDsplb must be as long as HDspbh.
                    mmm_.HDspsl(i) = 1
                    mmm_.HDspdj(i) = HD_DPZK.HDspdj(i)
                    mmm_.HDspzk(i) = HD_DPZK.HDspzk(i)
                    mmm_.HDsplb(i) = HD_DPZK.HDsplb(i)
                Next
            End If

            Return HD_add(HD_time, mmm_)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False
        Finally
        End Try
    End Function
End Module
End Namespace

' Loads, saves and describes the schedule settings of retail activities kept in the hdtime table,
' and reads or adds activities of type LSHD.MJJE from the 零售活动 table. A _HD_time value holds one
' schedule in one of four modes: a single time range, daily, weekly or monthly. _hd_time_init
' fills in defaults, Hdtime_creat_readme turns the active mode into readable text, and HDtime_read
' and HDtime_save move a schedule between the table and memory. HD_MJJE_Read_ALL pairs each
' activity row with its schedule through HDtime_read, and HD_mjje_Add maps an activity into the
' table record handed to HD_add. Option Compare Text makes the string comparisons here
' case-insensitive, including the empty checks and the weekday Select Case.
Option Compare Text
Imports WindowsApplication1.MyProg

Namespace MyHD
Partial Module Mdl_零售活动

    Public Pub_HDtime As _HD_time
    Dim qtdgv_bk() As _qtdgv_bk = Nothing
    Dim qtdgv_bknum As Integer = -1
    Dim qtdgv_bk_sql As String = ""
    Dim qtdgv_hdtype() As String = Nothing
    Dim qtdgv_hdtype_num As Integer = -1
    Dim oem_ret_kbxs_num As Integer = -1
    Public Zpqd_num As Integer = -1


    '调用这个初始化时间
    Public Sub _hd_time_init(ByRef Hdtime As _HD_time)
        ' The default mode is the single time range covering today from 00:00:00 to 23:59:59. The
        ' other modes get today's date and the same whole-day times.
        Hdtime.hdtype = ""
        Hdtime.mc = ""
        Hdtime.hdzxtype = HD_time_type.sjfw

        Hdtime.sjfw_sj_start = Get_CurToday_DateAndTime000000()
        Hdtime.sjfw_sj_end = Get_CurToday_DateAndTime235959()


        Hdtime.day_cxrq_start = Now
        Hdtime.day_cxrq_end = Now
        Hdtime.day_mtsj_start = Get_CurToday_DateAndTime000000()
        Hdtime.day_mtsj_end = Get_CurToday_DateAndTime235959()

        Hdtime.week_cxrq_start = Now
        Hdtime.week_cxrq_end = Now
        ' All seven weekdays are selected by default. They are stored as a comma-separated list of
        ' the digits 1 to 7, which Hdtime_creat_readme parses.
        Hdtime.week_num = "1,2,3,4,5,6,7"
        Hdtime.week_mtsj_start = Get_CurToday_DateAndTime000000()
        Hdtime.week_mtsj_end = Get_CurToday_DateAndTime235959()

        Hdtime.month_cxrq_start = Now
        Hdtime.month_cxrq_end = Now
        ' The month range defaults to day 1 through day 31, which covers every day of any month.
        Hdtime.month_zxrq_start = 1
        Hdtime.month_zxrq_end = 31
        Hdtime.month_mtsj_start = Get_CurToday_DateAndTime000000()
        Hdtime.month_mtsj_end = Get_CurToday_DateAndTime235959()

        ' readme is set last because it is derived from the fields above. With these defaults it
        ' describes today's full-day time range.
        Hdtime.readme = Hdtime_creat_readme(Hdtime)
    End Sub

    ''' <summary>
    ''' Builds the text by testing hdzxtype against each mode, and only the matching block adds
    ''' anything. A value matching no mode returns an empty string. Dates use OC_format_Date, times
    ''' use OC_format_Time, and the single-range mode uses the full OC_format_DateTime.
    ''' </summary>
    Public Function Hdtime_creat_readme(ByVal HDtime As _HD_time) As String

        Dim mc() As String
        Dim i As Integer
        Dim rstr As String = ""

        If HDtime.hdzxtype = HD_time_type.sjfw Then
            rstr += "在时间范围 " + HDtime.sjfw_sj_start.ToString(OC_format_DateTime) + " 到 " + HDtime.sjfw_sj_end.ToString(OC_format_DateTime)
            rstr += " 内启动活动!"
        End If

        If HDtime.hdzxtype = HD_time_type.day Then
            rstr += "将在 " + HDtime.day_cxrq_start.ToString(OC_format_Date) + " 到 " + HDtime.day_cxrq_end.ToString(OC_format_Date) + " 之间，"
            rstr += "每天"
            rstr += " 时间:" + HDtime.day_mtsj_start.ToString(OC_format_Time) + " 到 " + HDtime.day_mtsj_end.ToString(OC_format_Time)
            rstr += " 时启动活动!"
        End If

        If HDtime.hdzxtype = HD_time_type.week Then
            rstr += "将在 " + HDtime.week_cxrq_start.ToString(OC_format_Date) + " 到 " + HDtime.week_cxrq_end.ToString(OC_format_Date) + " 之间，"
            rstr += " 每周在"
            ' Each token of week_num appends its weekday name followed by a comma. Tokens outside
            ' "1" to "7", such as the blank in "1,,3", are skipped silently. For example, "1,3"
            ' appends " 星期一, 星期三,".
            mc = HDtime.week_num.Split(",")
            For i = 0 To mc.GetUpperBound(0)
                Select Case mc(i)
                    Case "1"
                        rstr += " 星期一,"
                    Case "2"
                        rstr += " 星期二,"
                    Case "3"
                        rstr += " 星期三,"
                    Case "4"
                        rstr += " 星期四,"
                    Case "5"
                        rstr += " 星期五,"
                    Case "6"
                        rstr += " 星期六,"
                    Case "7"
                        rstr += " 星期七,"
                End Select
            Next
            ' Removes the trailing ASCII comma left by the last weekday. The full-width comma
            ' after 之间 is a different character, so it stays.
            rstr = rstr.Trim(",")
            rstr += " 时间:" + HDtime.week_mtsj_start.ToString(OC_format_Time) + " 到 " + HDtime.week_mtsj_end.ToString(OC_format_Time)
            rstr += " 时启动活动!"
        End If

        If HDtime.hdzxtype = HD_time_type.month Then
            ' Monthly mode shows its date range only down to year and month, because the
            ' day-of-month limits are given separately by month_zxrq_start and month_zxrq_end.
            rstr += "将在 " + HDtime.month_cxrq_start.ToString(OC_format_yyyy_MM) + " 到 " + HDtime.month_cxrq_end.ToString(OC_format_yyyy_MM) + " 之间，"
            rstr += "每月的 " + HDtime.month_zxrq_start.ToString() + "日 到 " + HDtime.month_zxrq_end.ToString() + "日 "
            rstr += " 时间:" + HDtime.month_mtsj_start.ToString(OC_format_Time) + " 到 " + HDtime.month_mtsj_end.ToString(OC_format_Time)
            rstr += " 时启动活动!"
        End If
        Return rstr
    End Function

    ''' <summary>
    ''' Returns the schedule stored for this hdtype and mc. It returns Nothing when no row matches,
    ''' or when reading fails after showing the error in a message box. Only the first matching row
    ''' is read.
    ''' </summary>
    Public Function HDtime_read(ByVal hdtype As String, ByVal mc As String) As _HD_time
        Dim Strsql As String = ""
        Dim _HDtime As New _HD_time

        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            ' Defaults are set first, but every field is then overwritten from the row, so they
            ' only matter as the starting state.
            _hd_time_init(_HDtime)

            ' Single quotes are doubled so that names containing an apostrophe stay inside the SQL
            ' literals.
            Strsql = "select * from hdtime  where hdtype='" + Replace(hdtype, "'", "''") + "' and mc='" + Replace(mc, "'", "''") + "'"
            CNmain.RunSql(Strsql, rs)

            If rs.HasRows = False Then
                Return Nothing
            End If

            rs.Read()
            _HDtime.hdtype = rs.Item("hdtype")
            _HDtime.mc = rs.Item("mc")
            _HDtime.hdzxtype = rs.Item("hdzxtype")

            ' Date fields go through OC_DbFiledVal_Ret_DateVal. Text fields such as hdtype, mc,
            ' week_num and readme are assigned straight from the reader.
            _HDtime.sjfw_sj_start = OC_DbFiledVal_Ret_DateVal(rs.Item("sjfw_sj_start"))
            _HDtime.sjfw_sj_end = OC_DbFiledVal_Ret_DateVal(rs.Item("sjfw_sj_end"))

            _HDtime.day_cxrq_start = OC_DbFiledVal_Ret_DateVal(rs.Item("day_cxrq_start"))
            _HDtime.day_cxrq_end = OC_DbFiledVal_Ret_DateVal(rs.Item("day_cxrq_end"))
            _HDtime.day_mtsj_start = OC_DbFiledVal_Ret_DateVal(rs.Item("day_mtsj_start"))
            _HDtime.day_mtsj_end = OC_DbFiledVal_Ret_DateVal(rs.Item("day_mtsj_end"))

            _HDtime.week_cxrq_start = OC_DbFiledVal_Ret_DateVal(rs.Item("week_cxrq_start"))
            _HDtime.week_cxrq_end = OC_DbFiledVal_Ret_DateVal(rs.Item("week_cxrq_end"))
            _HDtime.week_num = rs.Item("week_num")
            _HDtime.week_mtsj_start = OC_DbFiledVal_Ret_DateVal(rs.Item("week_mtsj_start"))
            _HDtime.week_mtsj_end = OC_DbFiledVal_Ret_DateVal(rs.Item("week_mtsj_end"))

            _HDtime.month_cxrq_start = OC_DbFiledVal_Ret_DateVal(rs.Item("month_cxrq_start"))
            _HDtime.month_cxrq_end = OC_DbFiledVal_Ret_DateVal(rs.Item("month_cxrq_end"))
            _HDtime.month_zxrq_start = OC_DbFiledVal_Ret_IntegetVal(rs.Item("month_zxrq_start"))
            _HDtime.month_zxrq_end = OC_DbFiledVal_Ret_IntegetVal(rs.Item("month_zxrq_end"))
            _HDtime.month_mtsj_start = OC_DbFiledVal_Ret_DateVal(rs.Item("month_mtsj_start"))
            _HDtime.month_mtsj_end = OC_DbFiledVal_Ret_DateVal(rs.Item("month_mtsj_end"))

            _HDtime.readme = rs.Item("readme")
            Return _HDtime
        Catch ex As Exception
            MessageBox.Show("读取活动时间有误!" + vbCrLf + ex.Message)
            Return Nothing
        Finally
            ' Closes the reader on every path, including the early Return Nothing when there are
            ' no rows.
            If IsNothing(rs) = False Then rs.Close()
        End Try


    End Function

    ''' <summary>
    ''' Saves by deleting and then inserting, so each call replaces any schedule that has the same
    ''' mc. The delete matches on mc alone, while HDtime_read matches on both hdtype and mc. Returns
    ''' True when the insert runs without error, and False after showing a message.
    ''' </summary>
    Public Function HDtime_save(ByVal Hdtime As _HD_time) As Boolean
        Dim Strsql As String = ""
        Try
            ' The delete's result is not checked: if it fails, its own message appears and the
            ' insert still runs. If the insert then fails, the deleted row is not restored.
            HDtime_del(Hdtime.mc)

            Strsql = "insert into hdtime (hdtype,mc,hdzxtype"
            Strsql += ",sjfw_sj_start,sjfw_sj_end"
            Strsql += ",day_cxrq_start,day_cxrq_end,day_mtsj_start,day_mtsj_end"
            Strsql += ",week_cxrq_start,week_cxrq_end,week_num,week_mtsj_start,week_mtsj_end"
            Strsql += ",month_cxrq_start,month_cxrq_end,month_zxrq_start,month_zxrq_end,month_mtsj_start,month_mtsj_end"
            Strsql += ",readme) values ("

            Strsql += "'" + Replace(Hdtime.hdtype, "'", "''") + "'"
            Strsql += ",'" + Replace(Hdtime.mc, "'", "''") + "'"
            Strsql += ",'" + Replace(Hdtime.hdzxtype, "'", "''") + "'"

            ' All date and time fields, including the time-of-day ones, are written as full
            ' date-time text in OC_format_DateTime. HDtime_read converts them back into dates.
            Strsql += ",'" + Hdtime.sjfw_sj_start.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Hdtime.sjfw_sj_end.ToString(OC_format_DateTime) + "'"

            Strsql += ",'" + Hdtime.day_cxrq_start.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Hdtime.day_cxrq_end.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Hdtime.day_mtsj_start.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Hdtime.day_mtsj_end.ToString(OC_format_DateTime) + "'"

            Strsql += ",'" + Hdtime.week_cxrq_start.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Hdtime.week_cxrq_end.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Replace(Hdtime.week_num, "'", "''") + "'"
            Strsql += ",'" + Hdtime.week_mtsj_start.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Hdtime.week_mtsj_end.ToString(OC_format_DateTime) + "'"

            Strsql += ",'" + Hdtime.month_cxrq_start.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Hdtime.month_cxrq_end.ToString(OC_format_DateTime) + "'"
            ' The day-of-month limits are integers, so they are written without quotes.
            Strsql += "," & Hdtime.month_zxrq_start
            Strsql += "," & Hdtime.month_zxrq_end
            Strsql += ",'" + Hdtime.month_mtsj_start.ToString(OC_format_DateTime) + "'"
            Strsql += ",'" + Hdtime.month_mtsj_end.ToString(OC_format_DateTime) + "'"

            Strsql += ",'" + Replace(Hdtime.readme, "'", "''") + "')"

            CNmain.RunSql(Strsql)
            Return True
        Catch ex As Exception
            MessageBox.Show("保存活动时间有误!" + vbCrLf + ex.Message)
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Removes every hdtime row whose mc matches, whatever its hdtype. Returns False after showing
    ''' a message if the statement fails.
    ''' </summary>
    Public Function HDtime_del(ByVal mc As String) As Boolean
        Dim Strsql As String = ""
        Try
            Strsql = "delete * from hdtime where  mc='" + Replace(mc, "'", "''") + "'"
            CNmain.RunSql(Strsql)
            Return True
        Catch ex As Exception
            MessageBox.Show("删除活动时间有误!" + vbCrLf + ex.Message)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Lists every activity name from 零售活动 in the combo box. The list is cleared first, so an empty
    ''' table or a failed query leaves it empty, and errors are ignored without any message.
    ''' </summary>
    Public Sub Fill_All_HDname(ByRef cmb As ComboBox)
        Dim rs As OleDb.OleDbDataReader = Nothing
        cmb.Items.Clear()

        Strsql = "select 活动名称 from 零售活动   "
        Try
            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then Exit Sub

            Do While rs.Read
                cmb.Items.Add(rs.Item("活动名称"))
            Loop
        Catch ex As Exception
        Finally
            If IsNothing(rs) = False Then rs.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Follows the same pattern as Fill_All_HDname, but uses distinct so each activity type appears
    ''' only once.
    ''' </summary>
    Public Sub Fill_All_HDtype(ByRef cmb As ComboBox)
        Dim rs As OleDb.OleDbDataReader = Nothing
        cmb.Items.Clear()

        Strsql = "select distinct 活动类型 from 零售活动   "
        Try
            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then Exit Sub

            Do While rs.Read
                cmb.Items.Add(rs.Item("活动类型"))
            Loop
        Catch ex As Exception
        Finally
            If IsNothing(rs) = False Then rs.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Returns the LSHD.MJJE activities in 参加顺序 then id order, each paired with its schedule. A
    ''' non-empty mc limits the result to one activity name, and Disp_stop_HD includes stopped
    ''' activities. Returns Nothing when no row matches, when no row passes check_now_flag_CHECK, or
    ''' on any error.
    ''' </summary>
    Public Function HD_MJJE_Read_ALL(ByVal mc As String, ByVal storename As String, ByVal check_now_flag As Boolean, ByVal Disp_stop_HD As Boolean) As _HD_MJJE()
        Dim HD() As _HD_MJJE = Nothing
        Dim num As Integer = -1
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim Hdtime As _HD_time

        Strsql = "select * from 零售活动 where 活动类型='" + LSHD.MJJE + "' "
        If Not Disp_stop_HD Then Strsql += " and 停止=false"
        If mc <> "" Then Strsql = Strsql + " and 活动名称='" + Replace(mc, "'", "''") + "'"
        ' storename only switches this filter on; the name matched against 活动范围 is
        ' OC_Curr_StoreName. Rows whose range contains 所有门店 pass for any store.
        If storename <> "" Then Strsql = Strsql + " and (活动范围 like '%所有门店%' or 活动范围 like '%" + Replace(OC_Curr_StoreName, "'", "''") + "%')"
        Strsql += " order by 参加顺序,id"

        Try
            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then Return Nothing

            Do While rs.Read
                ' check_now_flag_CHECK receives the flag and the schedule read for this row, and
                ' decides whether the row is kept.
                Hdtime = HDtime_read(LSHD.MJJE, rs.Item("活动名称"))
                If check_now_flag_CHECK(check_now_flag, Hdtime) Then
                    num += 1
                    ' The array grows by one element for each kept row, so num always equals its
                    ' upper bound.
                    ReDim Preserve HD(num)
                    HD(num).hdtime = Hdtime
                    HD(num).mc = rs.Item("活动名称")
                    HD(num).bz = rs.Item("活动详情")
                    HD(num).hdtime = HDtime_read(LSHD.MJJE, HD(num).mc)
                    HD(num).HdStoreName = rs.Item("活动范围")
                    HD(num).HDYQ = rs.Item("活动要求")
                    HD(num).SaleJe = rs.Item("满足金额")
                    HD(num).DecJe = rs.Item("活动金额")
                    HD(num).Salesplb = OC_DbFiledVal_Ret_StrVal(rs.Item("商品类别"))
                    ' Bs_Flag is True for any non-zero 满足数量. HD_mjje_Add stores it back as 1 or 0.
                    HD(num).Bs_Flag = IIf(rs.Item("满足数量") = 0, False, True)
                    HD(num).OnlyHY_Flag = rs.Item("活动折扣")
                    HD(num).Salesp_fl_name = OC_DbFiledVal_Ret_LongVal(rs.Item("活动数量"))
                    ' 停止 passes through an integer conversion first, so any non-zero value becomes
                    ' True.
                    HD(num).Stop_flag = CBool(OC_DbFiledVal_Ret_IntegetVal(rs.Item("停止")))
                End If
            Loop
            Return HD
        Catch ex As Exception
            Return Nothing
        Finally
            If IsNothing(rs) = False Then rs.Close()
        End Try

    End Function


    ''' <summary>
    ''' Copies an activity into a _LS_HD_Table record of type LSHD.MJJE and returns whatever HD_add
    ''' returns. An exception during the mapping shows a message and returns False.
    ''' </summary>
    Public Function HD_mjje_Add(ByVal HD_mjje As _HD_MJJE) As Boolean
        Dim HDtable As _LS_HD_Table
        Dim KBXStable As _LS_HD_KBXS_Table
        Try
            HDtable.HDType = LSHD.MJJE
            HDtable.mc = HD_mjje.mc
            HDtable.bz = HD_mjje.bz
            HDtable.hdtime = HD_mjje.hdtime
            HDtable.HdStoreName = HD_mjje.HdStoreName
            HDtable.HDYQ = HD_mjje.HDYQ
            HDtable.SaleJe = HD_mjje.SaleJe
            HDtable.Salespbh = ""
            ' Bs_Flag is stored as 1 or 0, matching the zero test that HD_MJJE_Read_ALL applies to
            ' 满足数量 when reading.
            HDtable.Salespsl = IIf(HD_mjje.Bs_Flag, 1, 0)
            HDtable.HdJe = HD_mjje.DecJe
            HDtable.Hdzk = HD_mjje.OnlyHY_Flag
            HDtable.HDspbh = ""
            HDtable.HDspsl = 0
            HDtable.Splb = HD_mjje.Salesplb
            ' Replaces the 0 assigned to HDspsl above with Salesp_fl_name.
            HDtable.HDspsl = HD_mjje.Salesp_fl_name
            HDtable.Stop_flag = HD_mjje.Stop_flag
            ' KBXStable is passed to HD_add without any of its fields set.
            Return HD_add(HDtable, KBXStable)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False
        End Try

    End Function
End Module
End Namespace

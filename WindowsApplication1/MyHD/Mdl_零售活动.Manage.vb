' Manages the 零售活动 table and its companion 零售活动_捆绑销售 rows: adding an activity, deleting it by
' name, looking up its type, id and position, and listing the names usable now at the current
' store. 参加顺序 holds each row's position. HD_Sort_re_creat renumbers every row 1..n in current
' order, and each move routine calls it first. The move then either swaps with the nearest row of
' the same 活动类型, or writes an extreme value and renumbers again. SQL is built as strings with
' single quotes doubled and run through CNmain.RunSql; on failure the user gets a MessageBox and
' the caller gets False, "" or Nothing.
Option Compare Text

Namespace MyHD
Partial Module Mdl_零售活动


#Region "新增----------------------------------------------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Returns the next free position: one more than the largest 参加顺序 in the whole table,
    ''' regardless of type. For example, a maximum of 7 gives 8. A result at or below zero, or any
    ''' error, gives 1.
    ''' </summary>
    Private Function Get_max_sort_no()
        Dim imax As Integer = 1
        Dim tmpstrsql = "select max(参加顺序) as maxno from 零售活动 "

        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing

        Try
            ' MAX over the table still yields one row when the table is empty, so the outcome then
            ' rests on what OC_DbFiledVal_Ret_LongVal returns for that value.
            CNmain.RunSql(tmpstrsql, OleDbDataReader)
            If OleDbDataReader.HasRows Then
                OleDbDataReader.Read()

                imax = OC_DbFiledVal_Ret_LongVal(OleDbDataReader("maxno"))
                If imax <= 0 Then
                    imax = 1
                Else
                    imax = imax + 1
                End If
            Else
                imax = 1
            End If
            If imax <= 0 Then imax = 1
            Return imax
        Catch ex As Exception
            MessageBox.Show("读取当前最新活动参加顺序失败!" & vbCrLf & ex.Message)
            Return 1
        Finally

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads every row ordered by 参加顺序 and then id, and writes 1, 2, 3... back in that order,
    ''' across all types together. Ties are broken by id, so duplicates end up distinct. For
    ''' example, positions -1, 4, 4 and 9999999 become 1, 2, 3 and 4. There is no transaction here,
    ''' so a failure part way leaves the earlier rows already renumbered.
    ''' </summary>
    Public Function HD_Sort_re_creat() As Boolean
        Dim ino As Integer = 0
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing

        Try

            Dim tmpstrsql As String
            '排序 重新设立
            tmpstrsql = "select id, 参加顺序 from 零售活动 order by 参加顺序,id"

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
            CNmain.RunSql(tmpstrsql, OleDbDataReader)

            Do While OleDbDataReader.Read()
                ino = ino + 1

                tmpstrsql = "update 零售活动 set 参加顺序 =" & ino & " where id=" & OleDbDataReader("id")
                CNmain.RunSql(tmpstrsql)

            Loop
            Return True
        Catch ex As Exception
            MessageBox.Show("将所有活动从1 开始重新写入 参加顺序 值失败!" & vbCrLf & ex.Message)
            Return False
        Finally

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try

    End Function

    '读取某活动名称的 参加顺序  id
    Public Function HD_Get_sortNo_AND_Id(ByVal hdtype As String, ByVal hdmc As String, ByRef Ret_Sort_NO As Long, ByRef Ret_Id As Long) As Boolean
        ' Both outputs start at -1 so that a caller sees -1 when no row matches or the read fails.
        Ret_Sort_NO = -1
        Ret_Id = -1

        Dim imax As Integer = 1
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim hd_ID As Long = 0
        Dim hd_参加顺序 As Long = 0
        Try

            Dim tmpstrsql As String
            ' Matches on both type and name; if several rows match, only the first row read is
            ' reported.
            tmpstrsql = "select id, 参加顺序 from 零售活动 where 活动类型='" & Replace(hdtype, "'", "''") & "' and 活动名称='" & Replace(hdmc, "'", "''") & "'"
            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
            CNmain.RunSql(tmpstrsql, OleDbDataReader)

            If Not OleDbDataReader.HasRows Then

                Return False
            End If
            OleDbDataReader.Read()



            Ret_Id = OC_DbFiledVal_Ret_LongVal(OleDbDataReader("id"))
            Ret_Sort_NO = OC_DbFiledVal_Ret_LongVal(OleDbDataReader("参加顺序"))
            Return True

        Catch ex As Exception
            MessageBox.Show("读取当前活动参加顺序和ID失败!" & vbCrLf & ex.Message)
            Return False
        Finally

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try

    End Function


    '调一个顺序
    Public Function HD_Sort_up_1(ByVal hdtype As String, ByVal hdmc As String) As Boolean

        ' Renumbering first makes positions distinct, so the strict less-than search below finds a
        ' single clear neighbour.
        HD_Sort_re_creat()

        Dim imax As Integer = 1
        Dim tmpstrsql As String = ""
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim hd_ID As Long = 0
        Dim hd_参加顺序 As Long = 0
        Dim hd_ID1 As Long = 0
        Dim hd_参加顺序1 As Long = 0
        Try

            '读取本条的 posistion 顺序编号
            If Not HD_Get_sortNo_AND_Id(hdtype, hdmc, hd_参加顺序, hd_ID) Then
                MessageBox.Show("活动读取失败!")
                Return False
            End If

            '先找比它小的记录,并且是顺序号最大的一个编号 所对应的ID
            tmpstrsql = "select top 1 id,参加顺序  from 零售活动 where 活动类型='" & Replace(hdtype, "'", "''") _
                              & "' and 参加顺序 < " & hd_参加顺序 & " order by 参加顺序 desc ,id desc "

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
            ' The neighbour search is limited to the same 活动类型, but numbering is table-wide, so
            ' the neighbour may be several positions away. For example, take type X at 5, type Y
            ' at 4 and type X at 3. The rows at 5 and 3 trade values and the Y row stays at 4.
            CNmain.RunSql(tmpstrsql, OleDbDataReader)

            ' No smaller row means the activity is already first within its type, which counts as
            ' success with nothing changed.
            If Not OleDbDataReader.HasRows Then

                Return True
            End If
            OleDbDataReader.Read()

            hd_ID1 = OC_DbFiledVal_Ret_LongVal(OleDbDataReader("id"))
            hd_参加顺序1 = OC_DbFiledVal_Ret_LongVal(OleDbDataReader("参加顺序"))

            '开始调顺序
            '写入上一本
            tmpstrsql = "update 零售活动 set 参加顺序 =" & hd_参加顺序1 & " where id=" & hd_ID
            ' The two rows exchange their position values. The updates run separately, with no
            ' transaction around them.
            CNmain.RunSql(tmpstrsql)
            '写入本
            tmpstrsql = "update 零售活动 set 参加顺序 =" & hd_参加顺序 & " where id=" & hd_ID1
            CNmain.RunSql(tmpstrsql)

            Return True


        Catch ex As Exception
            MessageBox.Show("当前活动参加顺序调整失败!" & vbCrLf & ex.Message)
            Return False
        Finally

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try


    End Function
    '调一个顺序

    Public Function HD_Sort_down_1(ByVal hdtype As String, ByVal hdmc As String) As Boolean

        ' Mirror of HD_Sort_up_1: renumbering first keeps positions distinct before looking for
        ' the next larger one.
        HD_Sort_re_creat()

        Dim imax As Integer = 1
        Dim tmpstrsql As String = ""
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim hd_ID As Long = 0
        Dim hd_参加顺序 As Long = 0
        Dim hd_ID1 As Long = 0
        Dim hd_参加顺序1 As Long = 0
        Try

            '读取本条的 posistion 顺序编号
            If Not HD_Get_sortNo_AND_Id(hdtype, hdmc, hd_参加顺序, hd_ID) Then
                MessageBox.Show("活动读取失败!")
                Return False
            End If

            '先找比它大的记录,并且是顺序号最小的一个编号 所对应的ID
            tmpstrsql = "select  top 1 id ,参加顺序  from 零售活动 where 活动类型='" & Replace(hdtype, "'", "''") _
                              & "' and 参加顺序 > " & hd_参加顺序 & " order by 参加顺序   ,id   "


            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
            CNmain.RunSql(tmpstrsql, OleDbDataReader)

            ' No larger row of the same type means it is already last, so the result is True and
            ' nothing is written.
            If Not OleDbDataReader.HasRows Then

                Return True
            End If
            OleDbDataReader.Read()

            hd_ID1 = OC_DbFiledVal_Ret_LongVal(OleDbDataReader("id"))
            hd_参加顺序1 = OC_DbFiledVal_Ret_LongVal(OleDbDataReader("参加顺序"))

            '开始调顺序
            '写入上一本
            tmpstrsql = "update 零售活动 set 参加顺序 =" & hd_参加顺序1 & " where id=" & hd_ID
            CNmain.RunSql(tmpstrsql)
            '写入本
            tmpstrsql = "update 零售活动 set 参加顺序 =" & hd_参加顺序 & " where id=" & hd_ID1
            CNmain.RunSql(tmpstrsql)

            Return True


        Catch ex As Exception
            MessageBox.Show("当前活动参加顺序调整失败!" & vbCrLf & ex.Message)
            Return False
        Finally

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try


    End Function

    ''' <summary>
    ''' Moves the activity to the front of the whole table, not just of its type. It writes -1,
    ''' which is below every renumbered value of 1 or more. The second renumber then turns that -1
    ''' into 1 and shifts the others up.
    ''' </summary>
    Public Function HD_Sort_first(ByVal hdtype As String, ByVal hdmc As String) As Boolean
        HD_Sort_re_creat()

        Dim imax As Integer = 1
        Dim tmpstrsql As String = "s"
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim hd_ID As Long = 0
        Dim hd_参加顺序 As Long = 0
        Try

            '读取本条的 posistion 顺序编号
            If Not HD_Get_sortNo_AND_Id(hdtype, hdmc, hd_参加顺序, hd_ID) Then
                MessageBox.Show("活动读取失败!")
                Return False
            End If


            '开始调顺序
            '写入本
            tmpstrsql = "update 零售活动 set 参加顺序 =-1 where id=" & hd_ID
            CNmain.RunSql(tmpstrsql)

            'reload
            HD_Sort_re_creat()

            Return True


        Catch ex As Exception
            MessageBox.Show("当前活动参加顺序调整失败!" & vbCrLf & ex.Message)
            Return False
        Finally

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try


    End Function

    ''' <summary>
    ''' Moves the activity to the back of the whole table. It writes 9999999, and the renumber
    ''' afterwards turns that into n, which stays last as long as fewer rows exist than that value.
    ''' </summary>
    Public Function HD_Sort_end(ByVal hdtype As String, ByVal hdmc As String) As Boolean
        HD_Sort_re_creat()

        Dim imax As Integer = 1
        Dim tmpstrsql As String = "s"
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim hd_ID As Long = 0
        Dim hd_参加顺序 As Long = 0

        Try

            '读取本条的 posistion 顺序编号
            If Not HD_Get_sortNo_AND_Id(hdtype, hdmc, hd_参加顺序, hd_ID) Then
                MessageBox.Show("活动读取失败!")
                Return False
            End If


            '开始调顺序
            '写入本
            tmpstrsql = "update 零售活动 set 参加顺序 =9999999 where id=" & hd_ID
            CNmain.RunSql(tmpstrsql)

            'reload
            HD_Sort_re_creat()


            Return True


        Catch ex As Exception
            MessageBox.Show("当前活动参加顺序调整失败!" & vbCrLf & ex.Message)
            Return False
        Finally

            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try


    End Function


    ''' <summary>
    ''' Trims the name and refuses an empty name or one already used by any activity of any type. It
    ''' then renumbers and, inside a single transaction, inserts the activity, its bundle rows and
    ''' its time data. Any exception rolls all of that back.
    ''' </summary>
    Private Function HD_add(ByVal LS_HD_Table As _LS_HD_Table, ByVal LS_HD_KBXS_Table As _LS_HD_KBXS_Table) As Boolean
        LS_HD_Table.mc = LS_HD_Table.mc.Trim()

        If LS_HD_Table.mc = "" Then
            MessageBox.Show("活动名称不能为空，增加失败！")
            Return False
        End If

        If Check_hdmc_Exist(LS_HD_Table.mc) Then
            MessageBox.Show("此活动名称已经在活动有使用了，不可以再次使用！")
            Return False
        End If

        Try
            '排序 重新设立
            HD_Sort_re_creat()



            CNmain.BeginTransaction()

            Strsql = "insert into 零售活动 (参加顺序,活动类型,活动名称,活动详情,起始时间,终止时间,活动范围,活动要求,满足金额,满足商品编号,满足数量,活动金额,活动折扣,活动商品编号,活动数量,商品类别,停止) "
            Strsql += " values ("
            ' Called after the renumber, so this gives n+1 and the new activity goes last. If the
            ' lookup itself fails it yields 1.
            Strsql += "" & Get_max_sort_no()

            Strsql += ",'" & Replace(LS_HD_Table.HDType, "'", "''") & "'"
            Strsql += ",'" & Replace(LS_HD_Table.mc, "'", "''") & "'"
            Strsql += ",'" & Replace(LS_HD_Table.bz, "'", "''") & "'"
            ' Start and end columns both receive the current moment; the activity's time settings
            ' are written separately through HDtime_save below.
            Strsql += ",'" & Now.ToString(OC_format_DateTime) & "'"
            Strsql += ",'" & Now.ToString(OC_format_DateTime) & "'"
            Strsql += ",'" & Replace(LS_HD_Table.HdStoreName, "'", "''") & "'"
            Strsql += "," & LS_HD_Table.HDYQ
            Strsql += "," & LS_HD_Table.SaleJe
            Strsql += ",'" & Replace(LS_HD_Table.Salespbh, "'", "''") & "'"
            Strsql += "," & LS_HD_Table.Salespsl
            Strsql += "," & LS_HD_Table.HdJe
            Strsql += "," & LS_HD_Table.Hdzk
            Strsql += ",'" & Replace(LS_HD_Table.HDspbh, "'", "''") & "'"
            Strsql += "," & LS_HD_Table.HDspsl
            Strsql += ",'" & Replace(LS_HD_Table.Splb, "'", "''") & "'"
            Strsql += "," & LS_HD_Table.Stop_flag
            Strsql += " )"

            CNmain.RunSql(Strsql)

            '保存打折的 商品编号 折扣 名称,数量,价格

            If Not IsNothing(LS_HD_KBXS_Table) _
                AndAlso Not IsNothing(LS_HD_KBXS_Table.HDspbh) Then
                ' HDspsl, HDspdj, HDspzk and HDsplb are read with the same index as HDspbh, so
                ' each must be at least as long as HDspbh.
                For i As Integer = 0 To LS_HD_KBXS_Table.HDspbh.GetUpperBound(0)

                    Strsql = "insert into 零售活动_捆绑销售 (活动名称,活动商品编号,活动数量,活动单价,活动折扣,类别) "
                    Strsql += " values ("
                    ' Bundle rows are tied to their activity only by name, taken from
                    ' LS_HD_KBXS_Table.mc. Del_hdmc later removes them by that same name.
                    Strsql += "'" & Replace(LS_HD_KBXS_Table.mc, "'", "''") & "'"
                    Strsql += ",'" & Replace(LS_HD_KBXS_Table.HDspbh(i), "'", "''") & "'"
                    Strsql += "," & LS_HD_KBXS_Table.HDspsl(i)
                    Strsql += "," & LS_HD_KBXS_Table.HDspdj(i)
                    Strsql += "," & LS_HD_KBXS_Table.HDspzk(i)
                    Strsql += ",'" & Replace(LS_HD_KBXS_Table.HDsplb(i), "'", "''") & "'"
                    Strsql += " )"

                    CNmain.RunSql(Strsql)


                Next
            End If

            '开始时间 和截止时间
            HDtime_save(LS_HD_Table.hdtime)

            CNmain.Commit()
            Return True

        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("增加活动失败！" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function


    '检查是否有这个 活动名称
    Public Function Check_hdmc_Exist(ByVal mc As String) As Boolean
        ' True when any row carries this name, whatever its type. A query error also returns
        ' False, which lets HD_add continue as if the name were free.
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Strsql = "select * from 零售活动 where   活动名称='" & Replace(mc, "'", "''") & "'"
        Try
            CNmain.RunSql(Strsql, OleDbDataReader)


            Return OleDbDataReader.HasRows

        Catch ex As Exception
            MessageBox.Show("检测活动名称是否存在的操作失败！" & vbCrLf & ex.Message)

            Return False
        Finally
            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the 活动类型 of the first row with this name, or "" when none is found or the read
    ''' fails.
    ''' </summary>
    Public Function Get_hdtype_from_hdmc(ByVal mc As String) As String
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Strsql = "select 活动类型 from 零售活动 where   活动名称='" & Replace(mc, "'", "''") & "'"
        Try
            CNmain.RunSql(Strsql, OleDbDataReader)

            If Not OleDbDataReader.HasRows Then Return ""

            OleDbDataReader.Read()

            Return OleDbDataReader("活动类型").ToString

        Catch ex As Exception
            MessageBox.Show("根据活动名称，返回活动类型失败！" & vbCrLf & ex.Message)

            Return ""
        Finally
            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try

    End Function

    ''' <summary>
    ''' Removes every activity row with this name, then its bundle rows, then its time data. The
    ''' three steps are not in a transaction, so a failure part way keeps the earlier deletions.
    ''' delete * is Access SQL syntax.
    ''' </summary>
    Public Function Del_hdmc(ByVal mc As String) As Boolean
        Try
            Strsql = "delete * from 零售活动 where   活动名称='" & Replace(mc, "'", "''") & "'"
            CNmain.RunSql(Strsql)

            Strsql = "delete * from 零售活动_捆绑销售 where   活动名称='" & Replace(mc, "'", "''") & "'"
            CNmain.RunSql(Strsql)

            HDtime_del(mc)


            Return True

        Catch ex As Exception

            MessageBox.Show("删除活动名称失败！" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Turns the 活动要求 code stored from HDYQ into display text; any code other than 0, 1 or 2 gives
    ''' "".
    ''' </summary>
    Public Function Get_HdYq_Text(ByVal hdyq As Integer) As String
        Select Case hdyq
            Case 0
                Return "无限制"
            Case 1
                Return "不能与相同类型的活动同时参加"
            Case 2
                Return "不能与任何活动同时参加"
            Case Else
                Return ""
        End Select

    End Function


    '得到所有的活动名称
    Public Function Get_ALL_HDMc(ByVal hdtype As String) As String()
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader = Nothing

        Dim tmpmc() As String
        Dim tmpcount As Integer
        Dim tmpstrsql As String

        Try
            tmpstrsql = ""

            '对应于收银时捆绑销售的时候 是有以下的所有的  "01" 的形式和"08"的形式,前面加01和08
            '以后就不加了, 只要 活动范围 有这家店名 ,and 例如 "01" & hdtype
            tmpstrsql = "select * from 零售活动 where 活动类型='" & Replace(hdtype, "'", "''") & "'  "
            ' Both LIKE patterns carry % on each side, so the marker text or store name may appear
            ' anywhere within 活动范围.
            tmpstrsql += " and (活动范围 like '%所有门店%' or 活动范围 like '%" & Replace(OC_Curr_StoreName, "'", "''") & "%')"

            '再加上  没有 "停止"
            tmpstrsql += " and 停止 =false"

            CNmain.RunSql(tmpstrsql, OleDbDataReader)

            If Not OleDbDataReader.HasRows Then Return Nothing
            '得到当前可用活动
            Dim tmpHD_time As _HD_time
            tmpmc = Nothing
            tmpcount = -1

            Do While OleDbDataReader.Read


                tmpHD_time = HDtime_read(OleDbDataReader("活动类型"), OleDbDataReader("活动名称"))
                '是否当前有效
                If Not check_now_flag_CHECK(True, tmpHD_time) Then

                Else

                    tmpcount = tmpcount + 1
                    ' The array grows by one slot for each accepted name, so tmpcount always
                    ' equals its upper bound.
                    ReDim Preserve tmpmc(tmpcount)

                    tmpmc(tmpcount) = OleDbDataReader("活动名称").ToString
                End If


            Loop

            Return tmpmc
        Catch Ex As Exception
            MessageBox.Show("读取活动清单失败" & vbCrLf & Ex.Message)
            Return Nothing
        Finally
            If Not IsNothing(OleDbDataReader) Then OleDbDataReader.Close()
        End Try

    End Function

    '检查商品类别 是否符合
    Public Function Check_Splb(ByVal ALL_Use_Lb As String, ByVal Check_Lb As String) As Boolean
        '若  所有商品," 直接 返回真
        If ALL_Use_Lb.IndexOf("所有商品") >= 0 Then
            Return True
        End If
        '若 无 必须检查的类别
        If Check_Lb = "" Then Return False


        ' A category counts only when it appears enclosed in colons. For example, with ":饮料:零食:"
        ' the category 零食 matches ":零食:" and returns True, while 零 does not match. IndexOf here is
        ' not affected by Option Compare Text.
        If ALL_Use_Lb.IndexOf(":" & Check_Lb & ":") >= 0 Then
            Return True
        End If


        Return False


    End Function

#End Region

End Module
End Namespace

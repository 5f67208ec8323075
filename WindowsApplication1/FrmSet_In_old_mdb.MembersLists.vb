' Copies member records, member classes, category lists and settlement methods from an older
' database (olddb) into the current one through CNmain, with one function per group. Each step
' empties its target table, counts the source rows and adds a row to the shared dt table, so the
' dgv grid shows 项目, 总数 and a live 进度 count. It then reads the source row by row and inserts into
' the target. Each function returns True when it completes. On any exception it shows a message
' box and returns False, and its Finally block closes the readers it opened.
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序

Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears 会员信息, then rebuilds each member from the old table through Class_hy, and after that
    ''' replaces 会员类别. Because the delete comes first, a failure part-way leaves only the rows
    ''' written before the error.
    ''' </summary>
    Private Function IN_hy(ByVal olddb As MyDB) As Boolean '导入会员信息
        Dim drold As OleDbDataReader = Nothing
        Dim hycount As Integer = 0

        Try


            Dim myhy As New Class_hy
            Dim sqltext As String = ""

            ' Running the import again replaces the current members rather than merging with them.
            Call CNmain.RunSql("delete * from 会员信息")

            ' The count query returns exactly one row, so Read is called without checking its
            ' result. The value only fills the 总数 column of the progress grid.
            olddb.RunSql("select count(*) as spnum from 会员信息 ", drold)
            Call drold.Read()
            dr = dt.NewRow
            dr("项目") = "导入会员"
            dr("总数") = drold("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            ' Moving the current cell to the newest progress row makes the grid show the step now
            ' running.
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)


            sqltext = "select  * from 会员信息  order by id "

            ' drold is reused for every query, so the count reader is closed before the same
            ' variable receives the next reader.
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql(sqltext, drold)

            Do While drold.Read()
                hycount = hycount + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = hycount
                ' The test is true only for multiples of 50. For example, 100/50 = 2 = Int(2), but
                ' 101/50 = 2.02 is not 2. DoEvents therefore runs once per 50 rows, so the window
                ' can repaint without pausing on every row.
                If hycount / 50 = Int(hycount / 50) Then
                    Application.DoEvents()
                End If

                ' The same myhy object serves every row, and HY_Init is called on its Hyxx record
                ' before that row's fields are filled in.
                Call myhy.HY_Init(myhy.Hyxx)
                With myhy
                    .Hyxx.Hykh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("会员卡号")))
                    .Hyxx.Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("姓名")))
                    .Hyxx.Zk = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("折扣")))
                    .Hyxx.Zjh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("证件号")))

                    ' The birth date is formatted as yyyy-MM-dd text and then parsed back with
                    ' CDate to split it into parts. For example, 1985-03-07 gives year 1985, month
                    ' 3 and day 7.
                    .Hyxx.Sr_Disp = OC_DbFiledVal_Ret_DateVal(drold("出生日期")).ToString("yyyy-MM-dd")
                    .Hyxx.Sr_Year = CDate(.Hyxx.Sr_Disp).Year
                    .Hyxx.Sr_Month = CDate(.Hyxx.Sr_Disp).Month
                    .Hyxx.Sr_Day = CDate(.Hyxx.Sr_Disp).Day

                    .Hyxx.Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("联系电话")))
                    .Hyxx.Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("手机")))
                    .Hyxx.Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("联系地址")))
                    .Hyxx.Email = ""
                    .Hyxx.Qq = ""
                    .Hyxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("会员类别")))
                    ' A DBNull password becomes an empty string. Any other value is passed through
                    ' Frmset_in_old_jxcsoft_mdb.EDcode before it is stored.
                    If IsDBNull(drold("卡密码")) Then
                        .Hyxx.Pass = ""
                    Else
                        .Hyxx.Pass = Frmset_in_old_jxcsoft_mdb.EDcode(drold("卡密码"))
                    End If

                    ' The old flags are numeric, and only a value of exactly 1 maps to True. A
                    ' value of 0, 2 or null gives False.
                    .Hyxx.Stop_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(drold("停用")) = 1, True, False)
                    .Hyxx.Noyh_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(drold("不享受优惠")) = 1, True, False)
                    .Hyxx.Knye = OC_DbFiledVal_Ret_DecimalVal(drold("卡内余额"))

                    .Hyxx.JE_LsWfQk = 0
                    ' The overdraft amount is taken from 透支金额 only when 允许透支消费 equals 1.
                    .Hyxx.JE_Allow_TzXf_Sx = IIf(OC_DbFiledVal_Ret_DecimalVal(drold("允许透支消费")) = 1, OC_DbFiledVal_Ret_DecimalVal(drold("透支金额")), False)

                    .Hyxx.Bz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(drold("备注")))
                    .Hyxx.Creat_Rq = OC_DbFiledVal_Ret_DateVal(drold("建卡日期"))
                    .Hyxx.Xfcs_AlreadyUse = OC_DbFiledVal_Ret_IntegetVal(drold("消费次数"))
                    .Hyxx.NewSale_Rq = OC_DbFiledVal_Ret_DateVal(drold("最新消费日期"))
                    .Hyxx.SaleTotalJe = OC_DbFiledVal_Ret_DecimalVal(drold("消费累计金额"))
                    .Hyxx.MaxJe = OC_DbFiledVal_Ret_DecimalVal(drold("最高消费金额"))
                    .Hyxx.FdspFdJe = OC_DbFiledVal_Ret_DecimalVal(drold("返点商品返点累计金额"))
                    .Hyxx.FdspSaleJe = OC_DbFiledVal_Ret_DecimalVal(drold("返点商品消费累计金额"))
                    ' Only the remaining points are kept: earned minus used. For example, 500
                    ' earned and 120 used stores 380.
                    Dim hynew_Jfds As Decimal = OC_DbFiledVal_Ret_DecimalVal(drold("积分点数")) - OC_DbFiledVal_Ret_DecimalVal(drold("已用积分点数"))
                    .Hyxx.Jfds = hynew_Jfds

                    .Hyxx.Xfcs_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(drold("设有消费次数")) = 1, True, False)
                    .Hyxx.Xfcs = OC_DbFiledVal_Ret_IntegetVal(drold("允许消费次数"))
                    .Hyxx.Xfsj_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(drold("设有消费时间")) = 1, True, False)
                    .Hyxx.Xfsj_Start = OC_DbFiledVal_Ret_DateVal(drold("起始消费时间"))
                    .Hyxx.Xfsj_End = OC_DbFiledVal_Ret_DateVal(drold("终止消费时间"))

                    ' Every imported member gets the same password check mode,
                    ' Hy_Pass_Check_Mode.Pass.
                    .Hyxx.Pass_Check_Mode = .Hy_Pass_Check_Mode.Pass

                    ' These fields have no source column, so they receive fixed values: 否 and
                    ' empty strings.
                    .Hyxx.wxhy = "否"
                    .Hyxx.wxopenid = ""
                    .Hyxx.fwh_openid = ""
                    ' Each filled record is passed to HY_Add with the label 旧版导入.
                    .HY_Add("旧版导入")

                End With



            Loop

            '*************************************************************************************************************************
            '导入会员类别
            Call CNmain.RunSql("delete * from 会员类别")
            ' Member classes are copied after the members and get no progress row. Single quotes
            ' in names are doubled to keep the SQL literal intact. CDec throws on a null 折扣, which
            ' sends the whole function to the Catch and returns False.
            sqltext = "select * from 会员类别   "
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql(sqltext, drold)
            Do While drold.Read()
                Call CNmain.RunSql("insert into 会员类别 (类别名称,折扣) values ('" &
                                   Replace(drold("类别名称") & "", "'", "''") & "'," & CDec(drold("折扣")) & ")")
            Loop

            Return True

        Catch ex As Exception
            ' Members already inserted before the error remain in 会员信息.
            MessageBox.Show("导入会员信息失败！" & vbCrLf & ex.Message)
            Return False

        Finally
            ' The Finally block runs after a return as well as after an error, so the last open
            ' reader is always closed here.
            If Not IsNothing(drold) Then drold.Close()
        End Try


    End Function


    ''' <summary>
    ''' Fills the single 类别 table from five old tables: categories, units, origins, shelf numbers
    ''' and remarks. The 项目 column tells the groups apart.
    ''' </summary>
    Private Function IN_LB(ByVal olddb As MyDB) As Boolean       '导入类别信息

        Dim drold As OleDbDataReader = Nothing
        Dim drhave As OleDbDataReader = Nothing
        Dim leveli As Integer = 0
        Dim spcount As Integer = 0

        Try


            Dim myhy As New Class_hy
            Dim sqltext As String = ""

            ' The table is emptied once, at the start. Every later group appends to it, so the
            ' duplicate lookup below only sees rows written in this run.
            Call CNmain.RunSql("delete * from 类别")
            olddb.RunSql("select count(*) as spnum from 类别 ", drold)
            Call drold.Read()
            dr = dt.NewRow
            dr("项目") = "导入类别"
            dr("总数") = drold("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            '导入类别信息
            spcount = 0
            sqltext = "select * from 类别   "
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql(sqltext, drold)

            Do While drold.Read()
                spcount = spcount + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spcount
                If spcount / 50 = Int(spcount / 50) Then
                    Application.DoEvents()
                End If
                ' drhave must be closed before the variable is reused for the next lookup.
                If Not IsNothing(drhave) Then drhave.Close()
                ' This looks for an existing row with the same 项目 and 类别. A pair that appears
                ' several times in the old table is inserted only once.
                CNmain.RunSql("select top 1 类别 from 类别 where 项目='" & Replace(drold("项目") & "", "'", "''") & "' and 类别='" & Replace(drold("类别") & "", "'", "''") & "'", drhave)
                If Not drhave.HasRows Then
                    ' The old id becomes 顺序, and 类别层次 is copied as is. CLng throws if either value
                    ' is null.
                    CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" &
                                   CLng(drold("id")) & ",'" & Replace(drold("类别") & "", "'", "''") & "'," & CLng(drold("类别层次")) & ",'" & Replace(drold("项目") & "", "'", "''") & "')")
                End If
            Loop

            '*************************************************************************************************************************
            '导入单位信息
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql("select count(*) as spnum from 单位信息 ", drold)
            Call drold.Read()
            dr = dt.NewRow
            dr("项目") = "导入单位信息"
            dr("总数") = drold("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            spcount = 0
            sqltext = "select * from 单位信息   "
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql(sqltext, drold)
            leveli = 0
            Do While drold.Read()
                spcount = spcount + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spcount
                ' This group and the ones after it call DoEvents on every row, not every 50th.
                Application.DoEvents()

                ' leveli is reset to 0 before each group, so 顺序 runs from 1 within the group. For
                ' example, the third unit gets 顺序 3.
                leveli = leveli + 1
                ' Units are written with 类别层次 1 and 项目 商品单位, without a duplicate check.
                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & leveli & ",'" &
                                   Replace(drold("单位") & "", "'", "''") & "',1,'商品单位')")
            Loop

            '*************************************************************************************************************************
            '导入产地信息
            If Not IsNothing(drold) Then drold.Close()
            ' Origins follow the same pattern as units, under 项目 商品产地.
            olddb.RunSql("select count(*) as spnum from 产地信息 ", drold)
            Call drold.Read()
            dr = dt.NewRow
            dr("项目") = "导入产地信息"
            dr("总数") = drold("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            spcount = 0
            sqltext = "select * from 产地信息   "
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql(sqltext, drold)
            leveli = 0
            Do While drold.Read()
                spcount = spcount + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spcount
                Application.DoEvents()
                leveli = leveli + 1
                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & leveli & ",'" &
                                   Replace(drold("产地") & "", "'", "''") & "',1,'商品产地')")
            Loop

            '*************************************************************************************************************************
            '导入货架号信息
            If Not IsNothing(drold) Then drold.Close()
            ' Shelf numbers follow the same pattern, under 项目 商品货架号.
            olddb.RunSql("select count(*) as spnum from 货架号信息 ", drold)
            Call drold.Read()
            dr = dt.NewRow
            dr("项目") = "导入货架号信息"
            dr("总数") = drold("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            spcount = 0
            sqltext = "select * from 货架号信息   "
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql(sqltext, drold)
            leveli = 0
            Do While drold.Read()
                spcount = spcount + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spcount
                Application.DoEvents()
                leveli = leveli + 1
                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & leveli & ",'" &
                                   Replace(drold("货架号") & "", "'", "''") & "',1,'商品货架号')")
            Loop

            '*************************************************************************************************************************
            '导入备注信息
            If Not IsNothing(drold) Then drold.Close()
            ' Remarks follow the same pattern, under 项目 业务单据的备注.
            olddb.RunSql("select count(*) as spnum from 备注信息 ", drold)
            Call drold.Read()
            dr = dt.NewRow
            dr("项目") = "导入备注信息"
            dr("总数") = drold("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            spcount = 0
            sqltext = "select * from 备注信息   "
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql(sqltext, drold)
            leveli = 0
            Do While drold.Read()
                spcount = spcount + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spcount
                Application.DoEvents()
                leveli = leveli + 1
                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & leveli & ",'" &
                                   Replace(drold("备注") & "", "'", "''") & "',1,'业务单据的备注')")
            Loop


            Return True

        Catch ex As Exception
            MessageBox.Show("导入类别信息失败！" & vbCrLf & ex.Message)
            Return False

        Finally
            If Not IsNothing(drold) Then drold.Close()
            ' drhave is closed here too, because the last duplicate lookup leaves it open.
            If Not IsNothing(drhave) Then drhave.Close()
        End Try


    End Function

    ''' <summary>
    ''' Copies each row of the old 银行帐户 table into 结算方式, keeping its name and amount.
    ''' </summary>
    Private Function IN_jsfs(ByVal olddb As MyDB) As Boolean '导入结算方式信息

        Dim drold As OleDbDataReader = Nothing
        Dim spcount As Integer = 0

        Try


            Dim myhy As New Class_hy
            Dim sqltext As String = ""

            Call CNmain.RunSql("delete * from 结算方式")
            olddb.RunSql("select count(*) as spnum from 银行帐户 ", drold)
            Call drold.Read()
            dr = dt.NewRow
            dr("项目") = "导入结算方式"
            dr("总数") = drold("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            sqltext = "select * from 银行帐户   "
            If Not IsNothing(drold) Then drold.Close()
            olddb.RunSql(sqltext, drold)

            Do While drold.Read()
                spcount = spcount + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spcount
                Application.DoEvents()
                ' spcount also supplies 顺序, so rows are numbered 1, 2, 3 in the order the reader
                ' returns them. 金额 goes through OC_DbFiledVal_Ret_DecimalVal before it is placed
                ' in the SQL text.
                CNmain.RunSql("insert into 结算方式 (顺序,名称,金额) values (" & spcount & ",'" &
                                Replace(drold("名称") & "", "'", "''") & "'," & OC_DbFiledVal_Ret_DecimalVal(drold("金额")) & ")")
            Loop

            Return True

        Catch ex As Exception
            MessageBox.Show("导入结算方式失败！" & vbCrLf & ex.Message)
            Return False

        Finally
            If Not IsNothing(drold) Then drold.Close()
        End Try
    End Function


End Class

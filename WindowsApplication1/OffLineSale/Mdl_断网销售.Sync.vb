Option Compare Text
Imports System.Data.OleDb

Namespace OffLineSale
    ''' <summary>
    ''' The local copy for selling offline: an Access file OffLine\wjjxc.mdb beside the program,
    ''' made from the empty template wjjxc_emp.mdb. Down_Info fills it with what the till needs from
    ''' the main database; Upload_Data moves the retail sales made in it back to the main database.
    ''' </summary>
    Partial Module Mdl_断网销售

        Private ReadOnly Offline_Db_Path As String = Application.StartupPath & "\OffLine"

        ''' <summary>The main-database tables the till (and the start: 客户信息, 供应商信息) reads while selling, copied whole by Down_Info.</summary>
        Private ReadOnly Offline_Down_Tables() As String = {"新商品信息", "分店价格表", "sp会员折扣", "关联商品", "序列号", "类别", "仓库信息", "默认机器信息",
            "结算方式", "会员信息", "会员类别", "类别积分设置表", "会员限购商品", "零售活动", "零售活动_捆绑销售", "hdtime",
            "商品促销单总表", "商品促销单明细表", "新系统设置", "单据编号定义", "员工信息", "员工权限", "门店信息", "常用类",
            "代金券", "IC卡", "结帐表_商品", "客户信息", "供应商信息"}

        ''' <summary>
        ''' The tables a sale writes (and wj仓库 新商品图片 when they are not downloaded): the local copy
        ''' gets them with the main database's columns; their rows stay until Upload_Data moves them.
        ''' </summary>
        Private ReadOnly Offline_Sale_Tables() As String = {"零售总表", "零售明细表", "出入金记录", "库存动态表", "wj仓库", "新商品图片",
            "挂单总表", "挂单明细表", "零售预订单", "异常结算单据", "系统操作记录", "单据操作记录", "会员积分表", "会员充值记录表",
            "代金券使用记录", "代金券赠送", "赠品总表", "赠品清单", "收款单", "收款单明细", "当日流水号"}

        ''' <summary>
        ''' Replaces the local copy's tables of Offline_Down_Tables with the main database's (and 库存
        ''' wj仓库 when LOC_Int_Offline_Down_info_kcsl is 1, 商品图片 新商品图片 when
        ''' LOC_Int_Offline_Down_info_pic is 1) and records the time in LOC_Str_Offline_Down_Date
        ''' (下载断网资料的日期). With Upload_First the offline sales are first moved to the main
        ''' database (Upload_Data) and a failed upload stops the download.
        ''' </summary>
        Public Function Down_Info(ByVal Upload_First As Boolean, ByVal Msg_Flag As Boolean) As Boolean
            If Cur_OfflineSale_UploadingOR_Downing_Flag Then Return False
            If Upload_First AndAlso Not Upload_Data(False, False) Then
                If Msg_Flag Then MessageBox.Show("断网单据上传到主机失败，未下载断网销售资料！")
                Return False
            End If

            Dim Server_Db As MyDB = Nothing, Local_Db As MyDB = Nothing
            Cur_OfflineSale_UploadingOR_Downing_Flag = True
            Try
                Server_Db = Open_Server_Db()
                Local_Db = Open_Local_Db()

                For Each T As String In Offline_Down_Tables.Concat(Offline_Sale_Tables)
                    Make_Local_Table(Server_Db, Local_Db, T)
                Next

                Dim Tables As New List(Of String)(Offline_Down_Tables)
                If LOC_Int_Offline_Down_info_kcsl = 1 Then Tables.Add("wj仓库")
                If LOC_Int_Offline_Down_info_pic = 1 Then Tables.Add("新商品图片")
                Tables.RemoveAll(Function(T) Not (Server_Db.DB_Table_Check_exist(T) And Local_Db.DB_Table_Check_exist(T)))

                Local_Db.BeginTransaction()
                For Each T As String In Tables
                    Local_Db.RunSql("delete from [" & T & "]")
                    Copy_Rows(Server_Db, Local_Db, T, True, "")
                Next
                Local_Db.Commit()

                LOC_Str_Offline_Down_Date = Now.ToString(OC_format_DateTime)
                write_gsxx_simp_para("下载断网资料的日期", LOC_Str_Offline_Down_Date)
                If Msg_Flag Then MessageBox.Show(IIf(Upload_First, "断网单据已上传到主机，", "") & "断网销售资料下载完成！")
                Return True
            Catch ex As Exception
                If Local_Db IsNot Nothing Then Local_Db.Rollback()
                If Msg_Flag Then MessageBox.Show("断网销售资料下载失败！" & vbCrLf & ex.Message)
                Return False
            Finally
                If Server_Db IsNot Nothing Then Server_Db.Close()
                If Local_Db IsNot Nothing Then Local_Db.Close()
                Cur_OfflineSale_UploadingOR_Downing_Flag = False
            End Try
        End Function

        ''' <summary>
        ''' Moves every retail sale of the local copy to the main database, one sale per
        ''' transaction: its 零售总表, 零售明细表, 出入金记录 and 库存动态表 rows, and its stock change
        ''' onto the main database's wj仓库. A sale already there (an earlier upload cut off before
        ''' the local delete) is not added twice. Each moved sale is then deleted from the local
        ''' copy. With Sleep_Mode only sales older than LOC_Int_OffLineSale_Upload_Mode_Sleep_Time
        ''' minutes are moved (间隔时间点前的单据上传). Returns False when the main database can't be
        ''' reached or a sale fails; the sales not moved stay in the local copy.
        ''' </summary>
        Public Function Upload_Data(ByVal Sleep_Mode As Boolean, ByVal Msg_Flag As Boolean) As Boolean
            If Cur_OfflineSale_UploadingOR_Downing_Flag Then Return False
            If Not IO.File.Exists(Offline_Db_Path & "\" & MyVal.Mdl_全局常量.Main_Mdb_Filename) Then
                If Msg_Flag Then MessageBox.Show("没有需要上传的断网单据！")
                Return True
            End If

            Dim Server_Db As MyDB = Nothing, Local_Db As MyDB = Nothing, Rd As OleDbDataReader = Nothing
            Dim Upload_Num As Integer = 0
            Cur_OfflineSale_UploadingOR_Downing_Flag = True
            Try
                Server_Db = Open_Server_Db()
                Local_Db = Open_Local_Db()

                Dim Djbh_List As New List(Of String)
                If Not Local_Db.DB_Table_Check_exist("零售总表") Then
                    If Msg_Flag Then MessageBox.Show("没有需要上传的断网单据！")
                    Return True
                End If
                Dim Rq_End As Date = IIf(Sleep_Mode, Now.AddMinutes(-LOC_Int_OffLineSale_Upload_Mode_Sleep_Time), MyVal.Mdl_全局常量.OC_Max_Date)
                Rd = Local_Db.RunSql_Para_Reader("select 单据编号 from 零售总表 where 日期<=? order by 日期", Rq_End)
                While Rd.Read
                    Djbh_List.Add(MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(Rd("单据编号")))
                End While
                Rd.Close()
                Rd = Nothing

                For Each Djbh As String In Djbh_List
                    Server_Db.BeginTransaction()
                    Rd = Server_Db.RunSql_Para_Reader("select 单据编号 from 零售总表 where 单据编号=?", Djbh)
                    Dim Already_Up As Boolean = Rd.HasRows
                    Rd.Close()
                    Rd = Nothing
                    If Not Already_Up Then
                        Copy_Rows(Local_Db, Server_Db, "零售总表", False, "单据编号=?", Djbh)
                        Copy_Rows(Local_Db, Server_Db, "零售明细表", False, "单据编号=?", Djbh)
                        Copy_Rows(Local_Db, Server_Db, "出入金记录", False, "单据类型_单据编号=? and (单据类型=? or 单据类型=?)", Djbh, YwDj_Type.Lsd, YwDj_Type.Lsthd)
                        Copy_Rows(Local_Db, Server_Db, "库存动态表", False, "单据编号=? and (业务=? or 业务=?)", Djbh, YwDj_Type.Lsd, YwDj_Type.Lsthd)
                        Add_Kc_To_Server(Local_Db, Server_Db, Djbh)
                    End If
                    ' The main database's counter moves up to the local one, so that a later download
                    ' does not give the local copy the numbers of sales already uploaded again.
                    Dim Lsh As Object = Local_Db.RunSql_Para_Scalar("select 当前流水号 from 单据编号定义 where 单据类型=?", YwDj_Type.Lsd)
                    Server_Db.RunSql_Para("update 单据编号定义 set 当前流水号=? where 单据类型=? and 当前流水号<?", Lsh, YwDj_Type.Lsd, Lsh)
                    Server_Db.Commit()

                    Local_Db.BeginTransaction()
                    Local_Db.RunSql_Para("delete from 零售明细表 where 单据编号=?", Djbh)
                    Local_Db.RunSql_Para("delete from 出入金记录 where 单据类型_单据编号=? and (单据类型=? or 单据类型=?)", Djbh, YwDj_Type.Lsd, YwDj_Type.Lsthd)
                    Local_Db.RunSql_Para("delete from 库存动态表 where 单据编号=? and (业务=? or 业务=?)", Djbh, YwDj_Type.Lsd, YwDj_Type.Lsthd)
                    Local_Db.RunSql_Para("delete from 零售总表 where 单据编号=?", Djbh)
                    Local_Db.Commit()
                    Upload_Num += 1
                Next

                If Msg_Flag Then MessageBox.Show("断网单据上传完成，共上传零售单 " & Upload_Num & " 笔。")
                Return True
            Catch ex As Exception
                If Server_Db IsNot Nothing Then Server_Db.Rollback()
                If Local_Db IsNot Nothing Then Local_Db.Rollback()
                If Msg_Flag Then MessageBox.Show("断网单据上传失败！已上传零售单 " & Upload_Num & " 笔。" & vbCrLf & ex.Message)
                Return False
            Finally
                If Rd IsNot Nothing Then Rd.Close()
                If Server_Db IsNot Nothing Then Server_Db.Close()
                If Local_Db IsNot Nothing Then Local_Db.Close()
                Cur_OfflineSale_UploadingOR_Downing_Flag = False
            End Try
        End Function

        ''' <summary>
        ''' The main database: while selling online the current connection settings; while offline
        ''' the ones kept in the system database (write_gsxx keeps them while offline).
        ''' </summary>
        Private Function Open_Server_Db() As MyDB
            Dim DbType As String = LOC_Str_DbType, DbPath As String = LOC_Str_dbpath
            Dim SQLDBname As String = LOC_Str_SQLDBname, SQLUsername As String = LOC_Str_SQLUsername
            Dim SQLPassword As String = LOC_Str_SQLPassword, SQLServerName As String = LOC_Str_SQLServerName
            If Cur_OffLine_State_Flag Then
                DbType = Read_gsxx_simp_para("DbType")
                DbPath = Read_gsxx_simp_para("数据库路径")
                SQLDBname = Read_gsxx_simp_para("SQLDBname")
                SQLUsername = Read_gsxx_simp_para("SQLUsername")
                SQLPassword = Read_gsxx_simp_para("SQLPassword")
                SQLServerName = Read_gsxx_simp_para("SQLServerName")
            End If
            Dim Db As New MyDB
            If DbType = "" Or DbType = "access" Then
                Db.OpenDb("access", DbPath & "\" & MyVal.Mdl_全局常量.Main_Mdb_Filename, "", MyRunTimes.Mdl_加密.Mdb_Pass, "")
            Else
                Db.OpenDb(DbType, SQLDBname, SQLUsername, SQLPassword, SQLServerName)
            End If
            Return Db
        End Function

        ''' <summary>The local copy, made from the empty template wjjxc_emp.mdb the first time.</summary>
        Private Function Open_Local_Db() As MyDB
            Dim Db_File As String = Offline_Db_Path & "\" & MyVal.Mdl_全局常量.Main_Mdb_Filename
            If Not IO.File.Exists(Db_File) Then
                IO.Directory.CreateDirectory(Offline_Db_Path)
                IO.File.Copy(Application.StartupPath & "\" & MyVal.Mdl_全局常量.Main_Mdb_EMP_Filename, Db_File)
            End If
            Dim Db As New MyDB
            Db.OpenDb("access", Db_File, "", MyRunTimes.Mdl_加密.Mdb_Pass, "")
            Return Db
        End Function

        ''' <summary>
        ''' Gives the local copy the main database's table T (made from the 3-table template, it
        ''' lacks most): the table when it is missing, else the columns it lacks, in the column
        ''' types the main database's reader gives; an id column is the counter.
        ''' </summary>
        Private Sub Make_Local_Table(ByVal Server_Db As MyDB, ByVal Local_Db As MyDB, ByVal T As String)
            If Not Server_Db.DB_Table_Check_exist(T) Then Exit Sub
            Dim Cols As New List(Of String), Types As New List(Of String)
            Dim Rd As OleDbDataReader = Server_Db.RunSql_Para_Reader("select * from [" & T & "] where 1=0")
            Try
                For i As Integer = 0 To Rd.FieldCount - 1
                    Cols.Add(Rd.GetName(i))
                    Select Case Type.GetTypeCode(Rd.GetFieldType(i))
                        Case TypeCode.String : Types.Add("TEXT")
                        Case TypeCode.Decimal : Types.Add("MONEY")
                        Case TypeCode.Double, TypeCode.Single : Types.Add("FLOAT")
                        Case TypeCode.Boolean : Types.Add("BIT")
                        Case TypeCode.DateTime : Types.Add("DATETIME")
                        Case TypeCode.Object : Types.Add("IMAGE")
                        Case Else : Types.Add(IIf(Cols(i).ToUpper = "ID", "COUNTER", "INTEGER"))
                    End Select
                Next
            Finally
                Rd.Close()
            End Try
            If Not Local_Db.DB_Table_Check_exist(T) Then
                Cols.Insert(0, "") : Types.Insert(0, "")
                Local_Db.DB_Table_add(T, Cols.ToArray, Types.ToArray)
                Exit Sub
            End If
            For i As Integer = 0 To Cols.Count - 1
                If Not Local_Db.DB_Field_Check_exist(T, Cols(i)) Then Local_Db.DB_field_add(T, Cols(i), Types(i))
            Next
        End Sub

        ''' <summary>
        ''' Copies the rows of Table matching Where (values Vals for its ?) from Src to Dst, in the
        ''' columns both databases have. Keep_Id keeps the id column (a whole table copied for
        ''' reading); otherwise Dst numbers the rows itself.
        ''' </summary>
        Private Function Copy_Rows(ByVal Src As MyDB, ByVal Dst As MyDB, ByVal Table As String, ByVal Keep_Id As Boolean, ByVal Where As String, ByVal ParamArray Vals() As Object) As Integer
            Dim Rd As OleDbDataReader = Nothing
            Try
                Dim Dst_Cols As New List(Of String)
                Rd = Dst.RunSql_Para_Reader("select * from [" & Table & "] where 1=0")
                For i As Integer = 0 To Rd.FieldCount - 1
                    Dst_Cols.Add(Rd.GetName(i).ToUpper)
                Next
                Rd.Close()

                Rd = Src.RunSql_Para_Reader("select * from [" & Table & "]" & IIf(Where = "", "", " where " & Where), Vals)
                Dim Col_No As New List(Of Integer)
                For i As Integer = 0 To Rd.FieldCount - 1
                    Dim Col As String = Rd.GetName(i)
                    If Dst_Cols.Contains(Col.ToUpper) And (Keep_Id Or Col.ToUpper <> "ID") Then Col_No.Add(i)
                Next
                Dim Rows As New List(Of Object())
                While Rd.Read
                    Rows.Add(Col_No.Select(Function(i) Rd.GetValue(i)).ToArray())
                End While
                Dim SQLstr As String = "insert into [" & Table & "] (" & String.Join(",", Col_No.Select(Function(i) "[" & Rd.GetName(i) & "]")) & ") values (" & String.Join(",", Col_No.Select(Function(i) "?")) & ")"
                Rd.Close()
                Rd = Nothing

                For Each Row As Object() In Rows
                    Dst.RunSql_Para(SQLstr, Row)
                Next
                Return Rows.Count
            Finally
                If Rd IsNot Nothing Then Rd.Close()
            End Try
        End Function

        ''' <summary>
        ''' Puts the stock change of an offline sale (its 库存动态表 quantities) onto the main database's
        ''' wj仓库 and, as an online sale's SPKC_Add does, onto 新商品信息's 数量 and 总销售数量, and a sale
        ''' (not a return) sets 最后销售时间.
        ''' </summary>
        Private Sub Add_Kc_To_Server(ByVal Local_Db As MyDB, ByVal Server_Db As MyDB, ByVal Djbh As String)
            Dim Rd As OleDbDataReader = Nothing
            Dim Kc As New List(Of Object())
            Try
                Rd = Local_Db.RunSql_Para_Reader("select 商品编号,仓库,sum(数量) as sl from 库存动态表 where 单据编号=? and (业务=? or 业务=?) group by 商品编号,仓库", Djbh, YwDj_Type.Lsd, YwDj_Type.Lsthd)
                While Rd.Read
                    Kc.Add(New Object() {MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Rd("sl")), MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(Rd("商品编号")), MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(Rd("仓库"))})
                End While
            Finally
                If Rd IsNot Nothing Then Rd.Close()
            End Try
            Dim Rq As Object = Local_Db.RunSql_Para_Scalar("select 日期 from 零售总表 where 单据编号=? and 退货=?", Djbh, "销售")
            For Each R As Object() In Kc
                If Server_Db.RunSql_Para("update [wj仓库] set 数量=数量+? where 商品编号=? and 仓库=?", R(0), R(1), R(2)) = 0 Then
                    Server_Db.RunSql_Para("insert into [wj仓库] (商品编号,仓库,数量) values (?,?,?)", R(1), R(2), R(0))
                End If
                Server_Db.RunSql_Para("update [新商品信息] set 数量=数量+?,总销售数量=总销售数量-? where 商品编号=?", R(0), R(0), R(1))
                If IsDate(Rq) Then Server_Db.RunSql_Para("update [新商品信息] set 最后销售时间=? where 商品编号=?", CDate(Rq).ToString(OC_format_DateTime), R(1))
            Next
        End Sub

    End Module
End Namespace

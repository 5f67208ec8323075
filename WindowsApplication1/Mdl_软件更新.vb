Option Compare Text
Imports System
Imports System.IO
Imports System.Data
Imports System.Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyDefine
Imports WindowsApplication1.MyRunTimes
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.合计抹零

Module Mdl_软件更新
    Private SQLstr As StringBuilder
    ''' <summary>
    ''' Only resolves which database to use. Because UpDB is ByRef, a caller that passes an empty
    ''' variable gets CNmain back in it.
    ''' </summary>
    Sub Must_Update(Optional ByRef UpDB As MyDB = Nothing)
        Dim objThisChkCells() As String
        Dim intDel = 0
        Dim strDelColumns() As String = Nothing
        Dim objAddCheckCells() As String = Nothing
        Dim objModifyCells() As String = Nothing
        Dim objThisAddCells() As String = Nothing

        Dim objThisExistCells() As String = Nothing
        Dim SQLstr = ""
        Dim D_R As OleDb.OleDbDataReader = Nothing
        Dim intChkcells = 0
        Dim strCheckVal() As String = Nothing
        Dim strModifyVal() As String = Nothing
        Dim strAddVal() As String = Nothing
        Dim typ_CheckVal() As String = Nothing
        Dim objThisField() As String = Nothing
        ' Only the choice of database sits inside this Try; the Catch is reached only if resolving
        ' UpDB throws, and no table or column is checked or changed in this method.
        Try
            If IsNothing(UpDB) Then
                UpDB = CNmain
            End If
        Catch ex As Exception
            ' The message names the main database whatever database UpDB refers to.
            MessageBox.Show("升级主数据库失败！" & vbCrLf & ex.Message)
        Finally
            ' D_R is closed only if it was set.
            If Not IsNothing(D_R) Then D_R.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Upgrades the main database schema. Each table or column is created only when the existence
    ''' check finds it missing, and existing rows are filled right after. Because every step is
    ''' guarded, a run that stops on an error can be repeated and picks up where it left off.
    ''' </summary>
    Sub DbUpdate_Main(ByVal Dbtype As String, Optional ByRef UpDB As MyDB = Nothing)
        ' A new progress form is created on each call. It is shown before any schema work and
        ' closed in the Finally, so each call opens and closes its own window even when a step
        ' throws.
        Dim UpF As New FrmDbUpdate
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim DR1 As OleDb.OleDbDataReader = Nothing
        Dim SQLstr = ""
        Try
            ' This is the same default as Must_Update. With no database given, every check, add
            ' and update below runs against CNmain, and because UpDB is ByRef the caller's
            ' variable ends up pointing at it too.
            If IsNothing(UpDB) Then
                UpDB = CNmain
            End If
            ' DoEvents lets the progress form paint before the blocking schema work. The sleep
            ' keeps it on screen for at least half a second.
            UpF.Show()
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            ' Runs on every call, before any guard. Rows already changed no longer match the
            ' WHERE, so repeating it has no further effect.
            UpDB.RunSql("update 批发总表 set 退货='销售' where 退货='批发'")
            '12.53.1
            If UpDB.DB_Table_Check_exist("微信小程序客户供应商登录") = False Then
                ' An array declared with bound -1 has no elements, which is what ReDim Preserve
                ' grows from. Column names sit at index 1 onward, and index 0 gets the count as
                ' text once the list is complete.
                Dim objThisCells(-1) As String
                ' This array is kept parallel to objThisCells: the type clause at index i belongs
                ' to the column named at index i. For that reason every column step below grows
                ' both arrays to the same bound before filling them.
                Dim objThisAddCells(-1) As String

                ' intCells starts at 0 and is raised before each column. The first column
                ' therefore lands at index 1, and index 0 stays free for the count that is written
                ' just before the table is created.
                Dim intCells = 0
                intCells = intCells + 1
                ' ReDim Preserve makes the array one slot longer and keeps what it already holds.
                ' The first call grows the empty array declared with bound -1 to bounds 0..1,
                ' which leaves slot 0 empty and puts "id" in slot 1.
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                ' The id column type follows LOC_Str_DbType, while the 批销商品 type below follows the
                ' Dbtype argument: autoincrement for Access, IDENTITY otherwise.
                Select Case LOC_Str_DbType
                    ' Option Compare Text at the top of the file makes this Select Case compare
                    ' strings without regard to case. As a result 'Access' or 'ACCESS' in
                    ' LOC_Str_DbType also takes this branch.
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        ' In Access SQL, autoincrement(seed, step) is itself the column type, so
                        ' no separate int is written before it. The arguments 1,1 make ids start
                        ' at 1 and rise by 1 per row.
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        ' Any value of LOC_Str_DbType other than access takes this branch and gets
                        ' an int IDENTITY column. It uses the same 1,1 numbering that the Access
                        ' branch requests with autoincrement.
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "帐号"
                ReDim Preserve objThisAddCells(intCells)
                ' Text columns in these tables use nvarchar(255) NULL. An insert may leave them
                ' out, and they then hold NULL rather than an empty string unless a backfill sets
                ' them.
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "密码"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "呢称"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "停用"
                ReDim Preserve objThisAddCells(intCells)
                ' With bit DEFAULT 0, a row inserted without a value for this flag gets 0. The
                ' same clause is used for every flag column in the tables built by this method.
                objThisAddCells(intCells) = "bit DEFAULT 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "帐号永久有效"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "帐号有效时间起始"
                ReDim Preserve objThisAddCells(intCells)
                ' This datetime column has no NULL or DEFAULT clause, unlike the text and flag
                ' columns, so how it treats a missing value is left to the database engine.
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "帐号有效时间终止"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "身份类型"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单位编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单位名称"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "客户允许查看批销单"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "客户查看历史单据天数"
                ReDim Preserve objThisAddCells(intCells)
                ' With int default 0, a new row that gives no value for this count of days holds
                ' 0.
                objThisAddCells(intCells) = "int default 0"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "客户允许录入批销单"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "批销商品类型"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "批销商品"
                ' Access gets ntext for this list, other databases nvarchar(1024), since it may
                ' exceed the 255 used for the other text columns.
                Select Case Dbtype
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "ntext NULL"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "nvarchar(1024) NULL"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "供应商允许查看项目"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "供应商统计销售天数"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "int default 0"

                ' Count of columns, e.g. 18 here. objThisAddCells(0) stays Nothing, since only
                ' indexes 1..n carry types.
                objThisCells(0) = intCells.ToString
                ' The table is created in one call. It receives the name list, whose slot 0
                ' carries the count, and the type list, which is aligned with it by index. If this
                ' throws, the Catch ends the whole upgrade, and the next run builds the table
                ' again because the existence check still finds it missing.
                UpDB.DB_Table_add("微信小程序客户供应商登录", objThisCells, objThisAddCells)
            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()

            ' This table is built the same way as the one above: fresh empty arrays, an id column
            ' chosen by LOC_Str_DbType, then name and type pairs appended one at a time. The
            ' arrays are declared inside this If block, so nothing carries over from the previous
            ' table.
            If UpDB.DB_Table_Check_exist("微信小程序会员登录") = False Then
                Dim objThisCells(-1) As String
                Dim objThisAddCells(-1) As String
                ' intCells is redeclared inside this block, so the count for this table starts
                ' again from 0 and does not continue from the previous table's count.
                Dim intCells = 0
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                ' The id type again follows LOC_Str_DbType. The 查看商品 column further down follows
                ' the Dbtype argument instead, as in the table above.
                Select Case LOC_Str_DbType
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "hy_enter_all"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "会员类别"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "停用"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "帐号永久有效"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "帐号有效时间起始"
                ReDim Preserve objThisAddCells(intCells)
                ' 帐号有效时间起始 and 帐号有效时间终止 are datetime columns here, the same types the customer and
                ' supplier login table uses for its matching pair.
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "帐号有效时间终止"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "报表天数"
                ReDim Preserve objThisAddCells(intCells)
                ' The only column in these tables whose default is 1 rather than 0.
                objThisAddCells(intCells) = "int default 1"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "查看消费记录"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "查看余额变化记录"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "查看积分变化记录"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "查看店内商品"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "查看商品零售价"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "bit DEFAULT 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "查看商品类型"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "查看商品"

                ' Same split as the customer login table: ntext on Access, nvarchar(1024)
                ' elsewhere.
                Select Case Dbtype
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "ntext NULL"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "nvarchar(1024) NULL"
                End Select


                ' Fifteen columns are listed, from id to 查看商品, so slot 0 holds "15".
                objThisCells(0) = intCells.ToString
                ' If this call fails, the existence check still finds the table missing on the
                ' next run, so the table is rebuilt from its first column rather than partly
                ' reused.
                UpDB.DB_Table_add("微信小程序会员登录", objThisCells, objThisAddCells)

            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()


            ' Unlike the two login tables, this table has no bit or datetime columns. 序号 is its
            ' only numeric column, an int that defaults to 0.
            If UpDB.DB_Table_Check_exist("微信小程序商家信息") = False Then
                Dim objThisCells(-1) As String
                Dim objThisAddCells(-1) As String
                Dim intCells = 0
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                Select Case LOC_Str_DbType
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "序号"
                ReDim Preserve objThisAddCells(intCells)
                ' With int default 0, a row inserted without 序号 gets 0.
                objThisAddCells(intCells) = "int default 0"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "标题"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "内容"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                ' Four columns: id, 序号, 标题 and 内容, so index 0 holds "4".
                objThisCells(0) = intCells.ToString
                ' The count in slot 0 is "4", so DB_Table_add receives four names and four type
                ' clauses in slots 1 to 4.
                UpDB.DB_Table_add("微信小程序商家信息", objThisCells, objThisAddCells)

            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()

            ' This step has to run before the 批发id step near the end of this method, because that
            ' later step checks and adds a column to the table created here.
            If UpDB.DB_Table_Check_exist("提货进度表") = False Then
                Dim objThisCells(-1) As String
                Dim objThisAddCells(-1) As String
                Dim intCells = 0
                ' Slot 1 is again id. Every table this method creates starts with the same id
                ' column, whose type depends on LOC_Str_DbType.
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                Select Case LOC_Str_DbType
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单据类型"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单据编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "商品编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "数量"
                ReDim Preserve objThisAddCells(intCells)
                ' numeric(20,6) stores up to 20 digits, 6 of them after the decimal point, so
                ' values up to 99999999999999.999999 fit. The same type and default are used for
                ' every decimal column this method adds.
                objThisAddCells(intCells) = "numeric(20,6) default 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                ' The date is stored as text, while 保存时间 below is a datetime.
                objThisCells(intCells) = "日期"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "保存时间"
                ReDim Preserve objThisAddCells(intCells)
                ' 保存时间 is a real datetime, while 日期 in this table is text. Code that sorts or
                ' compares 日期 works on the text value.
                objThisAddCells(intCells) = "datetime"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "备注"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                ' Eight columns are listed, from id to 备注, so slot 0 holds "8". 批发id is not among
                ' them and is added by its own step later.
                objThisCells(0) = intCells.ToString
                UpDB.DB_Table_add("提货进度表", objThisCells, objThisAddCells)
            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()
            '   批发总表                      增加字段                   提货进度[nvarchar](255)  
            If UpDB.DB_Field_Check_exist("批发总表", "提货进度") = False Then
                '增加
                UpDB.DB_field_add("批发总表", "提货进度", "nvarchar(255) NULL")
                '赋值
                UpDB.RunSql("update 批发总表 set 提货进度='已提货'")
            End If

            '  批发待审核单总表                      增加字段                   提货进度[nvarchar](255)  
            If UpDB.DB_Field_Check_exist("批发待审核单总表", "提货进度") = False Then
                '增加
                UpDB.DB_field_add("批发待审核单总表", "提货进度", "nvarchar(255) NULL")
                '赋值
                UpDB.RunSql("update 批发待审核单总表 set 提货进度='已提货'")
            End If

            '批发明细表          增加字段  提货数量[Numeric]; 提货日期[nvarchar](255)
            If UpDB.DB_Field_Check_exist("批发明细表", "提货数量") = False Then
                ' After the add, every existing line gets 提货数量 equal to its 数量, so a line with
                ' 数量=12 starts with 提货数量=12. This matches the '已提货' written into the two header
                ' tables above. The default 0 applies only to lines inserted later without a
                ' value.
                UpDB.DB_field_add("批发明细表", "提货数量", "numeric(20,6) default 0")
                '赋值
                UpDB.RunSql("update 批发明细表 set 提货数量=数量")
            End If

            ' 提货日期 is checked on its own rather than together with 提货数量, so a database that
            ' already had 提货数量 still gets 提货日期 and its backfill.
            If UpDB.DB_Field_Check_exist("批发明细表", "提货日期") = False Then
                UpDB.DB_field_add("批发明细表", "提货日期", "nvarchar(255) NULL")
                ' Filled with '' rather than left NULL, since the column has no default.
                UpDB.RunSql("update 批发明细表 set 提货日期=''")
            End If


            '批发待审核单明细表          增加字段  提货数量[Numeric]; 提货日期[nvarchar](255)
            If UpDB.DB_Field_Check_exist("批发待审核单明细表", "提货数量") = False Then
                ' This is the same add and backfill as for 批发明细表: every existing row of 批发待审核单明细表
                ' gets 提货数量 equal to its own 数量. For example, 数量=3.5 gives 提货数量=3.5.
                UpDB.DB_field_add("批发待审核单明细表", "提货数量", "numeric(20,6) default 0")
                '赋值
                UpDB.RunSql("update 批发待审核单明细表 set 提货数量=数量")
            End If

            ' This guard is independent of the 提货数量 guard above, as with the matching pair on
            ' 批发明细表, so each of the two columns is added on whichever run first finds it missing.
            If UpDB.DB_Field_Check_exist("批发待审核单明细表", "提货日期") = False Then
                UpDB.DB_field_add("批发待审核单明细表", "提货日期", "nvarchar(255) NULL")
                ' Existing rows get empty text instead of NULL, as for 批发明细表, because the column
                ' is declared without a default.
                UpDB.RunSql("update 批发待审核单明细表 set 提货日期=''")
            End If

            '收款单          增加字段  作废; 操作说明
            If UpDB.DB_Field_Check_exist("收款单", "作废") = False Then
                UpDB.DB_field_add("收款单", "作废", "nvarchar(255) NULL")
                UpDB.DB_field_add("收款单", "操作说明", "nvarchar(255) NULL")
                ' The guard tests only 作废, so 操作说明 is added only in the same pass. The two columns
                ' must be kept together.
                UpDB.RunSql("update 收款单 set 作废='有效',操作说明=''")
            End If

            '付款单          增加字段  作废; 操作说明
            If UpDB.DB_Field_Check_exist("付款单", "作废") = False Then
                UpDB.DB_field_add("付款单", "作废", "nvarchar(255) NULL")
                UpDB.DB_field_add("付款单", "操作说明", "nvarchar(255) NULL")
                ' Same pair and backfill for payments: existing records are marked '有效' with an
                ' empty note.
                UpDB.RunSql("update 付款单 set 作废='有效',操作说明=''")
            End If

            '会员信息表，新增字段累积积分。
            If UpDB.DB_Field_Check_exist("会员信息", "累计积分") = False Then
                ' The default 0 covers members inserted later. Rows that already exist are set by
                ' the update and recount below.
                UpDB.DB_field_add("会员信息", "累计积分", "numeric(20,6) default 0")
                ' Zeroes every member first, so members with no point-earning rows end at 0 rather
                ' than NULL.
                UpDB.RunSql("update 会员信息 set 累计积分=0")
                ' Runs only in the same pass that adds 累计积分, right after every member was zeroed,
                ' so the recount happens once per database, in UpDB.
                cmp_hy_ljjf_write_hy_table(UpDB)
            End If
            ' This table is built the same way. Its 23 columns run from 单据编号 to 仓库 and include
            ' three datetime columns, two int columns with default 0 and one numeric(20,6) column,
            ' 运费.
            If UpDB.DB_Table_Check_exist("书单总表") = False Then
                Dim objThisCells(-1) As String
                Dim objThisAddCells(-1) As String
                Dim intCells = 0
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                Select Case LOC_Str_DbType
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单据编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "书单名称"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "配送方式"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "购买要求"
                ReDim Preserve objThisAddCells(intCells)
                ' 购买要求 and 勾选状态 are both int with default 0, so a new row that leaves them out
                ' holds 0 in each.
                objThisAddCells(intCells) = "int default 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "勾选状态"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "int default 0"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "配送电话"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "配送地址"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "配送联系人"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "配送时间"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "运费"
                ReDim Preserve objThisAddCells(intCells)
                ' With numeric(20,6) default 0, a row inserted without 运费 gets 0.
                objThisAddCells(intCells) = "numeric(20,6) default 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "提货地址"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "提货电话"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "提货联系人"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "学校"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "年级"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "班级"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "活动起始时间"
                ReDim Preserve objThisAddCells(intCells)
                ' 活动起始时间 and 活动终止时间 are datetime columns here. 表格格式 entries with the same names in
                ' DbUpdate_Sys are seeded as plain text display columns.
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "活动终止时间"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "更新时间"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "备注"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "门店名称"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "仓库"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                ' Twenty-three columns are listed, so slot 0 holds "23".
                objThisCells(0) = intCells.ToString
                UpDB.DB_Table_add("书单总表", objThisCells, objThisAddCells)

            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()

            ' This table shares the 单据编号 column name with 书单总表. Nothing in this method links the
            ' two tables with a key or constraint.
            If UpDB.DB_Table_Check_exist("书单明细表") = False Then
                Dim objThisCells(-1) As String
                Dim objThisAddCells(-1) As String
                Dim intCells = 0
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                Select Case LOC_Str_DbType
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单据编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                ' 顺序 is an int with default 0, so rows inserted without it all hold 0.
                objThisCells(intCells) = "顺序"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "int default 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "商品编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单价"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "numeric(20,6) default 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "限购数量"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "numeric(20,6) default 0"

                ' Six columns are listed: id, 单据编号, 顺序, 商品编号, 单价 and 限购数量.
                objThisCells(0) = intCells.ToString
                UpDB.DB_Table_add("书单明细表", objThisCells, objThisAddCells)

            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()

            ' Each of the seven columns has its own guard, so a run that stops between them adds
            ' the remaining columns on the next run.
            ' Existing orders are unlocked (锁单=0) and get empty text in the new columns.
            If UpDB.DB_Field_Check_exist("微商城_订单总表", "书单单据编号") = False Then
                ' The guard tests only whether the column exists. Once the add has gone through, a
                ' later run does not repeat the update below for this column.
                UpDB.DB_field_add("微商城_订单总表", "书单单据编号", "nvarchar(255) NULL")
                UpDB.RunSql("update 微商城_订单总表 set 书单单据编号=''")
            End If
            If UpDB.DB_Field_Check_exist("微商城_订单总表", "学生年级") = False Then
                UpDB.DB_field_add("微商城_订单总表", "学生年级", "nvarchar(255) NULL")
                UpDB.RunSql("update 微商城_订单总表 set 学生年级=''")
            End If
            If UpDB.DB_Field_Check_exist("微商城_订单总表", "学生班级") = False Then
                UpDB.DB_field_add("微商城_订单总表", "学生班级", "nvarchar(255) NULL")
                UpDB.RunSql("update 微商城_订单总表 set 学生班级=''")
            End If
            If UpDB.DB_Field_Check_exist("微商城_订单总表", "学生姓名") = False Then
                UpDB.DB_field_add("微商城_订单总表", "学生姓名", "nvarchar(255) NULL")
                UpDB.RunSql("update 微商城_订单总表 set 学生姓名=''")
            End If
            If UpDB.DB_Field_Check_exist("微商城_订单总表", "学生电话") = False Then
                UpDB.DB_field_add("微商城_订单总表", "学生电话", "nvarchar(255) NULL")
                UpDB.RunSql("update 微商城_订单总表 set 学生电话=''")
            End If
            If UpDB.DB_Field_Check_exist("微商城_订单总表", "锁单") = False Then
                ' 锁单 is declared int default 0, not bit like the flags in the login tables. The
                ' update then writes 0 into every existing order.
                UpDB.DB_field_add("微商城_订单总表", "锁单", "int default 0")
                UpDB.RunSql("update 微商城_订单总表 set 锁单=0")
            End If
            If UpDB.DB_Field_Check_exist("微商城_订单总表", "锁单时间") = False Then
                ' 锁单时间 is nvarchar, not datetime, so existing orders get '' like the other new
                ' text columns in this group.
                UpDB.DB_field_add("微商城_订单总表", "锁单时间", "nvarchar(255) NULL")
                UpDB.RunSql("update 微商城_订单总表 set 锁单时间=''")
            End If

            ' A second, separate guard, so databases that already had the first group still get
            ' 书单名称 and 学校.
            If UpDB.DB_Field_Check_exist("微商城_订单总表", "书单名称") = False Then
                UpDB.DB_field_add("微商城_订单总表", "书单名称", "nvarchar(255) NULL")
                UpDB.DB_field_add("微商城_订单总表", "学校", "nvarchar(255) NULL")
                UpDB.RunSql("update 微商城_订单总表 set 书单名称='',学校='' ")
            End If

            ' This table is built the same way with five columns: id, 授权码, 工号, and the two time
            ' columns held as text.
            If UpDB.DB_Table_Check_exist("授权码") = False Then
                Dim objThisCells(-1) As String
                Dim objThisAddCells(-1) As String
                Dim intCells = 0
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                Select Case LOC_Str_DbType
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                ' This column has the same name as its table.
                objThisCells(intCells) = "授权码"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "工号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                ' Creation and use times are stored as text, not datetime.
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "创建时间"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "使用时间"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                ' Five columns are listed, so slot 0 holds "5".
                objThisCells(0) = intCells.ToString
                UpDB.DB_Table_add("授权码", objThisCells, objThisAddCells)

            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()

            ' The login table is created above without 批销显示单价, so a freshly created table also
            ' gets the column here. The update sets existing rows explicitly instead of relying on
            ' the column default.
            If UpDB.DB_Field_Check_exist("微信小程序客户供应商登录", "批销显示单价") = False Then
                UpDB.DB_field_add("微信小程序客户供应商登录", "批销显示单价", "bit DEFAULT 0")
                ' The literal 0 is used here, as in the bit defaults above.
                UpDB.RunSql("update 微信小程序客户供应商登录 set 批销显示单价=0 ")

            End If

            ' This guard and backfill touch 新商品信息, a table this method otherwise leaves alone.
            If UpDB.DB_Field_Check_exist("新商品信息", "积分换购点数") = False Then
                ' It uses the same numeric(20,6) default 0 as the other decimal columns added in
                ' this method.
                UpDB.DB_field_add("新商品信息", "积分换购点数", "numeric(20,6) default 0")
                ' Existing products get 0 exchange points explicitly.
                UpDB.RunSql("update 新商品信息 set 积分换购点数=0 ")
            End If

            ' 赠品总表 has five columns and 赠品清单 below has eight. Both carry 单据编号, 会员卡号, a datetime 日期
            ' and a numeric 金额.
            If UpDB.DB_Table_Check_exist("赠品总表") = False Then
                Dim objThisCells(-1) As String
                Dim objThisAddCells(-1) As String
                Dim intCells = 0
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                Select Case LOC_Str_DbType
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单据编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "会员卡号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "日期"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "金额"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "numeric(20,6) default 0"

                ' Slot 0 holds "5": id, 单据编号, 会员卡号, 日期 and 金额.
                objThisCells(0) = intCells.ToString
                UpDB.DB_Table_add("赠品总表", objThisCells, objThisAddCells)

            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()


            If UpDB.DB_Table_Check_exist("赠品清单") = False Then
                Dim objThisCells(-1) As String
                Dim objThisAddCells(-1) As String
                Dim intCells = 0
                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "id"
                Select Case LOC_Str_DbType
                    Case "access"
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve objThisAddCells(intCells)
                        objThisAddCells(intCells) = "int IDENTITY (1,1) PRIMARY KEY"
                End Select

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单据编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "会员卡号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "日期"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "datetime"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "商品编号"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "nvarchar(255) NULL"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "数量"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "numeric(20,6) default 0"


                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "单价"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "numeric(20,6) default 0"

                intCells = intCells + 1
                ReDim Preserve objThisCells(intCells)
                objThisCells(intCells) = "金额"
                ReDim Preserve objThisAddCells(intCells)
                objThisAddCells(intCells) = "numeric(20,6) default 0"



                ' Eight columns are listed, from id to 金额, so slot 0 holds "8".
                objThisCells(0) = intCells.ToString
                UpDB.DB_Table_add("赠品清单", objThisCells, objThisAddCells)

            End If
            If IsNothing(rs) = False Then rs.Close()
            If IsNothing(DR1) = False Then DR1.Close()

            ' The table built above already has 身份类型. This only reaches databases whose table
            ' existed without it.
            If UpDB.DB_Field_Check_exist("微信小程序客户供应商登录", "身份类型") = False Then
                UpDB.DB_field_add("微信小程序客户供应商登录", "身份类型", "nvarchar(255) NULL")
                ' Rows of an older table that lacked 身份类型 get '' rather than NULL.
                UpDB.RunSql("update 微信小程序客户供应商登录 set 身份类型=''  ")

            End If

            ' 提货进度表 is created above without 批发id, so every database, new or old, gets the column
            ' from this step.
            If UpDB.DB_Field_Check_exist("提货进度表", "批发id") = False Then
                UpDB.DB_field_add("提货进度表", "批发id", "int DEFAULT 0")
                UpDB.RunSql("update 提货进度表 set 批发id=0  ")

            End If
        Catch ex As Exception
            ' Any exception ends the upgrade at that step. Steps already done stay in place, and
            ' the guards let the next run continue from there.
            MessageBox.Show("升级主数据库失败！" & vbCrLf & ex.Message)
        Finally

            If IsNothing(rs) = False Then rs.Close()
            ' The progress form is closed on both success and failure.
            UpF.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes every member's cumulative points from 会员积分表 and writes them into 会员信息.累计积分. It
    ''' returns True only when every update ran. On any exception it shows a message and returns
    ''' False, so some members may already have been updated.
    ''' </summary>
    Private Function cmp_hy_ljjf_write_hy_table(ByRef UpDB As MyDB) As Boolean
        ' The result starts as False, so an exception before the loop finishes leaves False as the
        ' return value.
        cmp_hy_ljjf_write_hy_table = False
        Dim SQLstr = ""
        Dim dr As OleDbDataReader = Nothing
        ' The instance is used only for the two business-type values on Jf_Add_Dec_Ywlx that make
        ' up the IN list.
        Dim objClass_hy As New Class_hy
        ' -1 means nothing has been collected yet. After the read loop it is the last filled
        ' index, so the number of cards is intIdx + 1; for example, three cards give intIdx = 2.
        Dim intIdx = -1
        ' Both arrays start as Nothing. ReDim Preserve on a Nothing array creates it, so the first
        ' row grows each array to a single element at index 0.
        Dim arrHyh() As String = Nothing
        Dim decLjjf() As Decimal = Nothing
        Try
            ' Builds the IN list from the two add-point business types on Class_hy, each wrapped
            ' in single quotes and joined by a comma. Only 积分表 rows with one of these two 业务
            ' values count towards the total.
            Dim strAddjf = "'" + objClass_hy.Jf_Add_Dec_Ywlx.AddJf + "','" + objClass_hy.Jf_Add_Dec_Ywlx.LsAddJf + "'"
            ' The query returns one row per card number with the sum of its matching 积分变化. A card
            ' whose rows all have other 业务 values does not appear at all and keeps the 0 written
            ' before the call.
            SQLstr = "select 会员卡号, sum(积分变化) as ljjf" & _
                    " from 会员积分表 where 业务 in (" & strAddjf & ")" & _
                    " group by 会员卡号"
            ' dr is read right after this call, so the call is expected to hand back an open
            ' reader in it.
            UpDB.RunSql(SQLstr, dr)
            ' Collects every card number and its sum into parallel arrays first, because the
            ' updates that follow use the same connection. For example, a card with two matching
            ' rows of +100 and +50 gets 累计积分=150. Rows whose 业务 is not in the list are left out of
            ' the sum.
            Do Until dr.Read = False
                intIdx = intIdx + 1
                ReDim Preserve arrHyh(intIdx)
                ' Both fields go through the shared conversion helpers before they are stored,
                ' rather than being cast directly from the reader.
                arrHyh(intIdx) = OC_DbFiledVal_Ret_StrVal(dr.Item("会员卡号"))
                ReDim Preserve decLjjf(intIdx)
                decLjjf(intIdx) = OC_DbFiledVal_Ret_DecimalVal(dr.Item("ljjf"))
            Loop
            dr.Close()
            ' When the query returns no rows, intIdx stays -1 and this loop runs zero times. A
            ' member with no matching rows keeps the 0 written just before this function was
            ' called.
            For i = 0 To intIdx
                ' Runs only after the reader is closed, so no update is issued while a reader is
                ' still open on UpDB. The card number has single quotes doubled before it goes
                ' into the literal. The summed decimal is written unquoted.
                SQLstr = "update 会员信息 set 累计积分=" & decLjjf(i) & " where 会员卡号='" & Replace(arrHyh(i), "'", "''") & "'"
                ' There is one update per card. A card number found in 会员积分表 but absent from 会员信息
                ' matches no row and changes nothing.
                UpDB.RunSql(SQLstr)
            Next
            cmp_hy_ljjf_write_hy_table = True
        Catch ex As Exception
            MessageBox.Show("更新会员的累计积分失败!" & vbCrLf & ex.Message)
            ' The Catch sets False again explicitly, even though False was already the starting
            ' value.
            cmp_hy_ljjf_write_hy_table = False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when no row in 版本表 has a 版本号 below check_ver, including when the table is
    ''' empty. The comparison is on text, so '12.53.1' &lt; '12.6' because '5' sorts before '6'. Any
    ''' exception yields False.
    ''' </summary>
    Private Function VerTable_check_ver(ByRef UpDB As MyDB, check_ver As String) As Boolean
        Dim rs As OleDb.OleDbDataReader = Nothing
        ' The result stays False unless the query runs and finds no lower version.
        VerTable_check_ver = False
        Try
            If IsNothing(rs) = False Then rs.Close()
            ' The version is put in as a quoted literal with single quotes doubled.
            UpDB.RunSql("select 版本号 from 版本表 where 版本号 < '" & Replace(check_ver, "'", "''") & "'", rs)
            ' HasRows is True as soon as one stored version sorts lower. For example, with rows
            ' '12.5' and '12.7' and check_ver '12.6', the row '12.5' matches and the result is
            ' False.
            VerTable_check_ver = (rs.HasRows = False)

        Catch ex As Exception

            ' A query that throws gives the same False as finding a lower version.
            VerTable_check_ver = False
        Finally
            ' The reader is closed on every path, including after an exception.
            If IsNothing(rs) = False Then rs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Sets every row of 版本表 to new_ver, because the update has no WHERE. It inserts a first row
    ''' only when intChangedNum is still 0 afterwards. 备注 gets the local time as yyyy-MM-dd
    ''' HH:mm:ss. Returns False on any exception.
    ''' </summary>
    Private Function VerTable_update_ver(ByRef UpDB As MyDB, new_ver As String) As Boolean
        VerTable_update_ver = False
        Try
            ' This is passed to RunSql and tested afterwards. A value of 0 after the call leads to
            ' the insert below.
            Dim intChangedNum = 0
            ' HH gives a two-digit 24-hour hour, for example 14 rather than 2 in mid-afternoon.
            ' new_ver has its single quotes doubled before it goes into the literal.
            Dim strVal = "update 版本表 set 版本号='" & Replace(new_ver, "'", "''") & "',备注='" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            UpDB.RunSql(strVal, intChangedNum)
            If intChangedNum = 0 Then
                ' This runs only when the update changed nothing, so 版本表 ends with at least one
                ' row carrying new_ver. Now is read again here, so this 备注 can differ by a moment
                ' from the text built above.
                UpDB.RunSql("insert into 版本表 (版本号,备注) values ('" & Replace(new_ver, "'", "''") & "','" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "')")
            End If
            ' True is reached only when the update, and the insert if it ran, completed without an
            ' exception.
            VerTable_update_ver = True
        Catch ex As Exception
            VerTable_update_ver = False
        End Try
    End Function
    ''' <summary>
    ''' Brings the local Access files up to date: the column-order file and the system database
    ''' holding 表格格式 and 零售功能设置. Every step is guarded by a lookup or a value test so the routine
    ''' can run on each start.
    ''' </summary>
    Sub DbUpdate_Sys()
        ' This routine has its own progress window. It is shown first and closed in the outer
        ' Finally.
        Dim UpF As New FrmDbUpdate
        Dim sCn_file As String = ""
        ' CN_ut is used for two files in turn: first the column-order file, then the system
        ' database. Each is closed before the next one is opened.
        Dim CN_ut As MyDB
        ' This is a separate connection to the column-order file. It is opened later while CN_ut
        ' still holds the system database, so the two never share one MyDB.
        Dim CN_col As MyDB

        ' One reader variable serves every lookup in the system-database block. Each select reuses
        ' it, which is why it is closed before each new select.
        Dim rsFrom As OleDb.OleDbDataReader
        ' This is set by the 本期结存数量 test further down. True sends the routine through the bulk
        ' refresh from upsys1117.mdb.
        Dim bln_do_Zk_field_file As Boolean = False
        ' This connects to the refresh source file. It stays Nothing unless that file exists and
        ' opens, which is what the Finally of the refresh checks before closing it.
        Dim UpDB_Zk As MyDB
        ' This reader over the source file's tables is kept apart from rsFrom, because it stays
        ' open while CN_ut runs deletes and inserts.
        Dim rsFrom_Zk As OleDb.OleDbDataReader
        Try
            UpF.Show()
            ' DoEvents lets the progress form paint before the blocking file work. Unlike
            ' DbUpdate_Main, there is no sleep here.
            Application.DoEvents()
            sCn_file = ""
            sCn_file = WindowsApplication1.MyVal.Mdl_全局常量.Col_Order_Fn
            If IO.File.Exists(sCn_file) Then
                CN_ut = New MyDB
                ' Every Access file in this routine is opened with the user admin and the same
                ' Mdl_加密.Mdb_Pass value.
                If CN_ut.OpenDb("access", sCn_file, "admin", WindowsApplication1.MyRunTimes.Mdl_加密.Mdb_Pass, "") = True Then
                    Try
                        ' The column-order file is upgraded first, and only if it exists on disk. A
                        ' missing file is skipped silently.
                        If CN_ut.DB_Field_Check_exist("列顺序表", "列名称") = False Then
                            '增加
                            CN_ut.DB_field_add("列顺序表", "列名称", "ntext ''")
                            '赋值
                            CN_ut.RunSql("update 列顺序表 set 列名称='' ")
                        End If
                    Finally
                        ' Closed only when OpenDb succeeded. When OpenDb returns False, nothing here
                        ' touches the file.
                        CN_ut.Close()
                    End Try
                End If
            End If

            ' sCn_file is reused: from here on it names the system database, and later the refresh
            ' source file.
            sCn_file = WindowsApplication1.MyVal.Mdl_全局常量.Sys_Mdb_PathFilename
            ' The system database is skipped entirely when the file is missing, and so are all the
            ' grid-format and shortcut seeds below.
            If IO.File.Exists(sCn_file) Then
                ' A fresh MyDB is created, since the one used for the column-order file was closed
                ' in its Finally.
                CN_ut = New MyDB
                If CN_ut.OpenDb("access", sCn_file, "admin", WindowsApplication1.MyRunTimes.Mdl_加密.Mdb_Pass, "") = True Then
                    ' rsFrom is reset for this open. The inner Finally closes it only if a select
                    ' has assigned it.
                    rsFrom = Nothing
                    Try
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        '表格格式[名称]='序列号'
                        CN_ut.RunSql("select * from 表格格式 where 名称='序列号'", rsFrom)
                        ' Each seed follows the same pattern: look the name up, and insert only
                        ' when no row has it. Rerunning never duplicates a name that is already
                        ' present.
                        If rsFrom.HasRows = False Then
                            ' The reader is closed before the insert, so the select and the insert
                            ' are not both active on CN_ut at once.
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' The entry is inserted with center alignment, an empty format and
                            ' width 100.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('序列号','中','',100)")
                        End If
                        ' This close matters when the lookup found a row, because the reader is
                        ' then still open and must be closed before the next select reuses rsFrom
                        ' on CN_ut. After the close inside the If, calling Close again has no
                        ' further effect.
                        If IsNothing(rsFrom) = False Then rsFrom.Close()

                        '零售功能设置[功能名称]='录入序列号'
                        CN_ut.RunSql("select * from 零售功能设置 where 功能名称='录入序列号'", rsFrom)
                        ' This is the same lookup-then-insert pattern, applied to 零售功能设置 by 功能名称
                        ' instead of to 表格格式 by 名称.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' Seeds the serial-number entry with Ctrl + R when no row has that
                            ' name.
                            CN_ut.RunSql("insert into 零售功能设置 (功能名称,快捷键,显示方式,显示文字) values ('录入序列号','Ctrl + R','功能列表','录入序列号 Ctrl + R')")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        '表格格式[名称]='平均售价'
                        CN_ut.RunSql("select * from 表格格式 where 名称='平均售价'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' The 格式 value is stored as plain text. LOA_Str_dj_xsd, OC_format_Num,
                            ' OC_format_DateTime and the OC_format_ZK_ names recur throughout
                            ' these seeds.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('平均售价','右','LOA_Str_dj_xsd',80)")

                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        '表格格式[名称]='代销点数'
                        CN_ut.RunSql("select * from 表格格式 where 名称='代销点数'", rsFrom)
                        ' The whole group is keyed on 代销点数 alone. If that row exists, 代销商品, 代销金额
                        ' and 合计代销金额 are not added even when they are missing.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('代销商品','中','',80)")
                            ' This key row uses OC_format_ZK_Xsd_Per, the only _Per format among
                            ' these seeds.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('代销点数','右','OC_format_ZK_Xsd_Per',80)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('代销金额','右','LOA_Str_dj_xsd',80)")
                            ' 合计代销金额 is wider than the other three, at 100.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('合计代销金额','右','LOA_Str_dj_xsd',100)")
                        End If
                        ' Runs on every start without a guard, so any other width set for 商品名称 is
                        ' reset to 200 each time.
                        CN_ut.RunSql("update 表格格式 set 列宽=200 where 名称 in ('商品名称')")

                        ' A second connection to the column-order file, opened while CN_ut still
                        ' holds the system database. The two connections are to separate files.
                        If My.Computer.FileSystem.FileExists(WindowsApplication1.MyVal.Mdl_全局常量.Col_Order_Fn) = True Then
                            ' CN_col is created only when the file exists. It is closed in its own
                            ' Finally even if the field step throws.
                            CN_col = New MyDB
                            sCn_file = WindowsApplication1.MyVal.Mdl_全局常量.Col_Order_Fn
                            If CN_col.OpenDb("access", sCn_file, "admin", WindowsApplication1.MyRunTimes.Mdl_加密.Mdb_Pass, "") = True Then
                                Try
                                    ' Adds the alignment column to 列顺序表 once, then fills existing rows
                                    ' with ''.
                                    If CN_col.DB_Field_Check_exist("列顺序表", "列对齐") = False Then
                                        '增加
                                        CN_col.DB_field_add("列顺序表", "列对齐", "nvarchar(255) NULL")
                                        '赋值
                                        CN_col.RunSql("update 列顺序表 set 列对齐='' ")
                                    End If
                                Finally
                                    ' CN_col is closed here, before the 表格格式 seeds continue on
                                    ' CN_ut.
                                    CN_col.Close()
                                End Try
                            End If
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        '表格格式[名称]='变动数量'
                        CN_ut.RunSql("select * from 表格格式 where 名称='变动数量'", rsFrom)
                        ' One lookup guards fourteen inserts. They exist together or not at all,
                        ' as long as none of them fails partway.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' All fourteen names in this group are right-aligned, use
                            ' OC_format_Num and have width 90.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('变动数量','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('采购入库','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('采购退货','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('零售','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('零售退货','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('批发销售','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('批发退货','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('盘盈','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('盘亏','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('报损','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('报溢','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('调拨','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('转出','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('转入','右','OC_format_Num',90)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        '零售功能设置[功能名称]='更改会员密码'
                        CN_ut.RunSql("select * from 零售功能设置 where 功能名称='更改会员密码'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' Seeds the change-member-password entry with Ctrl + K when it is
                            ' missing.
                            CN_ut.RunSql("insert into 零售功能设置 (功能名称,快捷键,显示方式,显示文字) values ('更改会员密码','Ctrl + K','功能列表','更改会员密码 Ctrl + K')")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        '开单界面—“参加活动”功能按钮名称变更为“查看活动”，快捷键仍为ctrl+H，
                        CN_ut.RunSql("select * from 零售功能设置 where 功能名称='参加活动'", rsFrom)
                        If rsFrom.HasRows Then
                            ' The lookup matched, so the reader is closed before the update runs
                            ' on CN_ut.
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' Renames the entry in place, so its row and shortcut stay. Once
                            ' renamed, the select above finds nothing and this no longer runs.
                            CN_ut.RunSql("update 零售功能设置 set 功能名称='查看活动',显示文字='查看活动 Ctrl + H' where 功能名称='参加活动'")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='商品种类'", rsFrom)
                        ' Keyed on 商品种类 only. 组合要求数量, 活动方式 and 优惠值 are added only in the same
                        ' pass.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 商品种类 is the key row and comes first, so if it is present the next
                            ' start skips all four inserts.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('商品种类','右','OC_format_Num',100)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('组合要求数量','右','OC_format_Num',120)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('活动方式','中','',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('优惠值','右','OC_format_Num',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' Unconditional. The 更改单价 entry is removed on every run, and a row added
                        ' back by hand is removed again on the next start.
                        CN_ut.RunSql("delete * from 零售功能设置 where 功能名称='更改单价'")
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' From here on, single-name seeds each have their own lookup, so any one
                        ' of them that goes missing is added back on the next start.
                        CN_ut.RunSql("select * from 表格格式 where 名称='库存上限'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('库存上限','右','OC_format_Num',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='限购数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('限购数量','右','OC_format_Num',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='商品箱装数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('商品箱装数量','右','OC_format_Num',100)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' The trailing underscore is part of the stored name. 返点率_ and 代销点数_ are
                        ' separate rows from the 代销点数 row seeded earlier.
                        CN_ut.RunSql("select * from 表格格式 where 名称='返点率_'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('返点率_','右','OC_format_Num',100)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='代销点数_'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('代销点数_','右','OC_format_Num',100)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='选取'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 选取 is centered with no format and is narrower than most, at width
                            ' 60.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('选取','中','',60)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='券号码'", rsFrom)
                        ' The coupon columns are all keyed on 券号码. Any of the other nine that goes
                        ' missing later is not restored here.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('券号码','左','',80)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('使用方式','中','',80)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('状态','中','',80)")
                            ' The two validity dates use OC_format_DateTime at width 160, the
                            ' width every OC_format_DateTime seed in this routine uses.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('有效期起始','中','OC_format_DateTime',160)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('有效期结束','中','OC_format_DateTime',160)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('仅限会员使用','中','',80)")
                            ' 最近使用日期 has width 160 like the date columns but no format name.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('最近使用日期','中','',160)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('添加日期','中','OC_format_DateTime',160)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('添加工号','中','',80)")
                            ' 最低消费金额 is the only money column in the coupon group and the only
                            ' right-aligned one.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('最低消费金额','右','LOA_Str_dj_xsd',90)")

                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='卡号'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('卡号','左','',80)")

                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='交易的金额至少'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('交易的金额至少','右','LOA_Str_dj_xsd',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='天数'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 天数 is centered but still uses OC_format_Num, unlike the other
                            ' centered seeds, which mostly carry an empty format.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('天数','中','OC_format_Num',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='消费金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('消费金额','右','LOA_Str_dj_xsd',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='充值金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('充值金额','右','LOA_Str_dj_xsd',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='结存金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('结存金额','右','LOA_Str_dj_xsd',90)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='称重商品'", rsFrom)
                        ' 称重商品 is centered with no format at width 60, the same layout as 选取.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('称重商品','中','',60)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='所属门店'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('所属门店','中','',100)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='进货数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('进货数量','右','OC_format_Num',70)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='订货数'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('订货数','右','OC_format_Num',70)")
                        End If
                        '已发生过就不再执行
                        bln_do_Zk_field_file = False
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' 'top 1' keeps the test to a single row even when 本期结存数量 appears more
                        ' than once.
                        CN_ut.RunSql("select top 1 * from 表格格式 where 名称='本期结存数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            bln_do_Zk_field_file = True
                        Else
                            rsFrom.Read()
                            ' Reads the first matching row only; 'top 1' guards against duplicates
                            ' of this name. Any width other than 70 triggers the bulk refresh
                            ' below.
                            If rsFrom.Item("列宽") <> 70 Then
                                bln_do_Zk_field_file = True
                            End If
                        End If
                        ' The bulk refresh runs whenever 本期结存数量 is missing or its 列宽 is not 70. It
                        ' runs again on every later start for as long as that test still holds.
                        If bln_do_Zk_field_file Then
                            ' Both are reset before the Try, so its Finally can tell whether a
                            ' reader or a connection was opened in this pass.
                            rsFrom_Zk = Nothing
                            UpDB_Zk = Nothing
                            Try
                                '由于表格格式字段太多超过220字节，所以更新用系统信息；服务端格式+备份再更新
                                '如果再变化就增加版本检查比较
                                ' The refresh source is a fixed file name in the application
                                ' folder. When it is absent, the warehouse setting is left as it
                                ' is.
                                sCn_file = Application.StartupPath & "\upsys1117.mdb"
                                If IO.File.Exists(sCn_file) Then
                                    ' This runs before the source file is opened, so the reset
                                    ' stays even if OpenDb below returns False or the copy throws.
                                    CN_ut.RunSql("update 新系统信息 set 值='0'  where 参数名='前台零售出货仓库'")

                                    UpDB_Zk = New MyDB
                                    ' Opened with the same user and password as the system
                                    ' database.
                                    If UpDB_Zk.OpenDb("access", sCn_file, "admin", WindowsApplication1.MyRunTimes.Mdl_加密.Mdb_Pass, "") = True Then

                                        If IsNothing(rsFrom_Zk) = False Then rsFrom_Zk.Close()
                                        ' The reader stays open on UpDB_Zk while each row's delete
                                        ' and insert run on CN_ut, a separate MyDB on a different
                                        ' file.
                                        UpDB_Zk.RunSql("select   * from 表格格式", rsFrom_Zk)
                                        ' For example, a source row with 名称='单价',
                                        ' 格式='LOA_Str_dj_xsd', 列宽=80 and 对齐='右' removes every
                                        ' local row named 单价 and then inserts one row with these
                                        ' values.
                                        Do Until rsFrom_Zk.Read = False
                                            ' Replaces by name. Any local row with the same 名称 is
                                            ' deleted and then re-inserted with the file's values.
                                            ' Local rows whose name is not in the file stay as
                                            ' they are. 列宽 is inserted unquoted as a number.
                                            CN_ut.RunSql("delete * from 表格格式 where 名称='" & Replace(rsFrom_Zk.Item("名称") & "", "'", "''") & "'")
                                            CN_ut.RunSql("insert into  表格格式 (名称,格式,列宽,对齐) values ('" _
                                                        & Replace(rsFrom_Zk.Item("名称") & "", "'", "''") & "','" _
                                                        & Replace(rsFrom_Zk.Item("格式") & "", "'", "''") & "'," _
                                                        & rsFrom_Zk.Item("列宽") & ",'" _
                                                        & Replace(rsFrom_Zk.Item("对齐") & "", "'", "''") & "')")
                                        Loop

                                        ' This closes the 表格格式 reader, which Read has run to its
                                        ' end, before the same variable takes the 零售功能设置 select.
                                        If IsNothing(rsFrom_Zk) = False Then rsFrom_Zk.Close()
                                        UpDB_Zk.RunSql("select   * from 零售功能设置", rsFrom_Zk)
                                        Do Until rsFrom_Zk.Read = False
                                            ' Same delete-then-insert by 功能名称 for the POS function
                                            ' list. It overwrites local shortcut and display
                                            ' settings for every function the file lists.
                                            CN_ut.RunSql("delete * from 零售功能设置 where 功能名称='" & Replace(rsFrom_Zk.Item("功能名称") & "", "'", "''") & "'")
                                            ' All four values are quoted text here, unlike 列宽 in
                                            ' the 表格格式 copy, and each has its single quotes
                                            ' doubled.
                                            CN_ut.RunSql("insert into  零售功能设置 (功能名称,快捷键,显示方式,显示文字) values ('" _
                                                        & Replace(rsFrom_Zk.Item("功能名称") & "", "'", "''") & "','" _
                                                        & Replace(rsFrom_Zk.Item("快捷键") & "", "'", "''") & "','" _
                                                        & Replace(rsFrom_Zk.Item("显示方式") & "", "'", "''") & "','" _
                                                        & Replace(rsFrom_Zk.Item("显示文字") & "", "'", "''") & "')")
                                        Loop

                                        '更新正常后处理
                                        Dim Col_Order As New Class_Col_Order(Nothing, "")
                                        ' Reached only after both tables were copied without an
                                        ' exception, since any failure jumps to the Catch below.
                                        Col_Order.Del_All_table()
                                    Else
                                        ' UpDB_Zk is set to Nothing when the open fails, so the
                                        ' Finally below skips Close on a connection that never
                                        ' opened.
                                        UpDB_Zk = Nothing
                                    End If
                                End If

                            Catch ex As Exception
                                ' Errors in the bulk refresh are reported here and do not stop the
                                ' remaining seed steps, because this Try sits inside the outer
                                ' one.
                                MessageBox.Show("更新upsys1117 失败" & vbCrLf & ex.Message)
                            Finally
                                If IsNothing(rsFrom_Zk) = False Then rsFrom_Zk.Close()
                                If IsNothing(UpDB_Zk) = False Then UpDB_Zk.Close()
                            End Try
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' top 1 limits the lookup to one row, since only whether any row exists is
                        ' used.
                        CN_ut.RunSql("select top 1 * from 零售功能设置 where 功能名称='合计抹零'", rsFrom)
                        If rsFrom.HasRows = False Then
                            ' Adds the rounding shortcut Alt + D as a button, but only when no row
                            ' named 合计抹零 exists.
                            CN_ut.RunSql("insert into 零售功能设置(功能名称,快捷键,显示方式,显示文字) values ('合计抹零','Alt + D','按钮','合计抹零 Alt + D')")
                        End If

                        '新增商品开单头部菜单
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select top 1 * from 零售功能设置 where 功能名称='新增商品'", rsFrom)
                        If rsFrom.HasRows = False Then
                            ' Adds the new-product entry to the function list with Alt + A when it
                            ' is missing.
                            CN_ut.RunSql("insert into 零售功能设置(功能名称,快捷键,显示方式,显示文字) values ('新增商品','Alt + A','功能列表','新增商品 Alt + A')")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' Sets the display text on every start, whatever it held before.
                        CN_ut.RunSql("update  零售功能设置 set 显示文字='F1' where 功能名称='光标跳转到【编号/条码】框'")
                        CN_ut.RunSql("update  零售功能设置 set 显示文字='数量 F2' where 功能名称='改变数量的默认状态'")


                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' From here to 积分换购点数, each name has its own lookup and a single insert.
                        CN_ut.RunSql("select * from 表格格式 where 名称='审核时间'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('审核时间','中','OC_format_DateTime',160)")

                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='接收数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('接收数量','右','OC_format_Num',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='接收时间'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 接收时间 and 拒收时间 below use OC_format_DateTime at width 160. 接收备注 and
                            ' 拒收原因 are left-aligned text at width 80.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('接收时间','中','OC_format_DateTime',160)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='接收备注'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('接收备注','左','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='拒收数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拒收数量','右','OC_format_Num',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='拒收时间'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拒收时间','中','OC_format_DateTime',160)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='拒收原因'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拒收原因','左','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='接收拒收工号'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('接收拒收工号','中','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='合计接收数'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 合计接收数 and 合计拒收数 are wider, at 100, than the per-line counts at 80.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('合计接收数','右','OC_format_Num',100)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='合计拒收数'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('合计拒收数','右','OC_format_Num',100)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='单据接收状态'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('单据接收状态','中','',100)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='商品接收状态'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('商品接收状态','中','',100)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='最低零售价'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('最低零售价','右','LOA_Str_dj_xsd',90)")
                        End If

                        ' Changes the button height only while it still holds the old value 35, so
                        ' a height the user set is kept.
                        CN_ut.RunSql("update 新系统信息 set 值='50' where 参数名='前台零售功能按钮高度' and 值 = '35'")
                        ' Same rule for width: only the old value 100 is replaced with 70.
                        CN_ut.RunSql("update 新系统信息 set 值='70' where 参数名='前台零售功能按钮宽度' and 值 = '100'")
                        '新增会员折扣列
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='会员折扣'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' This entry is seeded with OC_format_ZK_Xsd, the format also used for
                            ' 原折扣, 新折扣 and 拼团折扣 below.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('会员折扣','右','OC_format_ZK_Xsd',70)")
                        End If
                        'v12.3.0 卡类
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='发卡门店'", rsFrom)
                        ' The card columns 发卡机器, 卡序号 and 发卡日期 are added only together with 发卡门店.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('发卡门店','中','',100)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('发卡机器','中','',80)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('卡序号','中','',80)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('发卡日期','中','OC_format_DateTime',160)")
                        End If
                        'v12.4.0 卡类 -取单时间，从预收款中扣除
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='取单时间'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 取单时间 follows the same date layout: centered, OC_format_DateTime,
                            ' width 160.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('取单时间','中','OC_format_DateTime',160)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='从预收款中扣除'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 从预收款中扣除 and 从预付款中扣除 below are separate names, each with its own
                            ' lookup, and both are right-aligned money columns at width 90.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('从预收款中扣除','右','LOA_Str_dj_xsd',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='从预付款中扣除'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('从预付款中扣除','右','LOA_Str_dj_xsd',90)")
                        End If


                        'v12.6.0
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='总销售数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('总销售数量','右','OC_format_Num',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='总进货数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('总进货数量','右','OC_format_Num',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='库存金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('库存金额','右','LOA_Str_dj_xsd',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='单据数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('单据数量','右','OC_format_Num',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='原单价'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('原单价','右','LOA_Str_dj_xsd',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='新单价'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('新单价','右','LOA_Str_dj_xsd',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='原折扣'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('原折扣','右','OC_format_ZK_Xsd',70)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='新折扣'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('新折扣','右','OC_format_ZK_Xsd',70)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='关键字'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 关键字 is left-aligned text at width 200, the same width the
                            ' unconditional update earlier forces on 商品名称.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('关键字','左','',200)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='次数'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('次数','中','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='实收金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('实收金额','右','LOA_Str_dj_xsd',100)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='售价'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('售价','右','LOA_Str_dj_xsd',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='使用积分数'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('使用积分数','右','OC_format_Num',100)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='配送金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('配送金额','右','LOA_Str_dj_xsd',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='积分减免金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('积分减免金额','右','LOA_Str_dj_xsd',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='代金券减免金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('代金券减免金额','右','LOA_Str_dj_xsd',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='商家减免金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('商家减免金额','右','LOA_Str_dj_xsd',80)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' 代金劵减免金额 with 劵 is a different name from 代金券减免金额 above, so each gets its
                        ' own lookup and its own row.
                        CN_ut.RunSql("select * from 表格格式 where 名称='代金劵减免金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('代金劵减免金额','右','LOA_Str_dj_xsd',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='实退金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('实退金额','右','LOA_Str_dj_xsd',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='商品数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('商品数量','右','OC_format_Num',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='商品金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('商品金额','右','LOA_Str_dj_xsd',90)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='发送者'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('发送者','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' 状态 may already exist from the 券号码 group. In that case this lookup finds
                        ' it and nothing is added.
                        CN_ut.RunSql("select * from 表格格式 where 名称='状态'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('状态','中','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='消息'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('消息','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='发送者'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('发送者','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='接收者'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('接收者','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='消息时间'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' The message time columns are left-aligned at width 150 with no
                            ' format, unlike the OC_format_DateTime date seeds.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('消息时间','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='查看时间'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('查看时间','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='内容1'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('内容1','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='内容2'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('内容2','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='内容3'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('内容3','左','',150)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='零售结算限制支付百分比'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' Stored with OC_format_Num, not OC_format_ZK_Xsd, even though the
                            ' name carries 百分比.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('零售结算限制支付百分比','右','OC_format_Num',90)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='拼团折扣'", rsFrom)
                        ' The group-buy columns are keyed on 拼团折扣 alone.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拼团折扣','右','OC_format_ZK_Xsd',70)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拼团折后价','右','LOA_Str_dj_xsd',80)")
                            ' 活动起始时间 and 活动终止时间 go in as plain centered text at width 150, with no
                            ' OC_format_DateTime.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('活动起始时间','中','',150)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('活动终止时间','中','',150)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('每人最多可购买数','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('成团人数','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('成团时效','右','OC_format_Num',90)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='拼团中_订单数'", rsFrom)
                        ' The four group-buy counter columns are keyed on 拼团中_订单数 alone.
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拼团中_订单数','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拼团中_商品数','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拼团成功_订单数','右','OC_format_Num',90)")
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('拼团成功_商品数','右','OC_format_Num',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='赠送金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('赠送金额','右','LOA_Str_dj_xsd',90)")
                        End If


                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' This lookup is on 零售功能设置, not 表格格式, because 会员充值 is a function entry.
                        CN_ut.RunSql("select * from 零售功能设置 where 功能名称='会员充值'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' Adds member top-up to the function list with no shortcut.
                            CN_ut.RunSql("insert into 零售功能设置 (功能名称,快捷键,显示方式,显示文字) values ('会员充值','','功能列表','会员充值')")
                        End If


                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='原价'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('原价','右','LOA_Str_dj_xsd',80)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='金额小计'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('金额小计','右','LOA_Str_dj_xsd',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='销售单价'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('销售单价','右','LOA_Str_dj_xsd',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='销售数量占比'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' The share columns get an empty 格式, so no formatting routine name is
                            ' stored for them.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('销售数量占比','右','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='销售金额占比'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('销售金额占比','右','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='销售数量占比ABC'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' The ABC columns are centered with an empty format at width 80.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('销售数量占比ABC','中','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='销售金额占比ABC'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('销售金额占比ABC','中','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='毛利率ABC'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('毛利率ABC','中','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='综合ABC'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('综合ABC','中','',80)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='作废数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' The space before 90 in the values list is not part of the stored
                            ' width, which is still 90.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('作废数量','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='退货数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('退货数量','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='退货金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('退货金额','右','LOA_Str_dj_xsd',90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='小计数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('小计数量','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='小计金额'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('小计金额','右','LOA_Str_dj_xsd',90)")
                        End If

                        '增加开单-功能按钮-无码商品
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 零售功能设置 where 功能名称='无码商品'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' Adds the no-barcode item function with Alt + X; its 显示方式 is left
                            ' empty.
                            CN_ut.RunSql("insert into 零售功能设置 (功能名称,快捷键,显示方式,显示文字) values ('无码商品','Alt + X','','无码商品 Alt + X')")
                        End If
                        '增加书单表格列；提货数量，提货日期,累计积分，积分换购点数/v12.56
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' 提货数量 and 提货日期 share their names with the columns DbUpdate_Main adds to
                        ' the 批发 detail tables.
                        CN_ut.RunSql("select * from 表格格式 where 名称='提货数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('提货数量','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='本次提货数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('本次提货数量','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='已提货数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('已提货数量','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='小计提货数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('小计提货数量','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='剩余提货数量'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('剩余提货数量','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='提货日期'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' 提货日期 and 本次提货日期 get an empty format at width 90, not the
                            ' OC_format_DateTime at width 160 used for 保存时间 below.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('提货日期','中','', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='本次提货日期'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('本次提货日期','中','', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='本次提货备注'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('本次提货备注','左','', 90)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        CN_ut.RunSql("select * from 表格格式 where 名称='保存时间'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('保存时间','中','OC_format_DateTime',160)")
                        End If

                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                        ' 累计积分 and 积分换购点数 are seeded with the same right-aligned OC_format_Num at
                        ' width 90.
                        CN_ut.RunSql("select * from 表格格式 where 名称='累计积分'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('累计积分','右','OC_format_Num', 90)")
                        End If
                        If IsNothing(rsFrom) = False Then rsFrom.Close()

                        CN_ut.RunSql("select * from 表格格式 where 名称='积分换购点数'", rsFrom)
                        If rsFrom.HasRows = False Then
                            If IsNothing(rsFrom) = False Then rsFrom.Close()
                            ' This is the last seed in the block. After it, only the inner Finally
                            ' and the CN_ut.Close remain.
                            CN_ut.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('积分换购点数','右','OC_format_Num', 90)")
                        End If
                    Catch ex As Exception
                        ' Any failure in this block skips all the seed steps after it. CN_ut is
                        ' still closed below. The message names the system database path.
                        MessageBox.Show("更新" & WindowsApplication1.MyVal.Mdl_全局常量.Sys_Mdb_PathFilename & "失败！" & vbCrLf & ex.Message)
                    Finally
                        ' Closes whatever reader the last step left open, including after an
                        ' exception.
                        If IsNothing(rsFrom) = False Then rsFrom.Close()
                    End Try
                    ' Closed after the inner Try, so it runs whether or not a seed step threw.
                    CN_ut.Close()
                End If
            End If
        Catch ex As Exception
            ' Catches failures outside the inner Try, such as opening a file. The progress form is
            ' still closed in Finally.
            MessageBox.Show("close err" & ex.Message)
        Finally
            ' The progress form closes even when an outer step throws.
            UpF.Close()
        End Try
    End Sub

End Module

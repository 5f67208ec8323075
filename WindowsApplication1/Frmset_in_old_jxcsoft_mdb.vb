' Imports an old inventory database, either an Access file or a SQL Server database opened through
' OLE DB, into the current main database reached through CNmain. btnStartIn runs the importers in
' a fixed order: categories and shelf numbers, warehouses, customers, suppliers, document
' counters, products, then purchase and wholesale documents dated on or after DTPrq. Each importer
' appends one row to the shared table dt, which is bound to dgv, and keeps that row in the form
' field dr. It then raises the row's 进度 cell as records are copied. The old connection is passed
' to every importer and is closed once the run ends.
Option Compare Text

Imports System.Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyRunTimes
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyYgxx

''' <summary>
''' Option Compare Text makes every = and &lt;&gt; between strings in this class case-insensitive.
''' This covers the database type test, the warehouse name matching in IN_sp and the 作废 status
''' checks.
''' </summary>
Public Class Frmset_In_old_jxcsoft_mdb

    Dim OldProgramBestNewVer As String = "7.94"

    ''' <summary>
    ''' Progress table with one row per import step, holding the step name, the source record count
    ''' and the number processed so far. Load adds the three columns and binds the table to dgv, so
    ''' every row an importer adds shows up in the grid.
    ''' </summary>
    Dim dt As New DataTable()
    ''' <summary>
    ''' Progress row of the step now running. Importers that declare a local reader named dr reach
    ''' this field as Me.dr; IN_sp has no such local and uses dr directly.
    ''' </summary>
    Dim dr As DataRow

    ''' <summary>
    ''' The permission check runs right after InitializeComponent. When OC_Check_Ygqx returns False,
    ''' the form is closed from inside the constructor and nothing else is set up.
    ''' </summary>
    Sub New()
        InitializeComponent()
        If Not (Mdl_相关函数_员工.OC_Check_Ygqx("系统设置", True, "")) Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The grid columns are sized and made read-only because the grid only reports progress and is
    ''' never edited.
    ''' </summary>
    Private Sub FrmSet_Upoldmdb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'DataTable初始化，并设置DataGridView的数据源  
        dt.Columns.Add(New DataColumn("项目", GetType(String)))
        dt.Columns.Add(New DataColumn("总数", GetType(Integer)))
        dt.Columns.Add(New DataColumn("进度", GetType(Integer)))
        '设置DataGridview的数据源  
        dgv.DataSource = dt
        dgv.Columns("项目").Width = 200
        dgv.Columns("总数").Width = 150
        dgv.Columns("进度").Width = 150
        dgv.Columns("项目").ReadOnly = True
        dgv.Columns("总数").ReadOnly = True
        dgv.Columns("进度").ReadOnly = True
        ' Under Option Compare Text this match ignores case, so any casing of access shows the
        ' backup button.
        If LOC_Str_DbType = "access" Then
            BtnBak.Visible = True
        Else
            BtnBak.Visible = False
        End If

        ' An empty main database hides the backup button and disables clearing. When the probe
        ' fails it reports data present, so the clear button stays usable.
        If Not Check_Have_Data_Flag() Then
            BtnBak.Visible = False
            BtnCls_All_Data.Enabled = False
            BtnCls_All_Data.Text = "无数据，已清空"
        Else
            BtnCls_All_Data.Visible = True
            BtnCls_All_Data.Text = "点击清空所有数据"
        End If
    End Sub

    Private Sub BtnSelectFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectFile.Click
        Dim kk As New OpenFileDialog
        kk.InitialDirectory = TxtDbPath.Text
        ' The first filter shows only the main file and the backup file by their fixed names; the
        ' second shows every file.
        kk.Filter = "主数据库文件、备份文件|wjjxc.mdb;wjjxc.bak|所有文件|*.*"
        kk.FilterIndex = 1



        Dim r As Integer
        r = kk.ShowDialog()

        kk.Dispose()

        ' ShowDialog returns DialogResult.OK, whose value is 1, only when the user confirms a
        ' file; any other result leaves TxtDbPath unchanged.
        If r = 1 Then
            TxtDbPath.Text = kk.FileName

        Else
            Exit Sub
        End If
    End Sub

    Private Sub Btntestmdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btntestmdb.Click
        ' Only checks that the path in TxtDbPath opens through Test_Link_Mdb; nothing is read from
        ' the file.
        If Test_Link_Mdb(TxtDbPath.Text) Then
            MessageBox.Show("打开成功！", "成功", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            MessageBox.Show("打开失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


#Region "检测数据库里是否有数据"
    ''' <summary>
    ''' Probes the main database, not the old one, by asking for at most one product number, so
    ''' HasRows is True as soon as any product exists. On error it answers True, which makes
    ''' btnStartIn refuse to import.
    ''' </summary>
    Private Function Check_Have_Data_Flag() As Boolean
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select top 1 商品编号 from 新商品信息 ", dr)
            Check_Have_Data_Flag = dr.HasRows
        Catch ex As Exception
            MessageBox.Show("检测数据失败！" & vbCrLf & ex.Message)
            '出错的时候认为有数据，
            Check_Have_Data_Flag = True
        Finally
            ' Finally closes the reader on every path; the Nothing test covers the case where no
            ' reader was handed back.
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try

    End Function
#End Region
    Private Sub btnStartIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartIn.Click
        Dim dr As OleDb.OleDbDataReader = Nothing

        Dim olddb As New MyDB


        ' Everything, including the early Exit Sub checks, sits in one Try, so Finally always
        ' restores the cursor, re-enables the start button and closes olddb.
        Try
            ' Import is refused while the main database holds any product, because the steps below
            ' delete and refill categories, warehouses, customers and suppliers.
            If Check_Have_Data_Flag() Then
                MessageBox.Show("当前数据库里已经有数据了，不能再导入！" & vbCrLf & "您可以使用工具菜单下的【清空所有数据】功能清除之后再导入")
                Exit Sub
            End If

            ' The link test uses the same source the OpenDb call below will use: the mdb path when
            ' optmdb is checked, otherwise the four SQL Server text boxes.
            If optmdb.Checked Then
                If Not Test_Link_Mdb(TxtDbPath.Text) Then
                    MessageBox.Show("打开mdb数据库失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                If Not Test_Link_SQL(TxtSQLServerName.Text, TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text) Then

                    MessageBox.Show("SQL数据库连接失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            If MessageBox.Show("您确认现在开始导入吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            If optmdb.Checked Then
                ' Access files open with user admin and Mdb_Pass. SQL Server uses type
                ' sqlserveroledb with database, user, password and server passed in that order.
                olddb.OpenDb("access", TxtDbPath.Text, "admin", Mdb_Pass, "")
            Else
                olddb.OpenDb("sqlserveroledb", TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text, TxtSQLServerName.Text)
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Disabled for the run so that a second click, which the DoEvents calls in the
            ' importers would otherwise process, cannot start another import.
            btnStartIn.Enabled = False
            '先导入类别表-----货架号信息
            '货架号信息--类别表
            '仓库信息
            LOA_Int_qcjz_flag = 0
            ' The 期初建帐 flag is reset to 0 and written through write_sysinfo_simp_para before any
            ' table is touched.
            write_sysinfo_simp_para("期初建帐", LOA_Int_qcjz_flag)

            ' A step that returns False stops the run here. The importer has already shown its own
            ' message, and Finally still cleans up.
            If Not (IN_LB(olddb)) Then
                Exit Sub
            End If

            SysVal_read("商品")

            SysVal_read("结算方式")

            '仓库信息
            If Not (IN_ck(olddb)) Then
                Exit Sub
            End If
            ' The warehouse reload comes before IN_sp, which pads each product's stock rows from
            ' SysVal_Ck_Info.
            SysVal_read("仓库")


            '导入客户信息
            If Not (IN_kh(olddb)) Then
                Exit Sub
            End If
            '导入供应商信息
            If Not (IN_gys(olddb)) Then
                Exit Sub
            End If
            '编号表
            IN_djbh(olddb)
            '商品信息
            If Not (IN_sp(olddb)) Then
                Exit Sub
            End If

            '开始导入单据
            IN_JHMXB(olddb) '(进货明细表)
            IN_JHZB(olddb) '(进货总表)

            IN_PFMXB(olddb) '(批发明细表)
            IN_PFZB(olddb) '(批发总表)

            Me.Cursor = Cursors.Default

            ' FrmFirstRun is shown modally with Close_Exit_System_Flag set; its caption tells the
            ' user the system will stop once the settings are done.
            Dim New_run As New FrmFirstRun

            New_run.Close_Exit_System_Flag = True
            New_run.Text = "数据导入成功，请设置下面项目，完成后系统将自动终止，请重新进入！"
            New_run.ShowDialog()

        Catch ex As Exception
            ' Any exception that escapes an importer ends the whole run with this single message;
            ' steps not yet reached are skipped.
            Me.Cursor = Cursors.Default
            MessageBox.Show("导入操作失败！" & vbCrLf & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            btnStartIn.Enabled = True
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            If Not IsNothing(olddb) Then
                olddb.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Copies every product not flagged 删除=1 that also has a row in 商品数量 into a Class_SP record.
    ''' Prices and stock limits come from that row, and the record also gets per-warehouse stock,
    ''' per-customer wholesale prices and per-supplier purchase prices before SP_Add saves it.
    ''' Failures inside the loop are shown and skipped; errors outside it reach btnStartIn.
    ''' </summary>
    Private Function IN_sp(ByVal olddb As MyDB) As Boolean
        Dim spnum As Integer = 0
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr_kc As OleDb.OleDbDataReader = Nothing
        Dim dr_ck As OleDb.OleDbDataReader = Nothing
        Dim mxsql As String = ""
        Dim i As Integer
        Dim j As Integer

        Dim st_sp As New Class_SP
        Try
            olddb.RunSql("select count(*) as spnum from 商品信息  where  删除<>1 ", dr1)
            dr1.Read()
            ' No local dr exists in this function, so this assigns the form's progress row field.
            dr = dt.NewRow()
            dr.Item("项目") = "导入商品"
            dr.Item("总数") = dr1!spnum
            dr.Item("进度") = 0
            dt.Rows.Add(dr)
            ' Making the new row's first cell current scrolls the grid so that the running step
            ' stays in view.
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(dr1) Then
                dr1.Close()
            End If

            mxsql = "select 类别编号,类别 from 类别 where 项目='商品'"

            ' The left join attaches the category name from the old 类别 table where 项目 is 商品. A
            ' product whose category number has no match gets a null 类别名称.
            olddb.RunSql("select  sp.*,lb.类别 as 类别名称 from 商品信息 sp left join (" & mxsql & ") lb on sp.类别=lb.类别编号 where sp.删除<>1", dr1)

            Do While dr1.Read
                Try
                    ' 进度 counts every product read, including the ones skipped below, so it ends
                    ' equal to 总数.
                    spnum = spnum + 1
                    dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                    ' spnum / 50 is a floating division that equals its Int only at multiples of
                    ' 50: 100/50 = 2 passes, 101/50 = 2.02 does not. DoEvents then repaints the
                    ' grid and keeps the window responsive.
                    If spnum / 50 = Int(spnum / 50) Then
                        Application.DoEvents()
                    End If
                    ' The stock reader from the previous product is closed before the variable is
                    ' reused for this product's query.
                    If Not IsNothing(dr_kc) Then
                        dr_kc.Close()
                    End If
                    olddb.RunSql("select * from 商品数量 where 商品编号='" & SqlStr(dr1!商品编号) & "'", dr_kc)
                    ' A product without a 商品数量 row is skipped entirely, and no Class_SP record is
                    ' written for it.
                    If Not dr_kc.HasRows Then
                        Continue Do
                    End If
                    dr_kc.Read()

                    ' The same st_sp object serves every product. Spxx is passed to SP_Init before
                    ' being filled, and each array below is re-dimensioned per product.
                    st_sp.SP_Init(st_sp.Spxx)
                    st_sp.Spxx.Spbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1!商品编号))
                    st_sp.Spxx.Spmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1!商品名称))
                    st_sp.Spxx.Txm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1!条形码))
                    st_sp.Spxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1!类别名称))
                    st_sp.Spxx.Ggxh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1!规格型号))
                    st_sp.Spxx.Dw = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr_kc!单位1))

                    st_sp.Spxx.Cd = ""
                    st_sp.Spxx.Pp = ""
                    st_sp.Spxx.Hjh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1!货架号))
                    ' Retail, member, promotion and points prices all take 零售价1. Only the three
                    ' wholesale prices and the purchase price come from their own fields.
                    st_sp.Spxx.Lsj = OC_DbFiledVal_Ret_DecimalVal(dr_kc!零售价1)
                    st_sp.Spxx.Hyj = OC_DbFiledVal_Ret_DecimalVal(dr_kc!零售价1)
                    st_sp.Spxx.Pfj1 = OC_DbFiledVal_Ret_DecimalVal(dr_kc!批发价1)
                    st_sp.Spxx.Pfj2 = OC_DbFiledVal_Ret_DecimalVal(dr_kc!批发价2)
                    st_sp.Spxx.Pfj3 = OC_DbFiledVal_Ret_DecimalVal(dr_kc!批发价3)
                    st_sp.Spxx.Jhj = OC_DbFiledVal_Ret_DecimalVal(dr_kc!进货价1)
                    st_sp.Spxx.Cxj = OC_DbFiledVal_Ret_DecimalVal(dr_kc!零售价1)
                    st_sp.Spxx.Jfj = OC_DbFiledVal_Ret_DecimalVal(dr_kc!零售价1)
                    ' Fields the old schema lacks get fixed defaults: Lszk and Xzsl are 1, while
                    ' Zdlsj, Fdl, Dxds and the shelf-life days are 0.
                    st_sp.Spxx.Lszk = decimal.One
                    st_sp.Spxx.Zdlsj = 0
                    st_sp.Spxx.Fdl = 0
                    st_sp.Spxx.Dxds = 0
                    st_sp.Spxx.Cxsp_Flag = False

                    st_sp.Spxx.Jfsp_Flag = True

                    st_sp.Spxx.Stop_Flag = False
                    st_sp.Spxx.Fdsp_Flag = True
                    st_sp.Spxx.Tjsp_Flag = False
                    st_sp.Spxx.Dxsp_Flag = False
                    st_sp.Spxx.Bzq_day = 0
                    st_sp.Spxx.Bzq_Dw = "天"
                    st_sp.Spxx.Xzsl = decimal.One
                    st_sp.Spxx.Kczxspbh = ""
                    st_sp.Spxx.KcXx = OC_DbFiledVal_Ret_DecimalVal(dr_kc!最低库存1)
                    st_sp.Spxx.KcSx = OC_DbFiledVal_Ret_DecimalVal(dr_kc!最高库存1)
                    ' Cost comes from the old weighted average price and the last purchase price
                    ' from 最后进货价; their date fields are left empty.
                    st_sp.Spxx.Cbj = OC_DbFiledVal_Ret_DecimalVal(dr1!加权平均价)
                    st_sp.Spxx.Zhjhj = OC_DbFiledVal_Ret_DecimalVal(dr1!最后进货价)
                    st_sp.Spxx.Zhjhsj = ""
                    st_sp.Spxx.Zhsalesj = ""

                    st_sp.Spxx.TotalSaleSL = 0
                    st_sp.Spxx.TotalJhSL = 0


                    st_sp.Spxx.Pic_Path_Filename = ""
                    st_sp.Spxx.SPjj = ""

                    st_sp.Spxx.Xgsp_Flag = False
                    st_sp.Spxx.Xgsl = 0

                    st_sp.Spxx.Czsp_Flag = False

                    st_sp.Spxx.online_Flag = False
                    st_sp.Spxx.online_no = 0
                    ' Total stock is 数量1 from 商品数量; the per-warehouse split is taken from wj仓库
                    ' below.
                    st_sp.Spxx.Kcsl = OC_DbFiledVal_Ret_DecimalVal(dr_kc!数量1)
                    st_sp.Spxx.Qtsx1 = ""
                    st_sp.Spxx.Qtsx2 = ""

                    If Not IsNothing(dr_ck) Then
                        dr_ck.Close()
                    End If
                    olddb.RunSql("select * from wj仓库 where 商品编号='" & SqlStr(dr1!商品编号) & "'", dr_ck)

                    ' With no warehouse rows the array holds one element whose Spbh is empty. The
                    ' wholesale, purchase, discount and store price lists below use the same shape
                    ' when empty.
                    If Not dr_ck.HasRows Then
                        ReDim st_sp.KcTable(0)
                        st_sp.KcTable(0).Spbh = ""
                    Else
                        ' i starts at -1 so the first ReDim Preserve creates index 0; after the
                        ' loop i is the last filled index.
                        i = -1
                        Do While dr_ck.Read()
                            i = i + 1
                            ReDim Preserve st_sp.KcTable(i)
                            st_sp.KcTable(i).Spbh = st_sp.Spxx.Spbh
                            st_sp.KcTable(i).Ckname = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr_ck!仓库))
                            st_sp.KcTable(i).Sl = OC_DbFiledVal_Ret_DecimalVal(dr_ck!数量1)
                        Loop

                        Dim xx As Integer
                        ' Each warehouse in SysVal_Ck_Info that the product has no row for gets a
                        ' row with quantity 0. For example, old rows for A only and known
                        ' warehouses A and B give A with its quantity and B with 0. This padding
                        ' runs only when the product has at least one warehouse row.
                        For k As Integer = 0 To SysVal_Ck_Info.GetUpperBound(0)
                            Dim ck_Flag As Boolean = False
                            For xx = 0 To i
                                If SysVal_Ck_Info(k).CkName = st_sp.KcTable(xx).Ckname Then
                                    ck_Flag = True
                                    Exit For
                                End If
                            Next

                            If Not ck_Flag Then
                                '没有就加0
                                i = i + 1
                                ReDim Preserve st_sp.KcTable(i)
                                st_sp.KcTable(i).Spbh = st_sp.Spxx.Spbh

                                st_sp.KcTable(i).Ckname = SysVal_Ck_Info(k).CkName
                                st_sp.KcTable(i).Sl = 0
                            End If
                        Next
                    End If


                    ' Closed so the same reader variable can carry the wholesale price query.
                    If Not IsNothing(dr_ck) Then
                        dr_ck.Close()
                    End If

                    '批发单价表
                    olddb.RunSql("select * from wj批发单价 where 商品编号='" & SqlStr(dr1!商品编号) & "'", dr_ck)

                    ' Each customer-specific wholesale price keeps the customer number, the
                    ' customer's own product number and the price, with quantity set to 0.
                    If Not dr_ck.HasRows Then
                        ReDim st_sp.Pfdj(0)
                        st_sp.Pfdj(0).Spbh = ""
                    Else
                        j = -1
                        Do While dr_ck.Read()
                            j = j + 1
                            ReDim Preserve st_sp.Pfdj(j)
                            st_sp.Pfdj(j).Spbh = st_sp.Spxx.Spbh
                            st_sp.Pfdj(j).Khbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr_ck!客户编号))
                            st_sp.Pfdj(j).Khspbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr_ck!客户商品编号))
                            st_sp.Pfdj(j).Dj = OC_DbFiledVal_Ret_DecimalVal(dr_ck!单价)
                            st_sp.Pfdj(j).Sl = 0

                        Loop
                    End If

                    If Not IsNothing(dr_ck) Then
                        dr_ck.Close()
                    End If

                    '进货单价表
                    olddb.RunSql("select * from wj进货单价 where 商品编号='" & SqlStr(dr1!商品编号) & "'", dr_ck)

                    ' Supplier-specific purchase prices follow the same pattern, with j reset to
                    ' -1 so indexing starts again at 0.
                    If Not dr_ck.HasRows Then
                        ReDim st_sp.Jhdj(0)
                        st_sp.Jhdj(0).Spbh = ""
                    Else
                        j = -1
                        Do While dr_ck.Read()
                            j = j + 1
                            ReDim Preserve st_sp.Jhdj(j)
                            st_sp.Jhdj(j).Spbh = st_sp.Spxx.Spbh
                            st_sp.Jhdj(j).Gysbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr_ck!供应商编号))
                            st_sp.Jhdj(j).Dj = OC_DbFiledVal_Ret_DecimalVal(dr_ck!单价)
                            st_sp.Jhdj(j).Sl = 0

                        Loop
                    End If

                    ' No member discounts or store prices are imported; each of these lists gets a
                    ' single element with an empty Spbh.
                    ReDim st_sp.Hyzk(0)
                    st_sp.Hyzk(0).Spbh = ""

                    ReDim st_sp.Storenamejg(0)
                    st_sp.Storenamejg(0).Spbh = ""

                    ' The product is saved with the source tag 旧版导入 and False as the second
                    ' argument.
                    st_sp.SP_Add("旧版导入", False)

                Catch ex As Exception
                    MessageBox.Show("导入商品信息失败！" & vbCrLf & ex.Message)
                End Try

            Loop
            ' Reached only when the loop finishes. With no Catch at this level, any error before
            ' or between reads propagates after Finally closes dr1, dr_kc and dr_ck.
            IN_sp = True
        Finally
            If Not IsNothing(dr1) Then
                dr1.Close()
            End If
            If Not IsNothing(dr_kc) Then
                dr_kc.Close()
            End If
            If Not IsNothing(dr_ck) Then
                dr_ck.Close()
            End If
        End Try

    End Function


    '导入客户信息
    Private Function IN_kh(ByVal olddb As MyDB) As Boolean
        ' Deletes every customer in the main database, then copies each old customer with the
        ' category name joined from 类别 where 项目 is 客户. The local dr shadows the form's progress
        ' row, hence Me.dr below.
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim spnum As Integer = 0

        Try
            Dim st_kh As New Class_Kh
            Dim mxsql As String = ""
            '先清空客户表
            CNmain.RunSql("delete * from 客户信息")
            olddb.RunSql("select count(*) as spnum from 客户信息 ", dr)
            dr.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "导入客户"
            Me.dr.Item("总数") = dr!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            mxsql = "select 类别编号,类别 from 类别 where 项目='客户'"

            mxsql = "select kh.*,lb.类别 as 类别名称 from 客户信息 kh left join (" & mxsql & ") lb on kh.类别=lb.类别编号   "

            If Not IsNothing(dr) Then
                dr.Close()
            End If

            '可以用事务
            olddb.RunSql(mxsql, dr)

            ' Unlike IN_sp there is no per-row Try. The first failing customer ends the loop
            ' through the outer Catch, returns False, and btnStartIn stops.
            Do While dr.Read
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                If spnum / 50 = Int(spnum / 50) Then
                    Application.DoEvents()
                End If


                st_kh.KH_Init(st_kh.Khxx)
                st_kh.Khxx.Khbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户编号))
                st_kh.Khxx.Khmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户))
                st_kh.Khxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!类别名称))
                ' Only one contact, slot 0 of Lxr, is carried over from 客户联系人.
                st_kh.Khxx.Lxr(0).Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户联系人))
                st_kh.Khxx.Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户电话))
                st_kh.Khxx.Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户手机))
                st_kh.Khxx.Cz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户传真))
                st_kh.Khxx.Email = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户email))
                st_kh.Khxx.Http = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户http))
                st_kh.Khxx.qq = ""

                st_kh.Khxx.Yb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户邮编))
                st_kh.Khxx.Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户地址))
                ' The four bank and account pairs 开户行1..4 and 帐号1..4 map to Khh0..3 and Zh0..3,
                ' shifting the index down by one.
                st_kh.Khxx.Khh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户开户行1))
                st_kh.Khxx.Khh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户开户行2))
                st_kh.Khxx.Khh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户开户行3))
                st_kh.Khxx.Khh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户开户行4))
                st_kh.Khxx.Zh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户帐号1))
                st_kh.Khxx.Zh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户帐号2))
                st_kh.Khxx.Zh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户帐号3))
                st_kh.Khxx.Zh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户帐号4))
                st_kh.Khxx.Sh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!客户税号))

                ' Balances start at zero, and Zyis copies Zje, so it is 0 as well. Qkqx and Qksx
                ' are set to 100, and the default price type is 批发价1.
                st_kh.Khxx.Lsh = 1
                st_kh.Khxx.Bz = ""

                st_kh.Khxx.Jsfs = ""
                st_kh.Khxx.Fhfs = ""
                st_kh.Khxx.Jyfw = ""
                st_kh.Khxx.Xydj = ""
                st_kh.Khxx.Zje = 0
                st_kh.Khxx.Zsk = 0
                st_kh.Khxx.ZyUs = 0
                st_kh.Khxx.Zql = 0
                st_kh.Khxx.Zyis = st_kh.Khxx.Zje
                st_kh.Khxx.Qkqx = 100
                st_kh.Khxx.Qksx = 100

                st_kh.Khxx.Dj_Val_type = "批发价1"
                st_kh.Khxx.Dj_Val_Yxjy = "是"


                st_kh.Khxx.Stop_Flag = False
                st_kh.KH_Add("旧版导入")
            Loop

            IN_kh = True

        Catch ex As Exception
            MessageBox.Show("导入客户信息失败！" & vbCrLf & ex.Message)
            IN_kh = False
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try

    End Function

    '导入供应商信息
    Private Function IN_gys(ByVal olddb As MyDB) As Boolean
        ' Mirrors IN_kh for suppliers: it clears 供应商信息 in the main database and then copies each
        ' old supplier row. As there, one failing row ends the step.
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim spnum As Integer = 0

        Try
            Dim st_gys As New Class_GYS
            Dim mxsql As String = ""
            '先清空供应商表
            CNmain.RunSql("delete * from 供应商信息")
            olddb.RunSql("select count(*) as spnum from 供应商信息 ", dr)
            dr.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "导入供应商"
            Me.dr.Item("总数") = dr!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            mxsql = "select 类别编号,类别 from 类别 where 项目='供应商'"

            mxsql = "select kh.*,lb.类别 as 类别名称 from 供应商信息 kh left join (" & mxsql & ") lb on kh.类别=lb.类别编号  "

            If Not IsNothing(dr) Then
                dr.Close()
            End If

            '可以用事务
            olddb.RunSql(mxsql, dr)

            Do While dr.Read
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                If spnum / 50 = Int(spnum / 50) Then
                    Application.DoEvents()
                End If


                st_gys.GYS_Init(st_gys.Gysxx)
                st_gys.Gysxx.gysbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商编号))
                st_gys.Gysxx.gysmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商))
                ' The category name joined into 类别名称 is not copied; every imported supplier gets
                ' an empty Lb.
                st_gys.Gysxx.Lb = ""
                st_gys.Gysxx.Lxr(0).Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商联系人))
                st_gys.Gysxx.Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商电话))
                st_gys.Gysxx.Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商手机))
                st_gys.Gysxx.Cz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商传真))
                st_gys.Gysxx.Email = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商email))
                st_gys.Gysxx.Http = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商http))
                st_gys.Gysxx.qq = ""

                st_gys.Gysxx.Yb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商邮编))
                st_gys.Gysxx.Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商地址))
                st_gys.Gysxx.Khh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商开户行1))
                st_gys.Gysxx.Khh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商开户行2))
                st_gys.Gysxx.Khh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商开户行3))
                st_gys.Gysxx.Khh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商开户行4))
                st_gys.Gysxx.Zh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商帐号1))
                st_gys.Gysxx.Zh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商帐号2))
                st_gys.Gysxx.Zh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商帐号3))
                st_gys.Gysxx.Zh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商帐号4))
                st_gys.Gysxx.Sh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr!供应商税号))

                st_gys.Gysxx.Lsh = 1
                st_gys.Gysxx.Bz = ""

                st_gys.Gysxx.Jsfs = ""
                st_gys.Gysxx.Fhfs = ""
                st_gys.Gysxx.Jyfw = ""
                st_gys.Gysxx.Xydj = ""
                ' Payables start at zero, with Zyif copied from Zje, and Fkqx is set to 100.
                st_gys.Gysxx.Zje = 0
                st_gys.Gysxx.Zfk = 0
                st_gys.Gysxx.Zyuf = 0
                st_gys.Gysxx.Zql = 0
                st_gys.Gysxx.Zyif = st_gys.Gysxx.Zje
                st_gys.Gysxx.Fkqx = 100


                st_gys.Gysxx.Stop_Flag = False
                st_gys.Gys_Add("旧版导入")

            Loop
            IN_gys = True
        Catch ex As Exception
            MessageBox.Show("导入供应商信息失败！" & vbCrLf & ex.Message)
            IN_gys = False
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the main 类别 table. It clears the table, copies the old categories without repeating
    ''' any (项目, 类别) pair, and then adds every old shelf number as a category under 项目 商品货架号. One
    ''' progress row is added for each of the two source tables.
    ''' </summary>
    Private Function IN_LB(ByVal olddb As MyDB) As Boolean
        Dim spnum As Integer = 0
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr As OleDb.OleDbDataReader = Nothing

        Try
            Dim st_hy As New Class_hy
            Dim mxsql As String = ""
            '先清空类别表
            CNmain.RunSql("delete * from 类别")

            olddb.RunSql("select count(*) as spnum from 类别 ", dr)
            dr.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "导入类别"
            Me.dr.Item("总数") = dr!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            spnum = 0
            mxsql = "select * from 类别   "

            If Not IsNothing(dr) Then
                dr.Close()
            End If

            olddb.RunSql(mxsql, dr)

            ' The duplicate lookup runs against the table being filled, so it only sees rows
            ' inserted earlier in this loop. For example, two old rows with the same 项目 and 类别
            ' produce one insert, which keeps the first row's id and 类别层次.
            Do While dr.Read
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                If spnum / 50 = Int(spnum / 50) Then
                    Application.DoEvents()
                End If
                If Not IsNothing(dr1) Then
                    dr1.Close()
                End If
                '检查类别对应项目下是否有此类别名称
                CNmain.RunSql("select top 1 类别 from 类别 where 项目='" & SqlStr(dr!项目) & "' and 类别='" & SqlStr(dr!类别) & "'", dr1)
                ' 顺序 takes the old row's id, so the old ordering carries over.
                If Not dr1.HasRows Then
                    '没有就加
                    CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & SqlNum(dr!id) & ",'" & SqlStr(dr!类别) & "'," & SqlNum(dr!类别层次) & ",'" & SqlStr(dr!项目) & "')")
                End If
            Loop
            '有货架号的，加货架号
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            ' The category reader is closed and the variable is reused, first for the shelf count
            ' and then for the shelf rows.
            olddb.RunSql("select count(*) as spnum from 货架号信息 ", dr)
            dr.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "导入货架号信息"
            Me.dr.Item("总数") = dr!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            spnum = 0
            mxsql = "select * from 货架号信息   "

            If Not IsNothing(dr) Then
                dr.Close()
            End If

            olddb.RunSql(mxsql, dr)

            Dim hjxid As Integer = 0
            ' Shelf numbers get 顺序 1, 2, 3 from hjxid in read order and level 1, and they are
            ' inserted without a duplicate check. DoEvents runs on every row here rather than
            ' every 50th.
            Do While dr.Read
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                Application.DoEvents()
                hjxid = hjxid + 1


                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & hjxid & ",'" & SqlStr(dr!货架号) & "',1,'商品货架号')")
            Loop

            IN_LB = True
        Catch ex As Exception
            MessageBox.Show("导入类别信息失败！" & vbCrLf & ex.Message)
            IN_LB = False
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            If Not IsNothing(dr1) Then
                dr1.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Replaces the main 仓库信息 table with the old warehouses under the current store name. The first
    ''' warehouse read becomes the default retail, wholesale and purchase warehouse. 默认机器信息 is then
    ''' rewritten as one row for the current machine.
    ''' </summary>
    Private Function IN_ck(ByVal olddb As MyDB) As Boolean
        Dim spnum As Integer = 0
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            Dim st_hy As New Class_hy
            Dim mxsql As String = ""

            '先清空
            CNmain.RunSql("delete * from 仓库信息")
            olddb.RunSql("select count(*) as spnum from 仓库信息 ", dr)
            dr.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "导入仓库"
            Me.dr.Item("总数") = dr!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            mxsql = "select * from 仓库信息   "

            If Not IsNothing(dr) Then
                dr.Close()
            End If

            olddb.RunSql(mxsql, dr)

            Do While dr.Read
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                Application.DoEvents()
                ' Only the first row sets the three defaults. With no old warehouses they keep the
                ' values they had before, and those values go into 默认机器信息.
                If spnum = 1 Then
                    OC_Curr_CK_Default_LS = dr!仓库
                    OC_Curr_CK_Default_PF = dr!仓库
                    OC_Curr_CK_Default_JH = dr!仓库
                End If

                ' 顺序 comes from the old id, and every warehouse is attached to OC_Curr_StoreName.
                CNmain.RunSql("insert into 仓库信息 (顺序,名称,门店名称) values (" & SqlNum(dr!id) & ",'" & SqlStr(dr!仓库) & "','" & SqlStr(OC_Curr_StoreName) & "')")

            Loop
            ' The machine table is emptied so that exactly one row, for OC_Curr_jqbh, remains
            ' after the insert.
            CNmain.RunSql("delete * from 默认机器信息")
            '插入默认机器信息
            CNmain.RunSql("insert into 默认机器信息 (机器编号,门店名称,零售仓库,批发仓库,进货仓库) values ('" & SqlStr(OC_Curr_jqbh) & "','" & SqlStr(OC_Curr_StoreName) & "' ,'" & SqlStr(OC_Curr_CK_Default_LS) & "','" & SqlStr(OC_Curr_CK_Default_PF) & "','" & SqlStr(OC_Curr_CK_Default_JH) & "')")

            IN_ck = True
        Catch ex As Exception
            MessageBox.Show("导入仓库信息失败！" & vbCrLf & ex.Message)
            IN_ck = False
        Finally

            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Copies the next-number counters from the old 编号表 into 单据编号定义 and into the daily serial table
    ''' 当日流水号. Only the first 编号表 row is read, and an empty table returns True with nothing changed.
    ''' </summary>
    Private Function IN_djbh(ByVal olddb As MyDB) As Boolean
        Dim spnum As Integer = 0

        Dim mxsql As String = ""
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim dr1 As OleDb.OleDbDataReader = Nothing

        '单据编号
        Try
            ' The progress row is added already complete, with 总数 and 进度 both 1, because this step
            ' handles a single record.
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "单据编号定义"
            Me.dr.Item("总数") = 1
            Me.dr.Item("进度") = 1
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            Application.DoEvents()

            '单据编号定义
            olddb.RunSql("select * from 编号表", dr1)
            If Not dr1.HasRows Then
                IN_djbh = True
                Exit Function
            End If

            dr1.Read()

            '下一个盘点单编号号(0000)"13 以后启用
            '下一个转仓单编号号(0000)
            '下一个零售单编号号(0000)
            '下一个批发单编号号(0000)
            '下一个批发未审核单编号号(0000)
            '下一个进货单编号号(0000)
            '下一个进货未审核单编号号(0000)
            '进货单当日流水号(000)
            '进货单当日流水号日期(yyyy-MM-dd)
            '批发单当日流水号(000)
            '批发单当日流水号日期(yyyy-MM-dd)
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & SqlNum(dr1!新盘点编号 - 1) & " where 单据类型='盘点单'")
            ' For 盘点, 转仓 and 零售, the old value is the next number while 当前流水号 holds the last one
            ' used, hence the minus 1: a 新零售单编号 of 120 stores 119. The subtraction is applied to
            ' the field value before SqlNum formats it.
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & SqlNum(dr1!新转仓单编号 - 1) & " where 单据类型='转仓单'")
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & SqlNum(dr1!新零售单编号 - 1) & " where 单据类型='零售单'")

            ' The wholesale and purchase counters, including the pending-review ones, are copied
            ' unchanged, without the minus 1.
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & SqlNum(dr1!新批发单总编号) & " where 单据类型='批发单'")
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & SqlNum(dr1!新批发预订单总编号) & " where 单据类型='批发待审核单'")

            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & SqlNum(dr1!新进货单总编号) & " where 单据类型='进货单'")
            CNmain.RunSql("update 单据编号定义 set 当前流水号=" & SqlNum(dr1!新进货预订单总编号) & " where 单据类型='进货待审核单'")
            ' The 当日流水号 updates have no WHERE clause, so every row of that table receives the same
            ' serials and dates; the dates are written as quoted text.
            CNmain.RunSql("update 当日流水号 set 进货当日流水号=" & SqlNum(dr1!新进货单当日流水号))
            CNmain.RunSql("update 当日流水号 set 进货日期='" & SqlStr(dr1!新进货单当日流水号日期) & "'")
            CNmain.RunSql("update 当日流水号 set 批发当日流水号=" & SqlNum(dr1!新批发单当日流水号))
            CNmain.RunSql("update 当日流水号 set 批发日期='" & SqlStr(dr1!新批发单当日流水号日期) & "'")
            IN_djbh = True
        Catch ex As Exception
            MessageBox.Show("导入单据编号定义失败！" & vbCrLf & ex.Message)
            IN_djbh = False
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            If Not IsNothing(dr1) Then
                dr1.Close()
            End If
        End Try
    End Function

    '进货明细表
    Private Function IN_JHMXB(ByVal olddb As MyDB) As Boolean
        ' Copies purchase detail lines whose header is 有效 and dated on or after DTPrq through
        ' JHD_ADD_MXB. For each line with a header it also writes a stock ledger entry through
        ' kcdtb_add. There is no per-row Try, so the first failing line ends the step with a
        ' message and False.
        Dim mxst As New _DJStruct_Jhd_MX

        Dim st_sp As New Class_SP
        Dim st_gys As New Class_GYS
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr_zb As OleDb.OleDbDataReader = Nothing

        Dim spnum As Integer = 0
        Dim mxsql As New System.Text.StringBuilder
        Dim SP_SPEC_ver As String()
        Dim SP_SPEC_val As String() = New String() {}

        SP_SPEC_ver = New String() {}
        SP_SPEC_val = New String() {}
        Try
            ' Supplier numbers and names are loaded from the main database, so IN_gys must already
            ' have run for names to be found below.
            SysVal_Gysinfo = st_gys.Get_gysxx_To_structBhMc()

            If Not IsNothing(dr1) Then
                dr1.Close()
            End If


            ' The WHERE on zb columns drops details whose header is missing, because a null 状态
            ' never equals 有效. The count and the row query use the same filter, so 总数 matches the
            ' rows read.
            olddb.RunSql("select count(*) as spnum from 进货明细表 as mx left join  进货总表 as zb on mx.进货单编号=zb.进货单编号  where   zb.状态 = '有效' and  zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr1)
            dr1.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "进货明细表"
            Me.dr.Item("总数") = dr1!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(dr1) Then
                dr1.Close()
            End If

            olddb.RunSql("select mx.* from 进货明细表 as mx left join  进货总表 as zb on mx.进货单编号=zb.进货单编号  where  zb.状态 = '有效' and   zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr1)

            Do While dr1.Read()
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                If spnum / 50 = Int(spnum / 50) Then
                    Application.DoEvents()
                End If
                mxst.djbh = dr1!进货单编号.ToString


                mxst.spbh = dr1!商品编号.ToString

                mxst.sl = OC_DbFiledVal_Ret_DecimalVal(dr1!数量小计)
                mxst.dj = OC_DbFiledVal_Ret_DecimalVal(dr1!单价)
                ' The old schema has no line discount, so zk is 1 and zkdj equals dj; for example,
                ' dj 12.5 gives zkdj 12.5.
                mxst.zk = decimal.One
                mxst.zkdj = decimal.Multiply(mxst.dj, mxst.zk) '用原单价和折扣算出折后单价
                mxst.je = OC_DbFiledVal_Ret_DecimalVal(dr1!金额)
                mxst.hjh = ""
                mxst.bz = dr1!商品备注.ToString
                mxst.Xlh = ""

                If Not IsNothing(dr_zb) Then
                    dr_zb.Close()
                End If
                ' The header is read again for each line to get its return flag, supplier, date,
                ' clerk number and machine number.
                olddb.RunSql("select * from 进货总表 where 进货单编号=" & SqlNum(dr1!进货单编号), dr_zb)


                If dr_zb.HasRows Then
                    dr_zb.Read()
                    ' Returns are stored with a negative quantity and amount, so 5 units for 50
                    ' become -5 and -50. Those signs carry into the ledger entry below.
                    If dr_zb!退货 = 1 Then
                        mxst.sl = decimal.Multiply(mxst.sl, decimal.MinusOne)
                        mxst.je = decimal.Multiply(mxst.je, decimal.MinusOne)
                    End If
                End If

                mxst.scrq = ""
                mxst.Dqrq = ""
                mxst.Bzq = 0
                mxst.Bzqdw = ""
                mxst.BzqANDdw = ""

                ' The detail is written whether or not a header was found; only the ledger entry
                ' below depends on the header.
                JHD_ADD_MXB(mxst, YwDj_Type.Jh_zsd, YwDj_Type.Jh_zsd)

                If dr_zb.HasRows Then
                    st_sp.Kcdtb.djbh = mxst.djbh
                    st_sp.Kcdtb.dwbh = dr_zb!供应商编号.ToString
                    st_sp.Kcdtb.dwmc = ""
                    ' Linear search of the supplier list, comparing numbers in upper case; dwmc
                    ' stays empty if no number matches.
                    For x As Integer = 0 To SysVal_Gysinfo.GetUpperBound(0)
                        If st_sp.Kcdtb.dwbh.ToUpper = SysVal_Gysinfo(x).Bh.ToUpper Then
                            st_sp.Kcdtb.dwmc = SysVal_Gysinfo(x).Mc
                            Exit For
                        End If
                    Next
                    ' Every ledger date is the header's day at 00:00:01, so the original time of
                    ' day is dropped.
                    st_sp.Kcdtb.rq = CDate(dr_zb!日期).ToString("yyyy-MM-dd") & " 00:00:01"
                    st_sp.Kcdtb.ywlx = YwDj_Type.Jh_zsd
                    st_sp.Kcdtb.ck = dr1!分发仓库.ToString
                    st_sp.Kcdtb.spbh = mxst.spbh

                    ' Cost price and cost amount equal the purchase price and amount, so a
                    ' purchase enters stock at what was paid for it.
                    st_sp.Kcdtb.sl = mxst.sl
                    st_sp.Kcdtb.dj = mxst.zkdj
                    st_sp.Kcdtb.je = mxst.je
                    st_sp.Kcdtb.cbdj = mxst.zkdj
                    st_sp.Kcdtb.cbje = mxst.je

                    st_sp.Kcdtb.gh = dr_zb!工号.ToString
                    st_sp.Kcdtb.ywy = ""
                    st_sp.Kcdtb.fdl = 0
                    st_sp.Kcdtb.fdje = 0

                    ' Both the store name and the machine number take the old 机器编号.
                    st_sp.Kcdtb.StoreName = dr_zb!机器编号.ToString
                    st_sp.Kcdtb.Jqbh = dr_zb!机器编号.ToString
                    st_sp.kcdtb_add(st_sp.Kcdtb)

                End If
            Loop

            IN_JHMXB = True
        Catch ex As Exception
            MessageBox.Show("导入进货明细表失败！" & vbCrLf & ex.Message)
            IN_JHMXB = False
        Finally

            If Not IsNothing(dr) Then
                dr.Close()
            End If
            If Not IsNothing(dr1) Then
                dr1.Close()
            End If
            If Not IsNothing(dr_zb) Then
                dr_zb.Close()
            End If
        End Try

    End Function

    Private Function IN_JHZB(ByVal olddb As MyDB) As Boolean


        ' Copies each 有效 purchase header dated on or after DTPrq through JHD_ADD_ZB and records
        ' its payment with Crjjr_Add. Failures on a single header are logged with Sysrec_Add and
        ' skipped, so the step reports failure only for errors in the count or the main read.
        Dim mxst As New _DJStruct_Jhd_ZB
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr_ck As OleDb.OleDbDataReader = Nothing
        Dim spnum As Integer = 0
        Dim mxsql As New System.Text.StringBuilder
        '统计要导入的数量
        Try
            If Not IsNothing(dr1) Then
                dr1.Close()
            End If

            olddb.RunSql("select count(*) as spnum from 进货总表  where 状态 = '有效' and   日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr1)
            dr1.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "进货总表"
            Me.dr.Item("总数") = dr1!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)


            If Not IsNothing(dr1) Then
                dr1.Close()
            End If

            olddb.RunSql("select * from 进货总表 where  状态 = '有效' and  日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr1)

            Do While dr1.Read()
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                If spnum / 50 = Int(spnum / 50) Then
                    Application.DoEvents()
                End If
                Try
                    mxst.djbh = dr1!进货单编号.ToString
                    mxst.ck = ""
                    If Not IsNothing(dr_ck) Then
                        dr_ck.Close()
                    End If
                    ' The header's warehouse comes from its first detail row; a header without
                    ' details keeps an empty ck.
                    olddb.RunSql("select top 1 分发仓库 from 进货明细表 where 进货单编号=" & SqlNum(dr1!进货单编号), dr_ck)

                    If dr_ck.HasRows Then
                        dr_ck.Read()
                        mxst.ck = dr_ck!分发仓库
                    End If

                    mxst.djbz = dr1!备注.ToString
                    mxst.drlsh = OC_DbFiledVal_Ret_IntegetVal(dr1!当日流水号)
                    ' CDate on a null 付款期限 throws, which lands in the per-row Catch and skips that
                    ' header.
                    mxst.fkqx_date = CDate(dr1!付款期限)
                    mxst.gh = dr1!工号.ToString
                    mxst.gysbh = dr1!供应商编号.ToString
                    mxst.gyslsh = OC_DbFiledVal_Ret_IntegetVal(dr1!供应商流水号)
                    mxst.hjje = OC_DbFiledVal_Ret_DecimalVal(dr1!合计金额)
                    mxst.hjql = OC_DbFiledVal_Ret_DecimalVal(dr1!去零)


                    mxst.hjsl = 0
                    If Not IsNothing(dr_ck) Then
                        dr_ck.Close()
                    End If
                    ' hjsl sums the detail quantities as stored in the old table; for returns it
                    ' is negated below, so 8 becomes -8.
                    olddb.RunSql("select sum(数量小计) as hj from 进货明细表 where 进货单编号=" & SqlNum(mxst.djbh), dr_ck)
                    If dr_ck.HasRows Then
                        dr_ck.Read()
                        mxst.hjsl = OC_DbFiledVal_Ret_DecimalVal(dr_ck!hj)
                    End If

                    mxst.hjyfje = OC_DbFiledVal_Ret_DecimalVal(dr1!已付款)
                    mxst.hjyfzk = OC_DbFiledVal_Ret_DecimalVal(dr1!应付款)
                    mxst.StoreName = dr1!机器编号
                    mxst.Jqbh = dr1!机器编号

                    mxst.jsfs = dr1!银行帐户

                    mxst.rq = CDate(dr1!日期).ToString("yyyy-MM-dd") & " 00:00:01"
                    ' 退货 = 1 marks a return. Because the query selects only 有效 rows, zf always
                    ' comes out 有效, and Crjjr_Add runs for every header that gets this far.
                    mxst.th = IIf(dr1!退货 = 1, "退货", "进货")
                    mxst.zf = IIf(dr1!状态.ToString = "作废", "作废", "有效")

                    mxst.JgType = "记忆价格"
                    mxst.Dj_Type = YwDj_Type.Jh_zsd
                    If mxst.th = "退货" Then
                        '成本数量
                        mxst.hjsl = decimal.Multiply(mxst.hjsl, decimal.MinusOne)

                    End If
                    mxst.Prn_times = 0
                    mxst.Prn_DateTime_Str = ""
                    JHD_ADD_ZB(mxst, Mdl_全局变量.YwDj_Type.Jh_zsd)
                    If mxst.zf = "有效" Then
                        ' The payment entry is the amount already paid, negated because money
                        ' leaves on a purchase: 已付款 300 is recorded as -300.
                        Crjjr_Add(New _DJStruct_Crjjr With {
                      .DjType = Mdl_全局变量.YwDj_Type.Jh_zsd,
                      .DjType_djbh = mxst.djbh,
                      .gh = mxst.gh,
                      .Hykh = "",
                      .je = decimal.Multiply(mxst.hjyfje, decimal.MinusOne),
                      .StoreName = mxst.StoreName,
                      .Jsfs = mxst.jsfs,
                      .Rq = mxst.rq,
                      .Ywy = "",
                      .Bz = mxst.djbz,
                      .Jqbh = mxst.Jqbh,
                      .Jsr = ""
                  })

                    End If
                Catch ex As Exception
                    ' The failed header's number goes to the system log with the current user
                    ' number, and the loop continues with the next header.
                    Sysrec_Add(Now, OC_Curr_Gh, "导入旧版数据--进货总表--单号:" & dr1!进货单编号.ToString & " 失败!")
                End Try

            Loop

            IN_JHZB = True
        Catch ex As Exception
            MessageBox.Show("导入进货总表失败！" & vbCrLf & ex.Message)
            IN_JHZB = False
        Finally

            If Not IsNothing(dr) Then
                dr.Close()
            End If
            If Not IsNothing(dr1) Then
                dr1.Close()
            End If
            If Not IsNothing(dr_ck) Then
                dr_ck.Close()
            End If
        End Try

    End Function

    '批发明细表
    Private Function IN_PFMXB(ByVal olddb As MyDB) As Boolean
        ' Copies wholesale detail lines for 有效 headers dated on or after DTPrq through PFD_ADD_MXB
        ' and writes a stock ledger entry for each. Costs and margins are derived from the old
        ' 成本价. Like IN_JHMXB, it has no per-row Try.
        Dim mxst As New _DJStruct_Pfd_MX
        Dim st_sp As New Class_SP
        Dim st_kh As New Class_Kh
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr_zb As OleDb.OleDbDataReader = Nothing
        Dim spnum As Integer = 0
        Dim mxsql As New System.Text.StringBuilder
        Dim SP_SPEC_ver As String()
        Dim SP_SPEC_val As String() = New String() {}

        SP_SPEC_ver = New String() {}
        SP_SPEC_val = New String() {}
        Try
            ' Customer numbers and names come from the main database, which IN_kh has already
            ' filled.
            SysVal_Khinfo = st_kh.Get_Khxx_To_structBhMc()

            If Not IsNothing(dr1) Then
                dr1.Close()
            End If
            olddb.RunSql("select count(*) as spnum from 批发明细表 as mx left join  批发总表 as zb on mx.批发单编号=zb.批发单编号 where  zb.状态 = '有效' and   zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr1)
            dr1.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "批发明细表"
            Me.dr.Item("总数") = dr1!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            If Not IsNothing(dr1) Then
                dr1.Close()
            End If


            olddb.RunSql("select mx.* from 批发明细表 as mx left join  批发总表 as zb on mx.批发单编号=zb.批发单编号 where  zb.状态 = '有效' and   zb.日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr1)

            Do While dr1.Read()
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                If spnum / 50 = Int(spnum / 50) Then
                    Application.DoEvents()
                End If
                mxst.djbh = dr1!批发单编号.ToString


                mxst.spbh = dr1!商品编号.ToString

                mxst.sl = OC_DbFiledVal_Ret_DecimalVal(dr1!数量小计)
                mxst.dj = OC_DbFiledVal_Ret_DecimalVal(dr1!单价)
                mxst.zk = decimal.One
                mxst.zkdj = decimal.Multiply(mxst.dj, mxst.zk) '用原单价和折扣算出折后单价
                mxst.je = OC_DbFiledVal_Ret_DecimalVal(dr1!金额)
                mxst.bz = dr1!商品备注.ToString
                mxst.Xlh = ""
                ' The old 成本价 is treated as the line's total cost, and unit cost is that total
                ' divided by the quantity when the quantity is not zero. For example, 成本价 80 over
                ' 4 units gives cbdj 20 and cbje 80; with quantity 0, cbdj stays 80.
                mxst.cbdj = OC_DbFiledVal_Ret_DecimalVal(dr1!成本价)
                If Not mxst.sl = 0 Then
                    mxst.cbdj = decimal.Divide(mxst.cbdj, mxst.sl)
                End If

                mxst.cbje = OC_DbFiledVal_Ret_DecimalVal(dr1!成本价)
                mxst.fdl = 0
                mxst.fdje = 0

                ' Margin is amount minus cost, so je 100 and cbje 80 give mlje 20. Cmp_Mll then
                ' derives the margin rate from the amount and the margin.
                mxst.mlje = decimal.Subtract(mxst.je, mxst.cbje)
                mxst.mll = Cmp_Mll(mxst.je, mxst.mlje)

                If Not IsNothing(dr_zb) Then
                    dr_zb.Close()
                End If
                olddb.RunSql("select * from 批发总表 where 批发单编号=" & SqlNum(dr1!批发单编号), dr_zb)
                If dr_zb.HasRows Then
                    dr_zb.Read()
                    ' Returns negate quantity, amount, cost, rebate, margin and margin rate. The
                    ' rate was computed from the unsigned values first, and cbdj keeps its sign.
                    If dr_zb!退货 = 1 Then
                        mxst.sl = decimal.Multiply(mxst.sl, decimal.MinusOne)
                        mxst.je = decimal.Multiply(mxst.je, decimal.MinusOne)
                        mxst.cbje = decimal.Multiply(mxst.cbje, decimal.MinusOne)
                        mxst.fdje = decimal.Multiply(mxst.fdje, decimal.MinusOne)
                        mxst.mlje = decimal.Multiply(mxst.mlje, decimal.MinusOne)
                        mxst.mll = decimal.Multiply(mxst.mll, decimal.MinusOne)
                    End If
                End If
                PFD_ADD_MXB(mxst, YwDj_Type.Pf_zsd, YwDj_Type.Pf_zsd)
                If dr_zb.HasRows Then

                    st_sp.Kcdtb.djbh = mxst.djbh
                    st_sp.Kcdtb.dwbh = dr_zb!客户编号.ToString
                    st_sp.Kcdtb.dwmc = ""
                    For x As Integer = 0 To SysVal_Khinfo.GetUpperBound(0)
                        If st_sp.Kcdtb.dwbh.ToUpper = SysVal_Khinfo(x).Bh.ToUpper Then
                            st_sp.Kcdtb.dwmc = SysVal_Khinfo(x).Mc
                            Exit For
                        End If
                    Next
                    st_sp.Kcdtb.rq = CDate(dr_zb!日期).ToString("yyyy-MM-dd") & " 00:00:01"
                    st_sp.Kcdtb.ywlx = YwDj_Type.Pf_zsd
                    ' The ledger warehouse is the detail's own 仓库 column, not one taken from the
                    ' header.
                    st_sp.Kcdtb.ck = dr1!仓库.ToString
                    st_sp.Kcdtb.spbh = mxst.spbh

                    ' Sales take goods out of stock, so the ledger flips the signs again: a sale
                    ' of 4 writes -4, and a return already stored as -4 writes +4. Unit prices
                    ' stay unsigned.
                    st_sp.Kcdtb.sl = decimal.Multiply(mxst.sl, decimal.MinusOne)
                    st_sp.Kcdtb.dj = mxst.zkdj
                    st_sp.Kcdtb.je = decimal.Multiply(mxst.je, decimal.MinusOne)
                    st_sp.Kcdtb.cbdj = mxst.cbdj
                    st_sp.Kcdtb.cbje = decimal.Multiply(mxst.cbje, decimal.MinusOne)

                    st_sp.Kcdtb.gh = dr_zb!工号.ToString
                    st_sp.Kcdtb.ywy = dr_zb!业务员.ToString
                    st_sp.Kcdtb.fdl = mxst.fdl
                    st_sp.Kcdtb.fdje = decimal.Multiply(mxst.fdje, decimal.MinusOne)

                    st_sp.Kcdtb.StoreName = dr_zb!机器编号.ToString
                    st_sp.Kcdtb.Jqbh = dr_zb!机器编号.ToString
                    st_sp.kcdtb_add(st_sp.Kcdtb)

                End If
            Loop

            IN_PFMXB = True
        Catch ex As Exception
            MessageBox.Show("导入批发明细表失败！" & vbCrLf & ex.Message)
            IN_PFMXB = False
        Finally

            If Not IsNothing(dr) Then
                dr.Close()
            End If
            If Not IsNothing(dr1) Then
                dr1.Close()
            End If
            If Not IsNothing(dr_zb) Then
                dr_zb.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Copies each 有效 wholesale header dated on or after DTPrq through PFD_ADD_ZB and records the
    ''' received amount with Crjjr_Add; failures on a single header go to Sysrec_Add and are
    ''' skipped. Here dr_ck is the header reader and dr1 the per-header lookup, the reverse of
    ''' IN_JHZB.
    ''' </summary>
    Private Function IN_PFZB(ByVal olddb As MyDB) As Boolean
        Dim mxst As New _DJStruct_Pfd_ZB

        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim dr1 As OleDb.OleDbDataReader = Nothing
        Dim dr_ck As OleDb.OleDbDataReader = Nothing
        Dim spnum As Integer = 0
        Dim mxsql As New System.Text.StringBuilder

        '统计要导入的数量
        Try

            If Not IsNothing(dr_ck) Then
                dr_ck.Close()
            End If

            olddb.RunSql("select count(*) as spnum from 批发总表  where  状态 = '有效' and  日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_ck)
            dr_ck.Read()
            Me.dr = dt.NewRow()
            Me.dr.Item("项目") = "批发总表"
            Me.dr.Item("总数") = dr_ck!spnum
            Me.dr.Item("进度") = 0
            dt.Rows.Add(Me.dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)


            If Not IsNothing(dr_ck) Then
                dr_ck.Close()
            End If

            olddb.RunSql("select * from 批发总表 where  状态 = '有效' and  日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###", dr_ck)

            Do While dr_ck.Read()
                spnum = spnum + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = spnum
                If spnum / 50 = Int(spnum / 50) Then
                    Application.DoEvents()
                End If
                Try
                    mxst.djbh = dr_ck!批发单编号.ToString
                    mxst.ck = ""
                    If Not IsNothing(dr1) Then
                        dr1.Close()
                    End If
                    ' The header's warehouse comes from its first detail row, as in IN_JHZB; a
                    ' header without details keeps an empty ck.
                    olddb.RunSql("select top 1 仓库 from 批发明细表 where 批发单编号=" & SqlNum(dr_ck!批发单编号), dr1)

                    If dr1.HasRows Then
                        dr1.Read()
                        mxst.ck = dr1!仓库
                    End If
                    mxst.djbz = dr_ck!备注.ToString
                    mxst.drlsh = OC_DbFiledVal_Ret_IntegetVal(dr_ck!当日流水号)
                    ' A null 收款期限 makes CDate throw, and that header is logged and skipped.
                    mxst.skqx_date = CDate(dr_ck!收款期限)
                    mxst.gh = dr_ck!工号.ToString
                    mxst.khbh = dr_ck!客户编号.ToString
                    mxst.khlsh = OC_DbFiledVal_Ret_IntegetVal(dr_ck!客户流水号)
                    mxst.hjje = OC_DbFiledVal_Ret_DecimalVal(dr_ck!合计金额)
                    mxst.hjql = OC_DbFiledVal_Ret_DecimalVal(dr_ck!去零)


                    mxst.hjsl = 0
                    If Not IsNothing(dr1) Then
                        dr1.Close()
                    End If
                    olddb.RunSql("select sum(数量小计) as hj from 批发明细表 where 批发单编号=" & SqlNum(mxst.djbh), dr1)
                    If dr1.HasRows Then
                        dr1.Read()
                        mxst.hjsl = OC_DbFiledVal_Ret_DecimalVal(dr1!hj)
                    End If

                    mxst.hjysje = OC_DbFiledVal_Ret_DecimalVal(dr_ck!已收款)
                    mxst.hjyszk = OC_DbFiledVal_Ret_DecimalVal(dr_ck!应收款)
                    mxst.StoreName = dr_ck!机器编号.ToString
                    mxst.Jqbh = dr_ck!机器编号.ToString
                    mxst.jsfs = dr_ck!银行帐户.ToString

                    mxst.rq = CDate(dr_ck!日期).ToString("yyyy-MM-dd") & " 00:00:01"
                    ' The text of 退货 is compared with 1: a match gives 退货, and anything else gives
                    ' 销售.
                    mxst.th = IIf(dr_ck!退货.ToString = 1, "退货", "销售")
                    mxst.zf = IIf(dr_ck!状态.ToString = "作废", "作废", "有效")
                    mxst.ywy = ""

                    mxst.hjcbje = OC_DbFiledVal_Ret_DecimalVal(dr_ck!合计成本价)
                    mxst.hjfdje = 0
                    mxst.hjmlje = 0

                    ' Header margin is 合计金额 minus 合计成本价, so 500 and 420 give 80, and Cmp_Mll turns
                    ' that into the rate.
                    mxst.hjmlje = decimal.Subtract(mxst.hjje, mxst.hjcbje)
                    mxst.hjmll = Cmp_Mll(mxst.hjje, mxst.hjmlje)

                    mxst.Prn_times = 0
                    mxst.Prn_DateTime_Str = ""
                    ' A return negates hjsl, hjmlje, hjmll and hjfdje, which is 0; hjje and hjcbje
                    ' keep the signs they had in the old table.
                    If mxst.th = "退货" Then
                        mxst.hjsl = decimal.Multiply(mxst.hjsl, decimal.MinusOne)

                        mxst.hjfdje = decimal.Multiply(mxst.hjfdje, decimal.MinusOne)
                        mxst.hjmlje = decimal.Multiply(mxst.hjmlje, decimal.MinusOne)
                        mxst.hjmll = decimal.Multiply(mxst.hjmll, decimal.MinusOne)

                    End If
                    mxst.Dj_Type = Mdl_全局变量.YwDj_Type.Pf_zsd
                    mxst.JgType = "记忆价格"
                    PFD_ADD_ZB(mxst, YwDj_Type.Pf_zsd)
                    If mxst.zf = "有效" Then
                        ' Unlike purchases, the received amount 已收款 is recorded as a positive
                        ' value.
                        Crjjr_Add(New _DJStruct_Crjjr With {
                                                .DjType = Mdl_全局变量.YwDj_Type.Pf_zsd,
                                                .DjType_djbh = mxst.djbh,
                                                .gh = mxst.gh,
                                                .Hykh = "",
                                                .je = mxst.hjysje,
                                                .StoreName = mxst.StoreName,
                                                .Jsfs = mxst.jsfs,
                                                .Rq = mxst.rq,
                                                .Ywy = mxst.ywy,
                                                .Bz = mxst.djbz,
                                                .Jqbh = mxst.Jqbh,
                                                .Jsr = ""
                                            })
                    End If
                Catch ex As Exception
                    Sysrec_Add(Now, OC_Curr_Gh, "导入旧版数据--批发总表--单号:" & dr_ck!批发单编号.ToString & " 失败!")
                End Try

            Loop

            IN_PFZB = True
        Catch ex As Exception
            MessageBox.Show("导入批发总表失败！" & vbCrLf & ex.Message)
            IN_PFZB = False
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
            If Not IsNothing(dr1) Then
                dr1.Close()
            End If
            If Not IsNothing(dr_ck) Then
                dr_ck.Close()
            End If
        End Try
    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        ' Setting DialogResult on a form shown with ShowDialog closes it and hands Cancel back to
        ' the caller.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Btntestsql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btntestsql.Click
        ' Uses the same four text boxes that btnStartIn passes to OpenDb when optmdb is not
        ' checked.
        If Test_Link_SQL(TxtSQLServerName.Text, TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text) Then
            MessageBox.Show("数据库连接成功！", "成功", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            MessageBox.Show("数据库连接失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub BtnCls_All_Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCls_All_Data.Click
        MyProg.Cls_ALL_data()
    End Sub

    Private Sub BtnBak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBak.Click
        ' The message appears only when Bak_Db returns True; LOC_Str_bakdbpath is both the target
        ' passed in and the path shown.
        If Mdb_Bak.mdb_bak.Bak_Db(Mdl_全局变量.LOC_Str_bakdbpath) Then
            MessageBox.Show("数据已备份到: " & vbCrLf & vbCrLf & LOC_Str_bakdbpath)
        End If


    End Sub

    ''' <summary>
    ''' Maps each character to its character code XORed with a 7-bit mask from the VB random
    ''' generator and builds the result string from those codes. An empty input and any exception
    ''' both give an empty string.
    ''' </summary>
    Friend Shared Function EDcode(ByVal CharString As String) As String
        Dim Cs_1 As Integer
        Dim Hold As String
        Dim W_Char As Long
        Const Rand As Integer = 916
        Dim Rand_1 As Integer
        Dim Char_val As String = ""
        Dim rndx As Single
        '加密
        Try

            If Len(CharString) = 0 Then
                EDcode = ""
                Exit Function
            End If

            ' 产生随机数
            rndx = Rnd(0 - Rand)

            For W_Char = 0 To CharString.Length - 1
                '逐一将字符提取出来(如第二个字符为CHARLIST.Substring(1,1)，其中1为第二个字符相对第一个的偏移位置，1也代表长度)

                Hold = CharString.Substring(W_Char, 1)

                Cs_1 = Asc(Hold)

                ' Int(256 * Rnd) lies in 0..255, and And 127 keeps the low 7 bits, so the mask is
                ' 0..127; for example, code 65 with mask 3 becomes 66.
                Rand_1 = CInt(Int(256 * Rnd)) And 127         ' 掩码

                Cs_1 = Cs_1 Xor Rand_1               ' 异或

                Hold = Chr(Cs_1)            ' 建立加密后的字符串

                Char_val = Char_val & Hold
            Next W_Char
            EDcode = Char_val

        Catch
            EDcode = ""
        End Try


    End Function

    '转义SQL字符串中的单引号
    Private Function SqlStr(ByVal value As Object) As String
        ' Nothing and DBNull both become an empty string, so a null field is written as an empty
        ' quoted literal.
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        ' Doubling each single quote lets the value sit inside a quoted SQL literal; for example,
        ' a'b becomes a''b.
        Return CStr(value).Replace("'", "''")
    End Function

    '将数值字段转换为SQL中的数值文本
    Private Function SqlNum(ByVal value As Object) As String
        ' Invariant culture keeps the decimal point as a dot whatever the machine locale, so 12.5
        ' stays 12.5. Nothing gives 0, while DBNull throws InvalidCastException, which surfaces in
        ' the calling importer's Catch.
        Return Convert.ToDecimal(value, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class

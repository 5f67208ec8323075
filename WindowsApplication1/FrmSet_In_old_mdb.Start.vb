' Imports data from an older database into the current main database. The old database is either
' an Access file or a SQL Server database, chosen by a radio button. On load, the form binds a
' progress table to the grid and sets the backup and clear buttons according to whether the
' current database already holds product rows. The import button refuses a non-empty target, tests
' the connection, asks for confirmation, opens the old database and checks its schema. It then
' calls the IN_ routines in a fixed dependency order, rereading cached system values between the
' early steps. Option Compare Text makes string comparisons here, including the Select Case on the
' database type, case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyRunTimes
Imports WindowsApplication1.MyYgxx

Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used only as text in the error message shown by Check_OldDB; no version is actually
    ''' compared.
    ''' </summary>
    Dim OldProgramBestNewVer As String = "7.94"    '要检测的旧版程序必须这个版本

    ''' <summary>
    ''' When the permission check fails, the form is closed and the rest of construction is skipped.
    ''' </summary>
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If OC_Check_Ygqx("系统设置", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Defined and bound to dgv in Load; the column names added there are the keys later used to
    ''' address the grid columns.
    ''' </summary>
    Dim dt As New DataTable '导入进度表格
    Private Sub FrmSet_Upoldmdb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dt.Columns.Add("项目", GetType(String))
        dt.Columns.Add("总数", GetType(Integer))
        dt.Columns.Add("进度", GetType(Integer))
        dgv.DataSource = dt
        ' The grid columns exist only after DataSource is assigned, so widths and read-only flags
        ' must follow the binding and use the exact DataTable column names.
        dgv.Columns("项目").Width = 200
        dgv.Columns("总数").Width = 150
        dgv.Columns("进度").Width = 150
        dgv.Columns("项目").ReadOnly = True
        dgv.Columns("总数").ReadOnly = True
        dgv.Columns("进度").ReadOnly = True

        ' Because of Option Compare Text, "ACCESS" or "Access" also match here; only Access
        ' databases get a backup button.
        Select Case LOC_Str_DbType
            Case "access"
                BtnBak.Visible = True
            Case Else '包括 "" 和 "sql"
                BtnBak.Visible = False
        End Select

        '检测是否有新的数据，如果没有则隐藏备份按钮
        If (Check_Have_Data_Flag() = False) Then
            BtnBak.Visible = False
            BtnCls_All_Data.Enabled = False
            BtnCls_All_Data.Text = "无数据，已清空"
        Else
            BtnCls_All_Data.Visible = True
            BtnCls_All_Data.Text = "点击清空所有数据"
        End If


    End Sub

    '浏览文件
    Private Sub BtnSelectFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectFile.Click
        Dim dlg As New OpenFileDialog()
        dlg.InitialDirectory = TxtDbPath.Text
        dlg.Filter = "主数据库文件、备份文件|wjjxc.mdb;wjjxc.bak|所有文件|*.*"
        dlg.FilterIndex = 1
        Dim intOK As Integer = dlg.ShowDialog()
        dlg.Dispose()
        If intOK = DialogResult.OK Then
            TxtDbPath.Text = dlg.FileName
        Else
            Exit Sub
        End If
    End Sub

    'mdb测试打开数据库按钮
    Private Sub Btntestmdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btntestmdb.Click
        If Test_Link_Mdb(TxtDbPath.Text) = True Then
            MessageBox.Show("打开成功！", "成功", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("打开失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub


    ''' <summary>
    ''' Probes the old database for column 促销机器编号 in table 商品促销单. Any exception, such as a missing
    ''' table or column, is treated as an out-of-date old database and yields False. The reader is
    ''' closed in Finally whatever happens.
    ''' </summary>
    Private Function Check_OldDB(ByVal olddb As MyDB) As Boolean
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            Dim sql As String = "select top 1 促销机器编号 from 商品促销单 "
            olddb.RunSql(sql, rd)
            Return True
        Catch ex As Exception
            MessageBox.Show("当前选中的旧版数据库有误，请先将旧版软件升级到最新的" & OldProgramBestNewVer & "版，再进行导入！")
            Return False
        Finally
            If Not IsNothing(rd) Then rd.Close()
        End Try
    End Function


    ''' <summary>
    ''' 检测是否有新的数据，如果没有则隐藏备份按钮
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Check_Have_Data_Flag() As Boolean
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            ' Takes at most one row, so HasRows is true exactly when 新商品信息 has any product. An
            ' error returns True, which makes btnStartIn refuse to import rather than risk
            ' duplicates.
            Dim sql As String = "select top 1 商品编号 from 新商品信息 "
            CNmain.RunSql(sql, rd)
            Return rd.HasRows
        Catch ex As Exception
            MessageBox.Show("检测数据失败！" & vbNewLine & ex.Message)
            Return True
        Finally
            If Not IsNothing(rd) Then rd.Close()
        End Try
    End Function

    Private Sub btnStartIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartIn.Click
        Dim rd As OleDb.OleDbDataReader = Nothing
        Dim CNold As New MyDB
        Try
            ' Importing into a non-empty database is refused; the user must clear all data first.
            If Check_Have_Data_Flag() = True Then
                MessageBox.Show("当前数据库里已经有数据了，不能再导入！" & vbNewLine & "您可以使用工具菜单下的【清空所有数据】功能清除之后再导入")
                Exit Sub
            End If


            If optmdb.Checked = True Then
                If Test_Link_Mdb(TxtDbPath.Text) = False Then
                    MessageBox.Show("打开mdb数据库失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                If Test_Link_SQL(TxtSQLServerName.Text, TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text) = False Then
                    MessageBox.Show("SQL数据库连接失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            ' The confirmation comes after the connection test but before the old database is
            ' opened, so a "No" leaves nothing open.
            If MessageBox.Show("您确认现在开始导入吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

            If optmdb.Checked = True Then
                CNold.OpenDb("access", TxtDbPath.Text, "admin", Mdb_Pass, "")
            Else
                CNold.OpenDb("sqlserveroledb", TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text, TxtSQLServerName.Text)
            End If

            ' Exiting here happens before the cursor or any flags change. Finally still closes
            ' CNold.
            If Not Check_OldDB(CNold) Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            btnStartIn.Enabled = False
            ' The opening-balance flag is reset in memory and persisted before any table is
            ' imported.
            LOA_Int_qcjz_flag = 0
            write_sysinfo_simp_para("期初建帐", LOA_Int_qcjz_flag)

            '需要的顺序：
            'sp(由于CK是自己创建)-----后面有的人有可能会清空所有数据，此时他的库存即使有库存也是0，所以不能靠数点库存来确定虚拟上期来源
            '--------------------------------预先创建商品----------
            'crjjr-------------从旧版查询单据号有可能会创建无意义人员记录
            '--------------------------------预先创建商品和人员为了商品统计和单据制单人由数据库自身用上联约束来预先创建
            '
            'lb----库存调和与后面的商品分类编号有关
            'jsfs奇怪为何不在统计类而在单据类
            'hy----hylbbh与hy有从属关系 hy的总分xxxxxxx 分为lb+01
            'wldw-----本软件称为供应商往来单位
            'djbh-----单据类各个单据前缀号
            '-------------------商品库存统计类
            'ck----本软件称为仓库
            '商品-----会员-----单位----项目----供应商----------开始的统计类


            If Not IN_LB(CNold) Then Exit Sub
            ' Each early IN_ step returns a Boolean and aborts the import on False. SysVal_read
            ' then reloads the named cached values so later steps see the rows just inserted.
            Call SysVal_read("商品") '更新对象hs_sp
            If Not IN_jsfs(CNold) Then Exit Sub
            Call SysVal_read("结算方式")
            If Not IN_ck(CNold) Then Exit Sub '更新对象hs_ck 依赖于供应商，所以要先插入供应商
            Call SysVal_read("仓库")
            If Not IN_sp(CNold) Then Exit Sub '更新对象hs_sp 库存判断这一项需要依赖仓库，所以要先以仓库开始
            If Not IN_kh(CNold) Then Exit Sub '更新对象hs_kh 依赖于部门，所以要先插入部门
            If Not IN_gys(CNold) Then Exit Sub '更新对象hs_gys 依赖于会员种类，所以要先插入会员种类

            If Not IN_hy(CNold) Then Exit Sub '更新对象hs_hy 依赖于hs_hy_lbb
            ' From here on, return values are ignored, so a failing step does not stop the
            ' remaining imports.
            IN_djbh(CNold) '单据类的各个单据前缀号
            '-------------------非商品统计类
            IN_crjjr(CNold) '不依赖于其他表
            IN_Qtsl(CNold)

            IN_FYZC(CNold)

            '其他资金有关的
            IN_FKD_ZB(CNold)
            IN_FKD_MX(CNold)

            IN_SKD_ZB(CNold)
            IN_SKD_MX(CNold)
            '----------------------会员
            IN_HYCZJRB(CNold)
            IN_HYJFB(CNold)

            '-----------------进货
            IN_JHMXB(CNold)
            IN_JHZB(CNold)
            IN_JHyddMXB(CNold)
            IN_JHyddZB(CNold)

            '-----------------批发
            IN_PFMXB(CNold)
            IN_PFZB(CNold)
            IN_PFyddMXB(CNold)
            IN_PFyddZB(CNold)

            IN_HYLBJFSET(CNold)  '更新对象hs_hylb 依赖于hs_hylbfrate,所以要先插入hs_hylb，再插入frate
            IN_KCDTB(CNold) '库存打印单
            IN_LSMX(CNold) '零售小票，一次执行完
            '零售明细还有打印次数等，留待方正零售明细上
            IN_LSZB(CNold) '零售小票，程序执行3次 此处零售主表最后导入，因为有打印次数等特殊情况，使用update时间配合零售明细表的小票号更新
            IN_PDSPFlag(CNold)

            IN_KCPDD(CNold) '盘点单的表结构和库存盘点单表类似，因此依靠于库存盘点单
            IN_KCZCD(CNold)
            IN_KCBSD(CNold)
            IN_KCBYD(CNold)

            '促销单最后一个执行
            IN_CXDMX(CNold)
            IN_CXDZB(CNold)
            '恢复所有参数表的连接设置
            IN_jsfs(CNold)
            Me.Cursor = Cursors.Default

            ' On success, FrmFirstRun is shown modally with Close_Exit_System_Flag set, so the
            ' user finishes setup there.
            Dim f As New FrmFirstRun
            f.Close_Exit_System_Flag = True
            f.Text = "数据导入成功，请设置下面项目，完成后系统将自动终止，请重新进入！"
            f.ShowDialog()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("导入操作失败！" & vbNewLine & ex.Message)
        Finally
            ' Finally also runs on every Exit Sub above, so the cursor is restored and the old
            ' connection closed on early returns as well as on errors.
            Me.Cursor = Cursors.Default
            If Not IsNothing(rd) Then rd.Close()
            If Not IsNothing(CNold) Then CNold.Close()
        End Try
    End Sub

End Class

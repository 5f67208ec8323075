' Builds a per-product stock summary for a date range and a warehouse: opening balance, inbound,
' outbound and closing quantity and amount for each product, plus a totals row. Find_sp assembles
' nested SQL text and picks how the opening balance is derived, from LOA_Int_sqjc_comput_mode and
' the closing snapshots. It runs the query through CNmain, adds derived columns to the DataTable
' and hands it to CLass_Dgv for display under two-level span headers. The filter panel flag,
' changed only through its property so the layout follows, decides whether the product filter
' enters the SQL. Option Compare Text makes the warehouse name comparisons case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyYgxx

Public Class frmreport_spkchzb
    ''' <summary>
    ''' Grid helper that Find_sp loads with the table and settings on each run; the header-click
    ''' handler reuses it.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV()
    ''' <summary>
    ''' Result of the last Find_sp run, replaced on each run.
    ''' </summary>
    Dim Dt As New DataTable
    Public Sub New()
        InitializeComponent()
        ' If the permission check fails, the form closes inside its own constructor, which is why
        ' new forms are tested with IsDisposed before use, as btnlookmx_Click does.
        If Mdl_相关函数_员工.OC_Check_Ygqx("报表_商品库存汇总表\明细表", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub
    Private Sub me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Assigning the flag to itself through the property runs Find_SP_Windows_Disp once the
        ' form is shown, so the caption, filter visibility and panel height match the initial
        ' value.
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub
    '点击按钮打开关闭筛选界面
    Private Sub btnfind_sp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfind_sp.Click
        Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub
    ''' <summary>
    ''' True while the product filter control is shown; Find_sp only uses the filter's SQL when it
    ''' is True, so a hidden filter is ignored even if it still holds conditions.
    ''' </summary>
    Dim Find_SP_Window_FLag As Boolean = False
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal value As Boolean)
            Find_SP_Window_FLag = value
            ' Every assignment, even of an unchanged value, refreshes the layout.
            Find_SP_Windows_Disp()
        End Set
    End Property
    '根据筛选界面的大小改变下面控件的位置
    Private Sub UC_find_windows_sp1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps the panel tall enough to reach the bottom of the filter control as it grows or
        ' shrinks.
        Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
    '筛选界面的现实和隐藏时的处理
    Private Sub Find_SP_Windows_Disp()
        If Not Find_SP_Window_FLag Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            UC_find_windows_sp1.Visible = False
            ' Collapsed, the panel shrinks to pandj's height.
            Pan_find.Height = pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            UC_find_windows_sp1.Visible = True
            Pan_find.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
        End If
    End Sub
    '窗体装载函数
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default range comes from the shared report start and end dates.
        DTPrq1.Value = Mdl_公共子程序.Get_ReportFind_Start_Date
        DTPrq2.Value = Mdl_公共子程序.Get_ReportFind_End_Date
        '初始化仓库下拉列表
        Fill_Ck(Me.cmbck, YwDj_Type.Bs_zsd, True, True, True)
        '初始化筛选条件界面
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
    End Sub
    '点击打印按钮时将表打印出来
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim i As Integer
        Dim headtext_cols() As String
        ReDim headtext_cols(DGV.Columns.Count - 1)
        ' Span headers give columns 9 to 16 the generic captions 数量 and 金额, so for printing each
        ' is swapped to its column name, with the old caption saved by index; Math.Min keeps the
        ' loop inside grids with fewer columns.
        For i = 9 To Math.Min(16, DGV.Columns.Count - 1)
            headtext_cols(i) = DGV.Columns(i).HeaderText
            DGV.Columns(i).HeaderText = DGV.Columns(i).Name
        Next


        Dim myprn = New frmprndgv(Me.DGV, Get_Tab_Dgv_Name(), "商品库存汇总表", "起始时间:" & DTPrq1.Text & vbNewLine & "终止时间:" & DTPrq2.Text)
        ' The print form may have closed itself while being constructed, so it is only shown if
        ' still alive.
        If Not (myprn Is Nothing OrElse myprn.IsDisposed) Then
            myprn.ShowDialog()
            myprn.Dispose()
        End If

        ' Restores the saved captions after the modal print dialog closes.
        For i = 9 To Math.Min(16, DGV.Columns.Count - 1)
            DGV.Columns(i).HeaderText = headtext_cols(i)
        Next
    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub
    '显示图表
    Private Sub btnchart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchart.Click
        ' Passes the row count minus one, so the last row is left out of the chart.
        Chart_Disp(DGV, LBmain.Text, "商品名称", New String() {"上期结存数量", "上期结存金额", "本期入库数量", "本期入库金额", "本期出库数量", "本期出库金额", "本期结存数量", "本期结存金额"}, DGV.Rows.Count - 1, False)
    End Sub
    '统计函数
    Public Sub Find_sp()
        ' Passed to CLass_Dgv as T_Sumcol_Text; hjcols lists the columns summed into the totals
        ' row.
        Dim Sumcol_Text As String = "商品编号"
        '统计汇总数据表单元格取得和
        Dim hjcols() As String = {"上期结存数量", "上期结存金额", "本期入库数量", "本期入库金额", "本期出库数量", "本期出库金额", "本期结存数量", "本期结存金额"}
        Dim SQL_str_SP As String = ""
        Dim SQL_str As String
        Dim SQL_str_hz As String
        Dim SQL_str_jz As String
        Dim SQL_str_dt As String
        Dim DR As OleDb.OleDbDataReader = Nothing
        Dim Jzdate As Date
        Dim SQL_sp_ck As String
        Dim SQL_str_ck As String
        Dim i As Integer
        Me.Cursor = Cursors.WaitCursor
        Try
            ' An empty string means no product filter; each later step tests for empty before
            ' adding a where or and clause.
            If Find_SP_Window_FLag Then SQL_str_SP = UC_find_windows_sp1.Get_SQLstr("", cmbck.Text)
            ' Mode 0 builds the opening balance forward from closing snapshots; any other mode
            ' works backward from current stock.
            If LOA_Int_sqjc_comput_mode = 0 Then
                Jzdate = Get_Jz_Date(DTPrq1.Value)
                ' A snapshot exactly one second before the start (start at 00:00:00, snapshot at
                ' 23:59:59 the day before) already is the opening balance, so no movement rows are
                ' needed.
                If Jzdate = DTPrq1.Value.AddSeconds(-1) Then
                    ' With 所有仓库 each product's snapshot rows are summed across warehouses; a named
                    ' warehouse takes its own rows directly.
                    If cmbck.Text = "所有仓库" Then
                        SQL_str_jz = "select 商品编号,sum(结余数量) as 结余数量,sum(结余金额) as 结余金额 from 结帐表_商品 where 结帐日期=###" & Jzdate.ToString(OC_format_DateTime) & "### group by 商品编号"
                    Else
                        ' Single quotes in the warehouse name are doubled so the name stays one
                        ' SQL string literal.
                        SQL_str_jz = "select 商品编号,结余数量,结余金额 from 结帐表_商品 where 结帐日期=###" & Jzdate.ToString(OC_format_DateTime) & "### and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                    End If
                    '顺序很重要,结存表放到后面因为关键内容都在基本信息表中，放到后面就优先使用主表中的内容
                    SQL_str = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.产地,新商品信息.类别,新商品信息.其它属性2,新商品信息.单位,jzb.结余数量 as 上期结存数量,jzb.结余金额 as 上期结存金额  from 新商品信息 left join (" & SQL_str_jz & ") jzb on 新商品信息.商品编号=jzb.商品编号"
                    ' The filter is applied to the product table, so filtered-out products never
                    ' appear.
                    If SQL_str_SP <> "" Then SQL_str = SQL_str & " where (" & SQL_str_SP & ")"
                ElseIf Jzdate <> OC_Min_Date Then
                    If cmbck.Text = "所有仓库" Then
                        SQL_str_jz = "select 商品编号,sum(结余数量) as 结余数量,sum(结余金额) as 结余金额  "
                        SQL_str_jz = SQL_str_jz & " from 结帐表_商品 "
                        SQL_str_jz = SQL_str_jz & " where 结帐日期=###" & Jzdate.ToString(OC_format_DateTime) & "###  group by 商品编号"
                    Else
                        SQL_str_jz = "select 商品编号, 结余数量, 结余金额  "
                        SQL_str_jz = SQL_str_jz & " from 结帐表_商品 "
                        SQL_str_jz = SQL_str_jz & " where 结帐日期=###" & Jzdate.ToString(OC_format_DateTime) & "###  and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                    End If
                    SQL_str_dt = "select 商品编号,sum(数量) as 动态数量,sum(成本金额) as 动态成本金额  "
                    SQL_str_dt = SQL_str_dt & " from 库存动态表 "
                    ' Both bounds are strict: rows at the snapshot instant count as inside the
                    ' snapshot, and rows at the start instant belong to the period, whose inbound
                    ' and outbound queries use >= start.
                    SQL_str_dt = SQL_str_dt & " where 日期 > ###" & Jzdate.ToString(OC_format_DateTime) & "### and 日期< ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "###"
                    If cmbck.Text <> "所有仓库" Then SQL_str_dt = SQL_str_dt & " and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                    SQL_str_dt = SQL_str_dt & " group by 商品编号 "
                    ' Access uses iif(ISNULL(x),0,x) and other databases use ISNULL(x,0); both
                    ' turn a product with no joined row into 0.
                    If LOC_Str_DbType = "access" Then
                        SQL_str = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.产地,新商品信息.类别,新商品信息.其它属性2,新商品信息.单位,   iif(ISNULL(jzb.结余数量), 0 ,jzb.结余数量)   as 上期结存数量,  iif(ISNULL(jzb.结余金额), 0 ,jzb.结余金额)  as 上期结存金额 "
                    Else
                        SQL_str = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.产地,新商品信息.类别,新商品信息.其它属性2,新商品信息.单位,  ISNULL(jzb.结余数量,0)  as 上期结存数量,ISNULL(jzb.结余金额,0) as 上期结存金额 "
                    End If
                    SQL_str = SQL_str & " from 新商品信息 left join (" & SQL_str_jz & ") jzb on 新商品信息.商品编号=jzb.商品编号"
                    If SQL_str_SP <> "" Then SQL_str = SQL_str & " where (" & SQL_str_SP & ")"
                    ' Wraps the snapshot query as sp and adds the movement totals, e.g. a snapshot
                    ' of 100 units plus a net movement of −30 gives an opening of 70.
                    If LOC_Str_DbType = "access" Then
                        SQL_str = "select sp.商品编号, sp.条形码,sp.商品名称,sp.其它属性2,sp.规格型号,sp.产地,sp.类别,sp.单位,(sp.上期结存数量 +    iif(ISNULL(dtb.动态数量), 0 ,dtb.动态数量)  ) as 上期结存数量,(sp.上期结存金额+  iif(ISNULL(dtb.动态成本金额), 0 ,dtb.动态成本金额)  ) as 上期结存金额  from (" _
                                  & SQL_str & ") as sp left join (" & SQL_str_dt & ") dtb on sp.商品编号=dtb.商品编号"
                    Else
                        SQL_str = "select sp.商品编号, sp.条形码,sp.商品名称,sp.其它属性2,sp.规格型号,sp.产地,sp.类别,sp.单位,(sp.上期结存数量 +  ISNULL(dtb.动态数量,0) ) as 上期结存数量,(sp.上期结存金额+  ISNULL(dtb.动态成本金额,0) )    as 上期结存金额  from (" _
                                  & SQL_str & ") as sp left join (" & SQL_str_dt & ") dtb on sp.商品编号=dtb.商品编号"
                    End If
                Else '2016.3.28之前没有期初建立,没有期初累计数量，上期结存是原始数据，结存数量和成本是0，制单数量不是0.无期初建立期初手段是0
                    ' With no snapshot, every movement before the start is summed as the opening
                    ' balance.
                    SQL_str_dt = "select 商品编号,sum(数量) as 动态数量,sum(成本金额) as 动态成本金额  "
                    SQL_str_dt = SQL_str_dt & " from 库存动态表 "
                    SQL_str_dt = SQL_str_dt & " where  日期< ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "###"
                    If cmbck.Text <> "所有仓库" Then SQL_str_dt = SQL_str_dt & " and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                    SQL_str_dt = SQL_str_dt & " group by 商品编号 "
                    If LOC_Str_DbType = "access" Then
                        SQL_str = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.产地,新商品信息.类别,新商品信息.其它属性2,新商品信息.单位,  iif(ISNULL(dtb.动态数量), 0 ,dtb.动态数量)    as 上期结存数量,iif(ISNULL(dtb.动态成本金额), 0 ,dtb.动态成本金额) as 上期结存金额 "
                    Else
                        SQL_str = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.产地,新商品信息.类别,新商品信息.其它属性2,新商品信息.单位,ISNULL(dtb.动态数量,0) as 上期结存数量,ISNULL(dtb.动态成本金额,0) as 上期结存金额 "
                    End If
                    SQL_str = SQL_str & " from 新商品信息 left join (" & SQL_str_dt & ") dtb on 新商品信息.商品编号=dtb.商品编号"
                    If SQL_str_SP <> "" Then SQL_str = SQL_str & " where (" & SQL_str_SP & ")"
                End If
            Else

                '【筛选条件】应该用在聚合后，原来用在聚合前，这样是不准确的(数量0的话，几个条件下得出几条，去除数量0后｜发现不了是0，所以有那么多商品被统计)，因为去除0的数据时，统计商品信息表(没有制单数量的新商品信息)，不会筛选条件的影响。聚合后的筛选条件要注意仓库的条件的不同，
                '因为，数量聚合后为0是，查不出仓库相关的信息。为了查到仓库位置还得加上所有仓库的条件。2016.3.23
                SQL_str_dt = "select 商品编号,sum(数量) as 出入库数量,sum(成本金额) as 出入库成本金额  "
                SQL_str_dt = SQL_str_dt & " from 库存动态表 "
                ' Backward mode subtracts the net movement from the start onward from current
                ' stock; there is no upper bound, so movements after the end date are taken off
                ' too.
                SQL_str_dt = SQL_str_dt & " where  日期>= ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "###"
                ' The filter restricts movement rows through a subquery on product IDs before
                ' grouping.
                If SQL_str_SP <> "" Then SQL_str_dt = SQL_str_dt & " and  商品编号 in ( select 商品编号 from 新商品信息 where " & SQL_str_SP & " )"
                If cmbck.Text <> "所有仓库" Then SQL_str_dt = SQL_str_dt & " and 库存动态表.仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                SQL_str_dt = SQL_str_dt & " group by 商品编号 "
                ' For a named warehouse, current stock comes from wj仓库 for that warehouse,
                ' left-joined onto the products so items without stock there still appear.
                If cmbck.Text <> "所有仓库" Then
                    SQL_str_ck = "select 商品编号 , 数量 from    wj仓库  where 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                    SQL_sp_ck = "select 新商品信息.* , ck.数量 as 仓库库存 from  新商品信息   left join (" & SQL_str_ck & ") ck on 新商品信息.商品编号=ck.商品编号  "
                    If SQL_str_SP <> "" Then SQL_sp_ck = SQL_sp_ck & " where (" & SQL_str_SP & ")"
                    If LOC_Str_DbType = "access" Then
                        ' Example: stock 50, 成本单价 2, net movement since the start of +20 units
                        ' costing 40 gives an opening of 30 units and 100 − 40 = 60 in amount.
                        SQL_str = "select cp.商品编号, cp.条形码,cp.商品名称,cp.规格型号,cp.产地,cp.类别,cp.其它属性2,cp.单位,  ( cp.仓库库存-  iif(ISNULL(dtb.出入库数量), 0 ,dtb.出入库数量)    ) as 上期结存数量,  ( (cp.仓库库存 * cp.成本单价)-  iif(ISNULL(dtb.出入库成本金额), 0 ,dtb.出入库成本金额)    ) as 上期结存金额   from (" _
                                  & SQL_sp_ck & ") as cp  left join (" & SQL_str_dt & ") dtb on cp.商品编号=dtb.商品编号"
                    Else
                        SQL_str = "select cp.商品编号, cp.条形码,cp.商品名称,cp.规格型号,cp.产地,cp.类别,cp.其它属性2,cp.单位,  ( cp.仓库库存-   ISNULL(dtb.出入库数量, 0 )    ) as 上期结存数量,  ( (cp.仓库库存 * cp.成本单价)-   ISNULL(dtb.出入库成本金额, 0  )    ) as 上期结存金额   from (" _
                                  & SQL_sp_ck & ") as cp  left join (" & SQL_str_dt & ") dtb on cp.商品编号=dtb.商品编号"
                    End If
                Else
                    If LOC_Str_DbType = "access" Then
                        ' For all warehouses, current stock is 新商品信息.数量 itself.
                        SQL_str = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.产地,新商品信息.类别,新商品信息.其它属性2,新商品信息.单位,  ( 新商品信息.数量-  iif(ISNULL(dtb.出入库数量), 0 ,dtb.出入库数量)    ) as 上期结存数量,  ( (新商品信息.数量 * 新商品信息.成本单价)-  iif(ISNULL(dtb.出入库成本金额), 0 ,dtb.出入库成本金额)    ) as 上期结存金额   from 新商品信息 left join (" _
                                  & SQL_str_dt & ") dtb on 新商品信息.商品编号=dtb.商品编号"
                    Else
                        SQL_str = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.产地,新商品信息.类别,新商品信息.其它属性2,新商品信息.单位, 新商品信息.数量-  ISNULL(dtb.出入库数量,0)    as 上期结存数量,    (新商品信息.数量 * 新商品信息.成本单价)- ISNULL(dtb.出入库成本金额,0)   as 上期结存金额  from 新商品信息 left join (" _
                                  & SQL_str_dt & ") dtb on 新商品信息.商品编号=dtb.商品编号"
                    End If
                    If SQL_str_SP <> "" Then SQL_str = SQL_str & " where (" & SQL_str_SP & ")"
                End If

            End If
            '统计入库
            SQL_str_dt = "select 库存动态表.商品编号,sum(库存动态表.数量) as 本期入库数量,sum(库存动态表.成本金额) as 本期入库金额 "
            SQL_str_dt = SQL_str_dt & "  from 库存动态表 "
            ' The product table is joined only when a filter exists, since the filter refers to
            ' its columns.
            If SQL_str_SP <> "" Then SQL_str_dt = SQL_str_dt & " left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            ' The period includes both the start and end instants.
            SQL_str_dt = SQL_str_dt & " where 日期 >= ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and 日期 <= ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            ' Non-negative quantities count as inbound.
            SQL_str_dt = SQL_str_dt & " and 库存动态表.数量>=0"
            If SQL_str_SP <> "" Then SQL_str_dt = SQL_str_dt & " and  " & SQL_str_SP
            If cmbck.Text <> "所有仓库" Then SQL_str_dt = SQL_str_dt & " and 库存动态表.仓库='" & Replace(cmbck.Text, "'", "''") & "'"
            SQL_str_dt = SQL_str_dt & " group by 库存动态表.商品编号"
            ' The left join keeps every product from the opening-balance query, with null inbound
            ' figures where nothing came in.
            SQL_str_hz = "select sp.*, 本期入库数量,本期入库金额 from   (" & SQL_str & ") as sp left join  (" & SQL_str_dt & ") as dtb   on sp.商品编号=dtb.商品编号"
            '统计出库
            SQL_str_dt = "select 库存动态表.商品编号,sum(库存动态表.数量*-1) as 本期出库数量,sum(库存动态表.成本金额*-1) as 本期出库金额 "
            SQL_str_dt = SQL_str_dt & "  from 库存动态表 "
            If SQL_str_SP <> "" Then SQL_str_dt = SQL_str_dt & " left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            SQL_str_dt = SQL_str_dt & " where 日期 >= ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and 日期 <= ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            ' Negative quantities are outbound; the sums above multiply by −1 so they come out
            ' positive, e.g. rows of −3 and −2 give 本期出库数量 5.
            SQL_str_dt = SQL_str_dt & " and 库存动态表.数量<0"
            If SQL_str_SP <> "" Then SQL_str = SQL_str & " and  " & SQL_str_SP
            If cmbck.Text <> "所有仓库" Then SQL_str_dt = SQL_str_dt & " and 库存动态表.仓库='" & Replace(cmbck.Text, "'", "''") & "'"
            SQL_str_dt = SQL_str_dt & " group by 库存动态表.商品编号"
            ' 其它属性2 is shown as 供应商, and the opening amount gets the temporary name 上期结存金额2,
            ' replaced below by a Decimal column.
            SQL_str_hz = "select sp.商品编号, sp.条形码,sp.商品名称,sp.规格型号,sp.产地,sp.类别,sp.其它属性2 as 供应商,sp.单位,上期结存数量,上期结存金额 as 上期结存金额2,本期入库数量,本期入库金额,本期出库数量,本期出库金额  from (" _
                         & SQL_str_hz & ") as sp left join (" & SQL_str_dt & ") as dtb on sp.商品编号=dtb.商品编号"
            Call Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' DR is filled here and closed in Finally, even when loading fails.
            CNmain.RunSql(SQL_str_hz, DR)
            Dt = New DataTable
            Dt.Load(DR)
            Dt.Columns.Add("序号", GetType(Integer)).SetOrdinal(0)
            ' The new Decimal column goes in at 本期入库数量's position, right after 上期结存金额2; once that
            ' column is removed it sits next to 上期结存数量.
            Dt.Columns.Add("上期结存金额", GetType(Decimal)).SetOrdinal(Dt.Columns("本期入库数量").Ordinal)
            Dt.Columns.Add("本期结存数量", GetType(Decimal))
            Dt.Columns.Add("本期结存金额", GetType(Decimal))
            For i = 0 To Dt.Rows.Count - 1
                Dt.Rows(i).Item("上期结存金额") = Dt.Rows(i).Item("上期结存金额2")
                Dt.Rows(i).Item("序号") = i + 1
                ' Closing = opening + inbound − outbound, each read through
                ' OC_DbFiledVal_Ret_DecimalVal; e.g. 30 + 10 − 5 = 35.
                Dt.Rows(i).Item("本期结存数量") = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("上期结存数量")) + OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("本期入库数量")) - OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("本期出库数量"))
                Dt.Rows(i).Item("本期结存金额") = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("上期结存金额")) + OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("本期入库金额")) - OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("本期出库金额"))
                ' A zero quantity forces its amount to 0, so no leftover cost shows against empty
                ' stock.
                If OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("上期结存数量")) = 0 Then Dt.Rows(i).Item("上期结存金额") = 0
                If OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i).Item("本期结存数量")) = 0 Then Dt.Rows(i).Item("本期结存金额") = 0
            Next
            ' This leaves 序号 at 0, the product fields at 1 to 8, then the opening, inbound,
            ' outbound and closing quantity/amount pairs at 9 to 16, which the span headers below
            ' rely on.
            Dt.Columns.Remove("上期结存金额2")

            ' All settings are assigned before OC_DT_Add_SumRow and OC_Dt_To_Dgv are called.
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = hjcols '求和主要列
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            ' The last row, taken as the totals row just added, gets its closing amount recomputed
            ' from its own opening, inbound and outbound amounts with the same formula as each
            ' product row.
            Dt.Rows(Dt.Rows.Count - 1).Item("本期结存金额") = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(Dt.Rows.Count - 1).Item("上期结存金额")) + OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(Dt.Rows.Count - 1).Item("本期入库金额")) - OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(Dt.Rows.Count - 1).Item("本期出库金额"))
            CLass_Dgv.OC_Dt_To_Dgv()

            Call Check_Qx()
            ' A fixed 50-pixel header with resizing disabled leaves room for the span caption
            ' above each 数量/金额 pair.
            DGV.ColumnHeadersHeight = 50
            DGV.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            ' Clears earlier spans so that repeated queries do not stack them.
            DGV.ClearSpanInfo()
            ' Each pair is spanned only if the grid has enough columns; e.g. a grid whose last
            ' index is 11 gets the 上期结存 span but not 本期入库.
            If (DGV.Columns.Count - 1) >= 10 Then
                Me.DGV.AddSpanHeader(9, 2, "上期结存")
                DGV.Columns(9).HeaderText = "数量"
                DGV.Columns(10).HeaderText = "金额"
            End If
            If (DGV.Columns.Count - 1) >= 12 Then
                Me.DGV.AddSpanHeader(11, 2, "本期入库")
                DGV.Columns(11).HeaderText = "数量"
                DGV.Columns(12).HeaderText = "金额"
            End If
            If (DGV.Columns.Count - 1) >= 14 Then
                Me.DGV.AddSpanHeader(13, 2, "本期出库")
                DGV.Columns(13).HeaderText = "数量"
                DGV.Columns(14).HeaderText = "金额"
            End If
            If (DGV.Columns.Count - 1) >= 16 Then
                Me.DGV.AddSpanHeader(15, 2, "本期结存")
                DGV.Columns(15).HeaderText = "数量"
                DGV.Columns(16).HeaderText = "金额"
            End If
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader, cursor and progress prompt are restored whether or not the query failed.
            If Not IsNothing(DR) Then DR.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' The date of the latest closing snapshot (结帐表_商品) taken before Start, from which the
    ''' opening balance is built forward; OC_Min_Date when there is none.
    ''' </summary>
    Private Function Get_Jz_Date(ByVal Start As Date) As Date
        ' The ? parameter is bound to Start, so only snapshots strictly earlier count.
        Dim V As Object = CNmain.RunSql_Para_Scalar("select max(结帐日期) from 结帐表_商品 where 结帐日期<?", Start)
        ' Max over no rows yields DBNull.
        If V Is Nothing OrElse IsDBNull(V) Then Return OC_Min_Date
        Return CDate(V)
    End Function
    ''' <summary>
    ''' Passes the four amount and four quantity columns to Set_DGV_YgQx; it runs after each fill
    ''' and after grid settings change, so the rules are applied again.
    ''' </summary>
    Private Sub Check_Qx()
        Dim Qx_Money_col() As String = New String() {"上期结存金额", "本期入库金额", "本期出库金额", "本期结存金额"}
        Dim Qx_Data_col() As String = New String() {"上期结存数量", "本期入库数量", "本期出库数量", "本期结存数量"}
        Set_DGV_YgQx(DGV, Qx_Money_col, Qx_Data_col)
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        ' Opens the grid settings menu at the mouse position, keyed by Get_Tab_Dgv_Name.
        Dim myfrm = New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name(), Nothing, Nothing)
        myfrm.Left = MousePosition.X
        myfrm.Top = MousePosition.Y
        myfrm.ShowDialog()
        myfrm.Dispose()
        Call Check_Qx()
    End Sub
    Private Function Get_Tab_Dgv_Name() As String
        ' The "form.grid" key is shared by printing, the settings menu and CLass_Dgv.T_table_Name,
        ' so all three refer to the same grid entry.
        Return Me.Name & "." & DGV.Name
    End Function
    Private Sub btnlookmx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlookmx.Click
        Dim Selsp As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        Else
            ' The selected product's code is read before the detail form is created.
            Selsp = DGV.CurrentRow.Cells("商品编号").Value.ToString
        End If
        Dim myfrm As New frmreport_spkcmxb()
        If myfrm Is Nothing OrElse myfrm.IsDisposed Then
            Exit Sub
        Else
            ' The form is shown first, then given the same dates, warehouse and filter conditions;
            ' the flag is set after the filter is copied, so the Find_sp call at the end uses the
            ' copied filter exactly when this form's panel is open.
            myfrm.Show()
            myfrm.DTPrq1.Value = DTPrq1.Value
            myfrm.DTPrq2.Value = DTPrq2.Value
            myfrm.cmbck.Text = cmbck.Text
            Copy_UC_find_windows_sp(UC_find_windows_sp1, myfrm.UC_find_windows_sp1)
            myfrm.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag_SetAndRet
            myfrm.Find_sp()
        End If

    End Sub
    Private Sub DGV_DoubleClick(sender As Object, e As EventArgs) Handles DGV.DoubleClick
        ' A double-click acts like the detail button.
        btnlookmx_Click(Me.DGV, e)
    End Sub
    Private Sub btnlooksp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlooksp.Click
        look_Doc()
    End Sub
    '查看商品
    Private Sub look_Doc()
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim mObj = New Class_SP
        ' Opens the product view for the current row's 商品编号.
        mObj.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)
    End Sub
    '右键弹出菜单
    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        ' Only the right button opens the menu, at the mouse's screen position.
        If e.Button = MouseButtons.Right Then proc_dgv_mouse_right(sender, e, MousePosition, "")
    End Sub

End Class

' Builds a goods grid for one of three modes chosen at construction: bulk change, price-label
' printing or file export. An unknown mode leaves the designer's button layout in place. Dgv_init
' defines the columns as parallel arrays, turns them into the DataTable Dt, and hands both to
' Class_Dgv to bind to DGV. Within this class, new goods enter Dt through Add_row, which the
' picker and every importer reach through 批量增加行 with a quantity of 1. Label printing expands each
' row by its 标签打印个数 into DataGridView1 before passing it to Prn_Dj, and Option Compare Text makes
' every string = and Select Case here case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.Fastreport_Prn

Public Class frmDOC_Tool

    ' 工作状态 : 批量更改

#Region "变量定义"
    ''' <summary>
    ''' Parallel arrays indexed by column position: the entries at one index in name, type and
    ''' display flag describe one column. They are sized for 101 entries, and Dgv_init trims them to
    ''' the columns it defines.
    ''' </summary>
    Dim DGVCOL_name(100) As String    '表头
    Dim DGVCOL_Type(100) As Type   '字段类型
    Dim DGVCOL_DispFlag(100) As Boolean   '是否显示
    Dim DGVCOL_Sort(100) As String    '排序标记
    Dim Class_Dgv As New Class_SQLRD_DT_DGV  ' DataGridView相关方法封装类
    Dim SqlStr As New System.Text.StringBuilder  '查询语句

    ''' <summary>
    ''' Backing table for DGV. Dgv_init and ypdm_cf replace it, and Clear_DGV reassigns it from
    ''' DGV.DataSource, so it always ends up as the table the grid shows.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Sp As New Class_SP

    Dim Item_Type As String = "商品"
#End Region

#Region "窗体"
    ''' <summary>
    ''' The grid is built before the mode is applied, and the warehouse list is filled last. If
    ''' filling the list raises SelectedIndexChanged, the grid is still empty then, so no stock
    ''' lookups run.
    ''' </summary>
    Public Sub New(ByVal WorkType As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Dgv_init()

        ' Only 打印标价签 shows PanRep. That makes check_samp_sp reject duplicate goods in that mode
        ' alone. In every listed mode, chkrep starts unchecked.
        Select Case WorkType
            Case "批量更改"
                Me.BtnChg.Visible = True
                Me.BtnPrnSpbq.Visible = False
                Me.Text = "批量更改商品"
                Me.LBmain.Text = Me.Text
                Me.chkrep.Checked = False
                PanRep.Visible = False

            Case "打印标价签"
                Me.BtnChg.Visible = False
                Me.BtnPrnSpbq.Visible = True
                Me.Text = "打印商品标签"
                Me.LBmain.Text = Me.Text
                Me.chkrep.Checked = False
                PanRep.Visible = True
            Case "导出文件"
                Me.BtnChg.Visible = False
                Me.BtnPrnSpbq.Visible = False
                Me.Text = "导出文件"
                Me.LBmain.Text = Me.Text
                Me.chkrep.Checked = False
                PanRep.Visible = False
        End Select
        ' Fill_Ck receives the warehouse combo; Add_row and the stock refresh both read
        ' cmbck.Text.
        Fill_Ck(Me.cmbck, "", True, True, True)
    End Sub
    ''' <summary>
    ''' 显示列的列名
    ''' </summary>
    Public ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            ' Returns the array instance itself, so a caller that stores it sees any later element
            ' changes.
            Return DGVCOL_name
        End Get
    End Property
    ''' <summary>
    ''' 表格各列显示标志
    ''' </summary>
    Public ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get
    End Property


    ''' <summary>
    ''' Builds the column arrays, creates a typed DataTable from them, binds it through Class_Dgv,
    ''' then opens only 标签打印个数 for editing. Check_Qx and the back-colour setter run after binding,
    ''' because they work on the grid's columns.
    ''' </summary>
    Private Sub Dgv_init()
        Dim coll_num As Integer = 0

        ' coll_num is the index of the column being defined, advanced after each entry.
        DGVCOL_name(coll_num) = "序号" : DGVCOL_Type(coll_num) = GetType(Integer) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        DGVCOL_name(coll_num) = "商品编号" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "条形码" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "商品名称" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "规格型号" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "单位" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "标签打印个数" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "库存数" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "当前仓库库存" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "类别" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "货架号" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "产地" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "品牌" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "微商城分类" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "供应商" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "总库存数" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "库存下限" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        DGVCOL_name(coll_num) = "零售价" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "零售折扣" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "最低零售价" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "会员价" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "批发价1" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "批发价2" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "批发价3" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        DGVCOL_name(coll_num) = "促销价" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "进货价" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        DGVCOL_name(coll_num) = "最后进货价" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        DGVCOL_name(coll_num) = "成本单价" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = True : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        ' From here on, the flag columns, their rates, the dates, the description and the picture
        ' path start hidden.
        DGVCOL_name(coll_num) = "返点商品" : DGVCOL_Type(coll_num) = GetType(Boolean) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "返点率" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        DGVCOL_name(coll_num) = "代销商品" : DGVCOL_Type(coll_num) = GetType(Boolean) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "代销点数" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        DGVCOL_name(coll_num) = "积分商品" : DGVCOL_Type(coll_num) = GetType(Boolean) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "积分价" : DGVCOL_Type(coll_num) = GetType(Decimal) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1


        DGVCOL_name(coll_num) = "特价商品" : DGVCOL_Type(coll_num) = GetType(Boolean) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1


        DGVCOL_name(coll_num) = "生产日期" : DGVCOL_Type(coll_num) = GetType(Date) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "保质期" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "到期日期" : DGVCOL_Type(coll_num) = GetType(Date) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "建档时间" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "最后变更时间" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1
        DGVCOL_name(coll_num) = "最后进货时间" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        DGVCOL_name(coll_num) = "商品简介" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = "" : coll_num += 1

        ' There is no increment on the last entry, so coll_num stays at the last index (42),
        ' giving 43 columns.
        DGVCOL_name(coll_num) = "图片路径" : DGVCOL_Type(coll_num) = GetType(String) : DGVCOL_DispFlag(coll_num) = False : DGVCOL_Sort(coll_num) = ""

        ' ReDim Preserve to coll_num keeps indices 0 through 42. This trim must come before the
        ' properties are handed to Class_Dgv so that it receives 43-entry arrays.
        ReDim Preserve DGVCOL_name(coll_num)
        ReDim Preserve DGVCOL_Type(coll_num)
        ReDim Preserve DGVCOL_DispFlag(coll_num)

        Dt = New DataTable

        ' Column names and types come from the same index, so Dt's schema matches the arrays one
        ' to one.
        For k As Integer = 0 To DGVCOL_name.GetUpperBound(0)

            Dt.Columns.Add(DGVCOL_name(k), DGVCOL_Type(k))
        Next

        '装载
        With Class_Dgv
            ' These settings must all be in place before OC_Dt_To_Dgv, which reads them to bind Dt
            ' to DGV.
            .T_Add_NO = True
            .T_Dgv = DGV
            .T_Dt = Dt
            .T_RowHeadersVisible = True
            .T_SQLreader = Nothing
            .T_Sumcol_hjcols = New String() {}
            .T_Sumcol_Text = ""
            .T_table_Name = Me.Name & "." & DGV.Name

            .T_DGVCOL_name = Get_DGVCOL_Name
            .T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag


            .OC_Dt_To_Dgv()

            ' The grid itself is left editable so that the per-column ReadOnly flags below decide.
            ' Every column except 标签打印个数 is locked.
            DGV.ReadOnly = False
            For k As Integer = 0 To DGV.Columns.Count - 1

                Dim f_na As String = DGV.Columns(k).Name
                Select Case f_na
                    Case "标签打印个数"
                        DGV.Columns(k).ReadOnly = False
                    Case Else
                        DGV.Columns(k).ReadOnly = True
                End Select
            Next
        End With

        ' Check_Qx gets the purchase and cost price columns as one group and the two stock columns
        ' as another.
        Check_Qx()

        With New Class_Ywdj_Table
            .Dgv_Set_Allow_Edit_Col_BackColor(DGV)
        End With
    End Sub
    ''' <summary>
    ''' Checks only the 标签打印个数 column. Non-numeric text and values that round below 1 are refused,
    ''' and the edit stays open.
    ''' </summary>
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly = True Then Exit Sub

        Dim colname As String
        colname = DGV.Columns(e.ColumnIndex).Name.ToString

        If colname = "标签打印个数" Then
            Dim sl As Integer

            Try
                ' IsNumeric rejects empty and non-number text before CInt sees it.
                If IsNumeric(e.FormattedValue.ToString) = False Then
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub

                End If

                ' CInt rounds, so "0.6" becomes 1 and is accepted, while "0.4" becomes 0 and is
                ' refused. A value beyond the Integer range throws and ends in the Catch with the
                ' same message.
                sl = CInt(e.FormattedValue.ToString)
                If sl < 1 Then
                    MessageBox.Show("个数要求大于0!")
                    e.Cancel = True
                    Exit Sub
                End If
                ' Writes back the rounded whole number, so the cell holds an integer rather than
                ' the typed text.
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sl
            Catch ex As Exception
                e.Cancel = True
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Also called after the grid settings dialog closes, so it is applied again to the columns as
    ''' they stand then.
    ''' </summary>
    Private Sub Check_Qx()
        Dim YC_Col() As String = {"进货价", "最后进货价", "成本单价"}
        Dim YC_Col2() As String = {"库存数", "总库存数"}
        Set_DGV_YgQx(DGV, YC_Col, YC_Col2)
    End Sub
#End Region

#Region "增加商品"
    ''' <summary>
    ''' 增加一行商品 ; 增加成功返回 true ; 失败返回　false
    ''' 前提条件 ：
    ''' 未设置 碌码的商品 所以 库存的计数单位记录的是 商品的单位
    ''' 商品中 单位就是在 划分到 主键中的
    ''' </summary>
    ''' <param name="spbh"></param>
    ''' <param name="SL">商品数量</param>
    Public Function Add_row(ByVal spbh As String, ByVal SL As Long) As Boolean
        ' An empty code or a zero quantity is refused before any query. A negative quantity passes
        ' on to the row.
        If spbh = "" Then Return False
        If SL = 0 Then Return False

        Me.Cursor = Cursors.WaitCursor

        Dim Class_SP As New Class_SP
        Dim MySQLReader As OleDb.OleDbDataReader = Nothing
        Try

            ' The goods are looked up by exact code for the warehouse shown in cmbck. RunSql fills
            ' the reader passed by reference.
            CNmain.RunSql(filed_SP_Get_SQLSTR("", spbh, "=", cmbck.Text, ""), MySQLReader)
            ' An unknown code returns False without a message, so batch imports simply skip it.
            If MySQLReader.HasRows = False Then
                If IsNothing(MySQLReader) = False Then
                    MySQLReader.Close()
                End If
                Me.Cursor = Cursors.Default

                Return False
            End If

            ' A non-zero result means the code is already in the grid while duplicates are barred.
            ' The row is skipped silently, and Finally still closes the reader.
            Dim RET_FLAG As Integer = check_samp_sp(spbh)

            If RET_FLAG <> 0 Then

                Return False
            End If


            ' Only the first matching record is used.
            MySQLReader.Read()

            ' 给表格增加记录行
            Dim DR As DataRow

            DR = Dt.NewRow


            ' Dt.Rows.Count + 1 becomes the row's 序号; for example, with 3 rows present the new row
            ' gets 4.
            filed_SP_DR_ADD(DR, MySQLReader, Dt.Rows.Count + 1, Me.cmbck.Text)
            DR("标签打印个数") = SL
            ' 库存数 starts as the stock of the currently selected warehouse.
            ' cmbck_SelectedIndexChanged later overwrites only 库存数.
            DR("库存数") = DR("当前仓库库存")
            Dt.Rows.Add(DR)

            ' 表格数据源
            DGV.DataSource = Dt

            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Runs on every exit path, including the early returns above, so the cursor is reset
            ' and the reader closed in each case.
            Me.Cursor = Cursors.Default
            If IsNothing(MySQLReader) = False Then
                MySQLReader.Close()
            End If
        End Try
    End Function
#End Region

#Region "商品库存家长"
    ''' <summary>
    ''' Re-reads 库存数 for each row from the newly selected warehouse. 当前仓库库存 keeps the value it had
    ''' when the row was added.
    ''' </summary>
    Private Sub cmbck_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        '仓库改变 所有的商品 还没有确认加入 所以不计算商品的总库存
        If DGV.Rows.Count > 0 Then

            Dim Class_SP As New Class_SP

            For I As Integer = 0 To DGV.Rows.Count - 1
                DGV.Rows(I).Cells("库存数").Value = Class_SP.Get_SP_KCSL(DGV.Rows(I).Cells("商品编号").Value.ToString, Me.cmbck.Text)
            Next
        End If
    End Sub
#End Region

#Region "检查重复"
    ''' <summary>
    ''' 检查：表格中是否有重复的商品 ; 
    ''' 没有商品 返回 0  (或不检查重复)
    ''' 存在商品 返回4 
    ''' </summary>
    ''' <param name="SPBH"></param>
    Private Function check_samp_sp(ByVal spbh As String) As Integer
        ' Duplicates are checked only in label mode with chkrep unchecked, and the scan ignores
        ' case. In the other two modes, or with chkrep checked, the same code can be added again.
        If PanRep.Visible = True Then
            If chkrep.Checked = False Then
                For I As Integer = DGV.Rows.Count - 1 To 0 Step -1
                    If DGV.Rows(I).Cells("商品编号").Value.ToString.ToUpper = spbh.ToUpper Then
                        Return 4
                    End If
                Next
                Return 0
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function
#End Region

#Region "表格设置"
    ''' <summary>
    ''' 设置　表格
    ''' </summary>
    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        Dim frmct As frmDgvMenu

        ' The settings dialog opens at the mouse position and gets this form and DGV.
        frmct = New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        If frmct Is Nothing = True OrElse frmct.IsDisposed = True Then
            Exit Sub
        End If
        frmct.Left = Control.MousePosition.X
        frmct.Top = Control.MousePosition.Y
        frmct.ShowDialog()
        frmct.Dispose()

        Check_Qx()
    End Sub
#End Region

#Region "表格的重置"
    Private Sub btndel_Click(sender As System.Object, e As System.EventArgs) Handles btndel.Click
        If MsgBox("您确认要去除这些选中的商品吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' The open cell editor is closed first, and none opens while rows go: under Mono the row that
        ' moved up took the removed row's text, or an empty one.
        DGV.EndEdit()
        DGV.EditMode = DataGridViewEditMode.EditProgrammatically
        ' Rows are walked from the bottom, so deleting one does not shift the indices still to be
        ' visited.
        For I As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(I).Selected = True Then
                ' DataBoundItem is the DataRowView behind the grid row, so Delete removes the row
                ' from Dt itself.
                DGV.Rows(I).DataBoundItem.Delete()
            End If
        Next

        DGV.EditMode = DataGridViewEditMode.EditOnEnter
        ' Runs once after all deletions rather than once per row.
        Class_Dgv.OC_Dgv_XH_rewrite()
        MsgBox("操作完成！", MsgBoxStyle.Information)
    End Sub
    Private Sub btnsp_select_Click(sender As System.Object, e As System.EventArgs) Handles btnsp_select.Click
        Select_sp()
    End Sub
    Private Sub Select_sp()
        Dim frmFind As New frmDoc_Find

        If frmFind Is Nothing OrElse frmFind.IsDisposed = True Then
            Exit Sub
        End If
        frmFind.Set_Window_Work_State("多选")
        frmFind.WindowState = FormWindowState.Normal

        If frmFind.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the first selected code is checked. An empty first entry means nothing was
            ' picked, and the dialog is disposed on this path too.
            If frmFind.Select_SP_2(0) = "" Then frmFind.Dispose() : Return
            批量增加行(frmFind.Select_SP_2, Nothing)
        End If
        frmFind.Dispose()
    End Sub
    Private Sub Btncls_Click(sender As System.Object, e As System.EventArgs) Handles btncls.Click
        Clear_DGV()
    End Sub
    ''' <summary>
    ''' Empties whatever table the grid is bound to and rebinds it. The column schema stays, so
    ''' Add_row can keep appending.
    ''' </summary>
    Private Sub Clear_DGV()
        Dt = New DataTable
        Dt = DGV.DataSource
        Dt.Clear()
        DGV.DataSource = Dt
    End Sub
    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
#End Region

#Region "批量增加行"
    ''' <summary>
    ''' 批量增加
    ''' </summary>
    ''' <param name="Ret_spbh"></param>
    ''' <param name="Ret_SL"></param>
    Public Sub 批量增加行(ByVal Ret_spbh() As String, ByVal Ret_SL() As Long)
        ' 增加商品
        For iRow As Integer = 0 To Ret_spbh.GetUpperBound(0)
            ' With no quantity array, each code gets 1 label. Otherwise Ret_SL must have at least
            ' as many entries as Ret_spbh, matched by index.
            Dim sl As Long = 1
            If IsNothing(Ret_SL) = False Then
                sl = Ret_SL(iRow)
            End If
            ' The Boolean result is not checked, so unknown or duplicate codes are dropped without
            ' notice.
            Add_row(Ret_spbh(iRow), sl)
        Next
    End Sub

#Region "从文件中 读出 列表"

    Private Sub 从txt文件导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从txt文件导入ToolStripMenuItem.Click
        Read_txt_In("商品编号", "")
    End Sub
    Public Sub Read_txt_In(ByVal DjType As String, ByVal ReadFileName As String)

        ' A successful read leaves its codes in IN_spbh, which then feeds the batch add.
        If InData_From_Txtfile(DjType, ReadFileName) = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub

    Private Sub 从Excel文件导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从Excel文件导入ToolStripMenuItem.Click

        ' Reads goods codes from the 商品编号 column of the chosen Excel file into IN_spbh.
        If InData_From_Xlsfile("商品编号") = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' 从 进货单中  装载商品
    ''' </summary>
    Private Sub 从进货单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从进货单导入ToolStripMenuItem.Click

        ' Each document importer below follows this pattern with its own document type and adds
        ' every code in IN_spbh with quantity 1.
        If InData_From_Djbh(YwDj_Type.Jh_zsd) = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' 从 批发单中  装载商品
    ''' </summary>
    Private Sub 从批发单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从批发单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Pf_zsd) = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' 从盘点单中  装载商品
    ''' </summary>
    Private Sub 从盘点单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从盘点单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Pd_zsd) = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' 转仓单 中 导入
    ''' </summary>
    Private Sub 从转仓单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从转仓单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Zc_zsd) = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' 报损单 中 导入
    ''' </summary>
    Private Sub 从报损单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从报损单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Bs_zsd) = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' 报溢单 中 导入
    ''' </summary>
    Private Sub 从报溢单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从报溢单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.By_zsd) = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub
    Private Sub 从调拨单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从调拨单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Db_zsd) = True Then
            批量增加行(IN_spbh, Nothing)
        End If
    End Sub
#End Region

#End Region

#Region "发生任何操作前 检查　单据相关的表格"
    ''' <summary>
    ''' Guard for actions that need goods in the grid: it shows a message and returns False when
    ''' there are none.
    ''' </summary>
    Private Function Check_DGV() As Boolean
        If DGV.Rows Is Nothing Then
            MessageBox.Show("请先在表格中添加商品!")

            Return False
        ElseIf DGV.Rows.Count = 0 Then
            MessageBox.Show("请先在表格中添加商品!")

            Return False
        End If

        Return True
    End Function
#End Region

#Region "表格中增加商品"
    Private Sub btnsp_in_Click(sender As System.Object, e As System.EventArgs) Handles btnsp_in.Click
        ' The import menu opens at the mouse position; its items are the import handlers above.
        ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
    End Sub
#End Region

#Region "标志或更改商品"
    Private Sub BtnChg_Click(sender As System.Object, e As System.EventArgs) Handles BtnChg.Click

        If Check_DGV() = False Then Exit Sub

        Dim frm As FrmDoc_Tool_Chg
        ' The change dialog gets DGV itself, not a copy of its data.
        frm = New FrmDoc_Tool_Chg(DGV)

        If frm Is Nothing = True OrElse frm.IsDisposed = True Then
            Exit Sub
        End If
        frm.ShowDialog()
        frm.Dispose()

    End Sub
#End Region

    Private Sub BtnPrnSpbq_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrnSpbq.Click
        Creat_Prnspbq_DGV()
    End Sub
    ''' <summary>
    ''' Builds the print table: each grid row is repeated by its label count, and 序号 is renumbered
    ''' across all copies. For example, counts of 3 and 2 give 5 rows numbered 1 through 5.
    ''' </summary>
    Private Sub Creat_Prnspbq_DGV()
        Dim Dt_Prn_SP As New DataTable
        Dim Dt1 As New DataTable

        ' Takes the grid's contents into Dt1 before they are expanded.
        Prn_Fill_Dgv_To_DataTable(Dt1, DGV, True)

        ' Copy then Clear leaves Dt_Prn_SP with Dt1's columns and no rows.
        Dt_Prn_SP = Dt1.Copy
        Dt_Prn_SP.Rows.Clear()
        Dim xl As Long = 0
        For I As Integer = 0 To Dt1.Rows.Count - 1
            ' A count that is 0, negative or unreadable as a number is raised to one label below.
            Dim PrnNum As Integer = OC_DbFiledVal_Ret_IntegetVal(Dt1.Rows(I)("标签打印个数").ToString)
            If PrnNum <= 1 Then PrnNum = 1
            For k As Integer = 1 To PrnNum
                xl += 1

                Dim DR As DataRow
                Dim FN As String

                DR = Dt_Prn_SP.NewRow
                For S As Integer = 0 To Dt_Prn_SP.Columns.Count - 1
                    FN = Dt_Prn_SP.Columns(S).ColumnName
                    ' Values are copied by column name, so every column of Dt1 is carried into
                    ' each copy.
                    DR(FN) = Dt1.Rows(I)(FN)
                Next

                ' xl runs across all source rows, so the numbering does not restart for each
                ' product.
                DR("序号") = xl

                Dt_Prn_SP.Rows.Add(DR)
            Next
        Next

        ' When chkExchDW is ticked, rows whose unit is KG or 公斤 take the unit typed in txtnewdw,
        ' and eight price columns are halved. Other units are left unchanged.
        If chkExchDW.Checked = True Then
            For Each Ra As DataRow In Dt_Prn_SP.Rows
                Dim dw As String
                dw = Ra("单位").ToString.Trim.ToUpper

                If dw = "KG".ToUpper Or dw = "公斤" Then
                    Ra("单位") = txtnewdw.Text
                    ' For example, a 零售价 of 12 becomes 6, formatted with LOA_Str_dj_xsd. The 零售折扣,
                    ' 最低零售价 and 成本单价 columns are not halved.
                    Ra("零售价") = (OC_DbFiledVal_Ret_DecimalVal(Ra("零售价")) / 2).ToString(LOA_Str_dj_xsd)
                    Ra("批发价1") = (OC_DbFiledVal_Ret_DecimalVal(Ra("批发价1")) / 2).ToString(LOA_Str_dj_xsd)
                    Ra("批发价2") = (OC_DbFiledVal_Ret_DecimalVal(Ra("批发价2")) / 2).ToString(LOA_Str_dj_xsd)
                    Ra("批发价3") = (OC_DbFiledVal_Ret_DecimalVal(Ra("批发价3")) / 2).ToString(LOA_Str_dj_xsd)
                    Ra("会员价") = (OC_DbFiledVal_Ret_DecimalVal(Ra("会员价")) / 2).ToString(LOA_Str_dj_xsd)


                    Ra("进货价") = (OC_DbFiledVal_Ret_DecimalVal(Ra("进货价")) / 2).ToString(LOA_Str_dj_xsd)
                    Ra("促销价") = (OC_DbFiledVal_Ret_DecimalVal(Ra("促销价")) / 2).ToString(LOA_Str_dj_xsd)
                    Ra("最后进货价") = (OC_DbFiledVal_Ret_DecimalVal(Ra("最后进货价")) / 2).ToString(LOA_Str_dj_xsd)
                End If
            Next
        End If

        ' Printing reads from DataGridView1 bound to the expanded table; DGV is left as it was.
        Me.DataGridView1.DataSource = Dt_Prn_SP
        Prn_Dj(Me.DataGridView1, "商品标签", "", False, "")

    End Sub

    ''' <summary>
    ''' 批量修改 标签个数
    ''' </summary>
    Private Sub btnchgbq_prnnum_Click(sender As System.Object, e As System.EventArgs) Handles btnchgbq_prnnum.Click
        ' Yes applies the count to every row, No only to selected rows, and Cancel leaves
        ' everything unchanged.
        Dim Ans As Integer = MsgBox("您确认要修改商品的标签打印个数？" & vbCrLf & _
                  "Yes：所有商品" & vbCrLf & _
                  "No：选中的商品" & vbCrLf & _
                  "Cancel：取消", MsgBoxStyle.YesNoCancel)
        If Ans = MsgBoxResult.Cancel Then Return

        Dim SL As Integer = 0

        Dim Ret As String = InputBox("输入标签打印个数:", "标签数量", "1")

        If IsNumeric(Ret) = False Then
            MessageBox.Show("请录入数值！")
            Return
        End If
        ' CInt rounds, so "1.4" becomes 1 and "0.4" becomes 0, which the next check rejects.
        SL = CInt(Ret)

        If SL < 1 Then
            MessageBox.Show("标签数量不能小于1")
            Return
        End If

        ' The count is written to the grid cells, which are bound to Dt.
        For I As Integer = 0 To DGV.Rows.Count - 1

            If Ans = MsgBoxResult.Yes Then
                DGV.Rows(I).Cells("标签打印个数").Value = SL
            Else
                If DGV.Rows(I).Selected = True Then
                    DGV.Rows(I).Cells("标签打印个数").Value = SL
                End If

            End If

        Next


    End Sub

    ''' <summary>
    ''' Splits goods whose 条形码 holds several codes separated by spaces into one row per code; other
    ''' rows are copied as they are. For example, "111 222" yields two rows, with barcodes 111 and
    ''' 222 and the other values the same.
    ''' </summary>
    Private Sub ypdm_cf()


        Dim pdm_cf_spcount = 0
        Dt = DGV.DataSource

        Dim newDT As New DataTable
        newDT = Dt.Clone

        For Each Dr As DataRow In Dt.Rows
            Dim tpm As String
            tpm = Dr("条形码")
            ' Each single space separates two pieces, so two spaces in a row produce an empty
            ' barcode piece and an extra row.
            Dim sptm() As String = tpm.Split(" "c)


            ' More than one piece means the row is split, and the counter counts source rows, not
            ' the rows created.
            If sptm.GetUpperBound(0) > 0 Then
                pdm_cf_spcount += 1
                For K As Integer = 0 To sptm.GetUpperBound(0)
                    Dim dr1 = Dr
                    ' dr1 refers to the source row, so each piece is written into that row and its
                    ' values are then copied into newDT through ItemArray.
                    dr1("条形码") = sptm(K)
                    newDT.Rows.Add(dr1.ItemArray)
                Next
            Else
                newDT.Rows.Add(Dr.ItemArray)
            End If

        Next

        ' newDT becomes both the grid source and Dt, so later Add_row calls append to the split
        ' table.
        DGV.DataSource = newDT
        Dt = newDT
        ' Row numbers are rewritten only when something was split.
        If pdm_cf_spcount > 0 Then
            Class_Dgv.OC_Dgv_XH_rewrite()
            MessageBox.Show("已经有 " & pdm_cf_spcount.ToString & " 个一品多码商品被拆分")
        Else
            MessageBox.Show("没有一品多码商品需要拆分")
        End If

    End Sub


    Private Sub btnypdm_cf_Click(sender As Object, e As EventArgs) Handles btnypdm_cf.Click

        ypdm_cf()

    End Sub
End Class

' Fills the product form's side grids for one product number: stock per warehouse, per-store
' prices, customer and supplier prices, recent purchase and wholesale history, and serial numbers.
' Each loader rebuilds the shared Dt from one of three sources: a fixed row list overlaid with
' query results, an OleDbDataReader read directly, or, when the product number is empty, an empty
' table whose columns mirror the query aliases. The loader then hands Dt to a Class_SQLRD_DT_DGV
' helper bound to one grid. The store price grid is edited through cell validation and through a
' combo box that floats over the shelf-number cell and stays in sync through its events. Option
' Compare Text makes the string comparisons here, including the name matching, use text comparison
' rather than binary.
Option Compare Text
Imports System.Data.OleDb
Imports System.Text
Imports WindowsApplication1.MyProg
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the stock of product Spbh in every warehouse listed in SysVal_Ck_Info, one row each,
    ''' plus a total row. Warehouses with no stock record keep 0. For example, with three warehouses
    ''' and one matching record for the second, the rows show 0, that quantity and 0, and the total
    ''' equals that quantity. When Spbh is empty no query runs and every row shows 0.
    ''' </summary>
    Private Sub Load_Spxx_dgvkcsl(ByVal Spbh As String)
        Dt = New DataTable
        Dt.Columns.Add("序号", GetType(Integer))
        Dt.Columns.Add("仓库名称", GetType(String))
        Dt.Columns.Add("库存数量", GetType(Decimal))

        ' GetUpperBound(0) is -1 for an empty array, so no rows are added. Row index i equals the
        ' loop counter because the table starts empty.
        For i As Integer = 0 To SysVal_Ck_Info.GetUpperBound(0)
            Dt.Rows.Add()
            Dt.Rows(i)("序号") = i + 1
            Dt.Rows(i)("仓库名称") = SysVal_Ck_Info(i).CkName
            Dt.Rows(i)("库存数量") = 0
        Next

        If Spbh <> "" Then
            '查询数据
            Dim dr As OleDbDataReader = Nothing
            Try
                SqlStr = New StringBuilder
                SqlStr.Append("select [仓库] as [仓库名称],[数量] as [库存数量] from [wj仓库] " _
                              & " where [商品编号]='").Append(Spbh.Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, dr)
                '数据库中有数据
                If dr.HasRows Then
                    Do While dr.Read

                        ' Records with a null name or quantity are skipped, and the default 0
                        ' stays in place.
                        If Not (IsDBNull(dr.Item("库存数量"))) And Not (IsDBNull(dr.Item("仓库名称"))) Then

                            ' Matching is by name. A record whose warehouse is not in
                            ' SysVal_Ck_Info is dropped, and if two records name the same
                            ' warehouse, the one read later wins.
                            For t As Integer = 0 To Dt.Rows.Count - 1
                                '从数据库中取数据赋值Dt
                                If Dt.Rows(t).Item("仓库名称") = dr.Item("仓库名称") Then

                                    Dt.Rows(t).Item("库存数量") = CDec(dr.Item("库存数量"))

                                End If
                            Next
                        End If
                    Loop
                End If
            Catch ex As Exception
                ' Exit Sub skips the display steps below, so on failure the grid keeps what it
                ' showed before. The Finally block still closes the reader.
                MsgBox("装入库存数据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            Finally
                If Not (IsNothing(dr)) Then
                    dr.Close()
                End If
            End Try
        End If

        '显示数据
        Dim DCSbjg1 As New Class_SQLRD_DT_DGV
        DCSbjg1.T_SQLreader = Nothing
        DCSbjg1.T_Dt = Dt
        DCSbjg1.T_Dgv = DGVkcsl
        DCSbjg1.T_Add_NO = True
        DCSbjg1.T_RowHeadersVisible = False
        DCSbjg1.T_Sumcol_Text = "仓库名称"
        DCSbjg1.T_Sumcol_hjcols = New String() {"库存数量"}
        DCSbjg1.T_table_Name = ""

        ' OC_DT_Add_SumRow runs before OC_Dt_To_Dgv, and the editing branch below treats the
        ' grid's last row as that summary row.
        DCSbjg1.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
        DCSbjg1.OC_Dt_To_Dgv()
        '判断是否有序号列，关闭dgv第一列排序功能
        DCSbjg1.OC_Close_DGV_Sort(-1)

        '期初记账时可以修改库存数量
        If LOA_Int_qcjz_flag = 1 Then
            ' Only when the flag is 1 can the quantities be typed in. The number and name columns
            ' stay locked, so only per-warehouse quantities change. Any other flag value locks the
            ' whole grid.
            DGVkcsl.ReadOnly = False
            DGVkcsl.Columns("序号").ReadOnly = True
            DGVkcsl.Columns("仓库名称").ReadOnly = True
            '合计行只读
            DGVkcsl.Rows(DGVkcsl.Rows.Count - 1).ReadOnly = True
        Else
            DGVkcsl.ReadOnly = True
        End If

    End Sub

    ''' <summary>
    ''' Shows per-store price settings for product Spbh, one row per store name from
    ''' Read_info_RetTOarr, overlaid with matching records from 分店价格表. A store without a record
    ''' keeps the defaults: inactive, prices 0, discount 1 and an empty shelf number. Unlike the
    ''' stock grid, this grid has no summary row and is always editable.
    ''' </summary>
    Private Sub Load_Spxx_DGVStoreNamejg(ByVal Spbh As String)
        Dim StoreName() As String = Read_info_RetTOarr("门店名称")
        Dt = New DataTable
        Dt.Columns.Add("序号", GetType(Integer))
        Dt.Columns.Add("有效", GetType(Boolean))
        Dt.Columns.Add("门店名称", GetType(String))
        Dt.Columns.Add("零售价", GetType(Decimal))
        Dt.Columns.Add("零售折扣", GetType(Decimal))
        Dt.Columns.Add("会员价", GetType(Decimal))
        Dt.Columns.Add("货架号", GetType(String))


        For i As Integer = 0 To StoreName.GetUpperBound(0)
            Dt.Rows.Add()
            Dt.Rows(i)("序号") = i + 1
            Dt.Rows(i)("有效") = False
            Dt.Rows(i)("门店名称") = StoreName(i)
            Dt.Rows(i)("零售价") = 0
            ' A discount of 1 is the default for stores without a record, and it is the top of the
            ' 0 to 1 range that DGVStoreNamejg_CellValidating enforces.
            Dt.Rows(i)("零售折扣") = 1
            Dt.Rows(i)("会员价") = 0
            Dt.Rows(i)("货架号") = ""
        Next

        If Spbh <> "" Then
            '查询数据
            Dim dr As OleDbDataReader = Nothing
            Try
                SqlStr = New StringBuilder
                SqlStr.Append("select [有效],[门店名称] ,[零售价] , [零售折扣],会员价,货架号 " _
                              & " from [分店价格表]  where [商品编号]='").Append(Spbh.Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, dr)
                '数据库中有数据
                If dr.HasRows Then

                    Do While dr.Read
                        ' Only the store name must be non-null to match. The other fields pass
                        ' through the OC_DbFiledVal_Ret_* converters.
                        If Not (IsDBNull(dr.Item("门店名称"))) Then
                            For t As Integer = 0 To Dt.Rows.Count - 1

                                '从数据库中取数据赋值Dt
                                If Dt.Rows(t).Item("门店名称") = dr.Item("门店名称") Then

                                    Dt.Rows(t).Item("有效") = OC_DbFiledVal_Ret_BooleanVal(dr.Item("有效"))
                                    Dt.Rows(t).Item("零售价") = OC_DbFiledVal_Ret_DecimalVal(dr.Item("零售价"))
                                    Dt.Rows(t).Item("零售折扣") = OC_DbFiledVal_Ret_DecimalVal(dr.Item("零售折扣"))
                                    Dt.Rows(t).Item("会员价") = OC_DbFiledVal_Ret_DecimalVal(dr.Item("会员价"))
                                    Dt.Rows(t).Item("货架号") = OC_DbFiledVal_Ret_StrVal(dr.Item("货架号"))
                                End If
                            Next
                        End If
                    Loop

                End If
            Catch ex As Exception
                MsgBox("装入分店价格表失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            Finally
                If Not (IsNothing(dr)) Then
                    dr.Close()
                End If
            End Try
        End If

        '显示数据
        Dim DCSbjg1 As New Class_SQLRD_DT_DGV
        DCSbjg1.T_SQLreader = Nothing
        DCSbjg1.T_Dt = Dt
        DCSbjg1.T_Dgv = DGVStoreNamejg
        DCSbjg1.T_Add_NO = True
        DCSbjg1.T_RowHeadersVisible = False
        DCSbjg1.T_Sumcol_Text = ""
        DCSbjg1.T_Sumcol_hjcols = New String() {}
        DCSbjg1.T_table_Name = ""

        DCSbjg1.OC_Dt_To_Dgv()
        '关闭dgv第一列排序功能
        DCSbjg1.OC_Close_DGV_Sort(-1)

        ' Only 序号 and 门店名称 are locked. The active flag, prices, discount and 货架号 stay editable;
        ' values are checked in DGVStoreNamejg_CellValidating, and shelf numbers are typed through
        ' cmbStoreName_hjh.
        DGVStoreNamejg.ReadOnly = False
        DGVStoreNamejg.Columns("序号").ReadOnly = True
        DGVStoreNamejg.Columns("门店名称").ReadOnly = True
    End Sub
    ''' <summary>
    ''' 验证DGV中零售价和零售折扣的长度
    ''' </summary>
    Private Sub DGVStoreNamejg_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVStoreNamejg.CellValidating
        ' Setting e.Cancel keeps focus in the cell until the value is fixed. Columns other than
        ' the three named below pass unchecked.
        Dim ColumnName As String = DGVStoreNamejg.Columns(e.ColumnIndex).Name.ToString

        Select Case ColumnName
            Case "零售价", "会员价"
                Try
                    ' Length is checked on the raw text before conversion, so 12345678.901 (12
                    ' characters) is refused even though it is a valid number.
                    If e.FormattedValue.ToString.Length > 10 Then
                        MessageBox.Show("录入的值过大，请检查！")
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' The implicit String to Decimal conversion throws for text that is not a
                    ' number, including an empty cell, and control lands in the Catch. Otherwise
                    ' the parsed value is written back to the cell.
                    Dim s As Decimal = e.FormattedValue.ToString
                    DGVStoreNamejg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = s
                Catch ex As Exception
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    e.Cancel = True
                End Try
            Case "零售折扣"
                Try

                    Dim s As Decimal = e.FormattedValue.ToString
                    ' The range is inclusive: 0, 0.85 and 1 pass, while 1.2 or -0.1 are refused.
                    If s < 0 Or s > 1 Then
                        MsgBox("折扣值范围要求:0 - 1", MsgBoxStyle.Information)
                        e.Cancel = True
                        Exit Sub
                    End If
                    DGVStoreNamejg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = s
                Catch ex As Exception
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    e.Cancel = True
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' 滚动条滚动时隐藏控件
    ''' </summary>
    Private Sub DGVStoreNamejg_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGVStoreNamejg.Scroll
        ' The combo's position was taken from the cell rectangle when the cell became current, so
        ' after a scroll it would sit over the wrong place. Hiding it avoids that.
        cmbStoreName_hjh.Visible = False
    End Sub

    ''' <summary>
    ''' 修改列宽时隐藏控件
    ''' </summary>
    Private Sub DGVStoreNamejg_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGVStoreNamejg.ColumnWidthChanged
        ' A column resize changes the shelf-number cell's bounds, so the combo is hidden rather
        ' than left at its old size and place.
        cmbStoreName_hjh.Visible = False
    End Sub

    Private Sub DGVStoreNamejg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVStoreNamejg.CurrentCellChanged
        Try
            ' Floats cmbStoreName_hjh over the current cell when that cell is in 货架号, and hides it
            ' for any other column. If CurrentCell or its Value is Nothing, the exception is
            ' swallowed and the combo keeps its previous state.
            If DGVStoreNamejg.Columns(DGVStoreNamejg.CurrentCell.ColumnIndex).Name = "货架号" Then
                Dim rect As Rectangle
                ' With cutOverflow True the rectangle covers only the visible part of the cell, so
                ' a partly scrolled-out cell gets a smaller combo.
                rect = DGVStoreNamejg.GetCellDisplayRectangle(DGVStoreNamejg.CurrentCell.ColumnIndex, DGVStoreNamejg.CurrentCell.RowIndex, True)
                Dim s As String = DGVStoreNamejg.CurrentCell.Value.ToString
                ' Setting Text fires cmbStoreName_hjh_TextChanged, which writes the same text back
                ' into this cell, since it is already the current cell.
                cmbStoreName_hjh.Text = DGVStoreNamejg.CurrentCell.Value.ToString
                cmbStoreName_hjh.Location = New Point(rect.Left, rect.Top)
                cmbStoreName_hjh.Width = rect.Width
                cmbStoreName_hjh.Height = rect.Height
                cmbStoreName_hjh.Visible = True
                cmbStoreName_hjh.Focus()
            Else
                cmbStoreName_hjh.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbStoreName_hjh_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStoreName_hjh.TextChanged
        ' Every text change is written straight into the current cell, when there is one, so the
        ' shelf number in the grid always matches what the combo shows.
        If Not (IsNothing(DGVStoreNamejg.CurrentCell)) Then
            DGVStoreNamejg.CurrentCell.Value = cmbStoreName_hjh.Text
        End If
    End Sub

    ''' <summary>
    ''' Shows the prices at which this product went to each customer, taken from wj批发单价 and ordered
    ''' by customer number, with customer details from 客户信息. With an empty Spbh an empty table with
    ''' the same column names is bound, so the grid columns match in both cases.
    ''' </summary>
    Private Sub Load_Spxx_dgvkhjg(ByVal Spbh As String)
        '客户价格
        Dim dr As OleDbDataReader = Nothing
        Try
            If Spbh <> "" Then
                SqlStr = New StringBuilder
                ' Because of the left join, a price row whose customer number has no 客户信息 record
                ' still appears. Its 客户编号 and 客户名称 come out null because both are taken from kh.
                SqlStr.Append("select [kh].[客户编号],[kh].[客户] as [客户名称],[jg].[单价]," _
                & "[jg].[数量] as [客户购买数],[日期] as [最后发生日期]" _
                & " from [wj批发单价] as [jg] left join [客户信息] as [kh]" _
                & " on [jg].[客户编号]=[kh].[客户编号]" _
                & " where [jg].[商品编号]='").Append(Spbh.Replace("'", "''")).Append("' " _
                & " order by [jg].[客户编号] ")
                CNmain.RunSql(SqlStr.ToString, dr)
                Dim DCSbjg1 As New Class_SQLRD_DT_DGV
                DCSbjg1.T_SQLreader = dr
                Dt = New DataTable
                DCSbjg1.T_Dt = Dt
                DCSbjg1.T_Dgv = DGVkhjg
                DCSbjg1.T_Add_NO = True
                DCSbjg1.T_RowHeadersVisible = False
                DCSbjg1.T_Sumcol_Text = ""
                DCSbjg1.T_Sumcol_hjcols = New String() {}
                DCSbjg1.T_table_Name = ""
                ' The helper reads from dr, which must still be open here. The Finally block
                ' closes it only after this call returns.
                DCSbjg1.OC_Sqlrd_To_Dgv()
            Else '当编辑为空时
                Dt = New DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("客户编号", GetType(String))
                Dt.Columns.Add("客户名称", GetType(String))
                Dt.Columns.Add("单价", GetType(Decimal))
                Dt.Columns.Add("客户购买数", GetType(Decimal))
                Dt.Columns.Add("最后发生日期", GetType(String))
                Dim DCSbjg2 As New Class_SQLRD_DT_DGV
                DCSbjg2.T_SQLreader = Nothing
                DCSbjg2.T_Dt = Dt
                DCSbjg2.T_Dgv = DGVkhjg
                DCSbjg2.T_Add_NO = True
                DCSbjg2.T_RowHeadersVisible = False
                DCSbjg2.T_Sumcol_Text = ""
                DCSbjg2.T_Sumcol_hjcols = New String() {}
                DCSbjg2.T_table_Name = ""
                DCSbjg2.OC_Dt_To_Dgv()
            End If
        Catch ex As Exception
            MsgBox("装入客户价格失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' dr stays Nothing when Spbh is empty, so this check skips Close in that case.
            ' Otherwise the reader is closed on both success and failure.
            If Not (IsNothing(dr)) Then
                dr.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Shows the 20 most recent movements of the product in 库存动态表 whose 业务 equals YwDj_Type.Jh_zsd,
    ''' newest first, with the counterpart shown as 供应商. With an empty Spbh an empty table with
    ''' matching columns is bound.
    ''' </summary>
    Private Sub Load_Spxx_dgvhistory_jh(ByVal Spbh As String)
        '进货历史记录
        Dim dr As OleDbDataReader = Nothing
        Try
            If Spbh <> "" Then
                SqlStr = New StringBuilder
                ' top 20 together with order by 日期 desc picks the latest twenty. The
                ' YwDj_Type.Jh_zsd value is compared as quoted text.
                SqlStr.Append("select top 20 [日期],单价,数量,单据编号,单位名称 as 供应商 from [库存动态表] " _
                & "where  [商品编号]='" & Spbh.Replace("'", "''") & "' and 业务='" & YwDj_Type.Jh_zsd & "' order by [日期] desc ")
                CNmain.RunSql(SqlStr.ToString, dr)
                Dim DCSbjg1 As New Class_SQLRD_DT_DGV
                DCSbjg1.T_SQLreader = dr
                Dt = New DataTable
                DCSbjg1.T_Dt = Dt
                DCSbjg1.T_Dgv = dgvhistory_jh
                DCSbjg1.T_Add_NO = True
                DCSbjg1.T_RowHeadersVisible = False
                DCSbjg1.T_Sumcol_Text = ""
                DCSbjg1.T_Sumcol_hjcols = New String() {}
                DCSbjg1.T_table_Name = ""
                DCSbjg1.OC_Sqlrd_To_Dgv()
            Else '当编辑为空时
                Dt = New DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("日期", GetType(Date))
                Dt.Columns.Add("单价", GetType(Decimal))
                Dt.Columns.Add("数量", GetType(Decimal))
                Dt.Columns.Add("单据编号", GetType(String))
                Dt.Columns.Add("供应商", GetType(String))
                Dim DCSbjg2 As New Class_SQLRD_DT_DGV
                DCSbjg2.T_SQLreader = Nothing
                DCSbjg2.T_Dt = Dt
                DCSbjg2.T_Dgv = dgvhistory_jh
                DCSbjg2.T_Add_NO = True
                DCSbjg2.T_RowHeadersVisible = False
                DCSbjg2.T_Sumcol_Text = ""
                DCSbjg2.T_Sumcol_hjcols = New String() {}
                DCSbjg2.T_table_Name = ""
                DCSbjg2.OC_Dt_To_Dgv()
            End If
            ' Check_Qx runs after either branch has rebound the grid. It sits inside the Try, so
            ' an exception from it is reported with the load-failure message.
            Check_Qx()
        Catch ex As Exception
            MsgBox("装入进货历史记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not (IsNothing(dr)) Then
                dr.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Works like Load_Spxx_dgvhistory_jh, but for movements whose 业务 equals YwDj_Type.Pf_zsd, with
    ''' the counterpart shown as 客户.
    ''' </summary>
    Private Sub Load_Spxx_dgvhistory_pf(ByVal Spbh As String)
        Dim dr As OleDbDataReader = Nothing
        Try
            If Spbh <> "" Then
                SqlStr = New StringBuilder
                ' 数量 * -1 flips the sign of the stored quantity, so a movement stored as -5 is
                ' shown as 5.
                SqlStr.Append("select top 20 [日期],单价,数量 * -1 as 数量,单据编号,单位名称 as 客户 from [库存动态表] " _
                & "where  [商品编号]='" & Spbh.Replace("'", "''") & "' and 业务='" & YwDj_Type.Pf_zsd & "' order by [日期] desc ")
                CNmain.RunSql(SqlStr.ToString, dr)
                Dim DCSbjg1 As New Class_SQLRD_DT_DGV
                DCSbjg1.T_SQLreader = dr
                Dt = New DataTable
                DCSbjg1.T_Dt = Dt
                DCSbjg1.T_Dgv = dgvhistory_pf
                DCSbjg1.T_Add_NO = True
                DCSbjg1.T_RowHeadersVisible = False
                DCSbjg1.T_Sumcol_Text = ""
                DCSbjg1.T_Sumcol_hjcols = New String() {}
                DCSbjg1.T_table_Name = ""
                DCSbjg1.OC_Sqlrd_To_Dgv()
            Else '当编辑为空时
                Dt = New DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("日期", GetType(Date))
                Dt.Columns.Add("单价", GetType(Decimal))
                Dt.Columns.Add("数量", GetType(Decimal))
                Dt.Columns.Add("单据编号", GetType(String))
                Dt.Columns.Add("客户", GetType(String))
                Dim DCSbjg2 As New Class_SQLRD_DT_DGV
                DCSbjg2.T_SQLreader = Nothing
                DCSbjg2.T_Dt = Dt
                DCSbjg2.T_Dgv = dgvhistory_pf
                DCSbjg2.T_Add_NO = True
                DCSbjg2.T_RowHeadersVisible = False
                DCSbjg2.T_Sumcol_Text = ""
                DCSbjg2.T_Sumcol_hjcols = New String() {}
                DCSbjg2.T_table_Name = ""
                DCSbjg2.OC_Dt_To_Dgv()
            End If
        Catch ex As Exception
            MsgBox("装入进货历史记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not (IsNothing(dr)) Then
                dr.Close()
            End If
        End Try


    End Sub



    ''' <summary>
    ''' The supplier counterpart of Load_Spxx_dgvkhjg: prices per supplier come from wj进货单价, ordered
    ''' by supplier number, with details from 供应商信息. An empty table of the same shape is bound when
    ''' Spbh is empty. A price row without a matching 供应商信息 record shows a null supplier number and
    ''' name.
    ''' </summary>
    Private Sub Load_Spxx_dgvgysjg(ByVal Spbh As String)
        '供应商价格
        Dim dr As OleDbDataReader = Nothing
        Try
            If Spbh <> "" Then
                SqlStr = New StringBuilder
                SqlStr.Append("select [gys].[供应商编号],[gys].[供应商],[jg].[单价]," _
                                  & "[jg].[数量] as [供应商采购数],[日期] as [最后发生日期]" _
                                  & " from [wj进货单价] as [jg] left join [供应商信息] as [gys]" _
                                  & " on [jg].[供应商编号]=[gys].[供应商编号]" _
                                  & " where [jg].[商品编号]='").Append(Spbh.Replace("'", "''")).Append("' " _
                                  & " order by [jg].[供应商编号] ")
                '装入供应商价格
                CNmain.RunSql(SqlStr.ToString, dr)
                Dim DCSbjg1 As New Class_SQLRD_DT_DGV
                DCSbjg1.T_SQLreader = dr
                Dt = New DataTable
                DCSbjg1.T_Dt = Dt
                DCSbjg1.T_Dgv = DGVgysjg
                DCSbjg1.T_Add_NO = True
                DCSbjg1.T_RowHeadersVisible = False
                DCSbjg1.T_Sumcol_Text = ""
                DCSbjg1.T_Sumcol_hjcols = New String() {}
                DCSbjg1.T_table_Name = ""
                DCSbjg1.OC_Sqlrd_To_Dgv()
            Else '当编辑为空时
                Dt = New DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("供应商编号", GetType(String))
                Dt.Columns.Add("供应商", GetType(String))
                Dt.Columns.Add("单价", GetType(Decimal))
                Dt.Columns.Add("供应商采购数", GetType(Decimal))
                Dt.Columns.Add("最后发生日期", GetType(String))
                Dim DCSbjg2 As New Class_SQLRD_DT_DGV
                DCSbjg2.T_SQLreader = Nothing
                DCSbjg2.T_Dt = Dt
                DCSbjg2.T_Dgv = DGVgysjg
                DCSbjg2.T_Add_NO = True
                DCSbjg2.T_RowHeadersVisible = False
                DCSbjg2.T_Sumcol_Text = ""
                DCSbjg2.T_Sumcol_hjcols = New String() {}
                DCSbjg2.T_table_Name = ""
                DCSbjg2.OC_Dt_To_Dgv()
            End If
            '权限控制    
            Check_Qx()
        Catch ex As Exception
            MsgBox("装入供应商价格失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not (IsNothing(dr)) Then
                dr.Close()
            End If
        End Try


    End Sub


    ''' <summary>
    ''' Lists the serial numbers recorded for the product in [序列号], ordered by id, with their
    ''' purchase and sale details. The empty-Spbh table declares every column as String, the date
    ''' columns included.
    ''' </summary>
    Private Sub Load_Spxx_XLH(ByVal Spbh As String)
        '序列号
        Dim dr As OleDbDataReader = Nothing
        Try
            If Spbh <> "" Then
                SqlStr = New StringBuilder
                SqlStr.Append("select 序列号,进货日期,进货单号,供应商,销售日期,销售单号,客户,销售类型" _
                                  & " from [序列号] " _
                                  & " where [商品编号]='" & Spbh.Replace("'", "''") & "' " _
                                  & " order by [id] ")
                '运行查询语句
                CNmain.RunSql(SqlStr.ToString, dr)
                Dim DCSbjg1 As New Class_SQLRD_DT_DGV
                DCSbjg1.T_SQLreader = dr
                Dt = New DataTable
                DCSbjg1.T_Dt = Dt
                DCSbjg1.T_Dgv = DGVXLH
                DCSbjg1.T_Add_NO = True
                DCSbjg1.T_RowHeadersVisible = False
                DCSbjg1.T_Sumcol_Text = ""
                DCSbjg1.T_Sumcol_hjcols = New String() {}
                DCSbjg1.T_table_Name = ""
                DCSbjg1.OC_Sqlrd_To_Dgv()
            Else '当编辑为空时
                Dt = New DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("序列号", GetType(String))
                Dt.Columns.Add("进货日期", GetType(String))
                Dt.Columns.Add("进货单号", GetType(String))
                Dt.Columns.Add("供应商", GetType(String))
                Dt.Columns.Add("销售日期", GetType(String))
                Dt.Columns.Add("销售单号", GetType(String))
                Dt.Columns.Add("客户", GetType(String))
                Dt.Columns.Add("销售类型", GetType(String))
                Dim DCSbjg2 As New Class_SQLRD_DT_DGV
                DCSbjg2.T_SQLreader = Nothing
                DCSbjg2.T_Dt = Dt
                DCSbjg2.T_Dgv = DGVXLH
                DCSbjg2.T_Add_NO = True
                DCSbjg2.T_RowHeadersVisible = False
                DCSbjg2.T_Sumcol_Text = ""
                DCSbjg2.T_Sumcol_hjcols = New String() {}
                DCSbjg2.T_table_Name = ""
                DCSbjg2.OC_Dt_To_Dgv()
            End If
        Catch ex As Exception
            MsgBox("装入序列号失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not (IsNothing(dr)) Then
                dr.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Checks the 折扣 column through Check_TextBox_To_ZK and copies 单价 text through unchecked. Other
    ''' columns are not handled.
    ''' </summary>
    Private Sub DGVhylbzk_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVhylbzk.CellValidating
        Dim ColumnName As String = DGVhylbzk.Columns(e.ColumnIndex).Name.ToString
        Select Case ColumnName
            Case "折扣"
                ' Check_TextBox_To_ZK works on a TextBox, so the edited text is wrapped in a
                ' temporary one. A False result cancels the edit and keeps focus in the cell.
                Dim tx As New TextBox
                tx.Text = e.FormattedValue.ToString
                If Check_TextBox_To_ZK(tx) = False Then
                    e.Cancel = True
                    Exit Sub
                End If
                ' While CellValidating runs, the cell being validated is still the current cell,
                ' so the checked text lands in the edited cell.
                DGVhylbzk.CurrentCell.Value = tx.Text
            Case "单价"

                Dim tx As New TextBox
                tx.Text = e.FormattedValue.ToString
                ' No number or range check is made for 单价. The text goes into the cell as typed.
                DGVhylbzk.CurrentCell.Value = tx.Text
        End Select

    End Sub

End Class

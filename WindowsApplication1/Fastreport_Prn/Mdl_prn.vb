Option Compare Text
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Namespace Fastreport_Prn
    ''' <summary>
    ''' 打印数据准备：报表模板绑定的数据表（公司信息、客户信息/供应商信息、单据汇总、明细记录）由这里填写，
    ''' 以及零售单打印机名称的检查与标签打印。
    ''' </summary>
    Module Mdl_prn

#Region "单行数据表"
        ''' <summary>
        ''' 在单行数据表 Dt 中写一个字段：没有该列时加一个文字列，没有行时加一行，值写入第一行。
        ''' </summary>
        Public Sub Dt_Add_ColAndVal_Str(ByVal Dt As DataTable, ByVal ColName As String, ByVal ColVal As String)
            ' A missing column is added as String. A column that already exists keeps its own
            ' type.
            If Dt.Columns.Contains(ColName) = False Then Dt.Columns.Add(ColName, GetType(String))
            ' Only row 0 is written, and it is created on first use, so the table stays
            ' single-row.
            If Dt.Rows.Count = 0 Then Dt.Rows.Add(Dt.NewRow)
            Dt.Rows(0)(ColName) = IIf(ColVal Is Nothing, "", ColVal)
        End Sub

        ''' <summary>公司信息（系统设置中的公司名称、地址、联系人、电话…）写入 Dt 的第一行。</summary>
        Public Sub Prn_Fill_Gsxx(ByVal Dt As DataTable)
            ' Each call only adds or overwrites columns, so the same table can also hold the party
            ' fields written by Fill_Record.
            Dt_Add_ColAndVal_Str(Dt, "公司名称", LOC_Str_gsmc)
            Dt_Add_ColAndVal_Str(Dt, "公司地址", LOC_Str_gsdz)
            Dt_Add_ColAndVal_Str(Dt, "联系人", LOC_Str_gslxr)
            Dt_Add_ColAndVal_Str(Dt, "电话", LOC_Str_gsdh)
            Dt_Add_ColAndVal_Str(Dt, "传真", LOC_Str_gscz)
            Dt_Add_ColAndVal_Str(Dt, "手机", LOC_Str_gssj)
            Dt_Add_ColAndVal_Str(Dt, "email", LOC_Str_gse_mail)
            Dt_Add_ColAndVal_Str(Dt, "http", LOC_Str_gshttp)
            Dt_Add_ColAndVal_Str(Dt, "帐号", LOC_Str_gszh)
            Dt_Add_ColAndVal_Str(Dt, "税号", LOC_Str_gssh)
            Dt_Add_ColAndVal_Str(Dt, "开户行", LOC_Str_gskhh)
        End Sub

        ''' <summary>供应商信息表中编号为 Gysbh 的供应商的所有字段写入 Dt 的第一行（找不到时各字段为空）。</summary>
        Public Sub Prn_Fill_Gysxx(ByVal Dt As DataTable, ByVal Gysbh As String)
            Fill_Record(Dt, "select * from 供应商信息 where 供应商编号=?", Gysbh)
        End Sub

        ''' <summary>客户信息表中编号为 Khbh 的客户的所有字段写入 Dt 的第一行（找不到时各字段为空）。</summary>
        Public Sub Prn_Fill_khxx(ByVal Dt As DataTable, ByVal Khbh As String)
            Fill_Record(Dt, "select * from 客户信息 where 客户编号=?", Khbh)
        End Sub

        ''' <summary>
        ''' Every column of the SQL result is copied as text into row 0 of Dt, so the template sees
        ''' each field of the record under its database column name.
        ''' </summary>
        Private Sub Fill_Record(ByVal Dt As DataTable, ByVal SqlStr As String, ByVal Bh As String)
            Dim Rd As OleDbDataReader = Nothing
            Try
                ' Bh & "" turns Nothing into "" before it is bound to the positional ? parameter.
                Rd = CNmain.RunSql_Para_Reader(SqlStr, Bh & "")
                ' Only the first matching record is used. With no record the loop below still
                ' runs, so every field exists as a column holding "".
                Dim Have_Row As Boolean = Rd.Read
                For I As Integer = 0 To Rd.FieldCount - 1
                    ' OrElse keeps IsDBNull from being called when there is no current row, where
                    ' it would throw.
                    If Have_Row = False OrElse Rd.IsDBNull(I) Then
                        Dt_Add_ColAndVal_Str(Dt, Rd.GetName(I), "")
                    ElseIf TypeOf Rd.GetValue(I) Is Date Then
                        ' Dates are formatted with OC_format_DateTime; every other value uses its
                        ' own ToString.
                        Dt_Add_ColAndVal_Str(Dt, Rd.GetName(I), CDate(Rd.GetValue(I)).ToString(OC_format_DateTime))
                    Else
                        Dt_Add_ColAndVal_Str(Dt, Rd.GetName(I), Rd.GetValue(I).ToString)
                    End If
                Next
            Catch ex As Exception
                ' On failure the columns already written stay in Dt and printing can go on.
                MsgBox("读取打印信息失败！" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Finally
                ' The reader is closed on both paths, including after an exception.
                If Rd IsNot Nothing Then Rd.Close()
            End Try
        End Sub
#End Region

#Region "表格 → DataTable"
        ''' <summary>
        ''' 表格的所有行（不含新行）复制到 Dt，列名与值类型同表格列，值为单元格原值。
        ''' All_Col_Flag 为 True 时包括隐藏列（标签模板要用到的价格等），否则只取显示的列。
        ''' </summary>
        Public Sub Prn_Fill_Dgv_To_DataTable(ByVal Dt As DataTable, ByVal Dgv As DataGridView, ByVal All_Col_Flag As Boolean)
            ' Sorting by DisplayIndex makes the table's column order follow what the user sees,
            ' not the grid's column collection order.
            Dim Cols As List(Of DataGridViewColumn) = Dgv.Columns.Cast(Of DataGridViewColumn) _
                .Where(Function(C) All_Col_Flag OrElse C.Visible).OrderBy(Function(C) C.DisplayIndex).ToList
            Copy_Dgv(Dgv, Dt, Cols, False)
        End Sub

        ''' <summary>表格中看得到的内容（显示的列按显示顺序、显示的行）复制到 Dt，用于按表格打印。</summary>
        Public Sub DGV_TO_DT(ByVal Dgv As DataGridView, ByVal Dt As DataTable)
            Dim Cols As List(Of DataGridViewColumn) = Dgv.Columns.Cast(Of DataGridViewColumn) _
                .Where(Function(C) C.Visible).OrderBy(Function(C) C.DisplayIndex).ToList
            Copy_Dgv(Dgv, Dt, Cols, True)
        End Sub

        Private Sub Copy_Dgv(ByVal Dgv As DataGridView, ByVal Dt As DataTable, ByVal Cols As List(Of DataGridViewColumn), ByVal Visible_Rows_Only As Boolean)
            Dim Col_Names As New List(Of String)
            For Each C As DataGridViewColumn In Cols
                ' A column with no Name is keyed by its header text. Two grid columns that give
                ' the same key share one table column, and the later one's value wins.
                Dim Col_Name As String = IIf(C.Name <> "", C.Name, C.HeaderText)
                If Dt.Columns.Contains(Col_Name) = False Then
                    Dim T As Type = C.ValueType
                    If T Is Nothing Then T = GetType(Object)
                    ' DataTable columns cannot hold Nullable(Of T), so the underlying type is used
                    ' and nulls become DBNull.
                    If Nullable.GetUnderlyingType(T) IsNot Nothing Then T = Nullable.GetUnderlyingType(T)
                    Dt.Columns.Add(Col_Name, T)
                End If
                Col_Names.Add(Col_Name)
            Next
            ' Rows are copied in the grid's current row order, which follows any sorting.
            For Each Row As DataGridViewRow In Dgv.Rows
                If Row.IsNewRow Then Continue For
                If Visible_Rows_Only AndAlso Row.Visible = False Then Continue For
                Dim Dr As DataRow = Dt.NewRow
                For I As Integer = 0 To Cols.Count - 1
                    ' Cells are looked up by the column's collection Index, not its display
                    ' position.
                    Dim V As Object = Row.Cells(Cols(I).Index).Value
                    Dr(Col_Names(I)) = IIf(V Is Nothing, DBNull.Value, V)
                Next
                Dt.Rows.Add(Dr)
            Next
        End Sub
#End Region

#Region "打印机"
        ''' <summary>
        ''' 检查零售单打印机是否还在：在则不变；不在时找同一台重新安装后的名称（如"XX (副本 1)"）并保存为新设置，
        ''' 找不到则本次清空（用默认打印机），不改保存的设置。
        ''' </summary>
        Public Sub Check_And_Update_Lsd_PrinterName()
            LOC_Str_prn_lsd_printername = Check_PrinterName(LOC_Str_prn_lsd_printername, "零售单打印机名称")
        End Sub

        ''' <summary>同 Check_And_Update_Lsd_PrinterName，用于第二台零售单打印机。</summary>
        Public Sub Check_And_Update_Lsd_2PrinterName()
            LOC_Str_prn_lsd_2printername = Check_PrinterName(LOC_Str_prn_lsd_2printername, "零售单打印机名称2")
        End Sub

        Private Function Check_PrinterName(ByVal Printer_Name As String, ByVal Para_Name As String) As String
            ' An empty or Nothing name means the default printer and needs no check.
            If Printer_Name & "" = "" Then Return ""
            Dim Installed As New List(Of String)
            Try
                For Each P As String In PrinterSettings.InstalledPrinters
                    Installed.Add(P)
                Next
            Catch ex As Exception
                ' The printer list cannot be read: keep the setting as it is.
                Return Printer_Name
            End Try
            ' An exact match, ignoring letter case, keeps the setting unchanged.
            If Installed.Contains(Printer_Name, StringComparer.OrdinalIgnoreCase) Then Return Printer_Name
            For Each P As String In Installed
                ' A saved "HP LaserJet (副本 1)" matches an installed "HP LaserJet" because both
                ' reduce to "HP LaserJet". The first installed printer that matches is taken.
                If String.Compare(Printer_Base_Name(P), Printer_Base_Name(Printer_Name), True) = 0 Then
                    ' The setting is saved only when a renamed match is found.
                    write_gsxx_simp_para(Para_Name, P)
                    Return P
                End If
            Next
            ' "" makes this run use the default printer; the saved setting is not changed.
            Return ""
        End Function

        ''' <summary>去掉 Windows 重装打印机时加上的"(副本 n)"/"(Copy n)"后缀。</summary>
        Private Function Printer_Base_Name(ByVal Name As String) As String
            ' The suffix must end the name, may use half- or full-width brackets, and its number
            ' is optional. For example, "Printer（拷贝）" and "Printer (Copy 2)" both become
            ' "Printer".
            Return Regex.Replace(Name, "\s*[\(（]\s*(副本|拷贝|Copy)\s*\d*\s*[\)）]\s*$", "", RegexOptions.IgnoreCase).Trim
        End Function
#End Region

#Region "标签打印"
        ''' <summary>
        ''' 按表格打印标签：Prn_Type 为"商品标签"或"客户标签"，数据为表格的所有行与所有列（明细记录）加公司信息。
        ''' Edit_Flag 为 True 时打开模板 FrxFilename 的设计；否则用系统设置中的标签模板打印，
        ''' PrinterName 为空时由打印对话框选择打印机。
        ''' </summary>
        Public Sub Prn_Dj(ByVal Dgv As DataGridView, ByVal Prn_Type As String, ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String)
            Try
                Dim Ds As New DataSet
                ' The table names 公司信息 and 明细记录 are the data source names the label templates bind
                ' to.
                Dim Dt_Gsxx As New DataTable With {.TableName = "公司信息"}
                Ds.Tables.Add(Dt_Gsxx)
                Prn_Fill_Gsxx(Dt_Gsxx)
                Dim Dt_Mx As New DataTable With {.TableName = "明细记录"}
                Ds.Tables.Add(Dt_Mx)
                ' Hidden grid columns are included so that a template can print fields the grid
                ' does not show.
                Prn_Fill_Dgv_To_DataTable(Dt_Mx, Dgv, True)

                Dim Report As New FastReport.Report
                Report.RegisterData(Ds)
                If Edit_Flag Then
                    ' A bare file name such as 标签.frx is looked up in the program folder. A name
                    ' that includes a path is used as given.
                    Report.Load(IIf(IO.Path.GetFileName(FrxFilename) = FrxFilename, Application.StartupPath & "\" & FrxFilename, FrxFilename))
                    Report.Design()
                Else
                    ' Any Prn_Type other than 客户标签 uses the product label template.
                    Report.Load(Application.StartupPath & "\" & IIf(Prn_Type = "客户标签", LOC_Str_PrnFile_khbq, LOC_Str_PrnFile_spbq))
                    ' With a printer name the labels print without a dialog. Without one, the
                    ' print dialog lets the user choose a printer.
                    If PrinterName <> "" Then
                        Report.PrintSettings.Printer = PrinterName
                        Report.PrintSettings.ShowDialog = False
                    Else
                        Report.PrintSettings.ShowDialog = True
                    End If
                    Report.Print()
                End If
            Catch ex As Exception
                ' Errors from loading, designing or printing are only shown in a message, not
                ' passed on to the caller.
                MessageBox.Show("打印出错" & vbCrLf & ex.Message)
            End Try
        End Sub
#End Region
    End Module
End Namespace

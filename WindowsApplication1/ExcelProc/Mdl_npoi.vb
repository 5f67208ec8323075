Option Compare Text
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel

Namespace ExcelProc
    ''' <summary>
    ''' Excel 文件与 DataTable 互转（NPOI）：.xls 用 HSSF，.xlsx 用 XSSF。
    ''' </summary>
    Module Mdl_npoi

        ''' <summary>
        ''' 读取 Excel 文件的第一个工作表：第一行为列标题（空标题用"列n"，重复标题加序号），
        ''' 以下各行为数据，值为文字（数字按原值、日期按 yyyy-MM-dd HH:mm:ss、公式取计算结果），空单元格为 DBNull，
        ''' 整行为空的行不读入。出错时提示并返回 Nothing。
        ''' </summary>
        Public Function ReadExcelToDatatable(ByVal Path_Filename As String) As DataTable
            Dim Dt As New DataTable
            Try
                Dim Wb As IWorkbook
                ' FileShare.ReadWrite does not deny other processes reading or writing, so the
                ' open can still succeed while another program has the file open.
                Using Fs As New FileStream(Path_Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    ' WorkbookFactory decides between HSSF and XSSF from the stream's contents,
                    ' not the file extension, and the whole workbook is read before the stream is
                    ' closed.
                    Wb = WorkbookFactory.Create(Fs)
                End Using
                ' An empty table with no columns means the file had nothing to read; only an
                ' exception gives Nothing.
                If Wb.NumberOfSheets = 0 Then Return Dt
                Dim Sheet As ISheet = Wb.GetSheetAt(0)
                ' The header is the first row that physically exists, which is not always row 0;
                ' rows above it have no cells.
                Dim Header As IRow = Sheet.GetRow(Sheet.FirstRowNum)
                If Header Is Nothing Then Return Dt

                ' LastCellNum is one past the last cell index and -1 for a row without cells,
                ' hence the Max. For example, header cells in A..C give 3 columns, indexes 0..2.
                Dim Col_Count As Integer = Math.Max(0, CInt(Header.LastCellNum))
                For J As Integer = 0 To Col_Count - 1
                    Dim Col_Name As String = Cell_Text(Header.GetCell(J)).Trim
                    ' A blank third header cell becomes 列3.
                    If Col_Name = "" Then Col_Name = "列" & (J + 1)
                    Dim Unique_Name As String = Col_Name
                    Dim K As Integer = 1
                    ' Duplicate headers get a counter starting at 2: three 名称 columns become 名称,
                    ' 名称2 and 名称3.
                    Do While Dt.Columns.Contains(Unique_Name)
                        K += 1
                        Unique_Name = Col_Name & K
                    Loop
                    Dt.Columns.Add(Unique_Name, GetType(String))
                Next

                ' Data starts below the header. Missing physical rows come back as Nothing and are
                ' skipped.
                For I As Integer = Sheet.FirstRowNum + 1 To Sheet.LastRowNum
                    Dim Row As IRow = Sheet.GetRow(I)
                    If Row Is Nothing Then Continue For
                    Dim Dr As DataRow = Dt.NewRow
                    Dim Have_Val As Boolean = False
                    ' Cells to the right of the last header cell are not read.
                    For J As Integer = 0 To Col_Count - 1
                        Dim Txt As String = Cell_Text(Row.GetCell(J))
                        ' Empty text is never written, so the field keeps DBNull from NewRow.
                        If Txt <> "" Then
                            Dr(J) = Txt
                            Have_Val = True
                        End If
                    Next
                    ' Rows whose cells are all empty are dropped, so table row numbers need not
                    ' match sheet rows.
                    If Have_Val Then Dt.Rows.Add(Dr)
                Next
                Return Dt
            Catch ex As Exception
                MsgBox("读取Excel文件失败！" & vbCrLf & Path_Filename & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return Nothing
            End Try
        End Function

        ''' <summary>单元格的文字：数字按原值，日期格式的数字按日期，公式取缓存的结果。</summary>
        Private Function Cell_Text(ByVal Cell As ICell) As String
            If Cell Is Nothing Then Return ""
            Dim Cell_Type As CellType = Cell.CellType
            ' A formula cell is handled by the type of its cached result; nothing is recalculated
            ' here.
            If Cell_Type = CellType.Formula Then Cell_Type = Cell.CachedFormulaResultType
            Select Case Cell_Type
                Case CellType.Numeric
                    ' Whether a number is a date is judged only by the cell's number format.
                    If DateUtil.IsCellDateFormatted(Cell) Then Return Cell.DateCellValue.ToString(OC_format_DateTime)
                    ' NumericCellValue is a Double, so 3 gives "3" and 12.5 gives "12.5".
                    Return Cell.NumericCellValue.ToString
                Case CellType.String
                    Return Cell.StringCellValue
                Case CellType.Boolean
                    Return Cell.BooleanCellValue.ToString
                ' Blank and error cells fall here and read as "", which the caller stores as
                ' DBNull.
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' 把 Dt 写成 Excel 文件（.xlsx 用 XSSF，其余 .xls 用 HSSF）：第一行为列名，数值列写数值，其余写文字。
        ''' ToFilename 为空时由保存对话框选择（默认文件名为 SheetName）；SheetName 为空时用 Sheet1。
        ''' 返回写成的文件名；取消或失败时返回 ""。
        ''' </summary>
        Public Function ReadDataTableToExcel(ByVal Dt As DataTable, ByVal ToFilename As String, ByVal SheetName As String) As String
            Try
                ' Nothing also equals "" in VB string comparison, so a Nothing file name opens the
                ' dialog too.
                If ToFilename = "" Then
                    Using Dlg As New SaveFileDialog
                        Dlg.Filter = "Excel 97-2003 文件|*.xls|Excel 文件|*.xlsx"
                        Dlg.FilterIndex = 1
                        Dlg.InitialDirectory = LOC_Str_default_File_Path
                        ' With SheetName "库存" the suggested name is 库存_ followed by the current
                        ' time to the second.
                        Dlg.FileName = IIf(SheetName <> "", SheetName, "导出") & "_" & Now.ToString("yyyyMMddHHmmss")
                        If Dlg.ShowDialog <> DialogResult.OK Then Return ""
                        ToFilename = Dlg.FileName
                    End Using
                End If
                ' This runs after the dialog, so an empty SheetName suggests 导出_… as the file name
                ' but names the sheet Sheet1.
                If SheetName = "" Then SheetName = "Sheet1"

                Dim Wb As IWorkbook
                ' Only a .xlsx extension, in any letter case, gives XSSF. Any other extension, or
                ' none, is written in .xls format.
                If Path.GetExtension(ToFilename).ToLower = ".xlsx" Then
                    Wb = New XSSFWorkbook
                Else
                    Wb = New HSSFWorkbook
                End If
                ' CreateSheet rejects names with forbidden characters or more than 31 characters,
                ' so the name is cleaned first.
                Dim Sheet As ISheet = Wb.CreateSheet(Safe_Sheet_Name(SheetName))
                ' One style is shared by every date cell instead of a new style being added for
                ' each cell.
                Dim Date_Style As ICellStyle = Wb.CreateCellStyle
                Date_Style.DataFormat = Wb.CreateDataFormat.GetFormat("yyyy-mm-dd hh:mm:ss")

                Dim Header As IRow = Sheet.CreateRow(0)
                For J As Integer = 0 To Dt.Columns.Count - 1
                    Header.CreateCell(J).SetCellValue(Dt.Columns(J).ColumnName)
                Next
                ' R counts only the rows actually written, so skipped deleted rows leave no gaps
                ' in the sheet.
                Dim R As Integer = 0
                For Each Dr As DataRow In Dt.Rows
                    ' Reading fields of a deleted DataRow throws, so such rows must be skipped
                    ' before Dr(J).
                    If Dr.RowState = DataRowState.Deleted Then Continue For
                    R += 1
                    Dim Row As IRow = Sheet.CreateRow(R)
                    For J As Integer = 0 To Dt.Columns.Count - 1
                        Dim V As Object = Dr(J)
                        ' No cell is created for null values, leaving them blank in Excel.
                        If IsDBNull(V) OrElse V Is Nothing Then Continue For
                        Dim Cell As ICell = Row.CreateCell(J)
                        If TypeOf V Is Date Then
                            Cell.SetCellValue(CDate(V))
                            Cell.CellStyle = Date_Style
                        ElseIf TypeOf V Is Boolean Then
                            Cell.SetCellValue(CBool(V))
                        ElseIf TypeOf V Is String Then
                            Cell.SetCellValue(CStr(V))
                        ElseIf IsNumeric(V) Then
                            ' Integer, Decimal and other numeric values are stored as Double, so a
                            ' Decimal with more than about 15 significant digits loses precision.
                            Cell.SetCellValue(CDbl(V))
                        Else
                            Cell.SetCellValue(V.ToString)
                        End If
                    Next
                Next

                ' FileMode.Create replaces any existing file of that name.
                Using Fs As New FileStream(ToFilename, FileMode.Create, FileAccess.Write)
                    Wb.Write(Fs)
                End Using
                Return ToFilename
            Catch ex As Exception
                MsgBox("导出Excel文件失败！" & vbCrLf & ToFilename & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return ""
            End Try
        End Function

        ''' <summary>工作表名不能含 \ / ? * [ ] : 且最长 31 个字符。</summary>
        Private Function Safe_Sheet_Name(ByVal Name As String) As String
            For Each Ch As Char In "\/?*[]:"
                Name = Name.Replace(Ch, "_"c)
            Next
            If Name.Length > 31 Then Name = Name.Substring(0, 31)
            Return Name
        End Function
    End Module
End Namespace

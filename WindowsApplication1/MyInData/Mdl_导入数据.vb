' Moves imported line items (product code, quantity, price, discount and source text) between
' dialogs, a comma-separated temporary file and the public IN_ arrays, which callers read after an
' import returns True. Each import entry point first sets IN_Rec_num to -1. It then runs a dialog
' or reads an Excel file, and on success copies the arrays and the last valid index into
' IN_Rec_num, so -1 means nothing was read. A separate error list is reset by InData_Err_Init,
' grown by InData_Err_AddRec and shown by InData_Err_Disp_Report.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

Namespace MyInData
Module Mdl_导入数据

    ''' <summary>
    ''' Highest valid index into the IN_ arrays, not a count: 3 items give 2.
    ''' </summary>
    Public IN_Rec_num As Integer
    Public IN_spbh() As String
    Public IN_SL() As Decimal
    Public IN_DJ() As Decimal
    Public IN_ZK() As Decimal
    Public IN_Sou_Text() As String

    Public IN_HDname() As String
    Public IN_HDtype() As String
    Public IN_ID() As Integer

    '以下是保存、读取的临时数据单
    Public Function Temp_DJ_Save(ByVal SaveFileName As String, ByRef dgv As System.Windows.Forms.DataGridView, Save_ColName() As String) As Boolean
        ' Writes one line per grid row, joining the cells named in Save_ColName with commas in
        ' that array's order, and overwrites any existing file. Returns False with a message on an
        ' empty grid or on any write error.
        Dim TextWriter As System.IO.StreamWriter = Nothing
        Try
            If dgv.Rows.Count = 0 Then MsgBox("没有记录需要保存！") : Return False
            '将目前的记录保存到文本文件中
            Dim File_Name As String = Application.StartupPath & "\" & SaveFileName
            TextWriter = New System.IO.StreamWriter(File_Name, False)

            Dim ColwriteSting As String = ""

            For ii As Integer = 0 To dgv.Rows.Count - 1
                ' Skips the uncommitted new-row placeholder so it does not add a blank line.
                If dgv.Rows(ii).IsNewRow Then Continue For
                ColwriteSting = ""
                For j As Integer = 0 To Save_ColName.GetUpperBound(0)
                    ' Convert.ToString turns a Nothing cell into an empty string, so cells 5,
                    ' Nothing and 2 write "5,,2".
                    ColwriteSting += Convert.ToString(dgv.Rows(ii).Cells(Save_ColName(j)).Value)
                    If j < Save_ColName.GetUpperBound(0) Then ColwriteSting += ","
                Next
                TextWriter.WriteLine(ColwriteSting)
                TextWriter.Flush()
            Next
            TextWriter.Close()
            TextWriter = Nothing
            MsgBox("保存操作成功！" & vbCrLf & vbCr & "保存为文件:" & File_Name)
            Return True
        Catch ex As Exception
            ' Releases the file handle when writing fails partway; the file then keeps only the
            ' rows written before the error.
            If TextWriter IsNot Nothing Then TextWriter.Close()
            MsgBox("保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads back a file written by Temp_DJ_Save through the text-import dialog, preset to a comma
    ''' separator and a path under the startup folder. Success depends only on the dialog returning
    ''' OK, and IN_Sou_Text is not assigned, so it keeps the value from an earlier import.
    ''' </summary>
    Public Function Temp_DJ_read(ByVal DjType As String, ByVal ReadFileName As String) As Boolean
        '从txt文本文件或execl文件中导入销售记录
        IN_Rec_num = -1
        Dim DB_new As New FrmFrom_txt_in '实例化数据库操作窗体
        ' If the form disposed itself during construction, returns False without showing anything.
        If Not (DB_new IsNot Nothing AndAlso Not (DB_new.IsDisposed())) Then Return False

        DB_new.Set_Ywlx(DjType)
        DB_new.cmbjgf.Text = ","
        '直接通过设置execl的文件名，指定到execl文件
        DB_new.TxtPath_Filename.Text = Application.StartupPath & "\" & ReadFileName

        If DB_new.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            IN_Rec_num = DB_new.Rec_num
            IN_spbh = DB_new.Spbh
            IN_SL = DB_new.SL
            IN_DJ = DB_new.Dj
            IN_ZK = DB_new.ZK
            DB_new.Dispose()
            Return True
        End If
        DB_new.Dispose()
        Return False
    End Function


    Public Function InData_From_SelectDoc(ByVal djtype As String, ByVal Ckname As String) As Boolean
        '从选择单据表格中选择一个单据，通过txt再导入
        IN_Rec_num = -1
        Dim DB_new As New frmselect_sp(djtype, Ckname) '实例化数据库操作窗体
        If Not (DB_new IsNot Nothing AndAlso Not (DB_new.IsDisposed())) Then Return False

        ' Arrays are copied only on OK, and an OK that leaves Rec_num at -1 still counts as
        ' failure.
        If DB_new.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            IN_Rec_num = DB_new.Rec_num
            IN_spbh = DB_new.Spbh
            IN_SL = DB_new.SL
            IN_DJ = DB_new.Dj
            IN_ZK = DB_new.ZK
            IN_Sou_Text = DB_new.Sou_Text
            DB_new.Dispose()

            If IN_Rec_num = -1 Then Return False
            Return True
        End If
        DB_new.Dispose()
        Return False
    End Function


    Public Function InData_From_Txtfile(ByVal DjType As String, Optional ByVal ReadFileName As String = "") As Boolean
        '从txt文本文件导入销售记录
        IN_Rec_num = -1
        Dim DB_new As New FrmFrom_txt_in '实例化数据库操作窗体
        If Not (DB_new IsNot Nothing AndAlso Not (DB_new.IsDisposed())) Then Return False
        DB_new.Set_Ywlx(DjType)

        ' With no file name, the user chooses the file and separator in the dialog. A given name
        ' is used as is, not prefixed with the startup folder.
        If ReadFileName <> "" Then
            DB_new.cmbjgf.Text = ","
            DB_new.TxtPath_Filename.Text = ReadFileName
        End If

        If DB_new.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            IN_Rec_num = DB_new.Rec_num
            IN_spbh = DB_new.Spbh
            IN_SL = DB_new.SL
            IN_DJ = DB_new.Dj
            IN_ZK = DB_new.ZK
            IN_Sou_Text = DB_new.Sou_Text
            DB_new.Dispose()

            If IN_Rec_num = -1 Then Return False
            Return True
        End If
        DB_new.Dispose()
        Return False
    End Function


    Public Function InData_From_Xlsfile(ByVal DjType As String) As Boolean
        IN_Rec_num = -1
        Dim DB_new As New FrmFrom_xls_in '实例化数据库操作窗体
        If Not (DB_new IsNot Nothing AndAlso Not (DB_new.IsDisposed())) Then Return False
        DB_new.Set_Ywlx(DjType)

        If DB_new.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            IN_Rec_num = DB_new.Rec_num
            IN_spbh = DB_new.Spbh
            IN_SL = DB_new.SL
            IN_DJ = DB_new.Dj
            IN_ZK = DB_new.ZK
            IN_Sou_Text = DB_new.Sou_Text
            DB_new.Dispose()

            If IN_Rec_num = -1 Then Return False
            Return True
        End If
        DB_new.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' Success depends only on whether the reader raised IN_Rec_num above -1. Cancelling the file
    ''' dialog, an unreadable file or a sheet with no usable rows all leave it at -1.
    ''' </summary>
    Public Function InData_From_Xlsfile_dzformat20171225(ByVal DjType As String) As Boolean
        '2017-12-25 读取excel模板，读取模板式样为以前的普通单据导入模板
        IN_Rec_num = -1
        Read_Excel_dzformat20171225()
        If IN_Rec_num = -1 Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub Read_Excel_dzformat20171225()
        '20171225 创建读取电子表格模板函数

        Try
            Dim SFDialogObj As New OpenFileDialog     '创建打开文件选择区域

            Dim Item_row As Integer = -1    '记录行数初始化
            Dim Input_filename As String = ""
            SFDialogObj.InitialDirectory = LOC_Str_default_File_Path   '初始化目录
            SFDialogObj.Filter = "Excel文件|*.xls;*.xlsx"   'Excel表格的格式转换
            SFDialogObj.FilterIndex = 1
            If SFDialogObj.ShowDialog = DialogResult.OK Then   '如果选定文件，则执行以下用户操作
                Input_filename = SFDialogObj.FileName
            Else
                Exit Sub
            End If

            ' Columns are read by position: column 1 holds the product code, column 7 the price
            ' and column 10 the quantity.
            Dim t As New DataTable
            t = ExcelProc.Mdl_npoi.ReadExcelToDatatable(Input_filename)
            If t Is Nothing Then Exit Sub
            If t.Rows.Count = 0 Then MsgBox("没有数据要导入。") : Exit Sub
            ' Only two columns are required. On a narrower sheet, row(10) and row(7) throw inside
            ' the inner Try blocks, so each row gets quantity 0 and price Con_NotVal.
            If t.Columns.Count < 2 Then MsgBox("导入失败！" & vbCrLf & vbCrLf & " Excel表格的列数不正确，请按照格式要求进行填写！", MsgBoxStyle.Critical) : Exit Sub

            Dim tmp_lspzh() As String = Nothing
            Dim tmp_sl() As Decimal = Nothing
            Dim tmp_dj() As Decimal = Nothing
            Dim tmp_zk() As Decimal = Nothing
            Dim tmp_Sou_Text() As String = Nothing

            ' Arrays start at length one so ReDim Preserve has something to grow; the first kept
            ' row fills slot 0.
            ReDim tmp_lspzh(0)
            ReDim tmp_sl(0)
            ReDim tmp_dj(0)
            ReDim tmp_zk(0)
            ReDim tmp_Sou_Text(0)

            For Each row As DataRow In t.Rows
                '判断空行
                If IsDBNull(row(1)) Then Continue For
                If row(1).ToString = "" Then Continue For
                Item_row += 1   '增加空间
                ReDim Preserve tmp_lspzh(Item_row)
                ReDim Preserve tmp_sl(Item_row)
                ReDim Preserve tmp_dj(Item_row)
                ReDim Preserve tmp_zk(Item_row)
                ReDim Preserve tmp_Sou_Text(Item_row)

                tmp_lspzh(Item_row) = OC_Str_Rules(row(1).ToString) '数据有效性处理,给编号增加前导0
                Try
                    tmp_sl(Item_row) = CType(row(10).ToString, Decimal)
                Catch ex As Exception
                    tmp_sl(Item_row) = 0
                End Try
                Try
                    tmp_dj(Item_row) = CType(row(7).ToString, Decimal)
                Catch ex As Exception
                    tmp_dj(Item_row) = Con_NotVal
                End Try
                ' Every row gets discount 1.0; no sheet column is read for it.
                tmp_zk(Item_row) = 1.0
                tmp_Sou_Text(Item_row) = tmp_lspzh(Item_row)
            Next

            '直接返回读入的数据
            IN_Rec_num = Item_row
            ' The IN_ arrays are replaced only after the loop finishes. An exception earlier
            ' leaves them unchanged and IN_Rec_num at -1.
            IN_spbh = tmp_lspzh
            IN_SL = tmp_sl
            IN_DJ = tmp_dj
            IN_ZK = tmp_zk
            IN_Sou_Text = tmp_Sou_Text

        Catch ex As Exception
            MsgBox("读取失败！", MsgBoxStyle.Critical)
            Exit Sub
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Returns only the dialog outcome; IN_Rec_num and the IN_ arrays are not touched.
    ''' </summary>
    Public Function InData_From_Djbh(ByVal DjType As String) As Boolean
        '从单据号中导入资料
        Dim DB_new As New frmselect_djbh '实例化数据库操作窗体
        DB_new.Set_DjType = DjType
        If DB_new.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            DB_new.Dispose()
            Return True
        End If
        DB_new.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' Call this before each batch: ReDim to -1 yields empty arrays, and a count of -1 means no
    ''' errors are recorded.
    ''' </summary>
    Public Sub InData_Err_Init()
        IN_err_totalrow = -1
        ReDim IN_err_Spbh(-1)
        ReDim IN_err_Row(-1)
    End Sub

    ''' <summary>
    ''' Grows both arrays together so IN_err_Spbh and IN_err_Row stay index-aligned.
    ''' </summary>
    Public Sub InData_Err_AddRec(ByVal Spbh As String, ByVal R As Integer)
        IN_err_totalrow += 1
        ReDim Preserve IN_err_Spbh(IN_err_totalrow)
        ReDim Preserve IN_err_Row(IN_err_totalrow)
        IN_err_Spbh(IN_err_totalrow) = Spbh
        IN_err_Row(IN_err_totalrow) = R
    End Sub
    Dim IN_err_totalrow As Integer = -1
    Dim IN_err_Spbh() As String = {}
    Dim IN_err_Row() As Integer = {}

    ''' <summary>
    ''' Total_Num is a last index like IN_Rec_num, so counts add one. Total_Num 9 with
    ''' IN_err_totalrow 1 reports 10 in total, 8 succeeded and 2 failed.
    ''' </summary>
    Public Sub InData_Err_Disp_Report(ByVal Total_Num As Integer, Optional ByVal Report_Type As String = "")
        Dim FrmReport As New frmFrom_Report
        If FrmReport Is Nothing OrElse FrmReport.IsDisposed() Then Exit Sub
        '报告类型 Report_Type

        Select Case Report_Type
            Case "批量增加代金券-增加结果"

                FrmReport.Text = "批量增加代金券-增加结果"
                FrmReport.LBmain.Text = "批量增加代金券-增加结果"
                FrmReport.LB1.Text = "共需要增加:" & (Total_Num + 1).ToString & " 个券号码，其中增加成功:" & (Total_Num + 1 - (IN_err_totalrow + 1)) & " ，增加失败:" & (IN_err_totalrow + 1)


                FrmReport.Disp_hyxx_add_mult_success(IN_err_Spbh)


            Case "批量增加会员-增加结果"

                FrmReport.Text = "批量增加会员-增加结果"
                FrmReport.LBmain.Text = "批量增加会员-增加结果"
                FrmReport.LB1.Text = "共需要增加:" & (Total_Num + 1).ToString & " 个会员，其中增加成功:" & (Total_Num + 1 - (IN_err_totalrow + 1)) & " ，增加失败:" & (IN_err_totalrow + 1)

                FrmReport.Disp_hyxx_add_mult_success(IN_err_Spbh)

            Case "批量增加会员-预览会员列表"

                FrmReport.Text = "批量增加会员-预览会员列表"
                FrmReport.LBmain.Text = "批量增加会员-预览会员列表"
                ' The preview passes IN_err_Spbh as the list to show and writes no counts to LB1.
                FrmReport.Disp_hyxx_add_mult(IN_err_Spbh)

            Case Else
                FrmReport.Text = "导入报告"
                FrmReport.LBmain.Text = "导入报告"
                FrmReport.LB1.Text = "共读取:" & (Total_Num + 1).ToString & " 条记录，其中导入成功:" & (Total_Num + 1 - (IN_err_totalrow + 1)) & " ，导入失败:" & (IN_err_totalrow + 1)
                FrmReport.Disp_ret_report(IN_err_Spbh, IN_err_Row)
        End Select

        FrmReport.ShowDialog()
        FrmReport.Dispose()
    End Sub
End Module
End Namespace

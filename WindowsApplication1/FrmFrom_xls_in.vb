' Imports spreadsheet rows into the public parallel arrays Spbh, SL, Dj, ZK and Sou_Text, which
' the caller reads once the dialog returns OK. Set_Ywlx must be called first: it builds a sample
' grid and fills the format list for the given business type, and each format change re-shapes
' that grid. Both the OK and preview buttons run Start_Proc. Start_Proc checks the path, calls
' Read_Excel to fill the arrays and Rec_num, and then calls Txm_To_Spbh to turn barcodes into 商品编号
' through a database query. OK then closes the dialog, while preview shows the rows in a report
' form.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.Mdl_全局变量
Public Class FrmFrom_xls_in
    ''' <summary>
    ''' Set only by Set_Ywlx, and used there solely to choose which formats the combo box offers.
    ''' </summary>
    Dim Ywlx As String = ""
    ''' <summary>
    ''' Highest filled index of the arrays, or -1 when nothing was read, so the row count is Rec_num
    ''' + 1 (three rows give 2).
    ''' </summary>
    Public Rec_num As Integer = -1
    ''' <summary>
    ''' The five arrays share indexes 0 to Rec_num, so each index describes one spreadsheet row.
    ''' </summary>
    Public Spbh() As String
    Public SL() As Decimal
    Public Dj() As Decimal
    Public ZK() As Decimal
    ''' <summary>
    ''' Kept because Txm_To_Spbh overwrites Spbh entries with looked-up 商品编号, and this array still
    ''' holds the text as read.
    ''' </summary>
    Public Sou_Text() As String '原始串文本

    ''' <summary>
    ''' The grid is rebuilt before the options are added, because setting SelectedIndex raises
    ''' SelectedIndexChanged, and Style_Chg then hides columns of that grid. A type matching no case
    ''' leaves the list empty with nothing selected.
    ''' </summary>
    Public Sub Set_Ywlx(ByVal _Ywlx As String)
        Dgv_init()
        Ywlx = _Ywlx
        Cmbstyle.Items.Clear()
        Select Case Ywlx
            Case "商品编号"
                Cmbstyle.Items.Add("编号")
                Cmbstyle.Items.Add("条形码")
                Cmbstyle.SelectedIndex = 0
            Case YwDj_Type.Pd_zsd, YwDj_Type.Zc_zsd
                Cmbstyle.Items.Add("编号,数量")
                Cmbstyle.Items.Add("条形码,数量")
                Cmbstyle.SelectedIndex = 0
            Case YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd, YwDj_Type.Lsd
                Cmbstyle.Items.Add("编号,数量")
                Cmbstyle.Items.Add("编号,数量,单价")
                Cmbstyle.Items.Add("编号,数量,单价,折扣")
                Cmbstyle.Items.Add("条形码,数量")
                Cmbstyle.Items.Add("条形码,数量,单价")
                Cmbstyle.Items.Add("条形码,数量,单价,折扣")
                ' Index 1 makes "编号,数量,单价" the default for these document types.
                Cmbstyle.SelectedIndex = 1
            Case YwDj_Type.Qcjz
                Cmbstyle.Items.Add("编号,数量")
                Cmbstyle.Items.Add("编号,数量,单价")
                Cmbstyle.Items.Add("条形码,数量")
                Cmbstyle.Items.Add("条形码,数量,单价")
                Cmbstyle.SelectedIndex = 0
        End Select

    End Sub


    Private Sub Cmbstyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmbstyle.SelectedIndexChanged
        Style_Chg()
    End Sub
    ''' <summary>
    ''' Shows the expected layout: a header row plus two sample rows, with columns A to D standing
    ''' for the spreadsheet's first four columns.
    ''' </summary>
    Private Sub Dgv_init()
        '初始化表格
        Dim dt As New DataTable
        Dim dr As DataRow

        dt.Columns.Add(" ", GetType(String))
        dt.Columns.Add("A", GetType(String))
        dt.Columns.Add("B", GetType(String))
        dt.Columns.Add("C", GetType(String))
        dt.Columns.Add("D", GetType(String))

        dr = dt.NewRow()
        dr(0) = "1"
        dr(1) = "商品编号"
        dr(2) = "数量"
        dr(3) = "单价"
        dr(4) = "折扣"
        dt.Rows.Add(dr)

        dr = dt.NewRow()
        dr(0) = "2"
        dr(1) = "sp001"
        dr(2) = "1"
        dr(3) = "3.50"
        dr(4) = "1.00"
        dt.Rows.Add(dr)

        dr = dt.NewRow()
        dr(0) = "3"
        dr(1) = "sp002"
        dr(2) = "5.5"
        dr(3) = "2.00"
        dr(4) = "0.80"
        dt.Rows.Add(dr)
        ' Clearing the source first makes the grid drop the old binding before the new table's
        ' columns are generated.
        DGV.DataSource = Nothing
        DGV.DataSource = dt

        ' Widths can only be set after binding, because the columns come from the DataTable.
        DGV.Columns(0).Width = 60
        DGV.Columns(1).Width = 150
        DGV.Columns(2).Width = 100
        DGV.Columns(3).Width = 100
        DGV.Columns(4).Width = 100

    End Sub
    ''' <summary>
    ''' Every column is made visible first and only then are the unused ones hidden, so switching
    ''' from a short format to a longer one shows columns again.
    ''' </summary>
    Private Sub Style_Chg()
        DGV.Columns(0).Visible = True
        DGV.Columns(1).Visible = True
        DGV.Columns(2).Visible = True
        DGV.Columns(3).Visible = True
        DGV.Columns(4).Visible = True

        Select Case Cmbstyle.Text
            Case "编号", "条形码"
                DGV.Columns(2).Visible = False
                DGV.Columns(3).Visible = False
                DGV.Columns(4).Visible = False
            Case "编号,数量", "条形码,数量"
                DGV.Columns(3).Visible = False
                DGV.Columns(4).Visible = False
            Case "编号,数量,单价", "条形码,数量,单价"
                DGV.Columns(4).Visible = False
            ' The four-field formats use every column, so nothing is hidden.
            Case "编号,数量,单价,折扣", "条形码,数量,单价,折扣"

        End Select


        ' The sample header of column A follows whether the chosen format reads barcodes or
        ' numbers.
        If Cmbstyle.Text.IndexOf("条形码") >= 0 Then
            DGV.Rows(0).Cells("A").Value = "条形码"
        Else
            DGV.Rows(0).Cells("A").Value = "商品编号"
        End If


    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Start_Proc(False)
    End Sub

    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook.Click
        Start_Proc(True)
    End Sub
    ''' <summary>
    ''' Returns False at the first failed step, after its message. Returns True only when reading
    ''' and barcode conversion both succeed.
    ''' </summary>
    Private Function Start_Proc(ByVal Pre_Read_Flag As Boolean) As Boolean
        If TxtPath_Filename.Text <> "" Then
            If System.IO.File.Exists(TxtPath_Filename.Text) = False Then
                MsgBox("文件不存在，或是文件名有误！")
                TxtPath_Filename.Focus()
                Return False
            End If
        Else
            MessageBox.Show("请先选择文件！")
            Return False
        End If

        Read_Excel()
        '检查读取的数组
        If Rec_num = -1 Then
            MsgBox("没能读取到记录！")
            Return False
        End If

        ' Conversion runs before either outcome, so the preview and the caller both see 商品编号
        ' rather than barcodes.
        If Txm_To_Spbh() = False Then
            Return False
        End If

        If Pre_Read_Flag = False Then
            Me.DialogResult = DialogResult.OK
        Else
            Dim frmx As New frmFrom_Report
            frmx.LBmain.Text = "读取excel文件数据"
            frmx.Text = frmx.LBmain.Text
            frmx.LB1.Text = "共读取到:" & (Rec_num + 1).ToString & " 行数据"
            frmx.lb2.Text = "读取成功的记录:"

            frmx.Disp_Excel_Pre_Read(Rec_num, Spbh, SL, Dj, ZK)
            frmx.ShowDialog()

        End If


        Return True

    End Function

    ''' <summary>
    ''' Acts only for barcode formats; number formats fall through to the final Return True. Each
    ''' barcode must match exactly one row. A barcode with no match, or with several, stops at once
    ''' and returns False, leaving entries before it already converted.
    ''' </summary>
    Private Function Txm_To_Spbh() As Boolean
        '将条形码转为编号
        Dim DR As OleDbDataReader = Nothing
        Select Case Cmbstyle.Text
            Case "条形码,数量,单价,折扣", "条形码,数量,单价", "条形码,数量", "条形码"
                Try


                    For i As Integer = 0 To Spbh.GetUpperBound(0)
                        ' The previous reader is closed before RunSql assigns a new one to DR.
                        If IsNothing(DR) = False Then
                            DR.Close()
                        End If

                        Dim TxmStr As String
                        TxmStr = Spbh(i)
                        ' Single quotes are doubled so a barcode containing one stays inside the
                        ' SQL string literal.
                        CNmain.RunSql("select 商品编号 from 新商品信息 where 条形码='" & TxmStr.Replace("'", "''") & "'", DR)

                        If DR.HasRows = False Then
                            MessageBox.Show("条形码:" & TxmStr & " 不能匹配到商品,请检查!")
                            Return False
                        Else
                            Dim i_rec_num As Integer = 0
                            ' All matches are counted. Spbh keeps the last one read, but a count
                            ' above 1 rejects the import.
                            While DR.Read = True
                                i_rec_num += 1
                                Spbh(i) = DR.Item("商品编号")
                            End While
                            If i_rec_num > 1 Then
                                MessageBox.Show("条形码:" & TxmStr & " 可以匹配到多个商品,请检查商品档案中这个条形码的唯一性,不可以重复!")
                                Return False
                            End If
                        End If
                    Next
                    Return True
                Catch ex As Exception
                    MessageBox.Show("条形码 转换为 商品编号 失败!" & vbCrLf & ex.Message)
                    Return False
                Finally
                    If IsNothing(DR) = False Then
                        DR.Close()
                    End If
                End Try

        End Select
        Return True
    End Function


    ''' <summary>
    ''' Rec_num is reset to -1 first, so every early exit reads as "no records" to Start_Proc.
    ''' </summary>
    Private Sub Read_Excel()
        Try
            Rec_num = -1
            If TxtPath_Filename.Text <> "" Then
                If System.IO.File.Exists(TxtPath_Filename.Text) = False Then
                    MsgBox("文件不存在，或是文件名有误！")
                    TxtPath_Filename.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("请先选择一个导入的文件！")
                TxtPath_Filename.Focus()
                Exit Sub
            End If

            Dim dt As New System.Data.DataTable
            dt = ExcelProc.Mdl_npoi.ReadExcelToDatatable(TxtPath_Filename.Text)

            If dt Is Nothing Then
                Exit Sub
            End If
            If dt.Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                MsgBox("没有数据要导入。")
                Exit Sub
            End If

            ' A one-column sheet is accepted only for the single-field formats "编号" and "条形码".
            If dt.Columns.Count < 2 AndAlso Cmbstyle.Text <> "编号" AndAlso Cmbstyle.Text <> "条形码" Then
                Me.Cursor = Cursors.Default
                MsgBox("导入失败！" _
                       & vbCrLf _
                       & vbCrLf _
                       & " Excel表格的列数不正确，请按照格式要求进行填写！", vbCritical)
                Exit Sub
            End If

            ' ReDim without Preserve discards data from any earlier read. Each accepted row then
            ' grows the arrays by one.
            Rec_num = -1
            ReDim Spbh(0)
            ReDim SL(0)
            ReDim Dj(0)
            ReDim ZK(0)
            ReDim Sou_Text(0)

            ' Rows whose first cell is DBNull or empty are skipped without using an index.
            For Each dr As DataRow In dt.Rows
                If IsDBNull(dr(0)) Then
                    Continue For
                End If
                If dr(0).ToString = "" Then
                    Continue For
                End If
                Rec_num = Rec_num + 1
                ReDim Preserve Spbh(Rec_num)
                ReDim Preserve SL(Rec_num)
                ReDim Preserve Dj(Rec_num)
                ReDim Preserve ZK(Rec_num)
                ReDim Preserve Sou_Text(Rec_num)

                ' The first cell passes through OC_Str_Rules before being stored.
                Spbh(Rec_num) = MyProg.Mdl_公共子程序.OC_Str_Rules(dr(0).ToString)

                ' Unparseable quantities become 0 (for example "abc" gives 0). With fewer than two
                ' columns, SL keeps the 0 it got from ReDim.
                If dt.Columns.Count >= 2 Then
                    Try
                        SL(Rec_num) = CDec(dr(1).ToString)
                    Catch ex As Exception
                        SL(Rec_num) = 0
                    End Try
                End If
                ' A missing or unparseable price becomes Con_NotVal rather than 0, unlike the
                ' quantity.
                If dt.Columns.Count >= 3 Then
                    Try
                        Dj(Rec_num) = CDec(dr(2).ToString)
                    Catch ex As Exception
                        Dj(Rec_num) = MyVal.Mdl_全局常量.Con_NotVal
                    End Try

                Else
                    Dj(Rec_num) = MyVal.Mdl_全局常量.Con_NotVal
                End If

                If dt.Columns.Count >= 4 Then
                    Try
                        ZK(Rec_num) = CDec(dr(3).ToString)
                    Catch ex As Exception
                        ZK(Rec_num) = MyVal.Mdl_全局常量.Con_NotVal
                    End Try

                Else
                    ZK(Rec_num) = MyVal.Mdl_全局常量.Con_NotVal
                End If
                ' The copy is taken after OC_Str_Rules but before any barcode conversion.
                Sou_Text(Rec_num) = Spbh(Rec_num)
                ' The chosen format overrides the sheet, so a four-column file read as "编号,数量"
                ' still gets Con_NotVal for Dj and ZK. The single-field formats fall to Case Else
                ' and keep whatever was read.
                Select Case Cmbstyle.Text
                    Case "编号,数量", "条形码,数量"
                        Dj(Rec_num) = MyVal.Mdl_全局常量.Con_NotVal
                        ZK(Rec_num) = MyVal.Mdl_全局常量.Con_NotVal
                    Case "编号,数量,单价", "条形码,数量,单价"
                        ZK(Rec_num) = MyVal.Mdl_全局常量.Con_NotVal
                    Case Else
                End Select
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("读取失败！", vbCritical)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub btnSet_default_path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet_default_path.Click
        ' Opens the menu at the cursor, the only way to reach the save-path item.
        Me.ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Saves the folder of the chosen file when it exists, otherwise the startup folder, and
    ''' persists it under the key "默认导入导出文件所在的路径".
    ''' </summary>
    Private Sub 将当前路径作为默认读取路径ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 将当前路径作为默认读取路径ToolStripMenuItem.Click
        If TxtPath_Filename.Text = "" Then
            LOC_Str_default_File_Path = Application.StartupPath
        Else
            If System.IO.File.Exists(TxtPath_Filename.Text) = True Then
                LOC_Str_default_File_Path = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(TxtPath_Filename.Text))
            Else
                LOC_Str_default_File_Path = Application.StartupPath
            End If
        End If

        write_gsxx_simp_para("默认导入导出文件所在的路径", LOC_Str_default_File_Path.ToString)
    End Sub

    Private Sub Btnselect_filename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnselect_filename.Click
        Dim FindDlg As New OpenFileDialog()
        ' Browsing starts from the folder saved by the menu item above.
        FindDlg.InitialDirectory = LOC_Str_default_File_Path
        FindDlg.Filter = "Excel文件|*.xls;*.xlsx"
        FindDlg.FilterIndex = 1
        If FindDlg.ShowDialog() = DialogResult.OK Then
            TxtPath_Filename.Text = FindDlg.FileName
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' Setting DialogResult closes the modal form, and the caller leaves the arrays unused.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Btnhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnhelp.Click
        Show_Help("其它技巧")
    End Sub
End Class

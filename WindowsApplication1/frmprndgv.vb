Option Compare Text

''' <summary>
''' 打印表格：把表格中看得到的内容（显示的列、显示的行）连同标题、说明和公司信息按报表模板
''' （系统设置 打印格式文件_报表）打印、预览或修改格式，或导出为 Excel 文件。
''' 报表数据：公司信息、报表信息（报表标题、报表说明、打印时间、打印工号、门店名称、记录数）、明细记录。
''' </summary>
Public Class frmprndgv
    ''' <summary>
    ''' P_Dgv may be Nothing. In that case 明细记录 stays empty and the Excel export does nothing.
    ''' </summary>
    Private P_Dgv As DataGridView

    ''' <param name="Dgv">要打印的表格</param>
    ''' <param name="Table_Name">表格的保存键（窗口名.表格名）；列的顺序与显示已在表格上，这里不再读取</param>
    ''' <param name="Title">报表标题</param>
    ''' <param name="Sub_Title">说明（如查询的起止时间），可多行</param>
    Public Sub New(ByVal Dgv As DataGridView, ByVal Table_Name As String, ByVal Title As String, ByVal Sub_Title As String)
        InitializeComponent()
        P_Dgv = Dgv
        ' Appending "" turns a Nothing title into an empty string.
        txttitle.Text = Title & ""
        ' Line breaks are first reduced to LF and then expanded to CRLF, so both forms end as
        ' CRLF. For example, "a" LF "b" CRLF "c" becomes "a" CRLF "b" CRLF "c".
        txtsm.Text = (Sub_Title & "").Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        ' The count leaves out hidden rows and the new-row placeholder.
        If Dgv IsNot Nothing Then LBinfo.Text = "共 " & Dgv.Rows.Cast(Of DataGridViewRow).Count(Function(R) R.Visible AndAlso Not R.IsNewRow) & " 行"
    End Sub

    ''' <summary>报表数据：公司信息、报表信息、明细记录（表格中看得到的内容）。</summary>
    Private Function Creat_DataSet() As DataSet
        Dim Ds As New DataSet
        Dim Dt_Gsxx As New DataTable With {.TableName = "公司信息"}
        Ds.Tables.Add(Dt_Gsxx)
        Prn_Fill_Gsxx(Dt_Gsxx)
        Dim Dt_Mx As New DataTable With {.TableName = "明细记录"}
        ' 明细记录 is filled before 报表信息 so that 记录数 can use its row count. It is added to the DataSet
        ' last, which puts it after 公司信息 and 报表信息.
        If P_Dgv IsNot Nothing Then DGV_TO_DT(P_Dgv, Dt_Mx)
        Dim Dt_Info As New DataTable With {.TableName = "报表信息"}
        Ds.Tables.Add(Dt_Info)
        Dt_Add_ColAndVal_Str(Dt_Info, "报表标题", txttitle.Text)
        Dt_Add_ColAndVal_Str(Dt_Info, "报表说明", txtsm.Text)
        Dt_Add_ColAndVal_Str(Dt_Info, "打印时间", Now.ToString(OC_format_DateTime))
        Dt_Add_ColAndVal_Str(Dt_Info, "打印工号", OC_Curr_Gh & "")
        Dt_Add_ColAndVal_Str(Dt_Info, "门店名称", OC_Curr_StoreName & "")
        ' 记录数 is "0" when no grid was given.
        Dt_Add_ColAndVal_Str(Dt_Info, "记录数", Dt_Mx.Rows.Count.ToString)
        Ds.Tables.Add(Dt_Mx)
        Return Ds
    End Function

    ''' <summary>
    ''' 按报表模板输出表格。Prn_Mode："打印"（选择打印机后打印）、"预览"、"修改"（打开模板设计）。
    ''' Frx_Filename 为空时用系统设置中的报表模板（程序目录下的 打印格式文件_报表）。
    ''' </summary>
    Public Sub Prn(ByVal Prn_Mode As String, ByVal Frx_Filename As String)
        Try
            ' An empty name uses the default template. A bare name such as x.frx is looked up in
            ' the program folder. A name that includes a folder is used as given.
            If Frx_Filename & "" = "" Then
                Frx_Filename = Application.StartupPath & "\" & LOC_Str_PrnFile_report
            ElseIf IO.Path.GetFileName(Frx_Filename) = Frx_Filename Then
                Frx_Filename = Application.StartupPath & "\" & Frx_Filename
            End If
            Dim Report As New FastReport.Report
            ' The DataSet is rebuilt on every call, so edits to the title and description fields
            ' are picked up.
            Report.RegisterData(Creat_DataSet())
            Report.Load(Frx_Filename)
            Select Case Prn_Mode
                Case "修改"
                    Report.Design()
                Case "预览"
                    Report.Show(True)
                ' Any mode other than 修改 or 预览 prints, and the printer dialog is shown first.
                Case Else
                    Report.PrintSettings.ShowDialog = True
                    Report.Print()
            End Select
        Catch ex As Exception
            ' Errors from building the data, loading the template or printing all end here.
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub btnprn_Click(sender As Object, e As EventArgs) Handles btnprn.Click
        Prn("打印", "")
    End Sub

    Private Sub btnpre_Click(sender As Object, e As EventArgs) Handles btnpre.Click
        Prn("预览", "")
    End Sub

    Private Sub btnset_Click(sender As Object, e As EventArgs) Handles btnset.Click
        Prn("修改", "")
    End Sub

    ''' <summary>表格中看得到的内容导出为 Excel 文件（保存对话框选择文件名），可接着打开查看。</summary>
    Private Sub btnoutxls_Click(sender As Object, e As EventArgs) Handles btnoutxls.Click
        If P_Dgv Is Nothing Then Exit Sub
        Dim Dt As New DataTable
        DGV_TO_DT(P_Dgv, Dt)
        ' An empty return ends the method without asking whether to open the file.
        Dim ToFile As String = ExcelProc.Mdl_npoi.ReadDataTableToExcel(Dt, "", txttitle.Text)
        If ToFile = "" Then Exit Sub
        If MessageBox.Show("数据导出成功！" & vbCrLf & vbCrLf & "您现在要打开查看吗？", "导出成功", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Open_File_Xls(ToFile)
        End If
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class

' Imports an exported online-order spreadsheet into wholesale sales documents. Read_Excel fills
' the shared array Albb_DD_xls_info, and Rec_num holds its highest filled index. Start_Proc then
' takes one of two paths. It can show those rows in a preview report. Or it checks that every item
' number exists, adds missing customers and builds one wholesale document per distinct order
' number. The checks and the document builder read the array, so Read_Excel must succeed first.
' Option Compare Text makes the = and <> string comparisons in this file case-insensitive,
' including the order-number match used for grouping.
Option Compare Text

Imports System.IO
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.ExcelProc

Public Class FrmFrom_xls_albb_dd_in
    ''' <summary>
    ''' -1 means no usable records. Read_Excel resets it before every read and sets it back to -1 on
    ''' any exception. Start_Proc tests it, and the check loops run 0 To Rec_num.
    ''' </summary>
    Public Rec_num As Integer = -1   '存取Mdl_全局变量.Albb_DD_xls_info的最大下标

    ''' <summary>
    ''' When the user lacks the view permission, Close is called and construction stops there.
    ''' </summary>
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("批发销售_查看单据", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Call Start_Proc(False)
    End Sub

    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook.Click
        Call Start_Proc(True)
    End Sub


    ''' <summary>
    ''' Pre_Read_Flag True only previews the rows; False builds documents. It returns True only
    ''' after a preview or a full build; every early Exit Function returns the default False.
    ''' </summary>
    Private Function Start_Proc(ByVal Pre_Read_Flag As Boolean) As Boolean
        If TxtPath_Filename.Text <> "" Then
            If File.Exists(TxtPath_Filename.Text) = False Then
                MsgBox("文件不存在，或是文件名有误！")
                TxtPath_Filename.Focus()
                Exit Function
            End If
        Else
            MessageBox.Show("请先选择文件！")
            Exit Function
        End If

        ' Read_Excel repeats the file checks itself. Afterwards Rec_num = -1 covers an unreadable
        ' file, an empty sheet, too few columns, a missing named column and rows with no item
        ' number.
        Call Read_Excel()
        If Rec_num = -1 Then
            MsgBox("没能读取到记录！")
            Exit Function
        End If
        If Pre_Read_Flag = False Then
            ' One of the three handling options must be chosen, because Creat_pfd uses it to
            ' decide whether to leave windows open or save them as pending-review or formal
            ' documents.
            If optopenwindow.Checked = False And optsave_dsh.Checked = False And optsave_zsd.Checked = False Then
                MessageBox.Show("请先选择生成的批发销售单的处理方式!")
                Exit Function
            End If
            ' Items are checked before customers are added, so a missing item number stops the
            ' import before any customer is created. Customers are added before documents are
            ' built so that SetBh can find them.
            If Check_spbh() = False Then Exit Function
            If Check_Kh_And_Add() = False Then Exit Function
            If Creat_pfd() = False Then Exit Function
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Dim frmR As New frmFrom_Report
            frmR.LBmain.Text = "读取excel文件数据"
            frmR.Text = frmR.LBmain.Text
            frmR.LB1.Text = "共读取到:" + (Rec_num + 1).ToString + " 行数据"
            frmR.lb2.Text = "读取成功的记录:"
            frmR.Disp_Excel_Albb_DD_Pre_Read(Me)
            frmR.ShowDialog()
        End If
        Return True
    End Function

    ''' <summary>
    ''' First collects the distinct order numbers in order of first appearance. For example, records
    ''' with order numbers A, A, B give d_ddbh = {A, B}, d_ddbh_max = 1, and two documents.
    ''' </summary>
    Private Function Creat_pfd() As Boolean
        Try
            Dim d_ddbh() As String = Nothing
            Dim d_ddbh_max As Integer = -1

            For i = 0 To Albb_DD_xls_info.GetUpperBound(0)
                If Check_arr_samp_strval(d_ddbh, Albb_DD_xls_info(i).ddbh) = False Then
                    d_ddbh_max += 1
                    ReDim Preserve d_ddbh(d_ddbh_max)
                    d_ddbh(d_ddbh_max) = Albb_DD_xls_info(i).ddbh
                End If
            Next

            For j = 0 To d_ddbh_max
                ' A Nothing form aborts with False, but documents created for earlier orders stay
                ' as they are.
                Dim frm_tmp As frmpf = Creat_New_Windows_pf_xs("")

                If frm_tmp Is Nothing Then
                    Creat_pfd = False
                    Exit Function
                End If

                ' Each document is filled while minimized; only the open-window option restores it
                ' afterwards.
                frm_tmp.WindowState = FormWindowState.Minimized
                frm_tmp.Show()
                frm_tmp.cmbdjbz.Text = "阿里巴巴订单,编号:" + d_ddbh(j)

                ' Every record of the current order becomes one line. Customer and dates are set
                ' again on each matching record, so the last record of the order decides them.
                ' Each line goes through the shared Ret_Input_Val_TempSave, which is reset first
                ' so no value carries over from the previous line, and then Albb_DD_In consumes
                ' it.
                For i = 0 To Albb_DD_xls_info.GetUpperBound(0)
                    If Albb_DD_xls_info(i).ddbh = d_ddbh(j) Then
                        frm_tmp.Uc_kh1.SetBh(Albb_DD_xls_info(i).khbh)
                        frm_tmp.DTPrq.Value = Albb_DD_xls_info(i).ddsj
                        frm_tmp.dtpskqx.Value = Albb_DD_xls_info(i).ddsj

                        Ret_Input_Val_TempSave_Init()
                        Ret_Input_Val_TempSave.spbh = Albb_DD_xls_info(i).spbh
                        Ret_Input_Val_TempSave.Dj = Albb_DD_xls_info(i).dj
                        Ret_Input_Val_TempSave.Zk = 1  '因为阿里巴巴没有折扣列的信息.所以就全设为1
                        Ret_Input_Val_TempSave.sl = Albb_DD_xls_info(i).sl
                        Ret_Input_Val_TempSave.Bz = Albb_DD_xls_info(i).bz

                        frm_tmp.Albb_DD_In()
                    End If
                Next
                ' The received amount is set to the document total once all lines have been added.
                frm_tmp.txtysje.Text = frm_tmp.txthjje.Text

                If optopenwindow.Checked = True Then frm_tmp.WindowState = FormWindowState.Normal
                If optsave_dsh.Checked = True Then
                    frm_tmp.Djsave_type(YwDj_Type.Pf_ydd)
                End If
                If optsave_zsd.Checked = True Then
                    frm_tmp.Djsave_type(YwDj_Type.Pf_zsd)
                End If
            Next

            If optopenwindow.Checked = False Then
                Dim rslt_Flag As Boolean = False

                ' rslt_Flag is True when the user answers No; in that case the method returns True
                ' without opening the search form. The count shown is the number of distinct order
                ' numbers.
                rslt_Flag = (MessageBox.Show("批发销售单的生成操作完成,您现在要查询生成的单据吗?" + vbCrLf + vbCrLf + "共生成了:" + (d_ddbh.GetUpperBound(0) + 1).ToString + " 张单据", "查找", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No)

                If rslt_Flag = True Then
                    Return True
                End If

                Dim frm_find_pfd As New frmpf_find
                If frm_find_pfd Is Nothing OrElse frm_find_pfd.IsDisposed Then
                    Return False
                Else
                    frm_find_pfd.Show()

                    ' The search form preselects the document type that matches how the documents
                    ' were saved.
                    If optsave_dsh.Checked = True Then
                        frm_find_pfd.optdjtype_ydd.Checked = True
                    Else
                        frm_find_pfd.optdjtype_zsd.Checked = True
                    End If
                End If
            Else
                MessageBox.Show("操作完成,生成的批发单窗口已打开!" + vbCrLf + vbCrLf + "共生成了:" + (d_ddbh.GetUpperBound(0) + 1).ToString + " 张单据")
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("保存生成批发销售单失败!" + vbCrLf + ex.Message)
            Creat_pfd = False
        End Try
    End Function

    ''' <summary>
    ''' For each record whose customer number is not found, a single frmkh instance is refilled and
    ''' written into CKp before KH_Add. The first failed add returns False, and customers added
    ''' earlier stay in place.
    ''' </summary>
    Private Function Check_Kh_And_Add() As Boolean   '检查是否存在客户
        Dim CKp As New Class_Kh
        Dim Uc_kh2 As frmkh

        Uc_kh2 = New frmkh("")

        For i = 0 To Rec_num
            If CKp.Check_Exist_Khbh(Albb_DD_xls_info(i).khbh) = False Then
                Uc_kh2.Txtbh.Text = Albb_DD_xls_info(i).khbh
                Uc_kh2.TxtMc.Text = Albb_DD_xls_info(i).khmc
                Uc_kh2.TxtDz.Text = Albb_DD_xls_info(i).khdz
                Uc_kh2.TxtDh.Text = Albb_DD_xls_info(i).khdh
                Uc_kh2.TxtSj.Text = Albb_DD_xls_info(i).khsj
                Uc_kh2.TxtLxr1.Text = Albb_DD_xls_info(i).khlxr

                Uc_kh2.Write_xx_To_kh(CKp)
                If CKp.KH_Add("导入客户") = False Then Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Stops at the first missing item number. The reported row is the 1-based position among the
    ''' records kept, not the sheet row, because rows without an item number were skipped during
    ''' reading.
    ''' </summary>
    Private Function Check_spbh() As Boolean   '检查是否存在商品
        Dim Csp As New Class_SP
        For i = 0 To Rec_num
            If Csp.is_Exist_Spbh(Albb_DD_xls_info(i).spbh) = False Then
                MessageBox.Show("第 " + (i + 1).ToString + " 行的货号:" + Albb_DD_xls_info(i).spbh + " 不存在,不能导入,请先添加此商品档案!")
                Return False
            End If
        Next

        Return True
    End Function

    Private Sub Read_Excel() ' 解析 阿里巴巴导出的订单文件
        Try
            Dim SpFileName As String
            Dim spdt As DataTable

            Rec_num = -1

            If TxtPath_Filename.Text <> "" Then
                If File.Exists(TxtPath_Filename.Text) = False Then
                    MsgBox("文件不存在，或是文件名有误！")
                    TxtPath_Filename.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("请先选择一个导入的文件！")
                TxtPath_Filename.Focus()
                Exit Sub
            End If

            spdt = New DataTable
            ' The freshly created DataTable is replaced by the reader's result; Nothing means the
            ' read failed and leaves Rec_num at -1.
            spdt = Mdl_npoi.ReadExcelToDatatable(TxtPath_Filename.Text)
            If spdt Is Nothing Then Exit Sub
            If spdt.Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                MsgBox("没有数据要导入。")
                Exit Sub
            End If
            ' Only the column count is checked here. A missing named column such as 货号 raises an
            ' exception, which the Catch turns into Rec_num = -1.
            If spdt.Columns.Count < 2 Then
                Me.Cursor = Cursors.Default
                MsgBox("导入失败！" & vbCrLf & vbCrLf & " Excel表格的列数不正确，请按照格式要求进行填写！", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Rec_num = -1
            '重新生成
            ReDim Mdl_全局变量.Albb_DD_xls_info(0)

            SpFileName = ""
            ' Both checks run, so when both columns exist 单价 wins over 单价(元). When neither exists,
            ' every price is 0.
            If Check_Dt_ColName_Exist_Flag(spdt, "单价(元)") = True Then
                SpFileName = "单价(元)"
            End If
            If Check_Dt_ColName_Exist_Flag(spdt, "单价") = True Then
                SpFileName = "单价"
            End If

            For Each r As DataRow In spdt.Rows
                ' Rows with a null or empty item number are skipped entirely and not counted.
                If IsDBNull(r.Item("货号")) Then
                    Continue For
                End If
                If OC_DbFiledVal_Ret_StrVal(r.Item("货号")) = "" Then
                    Continue For
                End If
                '累加的信息
                Rec_num += 1
                ReDim Preserve Albb_DD_xls_info(Rec_num)

                Albb_DD_xls_info(Rec_num).ddbh = OC_DbFiledVal_Ret_StrVal(r.Item("订单编号"))  '即是单据编号
                Albb_DD_xls_info(Rec_num).ddsj = OC_DbFiledVal_Ret_DateVal(r.Item("订单付款时间"))
                Albb_DD_xls_info(Rec_num).khbh = OC_DbFiledVal_Ret_StrVal(r.Item("买家会员名"))
                Albb_DD_xls_info(Rec_num).khmc = OC_DbFiledVal_Ret_StrVal(r.Item("买家公司名"))
                ' The company name falls back to the member name when blank.
                If Albb_DD_xls_info(Rec_num).khmc = "" Then Albb_DD_xls_info(Rec_num).khmc = Albb_DD_xls_info(Rec_num).khbh

                Albb_DD_xls_info(Rec_num).khdz = OC_DbFiledVal_Ret_StrVal(r.Item("收货地址"))
                Albb_DD_xls_info(Rec_num).khdh = OC_DbFiledVal_Ret_StrVal(r.Item("联系电话"))
                Albb_DD_xls_info(Rec_num).khsj = OC_DbFiledVal_Ret_StrVal(r.Item("联系手机"))
                Albb_DD_xls_info(Rec_num).khlxr = OC_DbFiledVal_Ret_StrVal(r.Item("收货人姓名"))

                ' A blank order number marks another item of the previous order, so the order and
                ' customer fields are copied from the previous kept record. For example, row 1 has
                ' order A, buyer X, item P1 and row 2 has a blank order and item P2, so row 2 gets
                ' order A and buyer X. A blank order on the first record stays blank.
                If Albb_DD_xls_info(Rec_num).ddbh = "" And Rec_num > 0 Then   '同一个订单下的多个货号
                    Albb_DD_xls_info(Rec_num).ddbh = Albb_DD_xls_info(Rec_num - 1).ddbh
                    Albb_DD_xls_info(Rec_num).ddsj = Albb_DD_xls_info(Rec_num - 1).ddsj
                    Albb_DD_xls_info(Rec_num).khbh = Albb_DD_xls_info(Rec_num - 1).khbh
                    Albb_DD_xls_info(Rec_num).khmc = Albb_DD_xls_info(Rec_num - 1).khmc
                    Albb_DD_xls_info(Rec_num).khdz = Albb_DD_xls_info(Rec_num - 1).khdz
                    Albb_DD_xls_info(Rec_num).khdh = Albb_DD_xls_info(Rec_num - 1).khdh
                    Albb_DD_xls_info(Rec_num).khsj = Albb_DD_xls_info(Rec_num - 1).khsj
                    Albb_DD_xls_info(Rec_num).khlxr = Albb_DD_xls_info(Rec_num - 1).khlxr
                End If

                Albb_DD_xls_info(Rec_num).spbh = OC_DbFiledVal_Ret_StrVal(r.Item("货号"))
                If SpFileName <> "" Then Albb_DD_xls_info(Rec_num).dj = OC_DbFiledVal_Ret_DecimalVal(r.Item(SpFileName)) Else Albb_DD_xls_info(Rec_num).dj = 0
                Albb_DD_xls_info(Rec_num).sl = OC_DbFiledVal_Ret_DecimalVal(r.Item("数量"))
                ' The remark is taken from the goods title after passing through OC_Str_Rules.
                Albb_DD_xls_info(Rec_num).bz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(r.Item("货品标题")))
            Next
        Catch ex As Exception
            ' The array may already be partly filled, but Rec_num = -1 makes Start_Proc treat it
            ' as empty.
            Rec_num = -1
            Me.Cursor = Cursors.Default
            MsgBox("读取失败！", MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' Restores the cursor on every exit, including the early Exit Sub paths.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnSet_default_path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet_default_path.Click
        ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 将当前路径作为默认读取路径ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 将当前路径作为默认读取路径ToolStripMenuItem.Click
        ' An empty path or a missing file falls back to the startup folder. Otherwise the
        ' directory of the full file path is saved, and the result is persisted as a system
        ' parameter.
        If TxtPath_Filename.Text = "" Then
            Mdl_全局变量.LOC_Str_default_File_Path = Application.StartupPath
        Else
            If File.Exists(TxtPath_Filename.Text) = True Then
                Mdl_全局变量.LOC_Str_default_File_Path = Path.GetDirectoryName(Path.GetFullPath(TxtPath_Filename.Text))
            Else
                Mdl_全局变量.LOC_Str_default_File_Path = Application.StartupPath
            End If
        End If

        Mdl_读系统表.write_gsxx_simp_para("默认导入导出文件所在的路径", Mdl_全局变量.LOC_Str_default_File_Path.ToString)
    End Sub

    Private Sub Btnselect_filename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnselect_filename.Click
        Dim myFileDia As OpenFileDialog
        myFileDia = New Windows.Forms.OpenFileDialog

        ' The dialog opens in the saved default folder and only accepts xls and xlsx files.
        myFileDia.InitialDirectory = Mdl_全局变量.LOC_Str_default_File_Path
        myFileDia.Filter = "Excel文件|*.xls;*.xlsx"
        myFileDia.FilterIndex = 1

        If myFileDia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtPath_Filename.Text = myFileDia.FileName
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Btnhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnhelp.Click
        Dim FileName As String

        ' Opens the sample format workbook that is expected beside the executable.
        FileName = Application.StartupPath & "\阿里巴巴导出订单格式样稿.xls"
        Mdl_公共子程序.Open_File_Xls(FileName)
    End Sub

    Private Sub FrmFrom_xls_albb_dd_in_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The two save options follow the user's permissions, while the open-window option is
        ' always available.
        optsave_zsd.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("批发销售_存为正式单", False, "")
        optsave_dsh.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("批发销售_存为待审核单", False, "")
    End Sub

    Private Sub btnfindpfd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfindpfd.Click
        ' Opens the search form without preselecting a document type.
        Dim frm_find_pfd As New frmpf_find

        If frm_find_pfd Is Nothing OrElse frm_find_pfd.IsDisposed Then
            Exit Sub
        Else
            frm_find_pfd.Show()
        End If
    End Sub
End Class

Option Compare Text

''' <summary>
''' 费用支出单: money paid out for expenses (费用支出). Only what the print settings (frmset_prn) use is
''' here: the document in the "查看" state and Prn_Dj, which prints it with the 费用支出 template or,
''' with Edit_Flag, opens a template in the designer with the document's data registered.
''' </summary>
Public Class frmfyzc
    Inherits System.Windows.Forms.Form

    Friend Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Friend DTPrq As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .Width = 150}
    Friend cmbjsr As New ComboBox With {.Width = 100}
    Friend cmbjsfs As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 100}
    Friend txtfpdh As New TextBox With {.Width = 120}
    Friend cmbdjbz As New ComboBox With {.Width = 250}
    Friend DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        Init_Je_Dj(Me, "费用支出", "费用类别", Txtdjbh, DTPrq, cmbjsr, cmbjsfs, txtfpdh, cmbdjbz, DGV)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("费用支出", True, "") Then Me.Close()
        End If
    End Sub

    Private Sub frmfyzc_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_Yggh(cmbjsr)
        Fill_JSFS(cmbjsfs, YwDj_Type.Fyzc, False)
        Fill_Ywdjbz(cmbdjbz)
        cmbjsr.Text = OC_Curr_Gh
    End Sub

    ''' <summary>"查看" shows the document without letting it change.</summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        If _Work_State_str = "查看" Then
            For Each C As Control In {DTPrq, cmbjsr, cmbjsfs, txtfpdh, cmbdjbz}
                C.Enabled = False
            Next
            DGV.ReadOnly = True
        End If
        Return True
    End Function

    Public Sub Prn_Dj(ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String)
        Prn_Je_Dj(YwDj_Type.Fyzc, Txtdjbh.Text, DTPrq.Value, cmbjsr.Text, cmbjsfs.Text, txtfpdh.Text, cmbdjbz.Text, DGV, LOC_Str_PrnFile_fyzc, PrinterName, Edit_Flag, FrxFilename)
    End Sub

    ''' <summary>
    ''' Lays out a money document window (费用支出, 其它收入): number, date, handler, settlement,
    ''' invoice and remark above a grid of lines (Lb_Col: the line's category, 摘要, 金额).
    ''' </summary>
    Friend Shared Sub Init_Je_Dj(ByVal Frm As Form, ByVal Title As String, ByVal Lb_Col As String, ByVal Txtdjbh As TextBox, ByVal DTPrq As DateTimePicker, ByVal cmbjsr As ComboBox,
                                 ByVal cmbjsfs As ComboBox, ByVal txtfpdh As TextBox, ByVal cmbdjbz As ComboBox, ByVal DGV As DataGridView)
        Frm.Text = Title
        Frm.Size = New Size(800, 500)
        Dim Top_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 62}
        Top_Pan.Controls.AddRange(New Control() {New Label With {.Text = "单据编号:", .AutoSize = True}, Txtdjbh, New Label With {.Text = "日期:", .AutoSize = True}, DTPrq,
                                                 New Label With {.Text = "经手人:", .AutoSize = True}, cmbjsr, New Label With {.Text = "结算方式:", .AutoSize = True}, cmbjsfs,
                                                 New Label With {.Text = "发票单号:", .AutoSize = True}, txtfpdh, New Label With {.Text = "备注:", .AutoSize = True}, cmbdjbz})
        For Each Col As String In {Lb_Col, "摘要", "金额"}
            DGV.Columns.Add(Col, Col)
        Next
        Frm.Controls.Add(DGV)
        Frm.Controls.Add(Top_Pan)
    End Sub

    ''' <summary>
    ''' Prints a money document with the template Prn_File on the printer PrinterName ("" lets the
    ''' user pick); with Edit_Flag the template FrxFilename (a bare name lies in the program's folder)
    ''' opens in the designer instead. The data: 公司信息, 单据汇总 (one row) and 明细记录 (the lines).
    ''' </summary>
    Friend Shared Sub Prn_Je_Dj(ByVal Djtype As String, ByVal Djbh As String, ByVal Rq As Date, ByVal Jsr As String, ByVal Jsfs As String, ByVal Fpdh As String, ByVal Djbz As String,
                                ByVal Dgv As DataGridView, ByVal Prn_File As String, ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String)
        Try
            Dim Ds As New DataSet
            Dim Dt_Com As New DataTable With {.TableName = "公司信息"} : Ds.Tables.Add(Dt_Com)
            Dim Dt_Hz As New DataTable With {.TableName = "单据汇总"} : Ds.Tables.Add(Dt_Hz)
            Dim Dt_Mx As New DataTable With {.TableName = "明细记录"} : Ds.Tables.Add(Dt_Mx)
            Mdl_prn.Prn_Fill_Gsxx(Dt_Com)
            Dim Hjje As Decimal = 0
            For Each R As DataGridViewRow In Dgv.Rows
                Hjje += OC_DbFiledVal_Ret_DecimalVal(R.Cells("金额").Value)
            Next
            For Each V As String() In {New String() {"业务类型", Djtype}, New String() {"单据编号", Djbh}, New String() {"日期", Rq.ToString(OC_format_DateTime)},
                                       New String() {"经手人", Jsr}, New String() {"制单人", OC_Curr_Gh & ""}, New String() {"门店名称", OC_Curr_StoreName & ""},
                                       New String() {"结算方式", Jsfs}, New String() {"发票单号", Fpdh}, New String() {"单据备注", Djbz},
                                       New String() {"合计金额", Hjje.ToString(LOA_Str_dj_xsd)}, New String() {"合计金额_大写", RMB_DX(Hjje)}}
                Mdl_prn.Dt_Add_ColAndVal_Str(Dt_Hz, V(0), V(1))
            Next
            Mdl_prn.Prn_Fill_Dgv_To_DataTable(Dt_Mx, Dgv, True)
            Dim Report As New FastReport.Report
            Report.RegisterData(Ds)
            If Edit_Flag Then
                Report.Load(IIf(IO.Path.GetFileName(FrxFilename) = FrxFilename, Application.StartupPath & "\" & FrxFilename, FrxFilename))
                Report.Design()
            Else
                Report.Load(Application.StartupPath & "\" & Prn_File)
                Report.PrintSettings.Printer = PrinterName
                Report.PrintSettings.ShowDialog = (PrinterName = "")
                Report.Print()
            End If
        Catch ex As Exception
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        End Try
    End Sub
End Class

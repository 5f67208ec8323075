Option Compare Text

''' <summary>
''' 库存报损单: the products lost from a warehouse. Only what the print settings (frmset_prn) use is
''' here: the document in the "查看" state and Prn_Dj, which prints it with the 报损单 template or,
''' with _Edit_Flag, opens a template in the designer with the document's data registered.
''' </summary>
Public Class frmkcbs
    Inherits System.Windows.Forms.Form

    Friend Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Friend DTPrq As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .Width = 150}
    Friend cmbck As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
    Friend cmbdjbz As New ComboBox With {.Width = 250}
    Friend DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}

    Public ZF_Flag As Boolean = False

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        Init_Stock_Dj(Me, "库存报损单", Txtdjbh, DTPrq, cmbck, cmbdjbz, DGV)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存报损_查看单据", True, "") Then Me.Close()
        End If
    End Sub

    Private Sub frmkcbs_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_Ck(cmbck, YwDj_Type.Bs_zsd, False, False, True)
        Fill_Ywdjbz(cmbdjbz)
    End Sub

    ''' <summary>"查看" shows the document without letting it change.</summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        If _Work_State_str = "查看" Then
            DTPrq.Enabled = False : cmbck.Enabled = False : cmbdjbz.Enabled = False : DGV.ReadOnly = True
        End If
        Return True
    End Function

    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Prn_Stock_Dj(Djtype, Txtdjbh.Text, DTPrq.Value, cmbck.Text, cmbdjbz.Text, ZF_Flag, DGV, LOC_Str_PrnFile_bs, _PrinterName, _Edit_Flag, _FrxFilename)
    End Sub

    ''' <summary>
    ''' Lays out a stock document window (报损单, 报溢单, 调拨单): number, date, warehouse and remark
    ''' above a grid of product lines.
    ''' </summary>
    Friend Shared Sub Init_Stock_Dj(ByVal Frm As Form, ByVal Title As String, ByVal Txtdjbh As TextBox, ByVal DTPrq As DateTimePicker, ByVal cmbck As ComboBox, ByVal cmbdjbz As ComboBox, ByVal DGV As DataGridView)
        Frm.Text = Title
        Frm.Size = New Size(900, 600)
        Dim Top_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
        Top_Pan.Controls.AddRange(New Control() {New Label With {.Text = "单据编号:", .AutoSize = True}, Txtdjbh, New Label With {.Text = "日期:", .AutoSize = True}, DTPrq,
                                                 New Label With {.Text = "仓库:", .AutoSize = True}, cmbck, New Label With {.Text = "备注:", .AutoSize = True}, cmbdjbz})
        For Each Col As String In {"商品编号", "条形码", "商品名称", "规格型号", "单位", "成本单价", "数量", "成本金额", "备注"}
            DGV.Columns.Add(Col, Col)
        Next
        Frm.Controls.Add(DGV)
        Frm.Controls.Add(Top_Pan)
    End Sub

    ''' <summary>
    ''' Prints a stock document with the template Prn_File on the printer _PrinterName ("" lets the
    ''' user pick); with _Edit_Flag the template _FrxFilename (a bare name lies in the program's
    ''' folder) opens in the designer instead. The data: 公司信息, 单据汇总 (one row) and 明细记录
    ''' (the grid's lines).
    ''' </summary>
    Friend Shared Sub Prn_Stock_Dj(ByVal Djtype As String, ByVal Djbh As String, ByVal Rq As Date, ByVal Ck As String, ByVal Djbz As String, ByVal Zf As Boolean, ByVal Dgv As DataGridView,
                                   ByVal Prn_File As String, ByVal _PrinterName As String, ByVal _Edit_Flag As Boolean, ByVal _FrxFilename As String)
        Try
            Dim myds As New DataSet
            Dim dt_Com As New DataTable With {.TableName = "公司信息"} : myds.Tables.Add(dt_Com)
            Dim dt_HZ As New DataTable With {.TableName = "单据汇总"} : myds.Tables.Add(dt_HZ)
            Dim dt_Mx As New DataTable With {.TableName = "明细记录"} : myds.Tables.Add(dt_Mx)
            Mdl_prn.Prn_Fill_Gsxx(dt_Com)
            Dim Hjsl As Decimal = 0, Hjje As Decimal = 0
            For Each R As DataGridViewRow In Dgv.Rows
                Hjsl += OC_DbFiledVal_Ret_DecimalVal(R.Cells("数量").Value)
                Hjje += OC_DbFiledVal_Ret_DecimalVal(R.Cells("成本金额").Value)
            Next
            For Each V As String() In {New String() {"业务类型", Djtype}, New String() {"单据编号", Djbh}, New String() {"仓库", Ck}, New String() {"制单工号", OC_Curr_Gh & ""},
                                       New String() {"门店名称", OC_Curr_StoreName & ""}, New String() {"机器编号", OC_Curr_jqbh & ""}, New String() {"是否作废", IIf(Zf, "作废", "")},
                                       New String() {"制单日期", Rq.ToString(OC_format_Date)}, New String() {"制单日期时间", Rq.ToString(OC_format_DateTime)}, New String() {"单据备注", Djbz},
                                       New String() {"合计数量", Hjsl.ToString(OC_format_Num)}, New String() {"合计金额", Hjje.ToString(LOA_Str_dj_xsd)}, New String() {"合计金额_大写", RMB_DX(Hjje)}}
                Mdl_prn.Dt_Add_ColAndVal_Str(dt_HZ, V(0), V(1))
            Next
            Mdl_prn.Prn_Fill_Dgv_To_DataTable(dt_Mx, Dgv, True)
            Dim myreport As New FastReport.Report
            myreport.RegisterData(myds)
            If _Edit_Flag Then
                myreport.Load(IIf(IO.Path.GetFileName(_FrxFilename) = _FrxFilename, Application.StartupPath & "\" & _FrxFilename, _FrxFilename))
                myreport.Design()
            Else
                myreport.Load(Application.StartupPath & "\" & Prn_File)
                myreport.PrintSettings.Printer = _PrinterName
                myreport.PrintSettings.ShowDialog = (_PrinterName = "")
                Ywdj_Prn_Flag_Set(Djtype, Djbh)
                myreport.Print()
            End If
        Catch ex As Exception
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        End Try
    End Sub
End Class

Option Compare Text

''' <summary>
''' A stock document window (报损单 frmkcbs, 报溢单 frmkcby, 调拨单 frmkcdb): number, date, warehouse
''' and remark above a grid of product lines. Only what the print settings (frmset_prn) use is here:
''' the document in the "查看" state and Prn_Dj, which prints it with the document's template or,
''' with _Edit_Flag, opens a template in the designer with the document's data registered.
''' </summary>
Public Class Frm_Stock_Dj
    Inherits System.Windows.Forms.Form

    Friend Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Friend DTPrq As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .Width = 150}
    Friend cmbck As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
    Friend cmbdjbz As New ComboBox With {.Width = 250}
    Friend DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}

    Public ZF_Flag As Boolean = False
    ''' <summary>The document type the warehouse list is filled for.</summary>
    Private ReadOnly Ck_Djtype As String
    ''' <summary>The document's template file (a print setting, read when printing).</summary>
    Private ReadOnly Prn_File As Func(Of String)

    ''' <summary>Check_Qx_Flag: the employee must hold the right Qx, else the window closes.</summary>
    Protected Sub New(ByVal Title As String, ByVal Qx As String, ByVal Ck_Djtype As String, ByVal Prn_File As Func(Of String), ByVal Check_Qx_Flag As Boolean)
        Me.Ck_Djtype = Ck_Djtype
        Me.Prn_File = Prn_File
        Text = Title
        Size = New Size(900, 600)
        Dim Top_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
        Top_Pan.Controls.AddRange(New Control() {New Label With {.Text = "单据编号:", .AutoSize = True}, Txtdjbh, New Label With {.Text = "日期:", .AutoSize = True}, DTPrq,
                                                 New Label With {.Text = "仓库:", .AutoSize = True}, cmbck, New Label With {.Text = "备注:", .AutoSize = True}, cmbdjbz})
        For Each Col As String In {"商品编号", "条形码", "商品名称", "规格型号", "单位", "成本单价", "数量", "成本金额", "备注"}
            DGV.Columns.Add(Col, Col)
        Next
        Controls.Add(DGV)
        Controls.Add(Top_Pan)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Qx, True, "") Then Me.Close()
        End If
    End Sub

    Private Sub Frm_Stock_Dj_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_Ck(cmbck, Ck_Djtype, False, False, True)
        Fill_Ywdjbz(cmbdjbz)
    End Sub

    ''' <summary>"查看" shows the document without letting it change.</summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        If _Work_State_str = "查看" Then
            DTPrq.Enabled = False : cmbck.Enabled = False : cmbdjbz.Enabled = False : DGV.ReadOnly = True
        End If
        Return True
    End Function

    ''' <summary>
    ''' Prints the document on _PrinterName ("" lets the user pick) and marks it printed; with
    ''' _Edit_Flag the template _FrxFilename opens in the designer instead.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim Djbh As String = Txtdjbh.Text
        Prn_Frx_Dj(Prn_File(), _PrinterName, _Edit_Flag, _FrxFilename,
                   Function()
                       Dim Hjsl As Decimal = 0, Hjje As Decimal = 0
                       For Each R As DataGridViewRow In DGV.Rows
                           Hjsl += OC_DbFiledVal_Ret_DecimalVal(R.Cells("数量").Value)
                           Hjje += OC_DbFiledVal_Ret_DecimalVal(R.Cells("成本金额").Value)
                       Next
                       Dim Rq As Date = DTPrq.Value
                       Return {New String() {"业务类型", Djtype}, New String() {"单据编号", Djbh}, New String() {"仓库", cmbck.Text}, New String() {"制单工号", OC_Curr_Gh & ""},
                               New String() {"门店名称", OC_Curr_StoreName & ""}, New String() {"机器编号", OC_Curr_jqbh & ""}, New String() {"是否作废", IIf(ZF_Flag, "作废", "")},
                               New String() {"制单日期", Rq.ToString(OC_format_Date)}, New String() {"制单日期时间", Rq.ToString(OC_format_DateTime)}, New String() {"单据备注", cmbdjbz.Text},
                               New String() {"合计数量", Hjsl.ToString(OC_format_Num)}, New String() {"合计金额", Hjje.ToString(LOA_Str_dj_xsd)}, New String() {"合计金额_大写", RMB_DX(Hjje)}}
                   End Function, DGV, Nothing, Sub() Ywdj_Prn_Flag_Set(Djtype, Djbh))
    End Sub
End Class

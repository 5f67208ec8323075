Option Compare Text

''' <summary>
''' A money document window (费用支出 frmfyzc, 其它收入 frmqtsr): number, date, handler, settlement,
''' invoice and remark above a grid of lines (the line's category, 摘要, 金额). Only what the print
''' settings (frmset_prn) use is here: the document in the "查看" state and Prn_Dj, which prints it
''' with the document's template or, with Edit_Flag, opens a template in the designer with the
''' document's data registered.
''' </summary>
Public Class Frm_Je_Dj
    Inherits System.Windows.Forms.Form

    Friend Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Friend DTPrq As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .Width = 150}
    Friend cmbjsr As New ComboBox With {.Width = 100}
    Friend cmbjsfs As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 100}
    Friend txtfpdh As New TextBox With {.Width = 120}
    Friend cmbdjbz As New ComboBox With {.Width = 250}
    Friend DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}

    ''' <summary>The document type (its settlements and the printed 业务类型).</summary>
    Private ReadOnly Djtype As String
    ''' <summary>The document's template file (a print setting, read when printing).</summary>
    Private ReadOnly Prn_File As Func(Of String)

    ''' <summary>Check_Qx_Flag: the employee must hold the right Qx, else the window closes.</summary>
    Protected Sub New(ByVal Title As String, ByVal Lb_Col As String, ByVal Qx As String, ByVal Djtype As String, ByVal Prn_File As Func(Of String), ByVal Check_Qx_Flag As Boolean)
        Me.Djtype = Djtype
        Me.Prn_File = Prn_File
        Text = Title
        Size = New Size(800, 500)
        Dim Top_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 62}
        Top_Pan.Controls.AddRange(New Control() {New Label With {.Text = "单据编号:", .AutoSize = True}, Txtdjbh, New Label With {.Text = "日期:", .AutoSize = True}, DTPrq,
                                                 New Label With {.Text = "经手人:", .AutoSize = True}, cmbjsr, New Label With {.Text = "结算方式:", .AutoSize = True}, cmbjsfs,
                                                 New Label With {.Text = "发票单号:", .AutoSize = True}, txtfpdh, New Label With {.Text = "备注:", .AutoSize = True}, cmbdjbz})
        For Each Col As String In {Lb_Col, "摘要", "金额"}
            DGV.Columns.Add(Col, Col)
        Next
        Controls.Add(DGV)
        Controls.Add(Top_Pan)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Qx, True, "") Then Me.Close()
        End If
    End Sub

    Private Sub Frm_Je_Dj_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_Yggh(cmbjsr)
        Fill_JSFS(cmbjsfs, Djtype, False)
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

    ''' <summary>
    ''' Prints the document on PrinterName ("" lets the user pick); with Edit_Flag the template
    ''' FrxFilename opens in the designer instead.
    ''' </summary>
    Public Sub Prn_Dj(ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String)
        Prn_Frx_Dj(Prn_File(), PrinterName, Edit_Flag, FrxFilename,
                   Function()
                       Dim Hjje As Decimal = 0
                       For Each R As DataGridViewRow In DGV.Rows
                           Hjje += OC_DbFiledVal_Ret_DecimalVal(R.Cells("金额").Value)
                       Next
                       Return {New String() {"业务类型", Djtype}, New String() {"单据编号", Txtdjbh.Text}, New String() {"日期", DTPrq.Value.ToString(OC_format_DateTime)},
                               New String() {"经手人", cmbjsr.Text}, New String() {"制单人", OC_Curr_Gh & ""}, New String() {"门店名称", OC_Curr_StoreName & ""},
                               New String() {"结算方式", cmbjsfs.Text}, New String() {"发票单号", txtfpdh.Text}, New String() {"单据备注", cmbdjbz.Text},
                               New String() {"合计金额", Hjje.ToString(LOA_Str_dj_xsd)}, New String() {"合计金额_大写", RMB_DX(Hjje)}}
                   End Function, DGV)
    End Sub
End Class

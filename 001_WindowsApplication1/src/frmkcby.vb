Option Compare Text

''' <summary>
''' 库存报溢单: products found over the book stock in a warehouse. Only what the print settings
''' (frmset_prn) use is here: the document in the "查看" state and Prn_Dj, which prints it with the
''' 报溢单 template or, with _Edit_Flag, opens a template in the designer with the document's data
''' registered (laid out and printed as frmkcbs).
''' </summary>
Public Class frmkcby
    Inherits System.Windows.Forms.Form

    Friend Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Friend DTPrq As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .Width = 150}
    Friend cmbck As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
    Friend cmbdjbz As New ComboBox With {.Width = 250}
    Friend DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}

    Public ZF_Flag As Boolean = False

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        frmkcbs.Init_Stock_Dj(Me, "库存报溢单", Txtdjbh, DTPrq, cmbck, cmbdjbz, DGV)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存报溢_查看单据", True, "") Then Me.Close()
        End If
    End Sub

    Private Sub frmkcby_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_Ck(cmbck, YwDj_Type.By_zsd, False, False, True)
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
        frmkcbs.Prn_Stock_Dj(Djtype, Txtdjbh.Text, DTPrq.Value, cmbck.Text, cmbdjbz.Text, ZF_Flag, DGV, LOC_Str_PrnFile_by, _PrinterName, _Edit_Flag, _FrxFilename)
    End Sub
End Class

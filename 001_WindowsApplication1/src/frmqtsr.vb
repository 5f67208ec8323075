Option Compare Text

''' <summary>
''' 其它收入单: money taken in besides sales (其它收入). Only what the print settings (frmset_prn) use
''' is here: the document in the "查看" state and Prn_Dj, which prints it with the 其它收入 template
''' or, with Edit_Flag, opens a template in the designer with the document's data registered (laid
''' out and printed as frmfyzc).
''' </summary>
Public Class frmqtsr
    Inherits System.Windows.Forms.Form

    Friend Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Friend DTPrq As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .Width = 150}
    Friend cmbjsr As New ComboBox With {.Width = 100}
    Friend cmbjsfs As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 100}
    Friend txtfpdh As New TextBox With {.Width = 120}
    Friend cmbdjbz As New ComboBox With {.Width = 250}
    Friend DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        frmfyzc.Init_Je_Dj(Me, "其它收入", "收入类别", Txtdjbh, DTPrq, cmbjsr, cmbjsfs, txtfpdh, cmbdjbz, DGV)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("其它收入", True, "") Then Me.Close()
        End If
    End Sub

    Private Sub frmqtsr_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_Yggh(cmbjsr)
        Fill_JSFS(cmbjsfs, YwDj_Type.Qtsr, False)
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
        frmfyzc.Prn_Je_Dj(YwDj_Type.Qtsr, Txtdjbh.Text, DTPrq.Value, cmbjsr.Text, cmbjsfs.Text, txtfpdh.Text, cmbdjbz.Text, DGV, LOC_Str_PrnFile_qtsr, PrinterName, Edit_Flag, FrxFilename)
    End Sub
End Class

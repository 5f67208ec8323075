' A form whose constructor stores the item code and clear flag for later use, enables the
' formal-save button only when the permission check allows it, and shows the permitted discount
' range.
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    Private SqlStr As New System.Text.StringBuilder
    Private Dt As New System.Data.DataTable
    Private Item_Type As String = "商品"
    Private SP As New Class_SP
    Private WithEvents cmbStoreName_hjh As New System.Windows.Forms.ComboBox

    Public Sub New(Spbh As String, Clear_Val_Flag As Boolean)
        InitializeComponent()

        Me.BtnChg_kc.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存盘点_存为正式单", False, "")
        _Sou_Spbh = Spbh
        _Clear_Val_Flag = Clear_Val_Flag
        ' The maximum discount is formatted to two decimals, so a maximum of 1 displays as
        ' "0-1.00".
        LbReadme_Zk.Text = "折扣:0-" & Mdl_全局变量.LOA_Sng_Zk_Max_Val.ToString("0.00") & " 如0.9是指90%  9折"

    End Sub

    ''' <summary>
    ''' These initializers run before the constructor body, so the constructor's assignments replace
    ''' these defaults.
    ''' </summary>
    Private _Sou_Spbh As String = ""
    Private _Clear_Val_Flag As Boolean = False
    Private Work_State_str As String = ""

End Class

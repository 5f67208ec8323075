Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' What the product detail reports frmreport_spkcmxb and frmreport_spxsmxb share: the title and
''' buttons on top, the find panel pandj (each report lays out its own fields there) with the product
''' filter panel Pansp below it, shown and hidden by btnfind_sp, the grid with its print, and the
''' opening of the document of the row double-clicked.
''' </summary>
Public Class frmreport_spmx_Base
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBmain As New Label
    Friend WithEvents Pan_btn As New Panel
    Friend WithEvents BtnFind As New Button
    Friend WithEvents btnfind_sp As New Button
    Friend WithEvents BtnPrn As New Button
    Friend WithEvents Btnclose As New Button
    Friend WithEvents Pan_find As New Panel
    Friend WithEvents pandj As New Panel
    Friend WithEvents Pansp As New Panel
    Friend WithEvents DTPrq1 As New DateTimePicker
    Friend WithEvents DTPrq2 As New DateTimePicker
    Friend WithEvents cmbck As New ComboBox
    Friend WithEvents UC_find_windows_sp1 As New UC_find_windows_sp
    Friend WithEvents DGV As New DataGridView

    Protected CLass_Dgv As New Class_SQLRD_DT_DGV
    Protected Dt As New DataTable
    Protected Find_SP_Window_FLag As Boolean = False

    ''' <summary>
    ''' Lays out the form titled Title: the title label Title_Width wide with the buttons after it, the
    ''' find panel pandj Pandj_Height high, the hidden product filter panel and the grid.
    ''' </summary>
    Protected Sub Init_Layout(ByVal Title As String, ByVal Title_Width As Integer, ByVal Pandj_Height As Integer)
        Me.Text = Title
        Me.Size = New Size(1000, 600)
        Pan_btn.Dock = DockStyle.Top : Pan_btn.Height = 40
        LBmain.Text = Title : LBmain.Font = New Font(LBmain.Font.FontFamily, 14, FontStyle.Bold)
        LBmain.SetBounds(8, 8, Title_Width, 26)
        Pan_btn.Controls.Add(LBmain)
        Dim X As Integer = Title_Width + 20
        For Each B As Button In {BtnFind, btnfind_sp, BtnPrn, Btnclose}
            B.SetBounds(X, 6, IIf(B Is btnfind_sp, 140, 70), 28) : X += B.Width + 6
            Pan_btn.Controls.Add(B)
        Next
        btnfind_sp.Text = "增加商品筛选条件▼"

        pandj.Dock = DockStyle.Top : pandj.Height = Pandj_Height
        Report_Format_Dates(DTPrq1, DTPrq2)

        Pansp.Dock = DockStyle.Top : Pansp.Visible = False
        UC_find_windows_sp1.Location = New Point(0, 0)
        Pansp.Controls.Add(UC_find_windows_sp1)
        Pan_find.Dock = DockStyle.Top
        Pan_find.Controls.Add(Pansp)
        Pan_find.Controls.Add(pandj)
        Pan_find.Height = pandj.Height

        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan_find)
        Me.Controls.Add(Pan_btn)
    End Sub

    ''' <summary>Closes the form when the employee lacks the right Qx_Name, else fills the product filter.</summary>
    Protected Sub Check_Qx(ByVal Qx_Name As String)
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Qx_Name, True, "") = False Then
            Me.Close()
        Else
            Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        End If
    End Sub

    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        Report_Prn_Dgv(Me, DGV, LBmain.Text, DTPrq1, DTPrq2)
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>Opens the document of the move double-clicked (the sum row has none).</summary>
    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim Ywlx As String = OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("业务").Value)
        If Ywlx = "" Then Exit Sub
        Look_YWDJ(Ywlx, OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("单据编号").Value), False, False)
    End Sub

    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            Pansp.Visible = False
            Pan_find.Height = pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            Pansp.Visible = True
            Pansp.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
            Pan_find.Height = pandj.Height + Pansp.Height
        End If
    End Sub

    ''' <summary>Setting this also shows or hides the product filter panel; the filter applies only while it is shown.</summary>
    Public Property Find_SP_Window_FLag_SetAndRet As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property

    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub
End Class

Option Compare Text
''' <summary>
''' 供应商选择: a box of the suppliers (SysVal_Gysinfo, "编号 名称") with a search button that
''' opens the supplier list (Class_GYS.Select_Bh). The supplier counterpart of Uc_kh; a change of
''' the text is reported as TabIndexChanged, as Uc_kh does.
''' </summary>
Public Class Uc_Gys
    Inherits UserControl

    Friend WithEvents cmbgys As New ComboboxBhMc
    Friend WithEvents lbmc As New Label
    Friend WithEvents BtnGEt As New Button

    Dim gys As New Class_GYS
    '控制填充窗体的Focus
    Dim Curror_skip_object = Nothing
    Dim No_Exist_Add_Flag As Boolean = False

    Public Sub New()
        lbmc.Text = "供应商:"
        lbmc.AutoSize = True
        lbmc.Location = New Point(3, 7)
        cmbgys.Location = New Point(50, 3)
        cmbgys.Size = New Size(170, 20)
        cmbgys.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        BtnGEt.Image = My.Resources.放大镜
        BtnGEt.Location = New Point(224, 2)
        BtnGEt.Size = New Size(26, 22)
        BtnGEt.Anchor = AnchorStyles.Right Or AnchorStyles.Top
        Me.Controls.AddRange(New Control() {lbmc, cmbgys, BtnGEt})
        Me.BackColor = Color.Transparent
        Me.Size = New Size(254, 26)
    End Sub

    Public Sub LockAll()
        cmbgys.Enabled = False
        BtnGEt.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the box with the suppliers. Allow_Add: Enter on a supplier that does not exist stops
    ''' there with a message (there is no supplier form to add one from here); without it Enter goes
    ''' on to Curror_Next_Object (or the parent when it is absent, disabled or hidden).
    ''' </summary>
    Public Sub Fill_Val(ByVal Allow_Add As Boolean, ByRef Curror_Next_Object As Object)
        No_Exist_Add_Flag = Allow_Add
        Curror_skip_object = Curror_Next_Object
        cmbgys.Fill_Val(SysVal_Gysinfo)
    End Sub
    Public Sub SetBh(ByVal bh As String)
        cmbgys.SetBh(bh)
    End Sub
    ''' <summary>Shows the supplier of this name (or the name alone when it is not in the list).</summary>
    Public Sub SetMc(ByVal Mc As String)
        cmbgys.SetMc(Mc)
    End Sub
    Public Function GetBh() As String
        Return cmbgys.GetBh(Nothing)
    End Function
    Public Function Getmc() As String
        Return cmbgys.GetMc
    End Function

    Private Sub BtnGEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGEt.Click
        Dim Bh As String = gys.Select_Bh()
        If Bh <> "" Then cmbgys.SetBh(Bh)
    End Sub

    Private Sub cmbgys_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgys.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If cmbgys.Text <> "" AndAlso No_Exist_Add_Flag AndAlso GetBh() = "" Then
            MessageBox.Show("您录入的供应商不存在，请重新录入或点击查找按钮选择！")
            cmbgys.Focus()
            Exit Sub
        End If
        Skip_window_curror()
    End Sub

    Private Sub Skip_window_curror()
        If IsNothing(Curror_skip_object) = False Then
            If Curror_skip_object.Enabled = True And Curror_skip_object.Visible = True Then
                Curror_skip_object.Focus()
                Exit Sub
            End If
        End If
        If IsNothing(Me.Parent) = False Then Me.Parent.Focus()
    End Sub

    Private Sub cmbgys_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgys.TextChanged
        OnTabIndexChanged(Nothing)
    End Sub
    Private Sub cmbgys_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgys.DropDown
        cmbgys.DropDownWidth = Math.Max(cmbgys.Width, Me.Width - cmbgys.Left)
    End Sub
End Class

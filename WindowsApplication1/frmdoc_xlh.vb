' A dialog for entering or editing one serial-number record together with its purchase date,
' number and supplier and its sales date, number, customer and sales type. The caller fills the
' fields through Write_val and sets Set_Cur_Dgv_row, where -1 means a new entry. The lookup
' buttons open a supplier or customer finder, pre-filtered by the current text. Save validates the
' fields and returns OK, and the caller then reads the fields itself. Option Compare Text makes
' string comparisons here, such as the empty checks, case-insensitive.
Option Compare Text
Public Class frmdoc_xlh
    Private Sub frmdoc_xlh_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1    ' 序列号，第一控件
                ' F1 moves focus to the serial number only when that box can take focus.
                If TxtXLH.Enabled = True And TxtXLH.Visible = True Then TxtXLH.Focus()
        End Select

    End Sub

    Private Sub frmdoc_xlh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CmbXslx.Items.Clear()
        ' The blank first entry lets the sales type be left empty, which Save accepts unless a
        ' sales number is filled in.
        CmbXslx.Items.Add("")
        CmbXslx.Items.Add(YwDj_Type.Lsd)
        CmbXslx.Items.Add(YwDj_Type.Pf_zsd)
        CmbXslx.Text = ""
    End Sub

    ''' <summary>
    ''' Row index in the caller's grid that this dialog edits, or -1 when a new row is being added.
    ''' </summary>
    Private Cur_Dgv_Row As Integer

    Public Property Set_Cur_Dgv_row() As Integer
        Get
            Return Cur_Dgv_Row
        End Get
        Set(ByVal value As Integer)
            Cur_Dgv_Row = value
            ' The caption tells the user whether Save adds or updates, and &Y gives it the Alt+Y
            ' shortcut.
            If value = -1 Then Me.BtnSave.Text = "&Y 增加" Else Me.BtnSave.Text = "&Y 保存"
        End Set
    End Property

    Public Sub Write_val(ByVal XLH As String, ByVal jhrq As String, ByVal jhdh As String, ByVal gys As String, _
                         ByVal xsrq As String, ByVal xsdh As String, ByVal kh As String, ByVal xslx As String)
        TxtXLH.Text = XLH
        TxtJhrq.Text = jhrq
        Txtjhdh.Text = jhdh
        txtGys.Text = gys
        txtXsrq.Text = xsrq
        txtXsdh.Text = xsdh
        txtKh.Text = kh
        CmbXslx.Text = xslx
    End Sub

    Private Sub BtnSelect_bh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_khbh.Click
        Dim New_Control As New frmkh_Find
        If New_Control Is Nothing OrElse New_Control.IsDisposed Then
            Exit Sub
        End If
        ' If the finder rejects the requested work state, it is disposed and no lookup happens.
        If New_Control.Set_Window_Work_State("单选") = False Then
            New_Control.Dispose()
            Exit Sub
        End If
        New_Control.WindowState = FormWindowState.Normal

        ' 预选客户名称
        If txtKh.Text <> "" Then
            ' The finder is shown only while its filter is applied and then hidden, because
            ' ShowDialog fails on a form that is already visible.
            New_Control.Visible() = True
            ' Single quotes are doubled so the text stays inside the SQL literal, for example a'b
            ' becomes a''b.
            New_Control.Set_Window_Findsql("[客户] like '%" & txtKh.Text.Replace("'", "''") & "%'", False)
            New_Control.Visible() = False
        End If

        If New_Control.ShowDialog() = DialogResult.OK Then
            ' Only the first selected name is taken.
            txtKh.Text = New_Control.Select_khmc_2(0)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        New_Control.Dispose()
    End Sub

    Private Sub BtnSelect_gysbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_gysbh.Click
        Dim New_Control As New frmgys_Find
        If New_Control Is Nothing OrElse New_Control.IsDisposed Then
            Exit Sub
        End If
        If New_Control.Set_Window_Work_State("单选") = False Then
            New_Control.Dispose()
            Exit Sub
        End If
        New_Control.WindowState = FormWindowState.Normal

        ' 预选供应商名称
        If txtGys.Text <> "" Then
            New_Control.Visible() = True
            New_Control.Set_Window_Findsql("[供应商] like '%" & txtGys.Text.Replace("'", "''") & "%'", False)
            New_Control.Visible() = False
        End If

        If New_Control.ShowDialog() = DialogResult.OK Then
            txtGys.Text = New_Control.Select_gysmc_2(0)
        End If
        New_Control.Dispose()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' Setting DialogResult closes the modal dialog.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Checks run in order, and the first failure focuses its field and keeps the dialog open.
        If TxtXLH.Text = "" Then
            MessageBox.Show("请先录入序列号！")
            TxtXLH.Focus() : Exit Sub
        End If

        ' 检测填写的供应商是否存在
        Dim New_Gys As Class_GYS
        If txtGys.Text <> "" Then
            New_Gys = New Class_GYS
            If New_Gys.Check_Exist_Gysmc(txtGys.Text) = False Then
                MessageBox.Show("供应商名称不存在，请重新录入!")
                txtGys.Focus() : Exit Sub
            End If
        End If
        ' 检测客户是否存在
        Dim New_Kh As Class_Kh
        If txtKh.Text <> "" Then
            New_Kh = New Class_Kh
            If New_Kh.Check_Exist_Khmc(txtKh.Text) = False Then
                MessageBox.Show("客户名称不存在，请重新录入!")
                txtKh.Focus() : Exit Sub
            End If
        End If

        ' 检测日期格式
        If TxtJhrq.Text <> "" Then
            If IsDate(TxtJhrq.Text) = False Then
                MessageBox.Show("进货日期录入格式不对，请重新录入！" & vbCrLf & "如:2015-02-18")
                TxtJhrq.Focus() : Exit Sub
            End If
            ' A valid date is rewritten in ISO form, for example 2015/2/8 becomes 2015-02-08. How
            ' the typed text is parsed depends on the current culture.
            TxtJhrq.Text = CDate(TxtJhrq.Text).ToString("yyyy-MM-dd")
        End If
        If txtXsrq.Text <> "" Then
            If IsDate(txtXsrq.Text) = False Then
                MessageBox.Show("销售日期录入格式不对，请重新录入！" & vbCrLf & "如:2015-02-18")
                txtXsrq.Focus() : Exit Sub
            End If
            txtXsrq.Text = CDate(txtXsrq.Text).ToString("yyyy-MM-dd")
        End If

        ' 检测销售类型
        If txtXsdh.Text <> "" And CmbXslx.Text = "" Then
            MessageBox.Show("因为您录入销售单号，还需要选择销售类型！")
            CmbXslx.Focus() : Exit Sub
        End If


        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub txtGys_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGys.KeyDown, TxtJhrq.KeyDown, Txtjhdh.KeyDown, _
                        txtXsdh.KeyDown, CmbXslx.KeyDown, txtXsrq.KeyDown, txtKh.KeyDown, TxtXLH.KeyDown
        ' Every input control shares one key handler.
        MyProg.Mdl_公共子程序.Proc_Cmb_Key(Me, sender, e)
    End Sub


End Class

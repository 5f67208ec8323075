' A customer picker built on the cmbkh combo box. Fill_Val loads the customer list and stores two
' settings that the Enter handler uses: whether unknown customers may be added, and which control
' gets focus next. Enter on an empty or matched entry moves focus on. Enter on an unmatched entry,
' when adding is allowed, offers to add the customer and then reloads the list. Option Compare
' Text makes this file's string comparisons case-insensitive.
Option Compare Text
Public Class Uc_kh

    Dim kh As New Class_Kh
    '控制填充窗体的Focus
    Dim Curror_skip_object = Nothing
    Dim No_Exist_Add_Flag As Boolean = False

    Public Sub LockAll()
        cmbkh.Enabled = False
        新增客户ToolStripMenuItem.Visible = False
        BtnGEt.Visible = False
        ' Moves the view button into the place of the hidden fetch button so no gap is left.
        btnkh_add_look.Left = BtnGEt.Left
    End Sub
    Public Sub Fill_Val(ByVal Allow_Add As Boolean, ByRef Curror_Next_Object As Object)
        No_Exist_Add_Flag = Allow_Add
        Curror_skip_object = Curror_Next_Object
        cmbkh.Fill_Val(SysVal_Khinfo)
    End Sub
    Public Sub SetBh(ByVal bh As String)
        cmbkh.SetBh(bh)
    End Sub
    ''' <summary>
    ''' 这只MC而不影响BH,注意若是你调用这个是因为你添加操作，则使用此函数不合适。
    ''' </summary>
    ''' <param name="Mc"></param>
    ''' <remarks></remarks>
    Public Sub SetMc(ByVal Mc As String)
        cmbkh.SetMc(Mc)
    End Sub
    Public Function GetBh() As String
        Return cmbkh.GetBh(Nothing)
    End Function
    Public Function Getmc() As String
        Return cmbkh.GetMc
    End Function
    '检查是否存在，此函数主要用于新增时候检查客户的是否存在
    Public Function Check_kh_Exist() As Boolean
        Dim tmpbh As String = GetBh()
        ' An empty code counts as not existing without querying the customer data.
        If tmpbh = "" Then
            Return False
        Else
            Return kh.Check_Exist_Khbh(GetBh)
        End If
    End Function
    Private Sub BtnGEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGEt.Click
        cmbkh.SetBh(kh.Select_Bh())
    End Sub
    Private Sub btnkh_add_look_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkh_add_look.Click
        ContextMenuStrip_kh.Show(MousePosition.X, MousePosition.Y)
    End Sub
    Private Sub 查看客户信息ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看客户信息ToolStripMenuItem.Click
        kh.OPEN_window_KH_Look(cmbkh.GetBh(Nothing))
    End Sub
    Private Sub 新增客户ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新增客户ToolStripMenuItem.Click
        kh.OPEN_window_KH_Add()
        cmbkh.Fill_Val(SysVal_Khinfo)
    End Sub
    Private Sub cmbkh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbkh.KeyDown
        ' This parses as (e.KeyCode = Keys.Enter) = False, so every key except Enter leaves at
        ' once.
        If e.KeyCode = Keys.Enter = False Then Exit Sub
        If cmbkh.Text = "" Then
            Skip_window_curror()
        Else
            If No_Exist_Add_Flag = True Then
                '检查操作员是否已经执行按enter如果操作员执行ENTER则认为
                '操作员不想输入，只匹配
                If Check_kh_Exist() = False Then
                    If MsgBox("您录入的客户不存在，是否要新增加？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        ' Answering No clears the entry and keeps focus here.
                        cmbkh.Text = ""
                        Exit Sub
                    End If
                    ' If the operator lacks permission to add customers, nothing further happens
                    ' and focus stays.
                    If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("增加客户", True, "") = True Then
                        If kh.OPEN_window_KH_Add() = False Then
                            Exit Sub
                        End If
                        ' Reloads the list so the newly added customer can be matched, then
                        ' returns focus for another Enter.
                        cmbkh.Fill_Val(SysVal_Khinfo)
                        cmbkh.Focus()
                    End If
                Else
                    Skip_window_curror()
                End If
            Else
                Skip_window_curror()
            End If
        End If
    End Sub


    Private Sub Skip_window_curror()
        If IsNothing(Curror_skip_object) = False Then
            ' The target is held as Object, so Enabled, Visible and Focus are late-bound; a hidden
            ' or disabled target falls through to the parent.
            If Curror_skip_object.Enabled = True And Curror_skip_object.Visible = True Then
                Curror_skip_object.Focus()
                Exit Sub
            End If
        End If
        If IsNothing(Me.Parent) = False Then
            Me.Parent.Focus()
        Else
        End If
    End Sub

    Private Sub cmbkh_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbkh.TextChanged
        ' Raises TabIndexChanged on every text edit, so hosts can use that event as a change
        ' notice.
        OnTabIndexChanged(Nothing)
    End Sub
    Private Sub cmbkh_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbkh.DropDown
        ' Widens the drop-down to the control's width minus the Panleft panel.
        cmbkh.DropDownWidth = Me.Width - Panleft.Width
    End Sub
End Class

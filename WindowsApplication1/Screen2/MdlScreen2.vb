' Shows a second window (frmqt2) for the main sales form. Disp_Screen2 picks monitor 1 normally or
' monitor 0 in test mode, and showOnMonitor creates and places a maximized window there. The
' shared Fscreen2 is set to Nothing whenever the window is not shown, so callers must check it
' before use. The main form's ad timer is re-enabled only on success.
Option Compare Text
Namespace Screen2
Module MdlScreen2
    Public Fscreen2 As New frmqt2
    '第二个屏幕的订单
    Public Sub Disp_Screen2(ByRef FrmMianScreen As frmqt, ByVal test_disp_screen2_flag As Boolean)

        FrmMianScreen.Timerqt2_disp_GG.Enabled = False
        ' The setting is in seconds; Interval takes milliseconds.
        FrmMianScreen.Timerqt2_disp_GG.Interval = LOC_Int_Screen2_formJqToDispGG * 1000

        If IsNothing(Fscreen2) Then
            Fscreen2 = New frmqt2
        End If

        Fscreen2.Panbtn.Visible = False

        Dim frm_screenNumber As Integer
        frm_screenNumber = 1
        If test_disp_screen2_flag Then
            frm_screenNumber = 0
            ' Test mode uses a fixed 10 × 60 × 1000 = 600000 ms interval instead of the setting.
            FrmMianScreen.Timerqt2_disp_GG.Interval = 10 * 60 * 1000
        Else
            '选择不显示副屏的条件
            If LOC_Int_Screen2_Disp = 0 Then
                Fscreen2 = Nothing
                Exit Sub
            End If
        End If
        '-----------------------------------------------------------------------------------------------------
        Dim str_Screen() As Screen

        str_Screen = Screen.AllScreens

        If str_Screen.Length = 0 Then
            Fscreen2 = Nothing
            Exit Sub
        End If


        ' showOnMonitor replaces Fscreen2 through ByRef with a newly created frmqt2.
        If showOnMonitor(Fscreen2, frm_screenNumber) = False Then
            Fscreen2 = Nothing
            FrmMianScreen.Timerqt2_disp_GG.Enabled = False
            Exit Sub
        End If

        ' Widens the left panel only if the right panel stays above 500 afterwards, e.g. right
        ' 800, add 200 → 600 > 500, so the left panel grows by 200.
        If Fscreen2.Panright.Width - LOC_Int_Screen2_dgv_width_add > 500 Then
            Fscreen2.Panleft.Width = Fscreen2.Panleft.Width + LOC_Int_Screen2_dgv_width_add
        End If

        FrmMianScreen.Timerqt2_disp_GG.Enabled = True
        Fscreen2.Timer1.Interval = LOC_Int_Screen2_GGPicDispSPEED * 1000

    End Sub
    Private Function showOnMonitor(ByRef frm As Form, ByVal OnMonitorNum As Integer) As Boolean

        Try
            ' 取所有的屏幕
            ' 判断屏幕集合中有多少个有效屏幕
            ' 如果参数大于已有屏幕数量
            ' 就直接返回 false
            ' Screen.AllScreens 可以取到所有已连接的屏幕；
            ' 如果，该属性得到的集合中包含两个屏幕，从 0 开始它们的索引号依次是 0 和 1
            Dim screens() As Screen = Screen.AllScreens
            ' Indexes are zero-based, so with two screens only 0 and 1 pass.
            If OnMonitorNum >= screens.Length Then
                Return False
            End If
            frm = New frmqt2

            ' 以下设置 Form 的位置于参数指定的屏幕上
            ' 设置起始位置为 Manual ，否则窗体的位置不听用
            frm.StartPosition = FormStartPosition.Manual
            frm.Location = New Point(screens(OnMonitorNum).Bounds.Left, screens(OnMonitorNum).Bounds.Top)

            ' 如果你的窗体需要铺满指定的屏幕，那么这样设置，否则可以不设置
            frm.WindowState = FormWindowState.Maximized

            ' 显示该窗体
            frm.Show()
            ' The button panel appears only on monitor 0, which only test mode requests.
            If OnMonitorNum = 0 Then
                DirectCast(frm, frmqt2).Panbtn.Visible = True
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("显示副屏失败！" & vbCrLf & ex.Message)
            Return False
        End Try


    End Function
End Module
End Namespace

' Shows a member card's outstanding credit balance and lets the user settle it in full, settle
' part of it, or view its details. The constructor puts the card number into the text box and
' loads the balance at once. Get_Hyqk is the shared step: it checks the card through Class_hy and
' writes the formatted balance into lbQkje. Both settle actions run Check_Save first, and the
' partial and detail actions open a frmqt_find window filtered to the card. Option Compare Text
' makes string comparisons in this file case-insensitive.
Option Compare Text
Public Class Frmqt_Hy_Lsqk_Js
    Private HY As New Class_hy
    Public Sub New(ByVal hykh As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        txthykh.Text = hykh
        ' The balance is loaded during construction, so an unknown card number raises its message
        ' box before the form is shown.
        Get_Hyqk()

    End Sub

    Private Sub Frmqt_Hy_Lsqk_Js_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub


    Private Sub me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                BtnJs_All_Click(Me, Nothing)
            Case Keys.F2
                BtnJs_Bf_Click(Me, Nothing)
            Case Keys.F3
                BtnLookMx_Click(Me, Nothing)
            Case Keys.F8
                BtnSelect_hykh_Click(Me, Nothing)
            Case Else

        End Select
    End Sub


    '===============================================
    '设置欠款记录
    '===============================================
    Private Function Get_Hyqk() As Boolean
        '设置欠款记录
        lbQkje.Text = 0.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
        ' The label was just reset to a formatted zero, so an empty or unknown card leaves it at
        ' zero; the function returns True only when the card exists.
        If txthykh.Text <> "" Then
            If Not HY.is_Exist_hykh(txthykh.Text) Then
                MessageBox.Show("会员卡号不存在！")
                Return False
            Else
                lbQkje.Text = HY.HY_Read_LsWfJe(txthykh.Text).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                Return True
            End If
        Else
            Return False
        End If
    End Function
    Private Sub BtnSelect_hykh_Click(sender As Object, e As EventArgs) Handles BtnSelect_hykh.Click
        ' The lookup result overwrites whatever was typed, and the balance is then reloaded for
        ' that card.
        txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, "综合查询")
        Get_Hyqk()
    End Sub

    '===============================================
    '关闭
    '===============================================
    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        DialogResult = DialogResult.Cancel
    End Sub

    '===============================================
    '保存前的检查
    '===============================================
    Private Function Check_Save() As Boolean
        ' The balance is read again from the data rather than taken from the label, so a card
        ' number edited since the last lookup is checked again.
        If Get_Hyqk() = False Then
            Return False
        End If
        If Not IsNumeric(lbQkje.Text) Then
            MessageBox.Show("无欠款金额！")
            Return False
        End If
        ' A balance of 0 or a negative amount blocks settlement.
        If CDec(lbQkje.Text) <= 0 Then
            MessageBox.Show("无欠款金额！")
            Return False
        End If
        Return True
    End Function


    Private Sub BtnJs_All_Click(sender As Object, e As EventArgs) Handles BtnJs_All.Click
        If Not Check_Save() Then
            Exit Sub
        End If
        Dim frm As New frmqt_find
        ' This form closes only when the full settlement reports success.
        If frm.Lsqk_Js_ALL(txthykh.Text) Then
            MessageBox.Show("欠款已全部结清！")
            Close()
        End If
    End Sub

    Private Sub BtnJs_Bf_Click(sender As Object, e As EventArgs) Handles BtnJs_Bf.Click
        If Not Check_Save() Then
            Exit Sub
        End If
        Look_Mx(True)
    End Sub

    Private Sub BtnLookMx_Click(sender As Object, e As EventArgs) Handles BtnLookMx.Click
        Look_Mx(False)
    End Sub

    Private Sub Look_Mx(ByVal Js_Flag As Boolean)
        ' Any frmqt_find already open is closed first, so only one query window shows the filtered
        ' list.
        Dim frm_hy As Object = MyProg.Mdl_公共子程序.Check_WinForm_Open("frmqt_find")
        If Not IsNothing(frm_hy) Then
            CType(frm_hy, frmqt_find).Close()
        End If
        Dim frm As New frmqt_find
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.Show()
        frm.chkjszt_qk.Checked = True
        frm.chkjszt_jq.Checked = False
        ' With owed checked, settled unchecked and a very wide date range, the query lists every
        ' unsettled record for this card.
        frm.DTPrq1.Value = CDate("1901-1-1")
        frm.DTPrq2.Value = CDate("2100-1-1")
        frm.txthykh.Text = txthykh.Text
        frm.Find_sp("sql", "")
        If Js_Flag Then
            ' Partial settlement hides the search panel so the filter set here cannot be changed.
            frm.Pan_find.Visible = False
        End If
    End Sub
    Private Sub txthykh_KeyDown(sender As Object, e As KeyEventArgs) Handles txthykh.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the settle-all button only when the card is valid.
            If Get_Hyqk() Then
                BtnJs_All.Focus()
            End If
        End If
    End Sub

End Class

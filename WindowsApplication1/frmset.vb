''' <summary>
''' The settings window: a button for each settings form on the left; Set_CurFrm shows the form of
''' the button it is given on the right.
''' </summary>
Public Class frmset
    Inherits System.Windows.Forms.Form
    Friend WithEvents btnls As New Button With {.Text = "零售参数设置"}
    Friend WithEvents btnwjsb As New Button With {.Text = "外接设备"}
    Friend WithEvents btnhy As New Button With {.Text = "会员设置"}
    Friend WithEvents btnwmsp As New Button With {.Text = "无码商品"}
    Friend WithEvents btnprn As New Button With {.Text = "打印设置"}
    Private ReadOnly Pan_Frm As New Panel With {.Dock = DockStyle.Fill}
    Private ReadOnly Frm_Of As New Dictionary(Of Button, Func(Of Form))
    Private Cur_Frm As Form

    Public Sub New()
        Text = "系统设置"
        ClientSize = New Size(1000, 680)
        StartPosition = FormStartPosition.CenterScreen
        Dim Pan_Btn As New FlowLayoutPanel With {.Dock = DockStyle.Left, .Width = 130, .FlowDirection = FlowDirection.TopDown}
        Controls.Add(Pan_Frm)
        Controls.Add(Pan_Btn)
        Frm_Of(btnls) = Function() New frmset_LS
        Frm_Of(btnhy) = Function() New frmset_hy
        Frm_Of(btnwjsb) = AddressOf Device_Settings
        Frm_Of(btnwmsp) = Function() New frmset_wmsp
        Frm_Of(btnprn) = Function() New frmset_prn
        For Each Btn As Button In {btnls, btnwjsb, btnhy, btnwmsp, btnprn}
            Btn.Size = New Size(120, 36)
            Pan_Btn.Controls.Add(Btn)
            AddHandler Btn.Click, Sub(sender, e) Set_CurFrm(CType(sender, Button))
        Next
    End Sub

    ''' <summary>Shows the settings form of the button inside this window, closing the one shown before.</summary>
    Public Sub Set_CurFrm(ByVal Btn As Button)
        If Not Frm_Of.ContainsKey(Btn) Then Exit Sub
        If Cur_Frm IsNot Nothing Then Cur_Frm.Close()
        Cur_Frm = Frm_Of(Btn)()
        If Cur_Frm.IsDisposed Then Exit Sub
        Cur_Frm.TopLevel = False
        Cur_Frm.FormBorderStyle = FormBorderStyle.None
        Cur_Frm.Dock = DockStyle.Fill
        Pan_Frm.Controls.Add(Cur_Frm)
        Cur_Frm.Show()
        Text = "系统设置 - " & Btn.Text
    End Sub

    ''' <summary>The device settings: the IC card reader, the customer's second screen, and the scale, pole display and cash drawer, a tab each.</summary>
    Private Function Device_Settings() As Form
        Dim Frm As New Form
        Dim Tabs As New TabControl With {.Dock = DockStyle.Fill}
        For Each Page As Form In {New frmset_ic With {.Text = "IC卡"}, New frmset_screen2 With {.Text = "客显副屏"}, New frmset_wjsb With {.Text = "称、客显、钱箱"}}
            Dim Tab As New TabPage(Page.Text)
            Page.TopLevel = False
            Page.FormBorderStyle = FormBorderStyle.None
            Page.Dock = DockStyle.Fill
            Tab.Controls.Add(Page)
            Tabs.TabPages.Add(Tab)
            Page.Show()
        Next
        Frm.Controls.Add(Tabs)
        Return Frm
    End Function
End Class

Option Compare Text
''' <summary>
''' 外接设备 - 称、客显、钱箱: the scale (大华_计价称台称_启用 / _端口 / _波特率, 台称_类型), the pole
''' display (使用客显, 客显类型, 客显端口, 客显显示方式) and the cash drawer (钱箱, 开箱指令, 开箱端口),
''' shown as read_gsxx read them and saved through write_gsxx. The boxes take any port name
''' (com1, /dev/ttyUSB0, ...).
''' </summary>
Public Class frmset_wjsb
    Inherits Form

    Public chkTc As New CheckBox With {.Text = "启用"}, cmbTc_type As New ComboBox, cmbTc_port As New ComboBox, cmbTc_baud As New ComboBox
    Public chkPd As New CheckBox With {.Text = "使用客显"}, cmbPd_type As New ComboBox, cmbPd_port As New ComboBox, cmbPd_dispmode As New ComboBox
    Public chkQx As New CheckBox With {.Text = "使用钱箱"}, cmbKxzl As New ComboBox, cmbKxdk As New ComboBox
    Public WithEvents Btnsave As New Button With {.Text = "保存"}

    Public Sub New()
        ' Ctls and Names are parallel: the label at index i describes control i. Both arrays must
        ' keep the same length and order.
        Dim Ctls() As Control = {chkTc, cmbTc_type, cmbTc_port, cmbTc_baud, chkPd, cmbPd_type, cmbPd_port, cmbPd_dispmode, chkQx, cmbKxzl, cmbKxdk}
        Dim Names() As String = {"计价称(台称):", "台称类型:", "台称端口:", "台称波特率:", "客显:", "客显类型:", "客显端口:", "客显显示方式:", "钱箱:", "开箱指令:", "开箱端口:"}
        For i As Integer = 0 To Ctls.GetUpperBound(0)
            ' Rows are 30 px apart. For example, i = 3 (台称波特率) puts the label at y 105 and its box
            ' at y 102.
            Controls.Add(New Label With {.Text = Names(i), .Location = New Point(12, 15 + i * 30), .AutoSize = True})
            Ctls(i).SetBounds(130, 12 + i * 30, 260, 22)
            Controls.Add(Ctls(i))
        Next
        ' The combo boxes keep the default DropDown style, so these lists are only suggestions and
        ' any port name can be typed.
        Dim Ports() As String = {"com1", "com2", "com3", "com4"}
        cmbTc_type.Items.AddRange({"大华acs系列", "顶尖OS2"})
        cmbTc_port.Items.AddRange(Ports)
        cmbTc_baud.Items.AddRange({"2400", "4800", "9600", "19200"})
        cmbPd_type.Items.AddRange({"单行11位", "双行"})
        cmbPd_port.Items.AddRange(Ports)
        cmbPd_dispmode.Items.AddRange({"零售时显示每个商品的单价", "零售时显示合计金额"})
        ' One preset cash-drawer open command is offered; whatever text is in the box is saved as
        ' typed.
        cmbKxzl.Items.Add("27,112,0,60,255")
        cmbKxdk.Items.AddRange({"LPT1", "com1", "com2"})
        ' The save button goes below the last row, at 12 + 11 × 30 = 342.
        Btnsave.SetBounds(305, 12 + Ctls.Length * 30, 85, 30)
        Controls.Add(Btnsave)

        ' In each "Checked = X = 1" the second = is a comparison, so the box is ticked only when
        ' the flag is exactly 1.
        chkTc.Checked = LOC_Int_TaiChen_DaHua_JJC_Use = 1 : cmbTc_type.Text = LOC_Str_TaiChen_type
        cmbTc_port.Text = LOC_Str_TaiChen_DaHua_PortName : cmbTc_baud.Text = LOC_Int_TaiChen_DaHua_Baudrate.ToString
        chkPd.Checked = LOC_Int_pd_use = 1 : cmbPd_type.Text = LOC_Str_pd_type : cmbPd_port.Text = LOC_Str_pd_port : cmbPd_dispmode.Text = LOC_Str_pd_dispmode
        ' The cash-drawer box is ticked for any non-zero flag, while saving writes back 1 or 0.
        chkQx.Checked = LOC_Int_useqx <> 0 : cmbKxzl.Text = LOC_Str_kxzl : cmbKxdk.Text = LOC_Str_kxdk
    End Sub

    Private Sub Btnsave_Click(sender As Object, e As EventArgs) Handles Btnsave.Click
        LOC_Int_TaiChen_DaHua_JJC_Use = IIf(chkTc.Checked, 1, 0) : LOC_Str_TaiChen_type = cmbTc_type.Text
        ' Val reads the leading number of the baud text: "9600" gives 9600, and text without a
        ' leading number gives 0.
        LOC_Str_TaiChen_DaHua_PortName = cmbTc_port.Text : LOC_Int_TaiChen_DaHua_Baudrate = Val(cmbTc_baud.Text)
        LOC_Int_pd_use = IIf(chkPd.Checked, 1, 0) : LOC_Str_pd_type = cmbPd_type.Text : LOC_Str_pd_port = cmbPd_port.Text : LOC_Str_pd_dispmode = cmbPd_dispmode.Text
        LOC_Int_useqx = IIf(chkQx.Checked, 1, 0) : LOC_Str_kxzl = cmbKxzl.Text : LOC_Str_kxdk = cmbKxdk.Text
        ' write_gsxx takes no arguments, so every setting must be in the globals above before it
        ' is called. The form stays open after saving.
        write_gsxx()
        MessageBox.Show("保存完成！")
    End Sub
End Class

' Lets the user pick the IC card reader type, card type, port and baud rate, then store or test
' them. On load the combo boxes get fixed choices and then show the values held in the shared
' settings. Saving copies the selections back into those settings and persists them with
' Write_sysinfo. The connection test saves first and then tries to start the reader.
Option Compare Text

Public Class frmset_ic

    Private Sub frmset_ic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbreadertype.Items.Clear()
        cmbreadertype.Items.Add("明华urf_r330")
        cmbreadertype.SelectedIndex = 0
        cmbcardtype.Items.Clear()
        cmbcardtype.Items.Add("M1")
        cmbcardtype.SelectedIndex = 0
        '读卡器连接端口号
        comboPort.Items.Add("0")
        comboPort.Items.Add("1")
        comboPort.Items.Add("2")
        comboPort.Items.Add("3")
        comboPort.Items.Add("4")
        comboPort.Items.Add("5")
        comboPort.Items.Add("6")
        comboPort.SelectedIndex = 0
        '连接读卡器的波特率
        comboBaud.Items.Add("9600")
        comboBaud.Items.Add("19200")
        comboBaud.Items.Add("38400")
        comboBaud.Items.Add("57600")
        comboBaud.Items.Add("115200")
        comboBaud.SelectedIndex = 4
        ' The stored settings are applied after the default SelectedIndex values, so they take
        ' precedence over those defaults.
        cmbreadertype.Text = LOA_Str_IC_ReaderType
        cmbcardtype.Text = LOA_Str_IC_CardType
        comboPort.Text = LOA_Int_IC_PortNO.ToString
        comboBaud.Text = LOA_Int_IC_Baud.ToString
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnecttest.Click
        ' Saving first means IC_init works with the values just chosen. A failed save does not
        ' stop the test.
        Me.Save_Para()
        Dim icclass As New class_ic
        Dim val As String = icclass.IC_init(True)
        ' An empty string from IC_init counts as success. Only then is the reader taken offline
        ' and the pass message shown.
        If val = "" Then
            icclass.IC_offline()
            MessageBox.Show("测试通过!")
        End If
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Save_Para() Then
            MessageBox.Show("保存完成！")
        End If
    End Sub
    Private Function Save_Para() As Boolean
        Try
            '保存参数
            LOA_Str_IC_ReaderType = cmbreadertype.Text
            LOA_Str_IC_CardType = cmbcardtype.Text
            ' A non-numeric baud or port text throws here and goes to the Catch. Reader and card
            ' type are already updated by then, but Write_sysinfo is skipped.
            LOA_Int_IC_Baud = CType(comboBaud.Text, Integer)
            LOA_Int_IC_PortNO = CType(comboPort.Text, Integer)
            Write_sysinfo()
            Return True
        Catch ex As Exception
            MessageBox.Show("保存参数失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
End Class

Option Compare Text
''' <summary>
''' 下发数据到托利多秤: shows the PLU file the product search just wrote (plu.txt in the program
''' folder, Creat_Tmc_TxtFileName_For_TLD) and sends it to the scale at the IP address and port
''' entered, over the network.
''' </summary>
Public Class FrmDOC_TMC_TLD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file is read once for display at Load and again at send, so the bytes sent can differ
    ''' from the text shown.
    ''' </summary>
    Friend Plu_File As String = Application.StartupPath & "\plu.txt"
    Friend TxtPlu As New TextBox
    Friend TxtIp As New TextBox
    Friend TxtPort As New TextBox
    Friend WithEvents BtnSend As New Button
    Friend WithEvents BtnClose As New Button

    Public Sub New()
        Me.Text = "下发数据到托利多秤"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(600, 420)
        Dim PanTop As New Panel With {.Dock = DockStyle.Top, .Height = 44}
        PanTop.Controls.Add(New Label With {.Text = "秤的IP地址:", .AutoSize = True, .Location = New Point(12, 14)})
        TxtIp.SetBounds(95, 10, 150, 23)
        PanTop.Controls.Add(New Label With {.Text = "端口:", .AutoSize = True, .Location = New Point(260, 14)})
        TxtPort.SetBounds(300, 10, 70, 23)
        TxtPort.Text = "3001"
        BtnSend.Text = "下发"
        BtnSend.SetBounds(390, 8, 90, 28)
        BtnClose.Text = "&X 关闭"
        BtnClose.SetBounds(490, 8, 90, 28)
        BtnClose.DialogResult = DialogResult.Cancel
        PanTop.Controls.AddRange({TxtIp, TxtPort, BtnSend, BtnClose})
        TxtPlu.Multiline = True
        TxtPlu.ReadOnly = True
        TxtPlu.ScrollBars = ScrollBars.Both
        TxtPlu.WordWrap = False
        TxtPlu.Dock = DockStyle.Fill
        Me.Controls.AddRange({TxtPlu, PanTop})
        Me.CancelButton = BtnClose
    End Sub

    Private Sub FrmDOC_TMC_TLD_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The file is decoded with the system default code page only for display. The send uses
        ' the file's raw bytes unchanged.
        If IO.File.Exists(Plu_File) Then TxtPlu.Text = IO.File.ReadAllText(Plu_File, System.Text.Encoding.GetEncoding(0))
    End Sub

    Private Sub BtnSend_Click(sender As Object, e As EventArgs) Handles BtnSend.Click
        If IO.File.Exists(Plu_File) = False Then
            MessageBox.Show("没有找到下发文件:" & Plu_File)
            Exit Sub
        End If
        ' If the send fails, Send_To_Scale has already shown the error message.
        If Send_To_Scale(TxtIp.Text, TxtPort.Text, IO.File.ReadAllBytes(Plu_File)) Then
            Sysrec_Add(Now, OC_Curr_Gh, "下发数据到托利多秤:" & TxtIp.Text)
            ' The product count comes from the non-empty lines shown at Load, not from the bytes
            ' just sent.
            MessageBox.Show("下发成功！共 " & TxtPlu.Lines.Count(Function(L) L <> "") & " 个商品。")
        End If
    End Sub

    ''' <summary>Sends the data to the scale at Ip:Port; False (after a message) when it can't be reached.</summary>
    Friend Shared Function Send_To_Scale(ByVal Ip As String, ByVal Port As String, ByVal Data() As Byte) As Boolean
        ' Val reads the leading number, so a port of "abc" gives 0 and is rejected, while "3001x"
        ' is accepted as 3001.
        If Ip.Trim = "" Or Val(Port) <= 0 Then
            MessageBox.Show("请先录入秤的IP地址和端口！")
            Return False
        End If
        Try
            Using Tcp As New System.Net.Sockets.TcpClient
                ' This waits at most 5 seconds. A connect that fails sooner makes Wait throw, and
                ' that exception is caught below.
                If Tcp.ConnectAsync(Ip.Trim, CInt(Val(Port))).Wait(5000) = False Then Throw New TimeoutException("连接超时")
                ' The data is written in one call and no reply is read. Closing the connection at
                ' End Using means True only confirms the bytes were written.
                Tcp.GetStream.Write(Data, 0, Data.Length)
            End Using
            Return True
        Catch ex As Exception
            ' Timeout, refused connection and out-of-range port all end here with the exception
            ' text shown.
            MessageBox.Show("连接秤 " & Ip & ":" & Port & " 失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
End Class

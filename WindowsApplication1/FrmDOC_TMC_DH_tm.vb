Option Compare Text
''' <summary>
''' 将商品信息直接下发到大华秤: the products of the search grid as PLU records of the 大华 TM
''' barcode scale, sent to the scale at the IP address and port entered (the records sent are
''' kept in dhplu.txt in the program folder). One line per product:
''' "!0V" PLU number (4) "A" item code (7) price in 分 (6) mode (1: 0 by weight, 1 by piece)
''' tare "000000" shelf-life days (3) shop number (2) "B" name in GB2312 区位码 (4 digits a
''' character) "CDE".
''' </summary>
Public Class FrmDOC_TMC_DH_tm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwritten on every click of BtnSend before the connection is tried, so it also holds a
    ''' batch the scale never received.
    ''' </summary>
    Friend Dh_File As String = Application.StartupPath & "\dhplu.txt"
    Friend DGV As New DataGridView
    Friend TxtDh As New TextBox
    Friend TxtIp As New TextBox
    Friend TxtPort As New TextBox
    Friend WithEvents BtnSend As New Button
    Friend WithEvents BtnClose As New Button

    ''' <summary>
    ''' Rows are copied once from Sp_Dgv into a new table, so later edits in the search grid do not
    ''' reach this form.
    ''' </summary>
    Public Sub New(ByVal Sp_Dgv As DataGridView)
        Me.Text = "将商品信息直接下发到大华秤"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(720, 440)
        Dim PanTop As New Panel With {.Dock = DockStyle.Top, .Height = 44}
        PanTop.Controls.Add(New Label With {.Text = "店号:", .AutoSize = True, .Location = New Point(12, 14)})
        TxtDh.SetBounds(50, 10, 40, 23)
        TxtDh.Text = "00"
        TxtDh.MaxLength = 2
        PanTop.Controls.Add(New Label With {.Text = "秤的IP地址:", .AutoSize = True, .Location = New Point(105, 14)})
        TxtIp.SetBounds(190, 10, 140, 23)
        PanTop.Controls.Add(New Label With {.Text = "端口:", .AutoSize = True, .Location = New Point(340, 14)})
        TxtPort.SetBounds(380, 10, 60, 23)
        TxtPort.Text = "4001"
        BtnSend.Text = "下发"
        BtnSend.SetBounds(510, 8, 90, 28)
        BtnClose.Text = "&X 关闭"
        BtnClose.SetBounds(610, 8, 90, 28)
        BtnClose.DialogResult = DialogResult.Cancel
        PanTop.Controls.AddRange({TxtDh, TxtIp, TxtPort, BtnSend, BtnClose})
        Dim T As New DataTable
        For Each C As String In {"PLU编号", "商品编号", "商品名称", "单价", "模式", "有效期"}
            T.Columns.Add(C)
        Next
        For Each R As DataGridViewRow In Sp_Dgv.Rows
            ' Cell_Val gives "" for a missing column, so a source grid without a 商品编号 column
            ' yields an empty table.
            If R.IsNewRow OrElse Cell_Val(R, "商品编号") = "" Then Continue For
            ' The PLU is padded to 4 and only its last 4 characters are kept: "7" becomes "0007"
            ' and "12345" becomes "2345". The price is stored as text with two decimals. Val takes
            ' the leading number of 保质期 ("30天" gives 30, "" gives 0).
            T.Rows.Add(Strings.Right(Plu_No(R).PadLeft(4, "0"c), 4), Cell_Val(R, "商品编号"), Cell_Val(R, "商品名称"),
                       OC_DbFiledVal_Ret_DecimalVal(Cell_Val(R, "零售价")).ToString("0.00"), Jjfs(R), Val(Cell_Val(R, "保质期")))
        Next
        ' BtnSend_Click reads this table back rather than the source grid. ReadOnly means the
        ' values sent are the ones computed above.
        DGV.DataSource = T
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        Me.Controls.AddRange({DGV, PanTop})
        Me.CancelButton = BtnClose
    End Sub

    ''' <summary>
    ''' The "" result lets optional columns fall back to defaults; an absent 保质期 becomes Val("") = 0
    ''' and is sent as "000".
    ''' </summary>
    Private Function Cell_Val(ByVal R As DataGridViewRow, ByVal Col As String) As String
        If R.DataGridView.Columns.Contains(Col) = False Then Return ""
        Return OC_DbFiledVal_Ret_StrVal(R.Cells(Col).Value)
    End Function

    Private Sub BtnSend_Click(sender As Object, e As EventArgs) Handles BtnSend.Click
        ' GB2312 is used only to compute the 区位码 digits. The line itself is encoded as ASCII, so
        ' every field must come out as plain ASCII.
        Dim Gb As System.Text.Encoding = System.Text.Encoding.GetEncoding("GB2312")
        Dim Sb As New System.Text.StringBuilder
        For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
            Dim Qwm As New System.Text.StringBuilder
            ' Only characters that encode to two bytes are kept. Subtracting &HA0 from each byte
            ' gives the zone and position, so bytes &HB0 &HA1 give "16" and "01", that is "1601".
            ' ASCII letters and digits are single-byte and are dropped from the name.
            For Each B() As Byte In R("商品名称").ToString.Select(Function(c) Gb.GetBytes(c.ToString))
                If B.Length = 2 Then Qwm.Append((B(0) - &HA0).ToString("00")).Append((B(1) - &HA0).ToString("00"))
            Next
            ' Non-digits are stripped before padding: "AB-1234" gives "1234", then "0001234". Of a
            ' longer code only the last 7 digits stay.
            Dim Code As String = New String(R("商品编号").ToString.Where(Function(c) Char.IsDigit(c)).ToArray)
            Sb.Append("!0V").Append(R("PLU编号")).Append("A").Append(Strings.Right(Code.PadLeft(7, "0"c), 7))
            ' The price is converted to 分, so "12.50" becomes 1250 and is sent as "001250". The
            ' tare field is always six zeros.
            Sb.Append(CLng(CDec(R("单价")) * 100).ToString("000000")).Append(R("模式")).Append("000000")
            ' The shop number is left-padded and cut to two characters, so "5" is sent as "05".
            Sb.Append(CInt(R("有效期")).ToString("000")).Append(Strings.Right(TxtDh.Text.PadLeft(2, "0"c), 2))
            Sb.Append("B").Append(Qwm).Append("CDE").Append(vbCrLf)
        Next
        ' Sb can only be empty when the grid has no rows.
        If Sb.Length = 0 Then
            MessageBox.Show("没有可以下发的商品！")
            Exit Sub
        End If
        IO.File.WriteAllText(Dh_File, Sb.ToString, System.Text.Encoding.ASCII)
        ' Send_To_Scale checks the address and shows its own error message, so only the success
        ' case is handled here.
        If FrmDOC_TMC_TLD.Send_To_Scale(TxtIp.Text, TxtPort.Text, System.Text.Encoding.ASCII.GetBytes(Sb.ToString)) Then
            Sysrec_Add(Now, OC_Curr_Gh, "下发数据到大华秤:" & TxtIp.Text)
            ' The grid row count equals the number of lines built above.
            MessageBox.Show("下发成功！共 " & DGV.Rows.Count & " 个商品。")
        End If
    End Sub
End Class

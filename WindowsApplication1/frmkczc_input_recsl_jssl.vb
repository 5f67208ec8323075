Option Compare Text
''' <summary>
''' Enters how much of a transfer line the receiving warehouse accepts (txtrecsl, dtprecsj,
''' cmbrecbz) and rejects (txtnojssl, dtpnojssj, cmbnojsbz). It opens with the line's present
''' values, or all of the quantity accepted when nothing was entered yet.
''' </summary>
Public Class frmkczc_input_recsl_jssl
    Inherits frmkczc_input_dlg

    Friend WithEvents txtrecsl As New TextBox With {.Location = New Point(90, 40), .Width = 90}
    Friend WithEvents dtprecsj As New DateTimePicker With {.Location = New Point(190, 40), .Width = 150}
    Friend WithEvents cmbrecbz As New ComboBox With {.Location = New Point(350, 40), .Width = 150}
    Friend WithEvents txtnojssl As New TextBox With {.Location = New Point(90, 72), .Width = 90}
    Friend WithEvents dtpnojssj As New DateTimePicker With {.Location = New Point(190, 72), .Width = 150}
    Friend WithEvents cmbnojsbz As New ComboBox With {.Location = New Point(350, 72), .Width = 150}

    ''' <summary>
    ''' Reads the one 转仓单 line keyed by both document number and product code. When no row matches,
    ''' both boxes show zero in OC_format_Num and lbspxx keeps the text Init_Dlg gave it.
    ''' </summary>
    Public Sub New(ByVal Djbh As String, ByVal Spbh As String)
        Init_Dlg("填写接收与拒收数量", New Size(515, 145), New Point(330, 108),
                 {New Label With {.Text = "接收数量:", .AutoSize = True, .Location = New Point(12, 43)}, txtrecsl, dtprecsj, cmbrecbz,
                  New Label With {.Text = "拒收数量:", .AutoSize = True, .Location = New Point(12, 75)}, txtnojssl, dtpnojssj, cmbnojsbz}, {txtrecsl, txtnojssl})
        ' Both pickers show date and time to the second and start at the moment the dialog is
        ' built. Only the quantities and the two remark texts are read back from the line; its
        ' stored times are not.
        For Each Dtp As DateTimePicker In {dtprecsj, dtpnojssj}
            Dtp.Format = DateTimePickerFormat.Custom
            Dtp.CustomFormat = "yyyy-MM-dd HH:mm:ss"
            Dtp.Value = Now
        Next
        ' The two remark lists are filled before the stored 接收备注 and 拒收原因 are assigned below, so
        ' those texts are set on filled lists.
        Fill_Ywdjbz(cmbrecbz)
        Fill_Ywdjbz(cmbnojsbz)
        ' All three start at zero, so when no row is found both boxes open at zero.
        Dim Sl, Recsl, Nojssl As Decimal
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select dj.数量,dj.接收数量,dj.拒收数量,dj.接收备注,dj.拒收原因,sp.商品名称 from 转仓单 as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号 where dj.单据编号=? and dj.商品编号=?", Djbh, Spbh)
        If Dt.Rows.Count > 0 Then
            Dim R As DataRow = Dt.Rows(0)
            Sl = OC_DbFiledVal_Ret_DecimalVal(R("数量"))
            Recsl = OC_DbFiledVal_Ret_DecimalVal(R("接收数量"))
            Nojssl = OC_DbFiledVal_Ret_DecimalVal(R("拒收数量"))
            ' A line with neither quantity entered opens as fully accepted. For example, 数量 12
            ' with 接收数量 0 and 拒收数量 0 opens as 12 accepted and 0 rejected. 数量 12 with 0 accepted
            ' and 3 rejected opens as entered, 0 and 3.
            If Recsl = 0 And Nojssl = 0 Then Recsl = Sl
            cmbrecbz.Text = OC_DbFiledVal_Ret_StrVal(R("接收备注"))
            cmbnojsbz.Text = OC_DbFiledVal_Ret_StrVal(R("拒收原因"))
            ' The header carries the full transfer quantity, so the accepted and rejected split
            ' can be compared with it.
            lbspxx.Text = "单据:" & Djbh & "  商品:" & Spbh & " " & OC_DbFiledVal_Ret_StrVal(R("商品名称")) & "  转仓数量:" & Sl.ToString(OC_format_Num)
        End If
        txtrecsl.Text = Recsl.ToString(OC_format_Num)
        txtnojssl.Text = Nojssl.ToString(OC_format_Num)
    End Sub
End Class

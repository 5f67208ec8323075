' Manages a product form in three parts: it fills the DGVhylbzk grid with per-member-category
' discounts or prices, refreshes category combo boxes after a picker dialog, and validates numeric
' text boxes. It also keeps shelf life, production date and expiry date consistent with each
' other. The grid loaders both write to the shared Dt and SqlStr, replacing them with fresh
' objects on each call. Under Option Compare Text, string comparisons with = in this file ignore
' case, including the category-name matching and the unit check for "月".
Option Compare Text

Imports System.Data.OleDb
Imports System.Text
Imports WindowsApplication1.MyProg

Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

#Region "定义窗体级全局变量"
#End Region

#Region "装入商品信息"
    ''' <summary>
    ''' 装入商品信息
    ''' </summary>
    ''' <param name="Spbh"></param>
    ''' <remarks></remarks>
    Private Sub Load_Spxx_dgvhylbzk(ByVal Spbh As String)
        ' The same reader variable is reassigned by the second query, and the Finally block closes
        ' whichever reader it holds last.
        Dim hylb_Rd As OleDbDataReader = Nothing
        Dim SQLRD_Dt_Dgv As Class_SQLRD_DT_DGV
        ' LOA_Str_hyjjfs picks the mode. For "商品会员类别折扣" only the tab is renamed. For "商品会员类别定价"
        ' the work is handed to Load_Spxx_dgvhylbdj, and Exit Sub stops the discount load from
        ' overwriting that grid. Any other value loads discounts without renaming the tab.
        If LOA_Str_hyjjfs = "商品会员类别折扣" Then
            TabPage_hylbzk.Text = "会员类别折扣"
        End If
        If LOA_Str_hyjjfs = "商品会员类别定价" Then
            TabPage_hylbzk.Text = "会员类别定价"
            Load_Spxx_dgvhylbdj(Spbh)
            Exit Sub
        End If
        Try
            SqlStr = New StringBuilder
            ' Lists every member category sorted by name; the category table's own [折扣] value is
            ' read but reset below.
            SqlStr.Append("select [类别名称] as [会员类别],[折扣] from [会员类别]   order by [类别名称] ")
            CNmain.RunSql(SqlStr.ToString, hylb_Rd)
            Dt = New DataTable
            SQLRD_Dt_Dgv = New Class_SQLRD_DT_DGV
            SQLRD_Dt_Dgv.T_SQLreader = hylb_Rd
            SQLRD_Dt_Dgv.T_Dt = Dt
            SQLRD_Dt_Dgv.T_Dgv = DGVhylbzk
            SQLRD_Dt_Dgv.T_Add_NO = True
            SQLRD_Dt_Dgv.T_RowHeadersVisible = False
            SQLRD_Dt_Dgv.T_Sumcol_Text = ""
            SQLRD_Dt_Dgv.T_Sumcol_hjcols = New String() {}
            SQLRD_Dt_Dgv.T_table_Name = ""
            ' Dt is filled here, but the grid is only refreshed by OC_Dt_To_Dgv after the saved
            ' per-product values have been written into Dt.
            SQLRD_Dt_Dgv.OC_SQLreader_fill_DT()
            ' Every category defaults to 1, so a product with no saved rows, or an empty Spbh,
            ' shows 1 for all categories.
            For ii As Int32 = 0 To Dt.Rows.Count - 1
                Dt.Rows(ii).Item("折扣") = 1
            Next
            '下面的语句保证之前保存的值为最新
            If Not Spbh = "" Then
                SqlStr = New StringBuilder
                ' Single quotes in Spbh are doubled so the value stays inside the SQL string
                ' literal matched against [商品编号].
                SqlStr.Append("select [会员类别],[折扣] from [sp会员折扣]  where [商品编号]='").Append(Spbh.Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, hylb_Rd)
                If hylb_Rd.HasRows Then
                    Do While hylb_Rd.Read
                        ' Saved rows with a null category or null value are skipped. And evaluates
                        ' both IsDBNull checks before combining them.
                        If Not IsDBNull(hylb_Rd.Item("会员类别")) And Not IsDBNull(hylb_Rd.Item("折扣")) Then
                            For j As Int32 = 0 To Dt.Rows.Count - 1
                                ' Each saved row is matched by category name against all grid
                                ' rows. If saved rows are (A, 0.9), A shows 0.9 and the others
                                ' keep 1. A saved category missing from [会员类别] changes nothing,
                                ' and for duplicate saved rows the last one read wins.
                                If Dt.Rows(j).Item("会员类别") = hylb_Rd.Item("会员类别") Then
                                    Dt.Rows(j).Item("折扣") = CDec(hylb_Rd.Item("折扣"))
                                End If
                            Next
                        End If
                    Loop
                End If
            End If
            SQLRD_Dt_Dgv.OC_Dt_To_Dgv()
            ' The grid becomes editable except for 序号 and 会员类别, leaving only the value column open
            ' to the user.
            DGVhylbzk.ReadOnly = False
            DGVhylbzk.Columns("序号").ReadOnly = True
            DGVhylbzk.Columns("会员类别").ReadOnly = True
        Catch ex As Exception
            ' The error is shown and not rethrown, so the grid may keep whatever was loaded before
            ' the failure.
            MsgBox("装入会员折扣失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(hylb_Rd) Then hylb_Rd.Close()
        End Try
    End Sub
#End Region

#Region "装入会员单价信息"
    ''' <summary>
    ''' 装入会员单价信息
    ''' </summary>
    ''' <param name="Spbh"></param>
    ''' <remarks></remarks>
    Private Sub Load_Spxx_dgvhylbdj(ByVal Spbh As String)
        Dim hylb_Rd As OleDbDataReader = Nothing
        Dim SQLRD_Dt_Dgv As Class_SQLRD_DT_DGV
        Try
            SqlStr = New StringBuilder
            ' Reads the same [折扣] columns as the discount loader but aliases them as 单价, so the
            ' grid column and the row lookups use that name.
            SqlStr.Append("select [类别名称] as [会员类别],[折扣] as 单价 from [会员类别]   order by [类别名称] ")
            CNmain.RunSql(SqlStr.ToString, hylb_Rd)
            Dt = New DataTable
            SQLRD_Dt_Dgv = New Class_SQLRD_DT_DGV
            SQLRD_Dt_Dgv.T_SQLreader = hylb_Rd
            SQLRD_Dt_Dgv.T_Dt = Dt
            SQLRD_Dt_Dgv.T_Dgv = DGVhylbzk
            SQLRD_Dt_Dgv.T_Add_NO = True
            SQLRD_Dt_Dgv.T_RowHeadersVisible = False
            SQLRD_Dt_Dgv.T_Sumcol_Text = ""
            SQLRD_Dt_Dgv.T_Sumcol_hjcols = New String() {}
            SQLRD_Dt_Dgv.T_table_Name = ""
            SQLRD_Dt_Dgv.OC_SQLreader_fill_DT()
            For ii As Int32 = 0 To Dt.Rows.Count - 1
                ' The default for every category is the current retail price in Txtlsj, so Txtlsj
                ' must already hold the product's price when this runs.
                Dt.Rows(ii).Item("单价") = OC_DbFiledVal_Ret_DecimalVal(Txtlsj.Text)
            Next
            '下面的语句保证之前保存的值为最新
            If Not Spbh = "" Then
                SqlStr = New StringBuilder
                ' Saved prices come from the same [sp会员折扣].[折扣] column as discounts. Whether the
                ' stored number is read as a price or a discount depends only on LOA_Str_hyjjfs.
                SqlStr.Append("select [会员类别],[折扣]  as 单价 from [sp会员折扣]  where [商品编号]='").Append(Spbh.Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, hylb_Rd)
                If hylb_Rd.HasRows Then
                    Do While hylb_Rd.Read
                        If Not IsDBNull(hylb_Rd.Item("会员类别")) And Not IsDBNull(hylb_Rd.Item("单价")) Then
                            For j As Int32 = 0 To Dt.Rows.Count - 1
                                If Dt.Rows(j).Item("会员类别") = hylb_Rd.Item("会员类别") Then
                                    Dt.Rows(j).Item("单价") = CDec(hylb_Rd.Item("单价"))
                                End If
                            Next
                        End If
                    Loop
                End If
            End If
            SQLRD_Dt_Dgv.OC_Dt_To_Dgv()
            DGVhylbzk.ReadOnly = False
            DGVhylbzk.Columns("序号").ReadOnly = True
            DGVhylbzk.Columns("会员类别").ReadOnly = True
        Catch ex As Exception
            MsgBox("装入会员单价失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(hylb_Rd) Then hylb_Rd.Close()
        End Try
    End Sub
#End Region

#Region "新分类按钮"
    ''' <summary>
    ''' Opens FrmLb modally with editing off. On OK the category list is refilled and set to the
    ''' chosen node. Otherwise the list is refilled and the previous text is kept only if
    ''' Check_arr_samp_strval accepts it against SysVal_Splb_name; if not, the text is cleared.
    ''' Focus returns to CmbLb in every case.
    ''' </summary>
    Private Sub BtnLb_GEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLb_GEt.Click
        Try
            Dim lbForm As New FrmLb
            If lbForm Is Nothing OrElse lbForm.IsDisposed Then Exit Sub
            lbForm.Set_Item_Type = Item_Type
            lbForm.Allow_Edit = False
            If lbForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Fill_Splb(CmbLb)
                CmbLb.Text = lbForm.Get_SelectNode_Text
                CmbLb.fill_data("商品", True)
            Else
                Dim lbtext As String = CmbLb.Text
                Fill_Splb(CmbLb)
                CmbLb.fill_data("商品", True)
                If Check_arr_samp_strval(SysVal_Splb_name, lbtext) Then
                    CmbLb.Text = lbtext
                Else
                    CmbLb.Text = ""
                End If
            End If
            lbForm.Dispose()
        Catch ex As Exception

        Finally
            CmbLb.Focus()
        End Try
    End Sub
#End Region

#Region "新其它属性1分类按钮"
    ''' <summary>
    ''' Same flow as BtnLb_GEt_Click, but with the fixed type "其它属性1", the cmbqtsx1 combo and
    ''' SysVal_Qtsx1_name.
    ''' </summary>
    Private Sub Btnqtsx1_GEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnqtsx1_GEt.Click
        Try
            Dim lbForm As New FrmLb
            If lbForm Is Nothing OrElse lbForm.IsDisposed Then Exit Sub
            lbForm.Set_Item_Type = "其它属性1"
            lbForm.Allow_Edit = False
            If lbForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Fill_Qtsx1(cmbqtsx1)
                cmbqtsx1.Text = lbForm.Get_SelectNode_Text
                cmbqtsx1.fill_data("其它属性1", True)
            Else
                Dim lbtext As String = cmbqtsx1.Text
                Fill_Qtsx1(cmbqtsx1)
                cmbqtsx1.fill_data("其它属性1", True)
                If Check_arr_samp_strval(SysVal_Qtsx1_name, lbtext) Then
                    cmbqtsx1.Text = lbtext
                Else
                    cmbqtsx1.Text = ""
                End If
            End If
            lbForm.Dispose()
        Catch ex As Exception

        Finally
            cmbqtsx1.Focus()
        End Try
    End Sub
#End Region

#Region "零售价文本框事件"
    ''' <summary>
    ''' 零售价文本框失去焦点 后使会员价载零售价为默认价格
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txtlsj_LostFocus(sender As Object, e As EventArgs) Handles Txtlsj.LostFocus
        ' Copies the retail price into Txthyj only when Txthyj is non-numeric or zero. For
        ' example, Txtlsj "12.5" with Txthyj "0" gives "12.5", while Txthyj "10" is left
        ' unchanged.
        If IsNumeric(Txtlsj.Text) = True Then
            If IsNumeric(Txthyj.Text) = False Then
                Txthyj.Text = Txtlsj.Text
            Else
                If CDec(Txthyj.Text) = 0 Then
                    Txthyj.Text = Txtlsj.Text
                Else
                End If
            End If
        Else
            Return
        End If
    End Sub
#End Region

#Region "验证为正确金额格式"
    ''' <summary>
    ''' Validated fires after focus has left and cannot cancel, so a failing box is held by focusing
    ''' it again. Txtkcsx and Txtkcxx are also handled by Txtkcsx_Validated, so both checks run for
    ''' them.
    ''' </summary>
    Private Sub Txtlsj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtlsj.Validated, Txthyj.Validated, Txtpfj1.Validated, Txtpfj2.Validated, Txtcxj.Validated, Txtjhj.Validated, Txtpfj3.Validated, Txtjfj.Validated, txtzdlsj.Validated, txtzhjhj.Validated, Txtcbj.Validated, Txtkcsx.Validated, Txtkcxx.Validated
        If Not Check_TextBox_To_DjJe(sender) Then CType(sender, TextBox).Focus()
    End Sub
#End Region

#Region "验证为积分换购点数格式"
    Private Sub Txtjfhgds_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtjfhgds.Validated
        If Not Check_TextBox_To_Integer(sender) Then CType(sender, TextBox).Focus()
    End Sub
#End Region

#Region "验证为最高库存数量格式"
    Private Sub Txtkcsx_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtkcsx.Validated, Txtkcxx.Validated, TxtXzsl.Validated, Txtxgsl.Validated
        If Not Check_TextBox_To_Decimal(sender) Then CType(sender, TextBox).Focus()
    End Sub
#End Region

#Region "验证为零售折扣格式"
    Private Sub Txtlszk_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtlszk.Validated, txthyzk.Validated, Txtfdl.Validated
        If Not Check_TextBox_To_ZK(sender) Then CType(sender, TextBox).Focus()
    End Sub
#End Region

#Region "验证保质期为正确格式"
    Private Sub Txtbzq_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtbzq.Validated
        ' After the integer check, negative values are rejected and valid text is rewritten from
        ' the parsed number, so "007" becomes "7".
        If Not Check_TextBox_To_Integer(sender) Then
            CType(sender, TextBox).Focus()
        Else
            Dim zsbzqts As Int32 = 0
            zsbzqts = CType(sender, TextBox).Text
            If zsbzqts < 0 Then
                MsgBox("保质期有误，请检查！" & vbCrLf & vbCrLf & "保质期:要求不能小于0，", MsgBoxStyle.Critical)
                CType(sender, TextBox).Focus()
            Else
                CType(sender, TextBox).Text = zsbzqts.ToString
            End If
        End If
    End Sub
#End Region

#Region "根据保质期反推商品到期日期"

    ''' <summary>
    ''' The getter returns Txtbzq as Int32, or 0 if the text does not convert. The setter writes the
    ''' value and sets the expiry date to the production date plus that many months when CmbBzq_dw
    ''' is "月", otherwise plus that many days. DateAdd by month clamps to the last day of a shorter
    ''' month.
    ''' </summary>
    Private Property Spdqrq_from_Bzq() As Int32     '根据保质期反推商品到期日期
        Get
            Dim bzqts As Int32
            Try
                bzqts = CType(Txtbzq.Text, Int32)
            Catch ex As Exception
                bzqts = 0
            End Try

            Return bzqts
        End Get
        Set(ByVal value As Int32)
            Txtbzq.Text = value
            Select Case CmbBzq_dw.Text
                Case "月"
                    DTPdqrq.Value = DateAdd(DateInterval.Month, value, DTPscrq.Value)
                Case Else
                    DTPdqrq.Value = DateAdd(DateInterval.Day, value, DTPscrq.Value)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the new production date, then recomputes expiry from the current shelf
    ''' life and unit. Unreadable shelf-life text counts as 0, making expiry equal production.
    ''' </summary>
    Private Property Spdqrq_from_Scrq() As Date     '根据生产日期反推商品到期日期
        Get
            Return CType(DTPscrq.Text, Date)
        End Get
        Set(ByVal value As Date)
            Dim bzqts As Int32
            Try
                bzqts = CType(Txtbzq.Text, Int32)
            Catch ex As Exception
                bzqts = 0
            End Try
            DTPscrq.Value = value
            Select Case CmbBzq_dw.Text
                Case "月"
                    DTPdqrq.Value = DateAdd(DateInterval.Month, bzqts, DTPscrq.Value)
                Case Else
                    DTPdqrq.Value = DateAdd(DateInterval.Day, bzqts, DTPscrq.Value)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The inverse calculation negates the shelf life and adds it to the expiry date: a shelf life
    ''' of 30 in days moves the production date 30 days earlier.
    ''' </summary>
    Private Property Spscrq_from_Dqrq() As Date     '根据商品到期日期反推生产日期
        Get
            Return CType(DTPdqrq.Text, Date)
        End Get
        Set(ByVal value As Date)
            Dim bzqts As Int32
            Try
                bzqts = CType(Txtbzq.Text, Int32)
            Catch ex As Exception
                bzqts = 0
            End Try
            bzqts = bzqts * -1
            DTPdqrq.Value = value
            Select Case CmbBzq_dw.Text
                Case "月"
                    DTPscrq.Value = DateAdd(DateInterval.Month, bzqts, DTPdqrq.Value)
                Case Else
                    DTPscrq.Value = DateAdd(DateInterval.Day, bzqts, DTPdqrq.Value)
            End Select
        End Set
    End Property

    Private Sub Txtbzq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtbzq.LostFocus
        Try
            Spdqrq_from_Bzq = CType(Txtbzq.Text, Int32)
        Catch ex As Exception
            ' Left as typed: Txtbzq_Validated reports text that is not a whole number.
        End Try
    End Sub

    ''' <summary>
    ''' Normalises Txtbzq, replacing unreadable text with "0", then recomputes expiry in the current
    ''' unit. A value of 6 means six months under "月" and six days under any other unit.
    ''' </summary>
    Private Sub cmbbzq_dw_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBzq_dw.LostFocus
        Try
            Txtbzq.Text = CType(Txtbzq.Text, Int32)
        Catch ex As Exception
            Txtbzq.Text = "0"
        End Try
        Spdqrq_from_Bzq = CType(Txtbzq.Text, Int32)
    End Sub

    ''' <summary>
    ''' Each date picker recomputes the other when it loses focus, so the last date edited wins;
    ''' Txtbzq is never derived from the two dates.
    ''' </summary>
    Private Sub dtpscrq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPscrq.LostFocus
        Spdqrq_from_Scrq = DTPscrq.Value
    End Sub

    Private Sub dtpdqrq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPdqrq.LostFocus
        Spscrq_from_Dqrq = DTPdqrq.Value
    End Sub
#End Region

#Region "限购数量输入验证"
    '限购数量输入验证
    Private Sub Txtxgsl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtxgsl.Validated
        ' Txtxgsl is also handled by Txtkcsx_Validated, so both handlers run. The implicit
        ' conversion to Decimal fails for non-numeric text. Negative values are rejected, and
        ' valid text is rewritten from the parsed Decimal, so "05" becomes "5".
        Dim Sptemp As TextBox = CType(sender, TextBox)
        Dim xgsl As Decimal
        Try
            xgsl = Sptemp.Text
        Catch ex As Exception
            MsgBox("限购数量录入有误，请检查！", MsgBoxStyle.Critical)
            Sptemp.Focus()
            Exit Sub
        End Try
        If xgsl < 0 Then
            MsgBox("限购数量有误，请检查！" & vbCrLf & vbCrLf & "限购数量:要求不能小于0，", MsgBoxStyle.Critical)
            Sptemp.Focus()
        Else
            Sptemp.Text = xgsl.ToString
        End If

    End Sub
#End Region

#Region "关闭按钮"
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
#End Region

End Class

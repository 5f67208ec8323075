Option Compare Text

''' <summary>
''' 出入金记录查询 at the till: the money records (sales by payment method, 出金, 入金, ...) of a
''' period, of one kind, store and machine, with their sum.
''' </summary>
Public Class frmqt_crj_find
    Inherits frmreport_Find_Base

    Friend cmbdjlx As New ComboBox
    Friend cmbStoreName As New ComboBox
    Friend txtjqbh As New TextBox
    Friend WithEvents BtnPrn As New Button

    Public Sub New()
        ' The default end time is the last second of today: Today + 1 day − 1 second = 23:59:59.
        Init_Layout("frmqt_crj_find", "出入金记录查询", 900, Today.AddDays(1).AddSeconds(-1), AddressOf Find_Crj)
        Report_Add_Field(Pan, "类型:", cmbdjlx, 472, 8, 110)
        Report_Add_Field(Pan, "门店:", cmbStoreName, 8, 40, 150)
        Report_Add_Field(Pan, "机器编号:", txtjqbh, 240, 40, 80)
        Report_Add_Buttons(Pan, 480, 38, BtnFind, BtnPrn, Btnclose)
        BtnPrn.Text = "打印"
        cmbdjlx.DropDownStyle = ComboBoxStyle.DropDownList
        ' "所有类型" is the first item and the default, and it adds no type filter in Find_Crj.
        cmbdjlx.Items.AddRange({"所有类型", YwDj_Type.Cj, YwDj_Type.Rj, YwDj_Type.Lsd, YwDj_Type.Lsthd})
        cmbdjlx.SelectedIndex = 0
        Fill_StoreName(cmbStoreName, True, True, True)
        ' Defaults to this machine. Clearing the box lists every machine.
        txtjqbh.Text = OC_Curr_jqbh
        Me.AcceptButton = BtnFind
    End Sub

    Public Sub Find_Crj()
        Dim Para As New List(Of Object)
        ' The ? placeholders are filled from Para in order, so each optional condition below
        ' appends its clause and its value together.
        Dim Sqlstr As String = "select 日期,单据类型,单据类型_单据编号 as 单据编号,结算方式,金额,会员卡号,工号,业务员,经手人,备注,门店名称,机器编号 from 出入金记录 where 日期 between ? and ?"
        Para.Add(DTPrq1.Value) : Para.Add(DTPrq2.Value)
        If cmbdjlx.Text <> "所有类型" Then Sqlstr &= " and 单据类型=?" : Para.Add(cmbdjlx.Text)
        ' An empty store box or "所有门店" adds no store filter.
        If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then Sqlstr &= " and 门店名称=?" : Para.Add(cmbStoreName.Text)
        If txtjqbh.Text <> "" Then Sqlstr &= " and 机器编号=?" : Para.Add(txtjqbh.Text)
        Sqlstr &= " order by 日期"
        Try
            ' An error from the query is shown in a message box rather than thrown.
            Report_Dt_To_Dgv(Class_Dgv, CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray), Me, DGV, "单据类型", {"金额"})
        Catch ex As Exception
            MsgBox("查询出入金记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrn.Click
        ' Prints what the grid currently shows, with the chosen period.
        Report_Prn_Dgv(Me, DGV, "出入金记录", DTPrq1, DTPrq2)
    End Sub
End Class

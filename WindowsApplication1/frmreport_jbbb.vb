Option Compare Text

''' <summary>
''' 交班报表: what an employee took at this till over his shift (by default today until now) from
''' 出入金记录, by kind (零售单, 零售退货单, 出金, 入金, ...) and payment method, with the number of
''' sales and returns from 零售总表 and the cash he hands over (现金 total).
''' Cur_Gh_Flag limits it to the employee signed in.
''' </summary>
Public Class frmreport_jbbb
    Inherits frmreport_Find_Base

    Friend cmbgh As New ComboBox
    Friend txtjqbh As New TextBox
    Friend lbhz As New Label
    Friend WithEvents BtnPrn As New Button
    ''' <summary>The summary lines (项目, 值) that lbhz shows and the print's 汇总 holds.</summary>
    Dim Hz As New List(Of KeyValuePair(Of String, String))

    Public Sub New(ByVal Cur_Gh_Flag As Boolean)
        Init_Layout("frmreport_jbbb", "交班报表", 760, Now, AddressOf Find_Jb)
        Report_Add_Field(Pan, "工号:", cmbgh, 8, 40, 100)
        Report_Add_Field(Pan, "机器编号:", txtjqbh, 190, 40, 80)
        Report_Add_Buttons(Pan, 360, 38, BtnFind, BtnPrn, Btnclose)
        BtnPrn.Text = "打印"
        Report_Fill_Gh(cmbgh)
        cmbgh.Text = OC_Curr_Gh
        cmbgh.Enabled = Not Cur_Gh_Flag
        txtjqbh.Text = OC_Curr_jqbh
        lbhz.Dock = DockStyle.Bottom : lbhz.Height = 110 : lbhz.Font = New Font(Me.Font.FontFamily, 11)
        Me.Controls.Add(lbhz)
    End Sub

    ''' <summary>The where clause (and its values) of the employee, machine and period chosen.</summary>
    Private Function Where_Str(ByVal Para As List(Of Object)) As String
        Dim S As String = " where 日期 between ? and ?"
        Para.Add(DTPrq1.Value) : Para.Add(DTPrq2.Value)
        If cmbgh.Text <> "" Then S &= " and 工号=?" : Para.Add(cmbgh.Text)
        If txtjqbh.Text <> "" Then S &= " and 机器编号=?" : Para.Add(txtjqbh.Text)
        Return S
    End Function

    Public Sub Find_Jb()
        Try
            Dim Para As New List(Of Object)
            Dim Dt As DataTable = CNmain.RunSql_Para_Table("select 单据类型 as 项目,结算方式,count(*) as 笔数,sum(金额) as 金额 from 出入金记录" & Where_Str(Para) & " group by 单据类型,结算方式 order by 单据类型,结算方式", Para.ToArray)
            Dim Xj As Decimal = Dt.Rows.Cast(Of DataRow).Where(Function(R) OC_DbFiledVal_Ret_StrVal(R("结算方式")) = "现金").Sum(Function(R) OC_DbFiledVal_Ret_DecimalVal(R("金额")))
            Report_Dt_To_Dgv(Class_Dgv, Dt, Me, DGV, "项目", {"笔数", "金额"}, False)

            Para.Clear()
            Dim Ls As DataTable = CNmain.RunSql_Para_Table("select 退货,count(*) as bs,sum(合计金额) as je from 零售总表" & Where_Str(Para) & " group by 退货", Para.ToArray)
            Hz.Clear()
            Hz.Add(New KeyValuePair(Of String, String)("工号", cmbgh.Text))
            Hz.Add(New KeyValuePair(Of String, String)("起始时间", DTPrq1.Value.ToString(OC_format_DateTime)))
            Hz.Add(New KeyValuePair(Of String, String)("终止时间", DTPrq2.Value.ToString(OC_format_DateTime)))
            For Each Th As String In {"销售", "退货"}
                Dim R As DataRow = Ls.Rows.Cast(Of DataRow).FirstOrDefault(Function(x) OC_DbFiledVal_Ret_StrVal(x("退货")) = Th)
                Hz.Add(New KeyValuePair(Of String, String)(Th & "笔数", OC_DbFiledVal_Ret_DecimalVal(If(R Is Nothing, 0, R("bs"))).ToString("0")))
                Hz.Add(New KeyValuePair(Of String, String)(Th & "金额", OC_DbFiledVal_Ret_DecimalVal(If(R Is Nothing, 0, R("je"))).ToString(LOA_Str_dj_xsd)))
            Next
            Hz.Add(New KeyValuePair(Of String, String)("应交现金", Xj.ToString(LOA_Str_dj_xsd)))
            lbhz.Text = String.Join(vbCrLf, Hz.Skip(3).Select(Function(K) K.Key & ": " & K.Value))
        Catch ex As Exception
            MsgBox("交班报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrn.Click
        Prn_Dj(0, False, LOC_Str_PrnFile_Jbbb)
    End Sub

    ''' <summary>
    ''' Prints the report with template Prn_file_name (in the program's folder): Type 0 with the
    ''' lines by kind and payment method (分项), 1 the summary only (汇总). With Edit_Flag the template
    ''' opens in the designer instead.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Type As Integer, ByVal Edit_Flag As Boolean, ByVal Prn_file_name As String)
        Try
            Dim myds As New DataSet
            Dim dt_Com As New DataTable : dt_Com.TableName = "公司信息" : myds.Tables.Add(dt_Com)
            Dim dt_HZ As New DataTable : dt_HZ.TableName = "单据汇总" : myds.Tables.Add(dt_HZ)
            Mdl_prn.Prn_Fill_Gsxx(dt_Com)
            Dt_Add_ColAndVal_Str(dt_HZ, "机器编号", txtjqbh.Text)
            Dt_Add_ColAndVal_Str(dt_HZ, "门店名称", OC_Curr_StoreName)
            For Each K As KeyValuePair(Of String, String) In Hz
                Dt_Add_ColAndVal_Str(dt_HZ, K.Key, K.Value)
            Next
            If Type = 0 Then
                Dim dt_Mx As New DataTable : dt_Mx.TableName = "明细记录" : myds.Tables.Add(dt_Mx)
                Mdl_prn.Prn_Fill_Dgv_To_DataTable(dt_Mx, DGV, True)
            End If
            Dim myreport As New FastReport.Report
            myreport.RegisterData(myds)
            myreport.PrintSettings.ShowDialog = False
            myreport.Load(Application.StartupPath & "\" & Prn_file_name)
            If Edit_Flag Then
                myreport.Design()
            Else
                myreport.Print()
            End If
        Catch ex As Exception
            MessageBox.Show("打印交班报表失败！" & vbCrLf & ex.Message)
        End Try
    End Sub
End Class

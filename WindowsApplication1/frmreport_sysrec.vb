Option Compare Text

''' <summary>系统操作记录: the operation log (Sysrec_Add) of a period, by employee and words in it.</summary>
Public Class frmreport_sysrec
    Inherits frmreport_Find_Base

    Friend txtgh As New TextBox
    Friend txtnr As New TextBox

    Public Sub New()
        ' The default end is one second before tomorrow (today 23:59:59), so the whole of today is
        ' included; Find_Rec is the search run by the base form.
        Init_Layout("frmreport_sysrec", "系统操作记录", 900, Today.AddDays(1).AddSeconds(-1), AddressOf Find_Rec)
        Report_Add_Field(Pan, "工号:", txtgh, 8, 40, 100)
        Report_Add_Field(Pan, "操作内容:", txtnr, 190, 40, 180)
        Report_Add_Buttons(Pan, 460, 38, BtnFind, Btnclose)
        Me.AcceptButton = BtnFind
    End Sub

    Public Sub Find_Rec()
        Dim Para As New List(Of Object)
        Dim Sqlstr As String = "select 时间,工号,操作内容,门店名称,机器编号 from 系统操作记录 where 时间 between ? and ?"
        ' Unlike the sales report, the bounds go to the query as text in OC_format_DateTime rather
        ' than as Date values.
        Para.Add(DTPrq1.Value.ToString(OC_format_DateTime)) : Para.Add(DTPrq2.Value.ToString(OC_format_DateTime))
        If txtgh.Text <> "" Then Sqlstr &= " and 工号=?" : Para.Add(txtgh.Text)
        ' Wrapping the words in % matches them anywhere in 操作内容, not only at its start.
        If txtnr.Text <> "" Then Sqlstr &= " and 操作内容 like ?" : Para.Add("%" & txtnr.Text & "%")
        Sqlstr &= " order by 时间 desc"
        Try
            Report_Dt_To_Dgv(Class_Dgv, CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray), Me, DGV, "", Nothing)
        Catch ex As Exception
            MsgBox("查询系统操作记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class

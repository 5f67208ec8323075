Option Compare Text
Imports System.Data.OleDb
''' <summary>
''' Read-only view of a business document (Look_YWDJ): its header fields above, its lines below,
''' with buttons to step to the previous / next document of the same type; or the settlement
''' records of a document (Look_Dj_Js_History).
''' </summary>
Public Class frmLook_Ywdj
    ''' <summary>
    ''' Cur_DjType and Cur_Djbh remember the document last shown by Load_Dj. The previous and next
    ''' buttons step from them, and they change only after a successful load.
    ''' </summary>
    Private Cur_DjType As String = ""
    Private Cur_Djbh As String = ""

    ''' <summary>Shows document Djbh of type DjType; False, after a message, when it is not found.</summary>
    Public Function Load_Dj(ByVal DjType As String, ByVal Djbh As String) As Boolean
        Dim Zb As String = "", Mx As String = ""
        Get_Ywdj_Table(DjType, Zb, Mx)
        ' When Get_Ywdj_Table leaves both Zb and Mx empty, the type has no tables to read, so
        ' nothing is shown.
        If Zb = "" And Mx = "" Then
            MsgBox("不能查看【" & DjType & "】！")
            Return False
        End If
        Try
            Dim Zb_Dt As DataTable = Nothing
            Dim Mx_Dt As DataTable = Nothing
            ' The table names are bracketed, and the document number is passed as a parameter. A
            ' table whose name is empty is skipped and its DataTable stays Nothing.
            If Zb <> "" Then Zb_Dt = Read_Table("select * from [" & Zb & "] where 单据编号=?", Djbh)
            If Mx <> "" Then Mx_Dt = Read_Table("select * from [" & Mx & "] where 单据编号=?", Djbh)
            ' The document counts as found when at least one of the two tables returned rows.
            If (Zb_Dt Is Nothing OrElse Zb_Dt.Rows.Count = 0) AndAlso (Mx_Dt Is Nothing OrElse Mx_Dt.Rows.Count = 0) Then
                MsgBox("没有找到单据【" & Djbh & "】！")
                Return False
            End If
            ' A one-table document shows its first line's document fields as the header.
            Dim Head As DataTable = If(Zb_Dt IsNot Nothing AndAlso Zb_Dt.Rows.Count > 0, Zb_Dt, Mx_Dt)
            ' The header is turned into two columns with one row per field of the first header
            ' row. For example, fields 日期 and 经手人 become the rows 日期 | its value and 经手人 | its
            ' value.
            Dim Head_Dt As New DataTable
            Head_Dt.Columns.Add("项目", GetType(String))
            Head_Dt.Columns.Add("内容", GetType(String))
            For Each C As DataColumn In Head.Columns
                ' The id column is left out of the header list.
                If C.ColumnName = "id" Then Continue For
                Dim V As Object = Head.Rows(0)(C)
                ' Dates are shown with OC_format_DateTime. Every other value goes through
                ' OC_DbFiledVal_Ret_StrVal.
                Head_Dt.Rows.Add(C.ColumnName, If(TypeOf V Is Date, CDate(V).ToString(OC_format_DateTime), OC_DbFiledVal_Ret_StrVal(V)))
            Next
            DGVzb.DataSource = Head_Dt
            ' Mx_Dt is Nothing when the type has no lines table, and the lines grid is then left
            ' empty.
            DGVmx.DataSource = Mx_Dt
            Cur_DjType = DjType
            Cur_Djbh = Djbh
            LBmain.Text = DjType & "  " & Djbh
            Me.Text = "查看" & DjType & " - " & Djbh
            ' The buttons are shown again here because Load_Js_History hides them.
            btnup.Visible = True : btndown.Visible = True
            Return True
        Catch ex As Exception
            MsgBox("读取单据时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>Shows the receipts (收款单) or payments (付款单) made against document Djbh.</summary>
    Public Function Load_Js_History(ByVal DjType As String, ByVal Djbh As String) As Boolean
        Dim Zb As String, Je_Col As String
        ' Three purchase types are settled by 付款单 with the column 本次付款. Every other type is
        ' settled by 收款单 with 本次收款.
        Select Case DjType
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Jh_cjtzd
                Zb = "付款单" : Je_Col = "本次付款"
            Case Else
                Zb = "收款单" : Je_Col = "本次收款"
        End Select
        Try
            ' The lines table is named from Zb plus 明细; for example, 收款单 gives [收款单明细], which is
            ' joined to [收款单] on 单据编号. Its rows are those whose 业务类型_单据编号 is Djbh, ordered by
            ' date.
            Dim Dt As DataTable = Read_Table("select zb.单据编号,zb.日期,zb.结算方式,zb.经手人,zb.作废,mx.总金额,mx.原欠款金额,mx.[" & Je_Col & "],mx.本次去零,mx.余下欠款,zb.备注" _
                & " from [" & Zb & "明细] mx inner join [" & Zb & "] zb on mx.单据编号=zb.单据编号 where mx.业务类型_单据编号=? order by zb.日期", Djbh)
            DGVmx.DataSource = Dt
            ' Settlement records have no header or neighbours to step to, so the header panel is
            ' collapsed and the buttons are hidden.
            SplitContainer1.Panel1Collapsed = True
            btnup.Visible = False : btndown.Visible = False
            LBmain.Text = DjType & "  " & Djbh & "  的结算记录"
            Me.Text = "结算记录 - " & Djbh
            ' An empty result still returns True, and （无） is added to the title line.
            If Dt.Rows.Count = 0 Then LBmain.Text &= "（无）"
            Return True
        Catch ex As Exception
            MsgBox("读取结算记录时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Read_Table copies the reader into a DataTable whose columns are all typed Object, so values
    ''' keep their database types; Load_Dj relies on this to find Date values. The reader can then
    ''' be closed before the grid binds.
    ''' </summary>
    Private Function Read_Table(ByVal SqlStr As String, ByVal ParamArray Values() As Object) As DataTable
        Dim Rs As OleDbDataReader = Nothing
        Try
            Rs = CNmain.RunSql_Para_Reader(SqlStr, Values)
            Dim Dt As New DataTable
            For i As Integer = 0 To Rs.FieldCount - 1
                Dt.Columns.Add(Rs.GetName(i), GetType(Object))
            Next
            Do While Rs.Read
                ' V is sized to the field count. GetValues fills it in column order, and Rows.Add
                ' places the values by position.
                Dim V(Rs.FieldCount - 1) As Object
                Rs.GetValues(V)
                Dt.Rows.Add(V)
            Loop
            Return Dt
        Finally
            ' The reader is closed even when a read throws. The exception then reaches the
            ' caller's Catch, which shows the message.
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function

    ''' <summary>The viewer is shown modeless, where a DialogResult does not close it.</summary>
    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Close()
    End Sub

    Private Sub btnup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnup.Click, btndown.Click
        ' Get_Dj_UpORDown_Bh is passed up or down; an empty answer means there is no further
        ' document in that direction.
        Dim Bh As String = Get_Dj_UpORDown_Bh(Cur_DjType, Cur_Djbh, IIf(sender Is btnup, "up", "down"))
        If Bh = "" Then
            MsgBox(IIf(sender Is btnup, "已经是第一张单据！", "已经是最后一张单据！"))
        Else
            ' If this load fails, Cur_DjType and Cur_Djbh keep the document still on screen,
            ' because Load_Dj sets them only on success.
            Load_Dj(Cur_DjType, Bh)
        End If
    End Sub
End Class

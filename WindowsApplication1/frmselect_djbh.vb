Option Compare Text
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyVal
''' <summary>
''' 选择单据: the user types or picks (from the latest documents of the type Set_DjType) a
''' document number. OK also leaves the document's lines in MyInData's IN_ arrays (a type
''' without prices gives Con_NotVal as price and discount).
''' </summary>
Public Class frmselect_djbh
    Inherits Form

    ''' <summary>
    ''' Must be set before the form is shown, because Load_List and BtnOk_Click both look up the
    ''' tables for this type.
    ''' </summary>
    Public Set_DjType As String = ""
    Public Txtdjbh As New TextBox
    Public DGV As New DataGridView
    Public WithEvents BtnOk As New Button, Btnclose As New Button

    Public Sub New()
        Text = "选择单据"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(600, 400)
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 40}
        Pan.Controls.Add(New Label With {.Text = "单据编号:", .Location = New Point(10, 12), .AutoSize = True})
        Txtdjbh.SetBounds(80, 9, 220, 22)
        BtnOk.Text = "确定" : BtnOk.SetBounds(420, 6, 75, 28)
        Btnclose.Text = "取消" : Btnclose.SetBounds(505, 6, 75, 28) : Btnclose.DialogResult = DialogResult.Cancel
        Pan.Controls.AddRange(New Control() {Txtdjbh, BtnOk, Btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Controls.Add(DGV)
        Controls.Add(Pan)
        AcceptButton = BtnOk
        CancelButton = Btnclose
        ' A click copies the row's number into Txtdjbh. OK reads only the text box, so a typed
        ' number works the same way.
        AddHandler DGV.CellClick, Sub(s, e) If e.RowIndex >= 0 Then Txtdjbh.Text = OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("单据编号").Value)
        ' A double-click goes through the same OK path as the button.
        AddHandler DGV.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then BtnOk.PerformClick()
        AddHandler Me.Load, AddressOf Load_List
    End Sub

    ''' <summary>The latest 200 documents of the type, newest first.</summary>
    Private Sub Load_List(sender As Object, e As EventArgs)
        Text = "选择单据 - " & Set_DjType
        Dim Zb As String = "", Mx As String = ""
        ' Zb and Mx come back filled with the type's head and line table names; an empty name
        ' means the type has no such table.
        Get_Ywdj_Table(Set_DjType, Zb, Mx)
        Try
            ' The head table is preferred; it already holds totals, and only the newest 200
            ' documents are listed.
            If Zb <> "" Then
                DGV.DataSource = CNmain.RunSql_Para_Table("select top 200 单据编号,日期,合计数量,合计金额,单据备注 from [" & Zb & "] order by 日期 desc")
            ElseIf Mx <> "" Then
                ' With only a line table, each document's date and total quantity are built by
                ' grouping its lines; no row limit applies on this path.
                DGV.DataSource = CNmain.RunSql_Para_Table("select 单据编号,max(日期) as 日期,sum(数量) as 合计数量 from [" & Mx & "] group by 单据编号 order by max(日期) desc")
            End If
        Catch ex As Exception
            MsgBox("读取单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Dim Zb As String = "", Mx As String = ""
        Get_Ywdj_Table(Set_DjType, Zb, Mx)
        ' A type without a line table gives OK nothing to load, so the form stays open.
        If Mx = "" Then Exit Sub
        Dim T As DataTable
        Try
            T = CNmain.RunSql_Para_Table("select * from [" & Mx & "] where 单据编号=?", Trim(Txtdjbh.Text))
        Catch ex As Exception
            MsgBox("读取单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If T.Rows.Count = 0 Then
            MessageBox.Show("单据:" & Txtdjbh.Text & " 不存在，请检查！")
            Exit Sub
        End If
        ' IN_Rec_num is the last index, not the count: a document of 3 lines gives 2, and arrays
        ' of 3 elements.
        IN_Rec_num = T.Rows.Count - 1
        ' ReDim without Preserve discards whatever a previous selection left in the arrays.
        ReDim IN_spbh(IN_Rec_num), IN_SL(IN_Rec_num), IN_DJ(IN_Rec_num), IN_ZK(IN_Rec_num), IN_Sou_Text(IN_Rec_num)
        For i As Integer = 0 To IN_Rec_num
            With T.Rows(i)
                IN_spbh(i) = OC_DbFiledVal_Ret_StrVal(.Item("商品编号"))
                ' Returns and voids are stored negative; the lines come back as they were entered.
                IN_SL(i) = Math.Abs(OC_DbFiledVal_Ret_DecimalVal(.Item("数量")))
                ' Each line table is checked for a price and discount column; Con_NotVal stands in
                ' where the column is missing.
                IN_DJ(i) = If(T.Columns.Contains("单价"), OC_DbFiledVal_Ret_DecimalVal(.Item("单价")), Con_NotVal)
                IN_ZK(i) = If(T.Columns.Contains("折扣"), OC_DbFiledVal_Ret_DecimalVal(.Item("折扣")), Con_NotVal)
                IN_Sou_Text(i) = IN_spbh(i)
            End With
        Next
        DialogResult = DialogResult.OK
    End Sub
End Class

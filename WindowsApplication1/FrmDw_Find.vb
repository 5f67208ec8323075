Option Compare Text
''' <summary>
''' 查找客户 / 查找供应商 (frmkh_Find, frmgys_Find): lists the customers or suppliers matching a
''' keyword (code, name, contact, phones, address) or a condition a caller gives. In the 单选 /
''' 多选 states 确定 keeps the chosen names in Select_Names.
''' </summary>
Public MustInherit Class FrmDw_Find
    Inherits Form

    Public DGV As New DataGridView
    Public Txtfind As New TextBox
    Public WithEvents BtnFind As New Button, BtnOk As New Button, Btnclose As New Button
    ''' <summary>The top panel with the keyword box and the buttons.</summary>
    Protected Pan As New Panel With {.Dock = DockStyle.Top, .Height = 40}
    ''' <summary>The names chosen with 确定, in the grid's order.</summary>
    Protected Select_Names() As String = {}
    Private Findsql As String = ""
    Private ReadOnly Mc As String, Cols As String, Bh_Col As String

    ''' <summary>
    ''' Mc is the name column, which also names the kind (客户, 供应商), Table its table and Ye the
    ''' balance column's expression with its alias.
    ''' </summary>
    Protected Sub New(ByVal Mc As String, ByVal Table As String, ByVal Ye As String)
        Me.Mc = Mc
        Bh_Col = Mc & "编号"
        Cols = "select " & Bh_Col & "," & Mc & ",类别,联系人1 as 联系人,电话,手机,传真,地址,邮编,税号,备注," & Ye & " from " & Table
        Text = "查找" & Mc
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(760, 460)
        Pan.Controls.Add(New Label With {.Text = "查找:", .Location = New Point(10, 12), .AutoSize = True})
        Txtfind.SetBounds(55, 9, 220, 22)
        BtnFind.Text = "查找" : BtnFind.SetBounds(285, 6, 75, 28)
        BtnOk.Text = "确定" : BtnOk.SetBounds(580, 6, 75, 28) : BtnOk.Visible = False
        Btnclose.Text = "关闭" : Btnclose.SetBounds(665, 6, 75, 28) : Btnclose.DialogResult = DialogResult.Cancel
        Pan.Controls.AddRange(New Control() {Txtfind, BtnFind, BtnOk, Btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.MultiSelect = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Controls.Add(DGV)
        Controls.Add(Pan)
        AcceptButton = BtnFind
        CancelButton = Btnclose
        AddHandler DGV.CellDoubleClick, Sub(s, e) If BtnOk.Visible And e.RowIndex >= 0 Then BtnOk.PerformClick()
        AddHandler Me.Load, Sub(s, e) If DGV.DataSource Is Nothing Then Find_List("", "")
    End Sub

    ''' <summary>单选 / 多选 let the user pick with 确定; any other state only lists.</summary>
    Public Function Set_Window_Work_State(ByVal Work_State As String) As Boolean
        BtnOk.Visible = (Work_State = "单选" Or Work_State = "多选")
        DGV.MultiSelect = (Work_State = "多选")
        If BtnOk.Visible Then AcceptButton = BtnOk
        Return True
    End Function

    ''' <summary>Lists the rows meeting a SQL condition (on the table's columns) and keeps it for later searches.</summary>
    Public Sub Set_Window_Findsql(ByVal Sqlstr As String, ByVal Add_Flag As Boolean)
        Findsql = IIf(Add_Flag And Findsql <> "", Findsql & " and ", "") & Sqlstr
        Find_List("outform_in_sqlstr", Findsql)
    End Sub

    ''' <summary>
    ''' Fills the grid. Mode outform_in_sqlstr takes Sqlstr as the condition; otherwise the keyword
    ''' in Txtfind is looked for in the code, name, contact, phones and address.
    ''' </summary>
    Protected Sub Find_List(ByVal Mode As String, ByVal Sqlstr As String)
        Try
            If Mode = "outform_in_sqlstr" Then
                DGV.DataSource = CNmain.RunSql_Para_Table(Cols & IIf(Trim(Sqlstr) <> "", " where " & Sqlstr, "") & " order by " & Bh_Col)
            Else
                Dim K As String = "%" & Trim(Txtfind.Text) & "%"
                DGV.DataSource = CNmain.RunSql_Para_Table(Cols & " where " & Bh_Col & " like ? or " & Mc & " like ? or 联系人1 like ? or 电话 like ? or 手机 like ? or 地址 like ? order by " & Bh_Col, K, K, K, K, K, K)
            End If
        Catch ex As Exception
            MsgBox("查找" & Mc & "出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_List("", "")
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Dim Names As New List(Of String)
        For Each r As DataGridViewRow In DGV.Rows
            If r.Selected Then Names.Add(OC_DbFiledVal_Ret_StrVal(r.Cells(Mc).Value))
        Next
        If Names.Count = 0 AndAlso DGV.CurrentRow IsNot Nothing Then Names.Add(OC_DbFiledVal_Ret_StrVal(DGV.CurrentRow.Cells(Mc).Value))
        If Names.Count = 0 Then
            MessageBox.Show("请先选择" & Mc & "！")
            Exit Sub
        End If
        Select_Names = Names.ToArray
        DialogResult = DialogResult.OK
    End Sub
End Class

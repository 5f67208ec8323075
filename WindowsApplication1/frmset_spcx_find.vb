Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' Finds the product promotion documents (商品促销单总表) by number or remark. Shown as a picker
''' (BtnSelect_djbh made visible), it returns the chosen documents' numbers in Select_djbh with
''' DialogResult.OK.
''' </summary>
Public Class frmset_spcx_find
    Inherits System.Windows.Forms.Form

    Friend WithEvents Txtfind As New TextBox
    Friend WithEvents BtnFind As New Button
    Friend WithEvents BtnSelect_djbh As New Button
    Friend WithEvents Btnclose As New Button
    Friend WithEvents DGV As New DataGridView
    ''' <summary>The numbers of the documents chosen with BtnSelect_djbh (none before).</summary>
    Public Select_djbh() As String = New String() {}

    Public Sub New()
        Me.Text = "商品促销单查询"
        Me.Size = New Size(800, 480)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' The search box and the three buttons sit in a 40-px strip docked at the top.
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 40}
        Pan.Controls.Add(New Label With {.Text = "单据编号/备注:", .AutoSize = True, .Location = New Point(8, 13)})
        Txtfind.SetBounds(100, 9, 160, 22)
        Pan.Controls.Add(Txtfind)
        Dim X As Integer = 270
        ' Buttons are placed 86 px apart from X=270: 查找 at 270, 选择 at 356 and 关闭 at 442. Their
        ' texts are set afterwards.
        For Each B As Button In {BtnFind, BtnSelect_djbh, Btnclose}
            B.SetBounds(X, 6, 80, 28) : X += 86
            Pan.Controls.Add(B)
        Next
        BtnFind.Text = "&F 查找" : BtnSelect_djbh.Text = "&S 选择" : Btnclose.Text = "&X 关闭"
        ' Hidden by default. A caller that wants the form as a picker makes this button visible
        ' before showing the form, and only then do it and the double-click return documents.
        BtnSelect_djbh.Visible = False
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' The grid is added before the panel. Docking lays out the later-added panel first, so the
        ' top strip is reserved and the grid fills the rest.
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan)
        ' Enter runs the search and Esc closes the form.
        Me.AcceptButton = BtnFind
        Me.CancelButton = Btnclose
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' On opening the box is empty, so the pattern is "%%" and every document is listed.
        Find_Dj()
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_Dj()
    End Sub

    ''' <summary>Lists the promotion documents whose number or remark holds the text typed, newest first.</summary>
    Private Sub Find_Dj()
        Try
            ' The trimmed text is wrapped in % for a contains match. The same value fills both ?
            ' markers, for number and remark in that order.
            Dim Str As String = "%" & Txtfind.Text.Trim & "%"
            DGV.DataSource = CNmain.RunSql_Para_Table("select 单据编号,日期,起始时间,终止时间,商品种类,合计数量,合计金额,促销门店,有效,只限会员参加,单据备注,工号 from 商品促销单总表" &
                                                      " where 单据编号 like ? or 单据备注 like ? order by 日期 desc", Str, Str)
        Catch ex As Exception
            ' On an error the grid keeps what it showed before.
            MsgBox("查询促销单时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub BtnSelect_djbh_Click(sender As Object, e As EventArgs) Handles BtnSelect_djbh.Click
        ' Select_Dgv_Rows fills Select_djbh from the 单据编号 column of the chosen rows. When it
        ' returns False the form stays open.
        If Not Select_Dgv_Rows(DGV, "单据编号", Select_djbh, False, True, True, True) Then Exit Sub
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' RowIndex -1 is the header row, so double-clicking a column header selects nothing.
        ' Outside picker mode a double-click does nothing.
        If e.RowIndex >= 0 AndAlso BtnSelect_djbh.Visible Then BtnSelect_djbh.PerformClick()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        ' Closing a modal form this way reports Cancel and leaves Select_djbh as it was.
        Me.Close()
    End Sub
End Class

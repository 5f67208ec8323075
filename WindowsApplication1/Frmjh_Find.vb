Option Compare Text
''' <summary>
''' 查找采购进货单据：按日期范围、单据编号、供应商（编号或名称）查找正式单或待审核单，
''' 双击或“查看单据”打开选中的单据（查看窗口可再翻到上一单、下一单）。
''' </summary>
Public Class Frmjh_Find
    Inherits Form

    ''' <summary>
    ''' The date range defaults to the last month up to today, and the search reads both pickers by
    ''' their date only.
    ''' </summary>
    Friend DTPrq1 As New DateTimePicker, DTPrq2 As New DateTimePicker
    Friend Txtdjbh As New TextBox, Txtgys As New TextBox
    Friend OptZsd As New RadioButton, OptYdd As New RadioButton
    Friend WithEvents BtnFind As New Button
    Friend WithEvents BtnLook As New Button
    Friend WithEvents DGV As New DataGridView

    Sub New()
        Me.Text = "查找采购进货单据"
        Me.Size = New Size(900, 560)
        Me.StartPosition = FormStartPosition.CenterScreen
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 75}
        Pan.Controls.Add(New Label With {.Text = "日期:", .AutoSize = True, .Location = New Point(10, 13)})
        DTPrq1.SetBounds(55, 10, 120, 20) : DTPrq1.Format = DateTimePickerFormat.Short : DTPrq1.Value = Today.AddMonths(-1)
        Pan.Controls.Add(New Label With {.Text = "至", .AutoSize = True, .Location = New Point(180, 13)})
        DTPrq2.SetBounds(200, 10, 120, 20) : DTPrq2.Format = DateTimePickerFormat.Short : DTPrq2.Value = Today
        Pan.Controls.Add(New Label With {.Text = "单据编号:", .AutoSize = True, .Location = New Point(335, 13)})
        Txtdjbh.SetBounds(400, 10, 150, 20)
        Pan.Controls.Add(New Label With {.Text = "供应商:", .AutoSize = True, .Location = New Point(565, 13)})
        Txtgys.SetBounds(620, 10, 150, 20)
        OptZsd.Text = "正式单" : OptZsd.SetBounds(55, 42, 90, 22) : OptZsd.Checked = True
        OptYdd.Text = "待审核单" : OptYdd.SetBounds(150, 42, 90, 22)
        BtnFind.Text = "&F 查找" : BtnFind.SetBounds(620, 38, 80, 30)
        BtnLook.Text = "&L 查看单据" : BtnLook.SetBounds(705, 38, 90, 30)
        Pan.Controls.AddRange(New Control() {DTPrq1, DTPrq2, Txtdjbh, Txtgys, OptZsd, OptYdd, BtnFind, BtnLook})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan)
        ' With this as AcceptButton, pressing Enter in any box runs the search.
        Me.AcceptButton = BtnFind
    End Sub

    Private ReadOnly Property Find_DjType As String
        Get
            ' The search and the viewer both read the radio buttons when they run, so a row is
            ' opened as whichever type is checked at that moment.
            Return IIf(OptZsd.Checked, YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd)
        End Get
    End Property

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Dim Zb As String = "", Mx As String = ""
        ' The name of the summary table for the chosen type comes back in Zb and is put into the
        ' query in brackets; Mx is not used here.
        Get_Ywdj_Table(Find_DjType, Zb, Mx)
        Try
            ' The ? placeholders are filled in order. Using < on the day after the second date
            ' makes the whole end day count: with the second picker on the 10th, a slip from the
            ' 10th at 18:00 is found. An empty box becomes "%%", which does not filter on that
            ' field.
            DGV.DataSource = CNmain.RunSql_Para_Table("select zb.单据编号,zb.日期,zb.业务类型,zb.退货,zb.作废,zb.供应商编号,gys.供应商,zb.仓库,zb.合计数量,zb.合计金额,zb.已付款,zb.去零,zb.应付款,zb.结算方式,zb.单据备注,zb.工号,zb.门店名称" _
                & " from [" & Zb & "] zb left join 供应商信息 gys on zb.供应商编号=gys.供应商编号" _
                & " where zb.日期>=? and zb.日期<? and zb.单据编号 like ? and (zb.供应商编号 like ? or gys.供应商 like ?) order by zb.单据编号",
                DTPrq1.Value.Date, DTPrq2.Value.Date.AddDays(1), "%" & Txtdjbh.Text.Trim & "%", "%" & Txtgys.Text.Trim & "%", "%" & Txtgys.Text.Trim & "%")
        Catch ex As Exception
            MsgBox("查找单据时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' The button and a double-click on the grid both open the selected slip.
    ''' </summary>
    Private Sub BtnLook_Click(sender As Object, e As EventArgs) Handles BtnLook.Click, DGV.DoubleClick
        ' CurrentRow is Nothing when the grid is empty, for example before any search or when a
        ' search finds nothing.
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        ' The number is read from the 单据编号 column of the current row.
        Look_YWDJ(Find_DjType, DGV.CurrentRow.Cells("单据编号").Value.ToString, False, False)
    End Sub
End Class

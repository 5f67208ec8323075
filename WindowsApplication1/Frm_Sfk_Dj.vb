Option Compare Text

''' <summary>
''' A document of money paid against a party's unpaid documents (付款单 frmfk to a supplier, 收款单
''' frmsk from a customer). The grid lists those documents, oldest first; the amount typed is spread
''' over them in that order (the 本次 column can be changed by hand). Saving writes one document with
''' a line per document paid, the documents' paid / owed amounts and the party's total. Opened for a
''' document sent in from the mini-program (load_wxxcx_dj), that document is deleted once this one
''' is saved. The party is a supplier or a customer (Dj_Dw).
''' </summary>
Public MustInherit Class Frm_Sfk_Dj
    Inherits Form

    Public Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Public DTPrq As New DateTimePicker With {.Width = 150, .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss"}
    Public cmbjsfs As New ComboBox With {.Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public cmbdjbz As New ComboBox With {.Width = 300}
    Public DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 90}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 90}
    ''' <summary>The mini-program document this one is made from ("" when entered by hand).</summary>
    Public wxxcx_in_djbh As String = ""
    ''' <summary>The amount typed (the derived window's txtfkje / txtskje).</summary>
    Private Je_Box As TextBox
    ''' <summary>The party: the supplier or the customer.</summary>
    Private Dw As Dj_Dw
    ''' <summary>The names in the texts: the amount's (付款金额, 收款金额), the grid's amount column (本次付款, 本次收款).</summary>
    Private Je_Name, Bc_Col As String

    ''' <summary>The document type (YwDj_Type.Fkd, Skd).</summary>
    Protected MustOverride ReadOnly Property Djtype As String
    ''' <summary>Party Bh's valid documents not paid in full, oldest first (单据编号, 日期, 业务类型, 合计金额, ..., 欠款金额).</summary>
    Protected MustOverride Function Qk_Table(ByVal Bh As String) As DataTable
    ''' <summary>
    ''' Writes document Djbh of Hj for party Bh with a line per paid document (Paid: the grid's row and
    ''' what is paid on it), and the documents' and the party's amounts; False when it failed.
    ''' </summary>
    Protected MustOverride Function Dj_Add(ByVal Djbh As String, ByVal Bh As String, ByVal Hj As Decimal, ByVal Paid As List(Of KeyValuePair(Of DataRow, Decimal))) As Boolean

    ''' <summary>Lays the window out with the party Dw and the amount box Je_Box.</summary>
    Protected Sub Init_Sfk(ByVal Title As String, ByVal Dw As Dj_Dw, ByVal Je_Box As TextBox, ByVal Je_Name As String, ByVal Bc_Col As String)
        Me.Dw = Dw : Me.Je_Box = Je_Box : Me.Je_Name = Je_Name : Me.Bc_Col = Bc_Col
        Text = Title
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(820, 480)
        Dim Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 70}
        For Each C As Control In {New Label With {.Text = "单据编号:", .AutoSize = True}, Txtdjbh, New Label With {.Text = "日期:", .AutoSize = True}, DTPrq, Dw.Ctl,
                                  New Label With {.Text = Je_Name & ":", .AutoSize = True}, Je_Box, New Label With {.Text = "结算方式:", .AutoSize = True}, cmbjsfs,
                                  New Label With {.Text = "备注:", .AutoSize = True}, cmbdjbz}
            Pan.Controls.Add(C)
        Next
        Pan.SetFlowBreak(Dw.Ctl, True)
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Btn_Pan.Controls.AddRange(New Control() {BtnSave, Btnclose})
        Controls.Add(DGV)
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
        AddHandler Je_Box.TextChanged, Sub() Spread_Je()
    End Sub

    Private Sub Frm_Sfk_Dj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dw.Fill(Sub() Find_Qk())
        Fill_JSFS(cmbjsfs, Djtype, False)
        Fill_Ywdjbz(cmbdjbz)
    End Sub

    ''' <summary>Lists the chosen party's valid documents that are not paid in full, oldest first.</summary>
    Public Sub Find_Qk()
        Dim Dt As DataTable = Qk_Table(Dw.Bh())
        Dt.Columns.Add(Bc_Col, GetType(Decimal))
        For Each C As DataColumn In Dt.Columns
            C.ReadOnly = (C.ColumnName <> Bc_Col)
        Next
        DGV.DataSource = Dt
        Spread_Je()
    End Sub

    ''' <summary>Spreads the amount typed over the listed documents, oldest first.</summary>
    Private Sub Spread_Je()
        If DGV.DataSource Is Nothing Then Exit Sub
        Dim Left As Decimal = IIf(IsNumeric(Je_Box.Text), Val(Je_Box.Text), 0)
        For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
            Dim X As Decimal = Math.Min(Left, OC_DbFiledVal_Ret_DecimalVal(R("欠款金额")))
            R(Bc_Col) = X
            Left -= X
        Next
    End Sub

    ''' <summary>Fills the document from a mini-program one: its party, amount and remark.</summary>
    Public Sub load_wxxcx_dj(ByVal djbh As String)
        If Not Wxxcx.MDL_wxxcx.read_dj(djbh) Then Exit Sub
        wxxcx_in_djbh = djbh
        Dw.SetBh(Wxxcx.MDL_wxxcx.DJinfo.dwbh)
        Find_Qk()
        Je_Box.Text = Wxxcx.MDL_wxxcx.DJinfo.hjje.ToString
        cmbdjbz.Text = Wxxcx.MDL_wxxcx.DJinfo.bz
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim Bh As String = Dw.Bh()
        If Not Dw.Exists(Bh) Then
            MessageBox.Show("请选择一个已存在的" & Dw.Name & "！")
            Exit Sub
        End If
        DGV.EndEdit()
        Dim Paid As New List(Of KeyValuePair(Of DataRow, Decimal))
        Dim Hj As Decimal = 0
        For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
            Dim X As Decimal = OC_DbFiledVal_Ret_DecimalVal(R(Bc_Col))
            If X = 0 Then Continue For
            If X > OC_DbFiledVal_Ret_DecimalVal(R("欠款金额")) Then
                MessageBox.Show("单据【" & R("单据编号").ToString & "】的" & Bc_Col & "大于欠款金额！")
                Exit Sub
            End If
            Paid.Add(New KeyValuePair(Of DataRow, Decimal)(R, X))
            Hj += X
        Next
        If Hj = 0 Then
            MessageBox.Show("请输入" & Je_Name & "！")
            Exit Sub
        End If
        Dim Djbh As String = Dw.Save_Dj(Text, Djtype, Bh, Hj, wxxcx_in_djbh, Function(D) Dj_Add(D, Bh, Hj, Paid))
        If Djbh = "" Then Exit Sub
        Txtdjbh.Text = Djbh
        BtnSave.Enabled = False
        MessageBox.Show(Text & "已保存！单号:" & Djbh)
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Close()
    End Sub
End Class

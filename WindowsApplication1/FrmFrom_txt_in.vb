Option Compare Text
Imports WindowsApplication1.MyVal
''' <summary>
''' 从文本文件导入: reads a text file, one product a line, its fields split by the chosen
''' separator in the chosen layout (编号 or 条形码, then 数量, 单价, 折扣). OK leaves the lines in
''' Spbh / SL / Dj / ZK / Sou_Text up to Rec_num (-1: none); a missing price or discount is
''' Con_NotVal.
''' </summary>
Public Class FrmFrom_txt_in
    Inherits Form

    Public Rec_num As Integer = -1
    Public Spbh() As String, SL() As Decimal, Dj() As Decimal, ZK() As Decimal
    Public Sou_Text() As String '原始串文本
    Public TxtPath_Filename As New TextBox
    Public cmbjgf As New ComboBox, Cmbstyle As New ComboBox
    Public WithEvents BtnOk As New Button, Btnclose As New Button, Btnselect_filename As New Button

    Public Sub New()
        Text = "从文本文件导入"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(520, 170)
        Controls.Add(New Label With {.Text = "文件:", .Location = New Point(12, 18), .AutoSize = True})
        TxtPath_Filename.SetBounds(90, 15, 330, 22)
        Btnselect_filename.Text = "选择..." : Btnselect_filename.SetBounds(430, 13, 75, 26)
        Controls.Add(New Label With {.Text = "分隔符:", .Location = New Point(12, 53), .AutoSize = True})
        cmbjgf.SetBounds(90, 50, 100, 22)
        cmbjgf.Items.AddRange(New String() {",", "Tab", "空格", ";"})
        cmbjgf.Text = ","
        Controls.Add(New Label With {.Text = "格式:", .Location = New Point(12, 88), .AutoSize = True})
        Cmbstyle.SetBounds(90, 85, 200, 22)
        Cmbstyle.DropDownStyle = ComboBoxStyle.DropDownList
        BtnOk.Text = "导入" : BtnOk.SetBounds(330, 125, 85, 30)
        Btnclose.Text = "取消" : Btnclose.SetBounds(420, 125, 85, 30)
        Controls.AddRange(New Control() {TxtPath_Filename, Btnselect_filename, cmbjgf, Cmbstyle, BtnOk, Btnclose})
        CancelButton = Btnclose
    End Sub

    ''' <summary>The layouts offered follow the document type, as in FrmFrom_xls_in; the one read first has every column.</summary>
    Public Sub Set_Ywlx(ByVal _Ywlx As String)
        Cmbstyle.Items.Clear()
        Select Case _Ywlx
            Case "商品编号"
                Cmbstyle.Items.AddRange(New String() {"编号", "条形码"})
            Case YwDj_Type.Pd_zsd, YwDj_Type.Zc_zsd
                Cmbstyle.Items.AddRange(New String() {"编号,数量", "条形码,数量"})
            Case YwDj_Type.Qcjz
                Cmbstyle.Items.AddRange(New String() {"编号,数量,单价", "编号,数量", "条形码,数量,单价", "条形码,数量"})
            Case Else
                Cmbstyle.Items.AddRange(New String() {"编号,数量,单价,折扣", "编号,数量,单价", "编号,数量", "条形码,数量,单价,折扣", "条形码,数量,单价", "条形码,数量"})
        End Select
        Cmbstyle.SelectedIndex = 0
    End Sub

    Private Sub Btnselect_filename_Click(sender As Object, e As EventArgs) Handles Btnselect_filename.Click
        Dim FindDlg As New OpenFileDialog()
        FindDlg.InitialDirectory = LOC_Str_default_File_Path
        FindDlg.Filter = "文本文件|*.txt;*.csv|所有文件|*.*"
        If FindDlg.ShowDialog() = DialogResult.OK Then TxtPath_Filename.Text = FindDlg.FileName
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        If TxtPath_Filename.Text = "" OrElse System.IO.File.Exists(TxtPath_Filename.Text) = False Then
            MsgBox("文件不存在，或是文件名有误！")
            Exit Sub
        End If
        If Read_Txt() = False Then Exit Sub
        If Rec_num = -1 Then
            MsgBox("没能读取到记录！")
            Exit Sub
        End If
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Blank lines and lines without a code are skipped; a quantity that is no number is 0, a
    ''' price or discount that is no number (or not in the layout) Con_NotVal. A barcode must match
    ''' exactly one product, else the import stops.
    ''' </summary>
    Private Function Read_Txt() As Boolean
        Dim Jgf As String = cmbjgf.Text
        If Jgf = "Tab" Then Jgf = vbTab
        If Jgf = "空格" Or Jgf = "" Then Jgf = " "
        Dim Ncol As Integer = Cmbstyle.Text.Split(","c).Length
        Dim L_bh As New List(Of String), L_sl As New List(Of Decimal), L_dj As New List(Of Decimal), L_zk As New List(Of Decimal), L_sou As New List(Of String)
        Rec_num = -1
        Try
            For Each Line As String In System.IO.File.ReadAllLines(TxtPath_Filename.Text)
                Dim F() As String = Line.Split(New String() {Jgf}, StringSplitOptions.None)
                Dim Bh As String = OC_Str_Rules(Trim(F(0)))
                If Bh = "" Then Continue For
                L_sou.Add(Bh)
                If Cmbstyle.Text.StartsWith("条形码") Then
                    Dim T As DataTable = CNmain.RunSql_Para_Table("select 商品编号 from 新商品信息 where 条形码=?", Bh)
                    If T.Rows.Count <> 1 Then
                        MessageBox.Show("条形码:" & Bh & IIf(T.Rows.Count = 0, " 不能匹配到商品,请检查!", " 可以匹配到多个商品,请检查商品档案中这个条形码的唯一性,不可以重复!"))
                        Return False
                    End If
                    Bh = OC_DbFiledVal_Ret_StrVal(T.Rows(0)("商品编号"))
                End If
                L_bh.Add(Bh)
                L_sl.Add(Txt_Val(F, 1, Ncol, 0))
                L_dj.Add(Txt_Val(F, 2, Ncol, Con_NotVal))
                L_zk.Add(Txt_Val(F, 3, Ncol, Con_NotVal))
            Next
        Catch ex As Exception
            MsgBox("读取失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
        Rec_num = L_bh.Count - 1
        Spbh = L_bh.ToArray : SL = L_sl.ToArray : Dj = L_dj.ToArray : ZK = L_zk.ToArray : Sou_Text = L_sou.ToArray
        Return True
    End Function

    Private Shared Function Txt_Val(ByVal F() As String, ByVal i As Integer, ByVal Ncol As Integer, ByVal Def As Decimal) As Decimal
        If i >= Ncol OrElse i > F.GetUpperBound(0) OrElse IsNumeric(Trim(F(i))) = False Then Return Def
        Return CDec(Trim(F(i)))
    End Function
End Class

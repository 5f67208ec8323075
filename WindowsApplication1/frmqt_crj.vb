Option Compare Text
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单

''' <summary>
''' 出金 / 入金 at the till: money taken out of (出金) or put into (入金) the cash drawer, saved as one
''' 出入金记录 row (出金 negative) numbered by 单据编号定义; the drawer opens. The printing settings
''' (frmset_prn) open it with Work_Flag False only to lay out its print template through Prn_Dj.
''' </summary>
Public Class frmqt_crj
    Inherits Form

    Friend lbtitle As New Label
    Friend txtje As New TextBox
    Friend cmbjsfs As New ComboBox
    Friend cmbbz As New ComboBox
    Friend chkprn As New CheckBox
    Friend WithEvents btnok As New Button
    Friend WithEvents btncancel As New Button

    ''' <summary>
    ''' The record kind, 出金 or 入金. It is compared with YwDj_Type.Cj to set the amount's sign and to
    ''' pick the print template.
    ''' </summary>
    Private DjType As String
    ''' <summary>The number of the record last saved (Prn_Dj prints it).</summary>
    Public Djbh As String = ""

    ''' <summary>
    ''' With Work_Flag False the OK button is disabled, so the form can never save a record.
    ''' </summary>
    Public Sub New(ByVal Crj_Type As String, ByVal Work_Flag As Boolean)
        DjType = Crj_Type
        Me.Name = "frmqt_crj"
        Me.Text = DjType
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(330, 200)
        lbtitle.Text = DjType : lbtitle.Font = New Font(Me.Font.FontFamily, 14, FontStyle.Bold)
        lbtitle.SetBounds(10, 8, 300, 28)
        Me.Controls.Add(lbtitle)
        Add_Field("金额:", txtje, 46)
        Add_Field("结算方式:", cmbjsfs, 76)
        Add_Field("备注:", cmbbz, 106)
        chkprn.Text = "打印" : chkprn.SetBounds(90, 134, 80, 22)
        btnok.Text = "确定" : btnok.SetBounds(140, 162, 80, 28)
        btncancel.Text = "取消" : btncancel.SetBounds(230, 162, 80, 28)
        Me.Controls.AddRange(New Control() {chkprn, btnok, btncancel})
        Me.AcceptButton = btnok
        Me.CancelButton = btncancel
        ' Fills the payment methods for this DjType.
        Fill_JSFS(cmbjsfs, DjType, False)
        ' DropDownList limits the choice to listed methods. Setting Text to "现金" below works
        ' because it is one of the items.
        cmbjsfs.DropDownStyle = ComboBoxStyle.DropDownList
        ' Cash is preferred, then the first item. With no items the box stays empty, and
        ' btnok_Click refuses to save.
        If cmbjsfs.Items.Contains("现金") Then cmbjsfs.Text = "现金" Else If cmbjsfs.Items.Count > 0 Then cmbjsfs.SelectedIndex = 0
        Fill_Ywdjbz(cmbbz)
        btnok.Enabled = Work_Flag
    End Sub

    ''' <summary>
    ''' Puts a caption at x = 10 and the control at x = 90 with a width of 220, on the row whose top
    ''' is T.
    ''' </summary>
    Private Sub Add_Field(ByVal Caption As String, ByVal C As Control, ByVal T As Integer)
        Me.Controls.Add(New Label With {.Text = Caption, .Location = New Point(10, T + 4), .AutoSize = True})
        C.SetBounds(90, T, 220, 22)
        Me.Controls.Add(C)
    End Sub

    ''' <summary>Saves the record: the amount must be a number above 0.</summary>
    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        ' IsNumeric runs first so that CDec never sees text it can't convert; OrElse skips it
        ' otherwise. "abc" and "0" are refused, while "50" passes.
        If Not IsNumeric(txtje.Text) OrElse CDec(txtje.Text) <= 0 Then
            MessageBox.Show("请录入正确的金额！")
            txtje.Focus()
            Exit Sub
        End If
        If cmbjsfs.Text = "" Then
            MessageBox.Show("请选择结算方式！")
            Exit Sub
        End If
        Dim Rec As New _DJStruct_Crjjr
        Rec.DjType = DjType
        ' An empty number ends the save before anything is written.
        Rec.DjType_djbh = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(DjType, True, True)
        If Rec.DjType_djbh = "" Then Exit Sub
        Rec.Rq = Now
        Rec.gh = OC_Curr_Gh
        Rec.Ywy = OC_Curr_Gh
        Rec.Hykh = ""
        Rec.Jsfs = cmbjsfs.Text
        ' 出金 is stored negative: entering 50 saves −50, while 入金 saves +50.
        Rec.je = IIf(DjType = YwDj_Type.Cj, -CDec(txtje.Text), CDec(txtje.Text))
        Rec.Bz = cmbbz.Text
        Rec.Jsr = OC_Curr_Gh
        Rec.StoreName = OC_Curr_StoreName
        Rec.Jqbh = OC_Curr_jqbh
        ' Djbh is set only after the record is saved, so Prn_Dj prints the saved number. A failed
        ' save leaves the dialog open.
        If Not Crjjr_Add(Rec) Then Exit Sub
        Djbh = Rec.DjType_djbh
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-" & DjType & ":" & Djbh & ",金额:" & CDec(txtje.Text).ToString(LOA_Str_dj_xsd))
        ' Appending "" turns a Nothing setting into an empty string before the drawer-open call.
        MyDevice.Mdl_硬件接口.Qx_Open(LOC_Str_kxzl & "", LOC_Str_kxdk & "")
        ' Printing happens after saving. A print error is shown by Prn_Dj and still lets the
        ' dialog close with OK.
        If chkprn.Checked Then Prn_Dj(DjType)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btncancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncancel.Click
        ' Closes the dialog with Cancel.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Prints the 出金/入金 slip (LOC_Str_PrnFile_cj / rj) to _PrinterName (the default printer
    ''' when ""); with _Edit_Flag the template _FrxFilename opens in the designer instead.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        ' Any error, whether in loading the template or in printing, ends in a message rather than
        ' an exception to the caller.
        Try
            Dim myds As New DataSet
            ' The table names 公司信息 and 单据汇总 are the names the print template refers to.
            Dim dt_Com As New DataTable : dt_Com.TableName = "公司信息" : myds.Tables.Add(dt_Com)
            Dim dt_HZ As New DataTable : dt_HZ.TableName = "单据汇总" : myds.Tables.Add(dt_HZ)
            Mdl_prn.Prn_Fill_Gsxx(dt_Com)
            Dt_Add_ColAndVal_Str(dt_HZ, "业务类型", Djtype)
            Dt_Add_ColAndVal_Str(dt_HZ, "单据编号", Djbh)
            Dt_Add_ColAndVal_Str(dt_HZ, "制单日期时间", Now.ToString(OC_format_DateTime))
            Dt_Add_ColAndVal_Str(dt_HZ, "制单工号", OC_Curr_Gh)
            Dt_Add_ColAndVal_Str(dt_HZ, "门店名称", OC_Curr_StoreName)
            Dt_Add_ColAndVal_Str(dt_HZ, "机器编号", OC_Curr_jqbh)
            Dt_Add_ColAndVal_Str(dt_HZ, "结算方式", cmbjsfs.Text)
            ' The amount comes from txtje as typed and is not negated here, so a 出金 of 50 prints
            ' 50 while its record holds −50.
            Dt_Add_ColAndVal_Str(dt_HZ, "金额", OC_DbFiledVal_Ret_DecimalVal(txtje.Text).ToString(LOA_Str_dj_xsd))
            Dt_Add_ColAndVal_Str(dt_HZ, "金额大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(txtje.Text)))
            Dt_Add_ColAndVal_Str(dt_HZ, "单据备注", cmbbz.Text)
            Dim myreport As New FastReport.Report
            myreport.RegisterData(myds)
            ' Prints without showing FastReport's print dialog.
            myreport.PrintSettings.ShowDialog = False
            If _Edit_Flag Then
                ' In edit mode the given template is loaded from the program folder and opened in
                ' the designer. Nothing is printed.
                myreport.Load(Application.StartupPath & "\" & _FrxFilename)
                myreport.Design()
            Else
                ' Picks the 出金 or 入金 template by type.
                myreport.Load(Application.StartupPath & "\" & IIf(Djtype = YwDj_Type.Cj, LOC_Str_PrnFile_cj, LOC_Str_PrnFile_rj))
                myreport.PrintSettings.Printer = _PrinterName
                myreport.Print()
            End If
        Catch ex As Exception
            MessageBox.Show("打印" & Djtype & "失败！" & vbCrLf & ex.Message)
        End Try
    End Sub
End Class

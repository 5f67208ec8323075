' Lets the user pick a FastReport .frx print template for each kind of document or label, store
' the choices in the shared LOC_Str_PrnFile_* settings, and try a template with a test print. Load
' copies the current settings into the text boxes, and the browse buttons fill a box with a file
' name picked from the startup folder. Btnok copies every box back into the settings and calls
' write_gsxx. Each test-print button first checks that the named file exists under the startup
' folder, then builds the matching business form minimized, calls that form's Prn_Dj with the
' template and closes it. Only the bare file name is stored, and every check joins it to
' Application.StartupPath, so templates have to sit in that folder.
Option Compare Text
Option Explicit On
Option Strict On
Imports System.Data.OleDb
Imports System.Data.SqlClient ' 必须在窗体的最上面 
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Convert
Imports System.IO
Imports FastReport

Partial Public Class frmset_prn
    Inherits System.Windows.Forms.Form

    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("打印设置", True, "") Then Me.Close() : Exit Sub
    End Sub

    ''' <summary>
    ''' Returns only the file name part of the chosen .frx file, or an empty string when the dialog
    ''' is cancelled. The browse handler treats the empty string as "no change".
    ''' </summary>
    Private Function Select_Mb_FileName() As String
        Dim Open_Mdb_File As New OpenFileDialog  '----------------- 选择打印格式文件 -----------------'
        ' The dialog opens in the startup folder because that is where every existence check below
        ' looks for templates.
        Open_Mdb_File.InitialDirectory = System.Windows.Forms.Application.StartupPath
        Open_Mdb_File.Filter = "打印格式文件 *.frx|*.frx"
        Open_Mdb_File.FilterIndex = 1

        ' ShowDialog returns a DialogResult, read here as an Integer. The value 1 is
        ' DialogResult.OK, and any other result, such as Cancel, falls through to the empty
        ' return.
        Dim Rtn As Integer = Open_Mdb_File.ShowDialog
        Open_Mdb_File.Dispose()
        ' The folder is dropped. For example, picking StartupPath\sub\a.frx stores "a.frx", and
        ' the later check then looks for StartupPath\a.frx. That check fails unless a file of the
        ' same name also sits directly in the startup folder.
        If Rtn = 1 Then Return System.IO.Path.GetFileName(Open_Mdb_File.FileName)
        Return ""
    End Function

    ''' <summary>
    ''' One handler serves every browse button. It finds the sender's button by Name and writes the
    ''' picked file name into the paired text box. A new template slot needs both an entry in this
    ''' Handles list and a Case below, or its button either does nothing or is never wired. Nothing
    ''' is saved here; only Btnok stores the boxes.
    ''' </summary>
    Private Sub btnselectpath_Click(sender As Object, e As EventArgs) Handles btnselectjhth.Click, btnselectls.Click, btnselectzc.Click, btnselectpd.Click, btnselectjh.Click, btnselectpf.Click, btnselectpfth.Click, btnselectbs.Click, btnselectby.Click, btnselectcj.Click, btnselectrj.Click, btnselectdb.Click, btnselecthycz.Click, btnselectqtsr.Click, btnselectfyzc.Click, btnselectjhtk.Click, btnselectpftk.Click, btnselectJFUse.Click, btnselectjbbb.Click, btnselectspbq.Click, btnselectkhbq.Click, btnselectlsth.Click, btnselectickcz.Click, btnselectreport.Click, btnselectdgvprn.Click, btnselectyfkd.Click, btnselectyskd.Click, btnselect2ls.Click
        Dim open_print_file As String = Select_Mb_FileName()
        ' A cancelled dialog returns "", so the box keeps its old value instead of being cleared.
        If open_print_file = "" Then Exit Sub
        ' With Option Compare Text, this Select Case compares the names without regard to case.
        Select Case DirectCast(sender, Button).Name
            Case Me.btnselectls.Name
                txtls.Text = open_print_file
            Case Me.btnselectlsth.Name
                txtlsth.Text = open_print_file
            Case Me.btnselectzc.Name
                txtzc.Text = open_print_file
            Case Me.btnselectpd.Name
                txtpd.Text = open_print_file
            Case Me.btnselectjh.Name
                txtjh.Text = open_print_file
            Case Me.btnselectjhth.Name
                txtjhth.Text = open_print_file
            Case Me.btnselectjhtk.Name
                txtjhtk.Text = open_print_file
            Case Me.btnselectpf.Name
                txtpf.Text = open_print_file
            Case Me.btnselectpfth.Name
                txtpfth.Text = open_print_file
            Case Me.btnselectpftk.Name
                txtpftk.Text = open_print_file
            Case Me.btnselectbs.Name
                txtbs.Text = open_print_file
            Case Me.btnselectby.Name
                txtby.Text = open_print_file
            Case Me.btnselectdb.Name
                txtdb.Text = open_print_file
            Case Me.btnselectcj.Name
                txtcj.Text = open_print_file
            Case Me.btnselectrj.Name
                txtrj.Text = open_print_file
            Case Me.btnselecthycz.Name
                txthycz.Text = open_print_file
            Case Me.btnselectickcz.Name
                txtickcz.Text = open_print_file
            Case Me.btnselectspbq.Name
                txtspbq.Text = open_print_file
            Case Me.btnselectreport.Name
                txtreport.Text = open_print_file
            Case Me.btnselectqtsr.Name
                txtqtsr.Text = open_print_file
            Case Me.btnselectfyzc.Name
                txtfyzc.Text = open_print_file
            Case Me.btnselectJFUse.Name
                txtJFUse.Text = open_print_file
            Case Me.btnselectjbbb.Name
                txtjbbb.Text = open_print_file
            Case Me.btnselectkhbq.Name
                txtkhbq.Text = open_print_file
            Case Me.btnselectdgvprn.Name
                txtdgvprn.Text = open_print_file
            Case Me.btnselectyskd.Name
                txtyskd.Text = open_print_file
            Case Me.btnselectyfkd.Name
                txtyfkd.Text = open_print_file
            Case Me.btnselect2ls.Name
                txt2ls.Text = open_print_file
        End Select
    End Sub

    ''' <summary>
    ''' Fills each text box from its LOC_Str_PrnFile_* global. Btnok writes the same globals back,
    ''' so every box added here also needs its line there, and the reverse.
    ''' </summary>
    Private Sub frmset_prnset_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtls.Text = LOC_Str_PrnFile_ls '----- 零售 
        txt2ls.Text = LOC_Str_PrnFile_2ls
        txtlsth.Text = LOC_Str_PrnFile_lsth '----- 零退
        txtzc.Text = LOC_Str_PrnFile_zc
        txtpd.Text = LOC_Str_PrnFile_pd '----- 库存盘点
        txtjh.Text = LOC_Str_PrnFile_jh '----- 进货
        txtjhth.Text = LOC_Str_PrnFile_jhth '----- 进货退货
        txtjhtk.Text = LOC_Str_PrnFile_jhtk '----- 进货退款
        txtpf.Text = LOC_Str_PrnFile_pf '----- 批发
        txtpfth.Text = LOC_Str_PrnFile_pfth '----- 批发退货
        txtpftk.Text = LOC_Str_PrnFile_pftk '----- 批发退款
        txtbs.Text = LOC_Str_PrnFile_bs
        txtby.Text = LOC_Str_PrnFile_by
        txtdb.Text = LOC_Str_PrnFile_db
        txtcj.Text = LOC_Str_PrnFile_cj
        txtrj.Text = LOC_Str_PrnFile_rj
        txthycz.Text = LOC_Str_PrnFile_hycz
        txtickcz.Text = LOC_Str_PrnFile_ickcz
        txtspbq.Text = LOC_Str_PrnFile_spbq
        txtreport.Text = LOC_Str_PrnFile_report
        txtqtsr.Text = LOC_Str_PrnFile_qtsr
        txtfyzc.Text = LOC_Str_PrnFile_fyzc
        txtJFUse.Text = LOC_Str_PrnFile_JFUse
        txtjbbb.Text = LOC_Str_PrnFile_Jbbb
        txtkhbq.Text = LOC_Str_PrnFile_khbq
        txtdgvprn.Text = LOC_Str_PrnFile_dgv
        txtyskd.Text = LOC_Str_PrnFile_yskd
        txtyfkd.Text = LOC_Str_PrnFile_yfkd

        '-----打印，折扣显示小数点的位数
        cmbprn_zk_xsd.Items.Clear()
        cmbprn_zk_xsd.Items.Add("0.0")
        cmbprn_zk_xsd.Items.Add("0.00")
        cmbprn_zk_xsd.Items.Add("0.000")
        cmbprn_zk_xsd.Items.Add("0.0000")
        ' The stored value is shown as it is, even when it is not one of the four listed items.
        cmbprn_zk_xsd.Text = LOC_Str_Prn_Zk_Xsd
    End Sub

    ''' <summary>
    ''' Copies every box and the discount format back into the globals without validating them. An
    ''' empty box or a missing file is stored as it is, because only the test-print buttons check
    ''' that the file exists.
    ''' </summary>
    Private Sub Btnok_Click(sender As Object, e As EventArgs) Handles Btnok.Click
        LOC_Str_PrnFile_ls = txtls.Text
        LOC_Str_PrnFile_2ls = txt2ls.Text
        LOC_Str_PrnFile_lsth = txtlsth.Text
        LOC_Str_PrnFile_zc = txtzc.Text
        LOC_Str_PrnFile_pd = txtpd.Text
        LOC_Str_PrnFile_jh = txtjh.Text
        LOC_Str_PrnFile_jhth = txtjhth.Text
        LOC_Str_PrnFile_jhtk = txtjhtk.Text
        LOC_Str_PrnFile_pf = txtpf.Text
        LOC_Str_PrnFile_pfth = txtpfth.Text
        LOC_Str_PrnFile_pftk = txtpftk.Text
        LOC_Str_PrnFile_bs = txtbs.Text
        LOC_Str_PrnFile_by = txtby.Text
        LOC_Str_PrnFile_db = txtdb.Text
        LOC_Str_PrnFile_cj = txtcj.Text
        LOC_Str_PrnFile_rj = txtrj.Text
        LOC_Str_PrnFile_hycz = txthycz.Text
        LOC_Str_PrnFile_ickcz = txtickcz.Text
        LOC_Str_PrnFile_spbq = txtspbq.Text
        LOC_Str_PrnFile_report = txtreport.Text
        LOC_Str_PrnFile_qtsr = txtqtsr.Text
        LOC_Str_PrnFile_fyzc = txtfyzc.Text
        LOC_Str_PrnFile_JFUse = txtJFUse.Text
        LOC_Str_PrnFile_Jbbb = txtjbbb.Text
        LOC_Str_PrnFile_khbq = txtkhbq.Text
        LOC_Str_Prn_Zk_Xsd = cmbprn_zk_xsd.Text
        LOC_Str_PrnFile_dgv = txtdgvprn.Text
        LOC_Str_PrnFile_yskd = txtyskd.Text
        LOC_Str_PrnFile_yfkd = txtyfkd.Text

        ' The wait cursor is shown only while write_gsxx runs, and the default cursor comes back
        ' before the message box.
        Me.Cursor = Cursors.WaitCursor
        write_gsxx()
        Me.Cursor = Cursors.Default
        MessageBox.Show("保存成功！")
        ' A caller that opened this form with ShowDialog receives OK, and the modal form then
        ' closes.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Handles the three purchase test buttons. The sender picks the template box, the TH_Flag
    ''' value and the class type passed to the Frmjh constructor. The return and refund buttons set
    ''' TH_Flag to True. The refund button also opens the form with Jh_cjtzd instead of Jh_zsd.
    ''' </summary>
    Private Sub btnsetjh_Click(sender As Object, e As EventArgs) Handles btnsetjh.Click, btnsetjhth.Click, btnsetjhtk.Click
        Dim prn_mb_file As String
        prn_mb_file = ""

        Dim class_type As String = ""
        Dim th_flag As Boolean
        Select Case DirectCast(sender, Button).Name
            Case Me.btnsetjh.Name
                prn_mb_file = txtjh.Text
                th_flag = False
                class_type = YwDj_Type.Jh_zsd
            Case Me.btnsetjhth.Name
                prn_mb_file = txtjhth.Text
                th_flag = True
                class_type = YwDj_Type.Jh_zsd
            Case Me.btnsetjhtk.Name
                prn_mb_file = txtjhtk.Text
                th_flag = True
                class_type = YwDj_Type.Jh_cjtzd
        End Select
        ' The name is joined to the startup folder. An empty box gives the folder path itself, for
        ' example "C:\App\". File.Exists returns False for a directory, so the message appears
        ' instead of an error.
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If

        Dim frm As New Frmjh(class_type, False)
        ' Catches a form whose constructor closed it, which leaves it disposed, before any of its
        ' members are used.
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        ' If the form cannot enter the "查看" state, it is disposed and nothing is printed.
        If frm.Set_Window_Work_State("查看", False) = False Then
            frm.Dispose()
        Else
            frm.TH_Flag = th_flag
            frm.ZF_Flag = False
            ' Show raises the form's Load event, so whatever Load prepares is in place before
            ' Prn_Dj runs. The minimized state and the hiding line that follows keep the form off
            ' the screen.
            frm.WindowState = FormWindowState.Minimized
            frm.Show()
            frm.Visible = False
            ' The document number is empty and the third argument is True. The same call shape
            ' appears in every document test below, which differs only in the type constant and
            ' the template.
            frm.Prn_Dj(YwDj_Type.Jh_zsd, "", True, prn_mb_file)
            ' The form is closed right after printing, so each test click builds and closes a
            ' fresh form.
            frm.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the purchase handler, for the three wholesale buttons and frmpf. Here
    ''' Set_Window_Work_State is called with one argument only.
    ''' </summary>
    Private Sub BTNSETPF_Click(sender As Object, e As EventArgs) Handles BTNSETPF.Click, BTNSETPFTH.Click, btnsetpftk.Click
        Dim prn_mb_file As String
        prn_mb_file = ""
        Dim class_type As String = ""
        Dim th_flag As Boolean
        Select Case DirectCast(sender, Button).Name
            Case Me.BTNSETPF.Name
                prn_mb_file = txtpf.Text
                th_flag = False
                class_type = YwDj_Type.Pf_zsd
            Case Me.BTNSETPFTH.Name
                prn_mb_file = txtpfth.Text
                th_flag = True
                class_type = YwDj_Type.Pf_zsd
            Case Me.btnsetpftk.Name
                prn_mb_file = txtpftk.Text
                th_flag = True
                class_type = YwDj_Type.pf_cjtzd
        End Select
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If

        Dim frmpf As New frmpf(class_type, False)
        If frmpf Is Nothing OrElse frmpf.IsDisposed Then Exit Sub
        If frmpf.Set_Window_Work_State("查看") = False Then
            frmpf.Dispose()
        Else
            frmpf.TH_Flag = th_flag
            frmpf.ZF_Flag = False
            frmpf.WindowState = FormWindowState.Minimized
            frmpf.Show()
            frmpf.Visible = False
            frmpf.Prn_Dj(YwDj_Type.Pf_zsd, "", True, prn_mb_file)
            frmpf.Close()
        End If
    End Sub

    ''' <summary>
    ''' Stocktake test print. It follows the purchase flow but with a single button, frmkcpd, and
    ''' the Pd_zsd type.
    ''' </summary>
    Private Sub btnsetpd_Click(sender As Object, e As EventArgs) Handles btnsetpd.Click
        Dim prn_mb_file As String = Me.txtpd.Text
        Dim th_flag As Boolean = False
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frmkcpd As New frmkcpd(False)
        If frmkcpd Is Nothing OrElse frmkcpd.IsDisposed Then Exit Sub
        If frmkcpd.Set_Window_Work_State("查看", True) = False Then
            frmkcpd.Dispose()
        Else
            frmkcpd.ZF_Flag = False
            frmkcpd.WindowState = FormWindowState.Minimized
            frmkcpd.Show()
            frmkcpd.Visible = False
            ' *****打印报表
            ' *打印清单
            frmkcpd.Prn_Dj(YwDj_Type.Pd_zsd, "", True, prn_mb_file)
            frmkcpd.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same test-print flow, using frmkczc and the Zc_zsd type.
    ''' </summary>
    Private Sub btnsetzc_Click(sender As Object, e As EventArgs) Handles btnsetzc.Click
        Dim prn_mb_file As String = Me.txtzc.Text
        Dim th_flag As Boolean = False
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frmkczc As New frmkczc(False)
        If frmkczc Is Nothing OrElse frmkczc.IsDisposed Then Exit Sub
        If frmkczc.Set_Window_Work_State("查看") = False Then
            frmkczc.Dispose()
        Else
            frmkczc.ZF_Flag = False
            frmkczc.WindowState = FormWindowState.Minimized
            frmkczc.Show()
            frmkczc.Visible = False
            ' *****打印报表
            ' *打印清单
            frmkczc.Prn_Dj(YwDj_Type.Zc_zsd, "", True, prn_mb_file)
            frmkczc.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same test-print flow, using frmkcbs and the Bs_zsd type.
    ''' </summary>
    Private Sub btnsetbs_Click(sender As Object, e As EventArgs) Handles btnsetbs.Click
        Dim prn_mb_file As String = Me.txtbs.Text
        Dim th_flag As Boolean = False
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frmkcbs As New frmkcbs(False)
        If frmkcbs Is Nothing OrElse frmkcbs.IsDisposed Then Exit Sub
        If frmkcbs.Set_Window_Work_State("查看") = False Then
            frmkcbs.Dispose()
        Else
            frmkcbs.ZF_Flag = False
            frmkcbs.WindowState = FormWindowState.Minimized
            frmkcbs.Show()
            frmkcbs.Visible = False
            ' *****打印报表
            ' *打印清单
            frmkcbs.Prn_Dj(YwDj_Type.Bs_zsd, "", True, prn_mb_file)
            frmkcbs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same test-print flow, using frmkcby and the By_zsd type.
    ''' </summary>
    Private Sub btnsetby_Click(sender As Object, e As EventArgs) Handles btnsetby.Click
        Dim prn_mb_file As String = Me.txtby.Text
        Dim th_flag As Boolean = False
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frmkcby As New frmkcby(False)
        If frmkcby Is Nothing OrElse frmkcby.IsDisposed Then Exit Sub
        If frmkcby.Set_Window_Work_State("查看") = False Then
            frmkcby.Dispose()
        Else
            frmkcby.ZF_Flag = False
            frmkcby.WindowState = FormWindowState.Minimized
            frmkcby.Show()
            frmkcby.Visible = False
            ' *****打印报表
            ' *打印清单
            frmkcby.Prn_Dj(YwDj_Type.By_zsd, "", True, prn_mb_file)
            frmkcby.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same test-print flow, using frmkcdb and the Db_zsd type.
    ''' </summary>
    Private Sub btnsetdb_Click(sender As Object, e As EventArgs) Handles btnsetdb.Click
        Dim prn_mb_file As String = Me.txtdb.Text
        Dim th_flag As Boolean = False
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frmkcdb As New frmkcdb(False)
        If frmkcdb Is Nothing OrElse frmkcdb.IsDisposed Then Exit Sub
        If frmkcdb.Set_Window_Work_State("查看") = False Then
            frmkcdb.Dispose()
        Else
            frmkcdb.ZF_Flag = False
            frmkcdb.WindowState = FormWindowState.Minimized
            frmkcdb.Show()
            frmkcdb.Visible = False
            ' *****打印报表
            ' *打印清单
            frmkcdb.Prn_Dj(YwDj_Type.Db_zsd, "", True, prn_mb_file)
            frmkcdb.Close()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the document forms above, frmqt_crj is not put into a work state and has no ZF_Flag
    ''' set. It is shown, hidden and printed straight away with the Cj type.
    ''' </summary>
    Private Sub btnsetcj_Click(sender As Object, e As EventArgs) Handles btnsetcj.Click
        Dim prn_mb_file As String = Me.txtcj.Text
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frmqt_crj As New frmqt_crj(YwDj_Type.Cj, False)
        If frmqt_crj Is Nothing OrElse frmqt_crj.IsDisposed Then Exit Sub
        frmqt_crj.WindowState = FormWindowState.Minimized
        frmqt_crj.Show()
        frmqt_crj.Visible = False
        ' *****打印报表
        ' *打印清单
        frmqt_crj.Prn_Dj(YwDj_Type.Cj, "", True, prn_mb_file)
        frmqt_crj.Close()
    End Sub

    ''' <summary>
    ''' Same as the handler above, but frmqt_crj is built and printed with the Rj type.
    ''' </summary>
    Private Sub btnsetrj_Click(sender As Object, e As EventArgs) Handles btnsetrj.Click
        Dim prn_mb_file As String = Me.txtrj.Text
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frmqt_crj As New frmqt_crj(YwDj_Type.Rj, False)
        If frmqt_crj Is Nothing OrElse frmqt_crj.IsDisposed Then Exit Sub
        frmqt_crj.WindowState = FormWindowState.Minimized
        frmqt_crj.Show()
        frmqt_crj.Visible = False
        ' *****打印报表
        ' *打印清单
        frmqt_crj.Prn_Dj(YwDj_Type.Rj, "", True, prn_mb_file)
        frmqt_crj.Close()
    End Sub

    ''' <summary>
    ''' The sale and sale-return buttons share one handler. The return button passes TH_Flag True
    ''' and its own template box, and both use Prn_Set_LS.
    ''' </summary>
    Private Sub btnsetls_Click(sender As Object, e As EventArgs) Handles btnsetls.Click, btnsetlsth.Click
        If DirectCast(sender, Button).Name = Me.btnsetls.Name Then
            Prn_Set_LS(Me.txtls.Text, False)
        Else
            Prn_Set_LS(Me.txtlsth.Text, True)
        End If
    End Sub
    ''' <summary>
    ''' The second receipt box is tested through Prn_Set_2LS with TH_Flag False.
    ''' </summary>
    Private Sub btnset2ls_Click(sender As Object, e As EventArgs) Handles btnset2ls.Click
        Prn_Set_2LS(Me.txt2ls.Text, False)
    End Sub

    ''' <summary>
    ''' Public, so other code can also call it for a test page through Prn_Test_Page_Flag. The form
    ''' stays minimized but is not set invisible here. Prn_Dj gets the fixed document code
    ''' "ls000044" and the count 1 rather than a real sale.
    ''' </summary>
    Public Sub Prn_Set_LS(Prn_MbFilename As String, TH_Flag As Boolean, Optional ByVal Prn_Test_Page_Flag As Boolean = False)
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If

        Dim frm As New frmqt(False)
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.TH_Flag = TH_Flag
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Prn_Dj("ls000044", 1, True, Prn_MbFilename, Prn_Test_Page_Flag, False)
        ' The global is False only while frm.Close runs and is then set to True. Any code that
        ' reads it during this close sees False, and later closes see True.
        Close_Window_Prompt_Flag = False
        frm.Close()
        Close_Window_Prompt_Flag = True
    End Sub
    ''' <summary>
    ''' This matches Prn_Set_LS except for the final True (second printer) passed to Prn_Dj. The box only feeds
    ''' the test print; TH_Flag is always False from the button.
    ''' </summary>
    Public Sub Prn_Set_2LS(Prn_MbFilename As String, TH_Flag As Boolean, Optional ByVal Prn_Test_Page_Flag As Boolean = False)
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If

        Dim frm As New frmqt(False)
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.TH_Flag = TH_Flag
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        ' The call is the same as in Prn_Set_LS except for its last argument, which is True here.
        frm.Prn_Dj("ls000044", 1, True, Prn_MbFilename, Prn_Test_Page_Flag, True)
        Close_Window_Prompt_Flag = False
        frm.Close()
        Close_Window_Prompt_Flag = True
    End Sub

    Private Sub btnsetdgvprn_Click(sender As Object, e As EventArgs) Handles btnsetdgvprn.Click
        Prn_Set_dgvprn(Me.txtdgvprn.Text, False)
    End Sub
    ''' <summary>
    ''' Public helper for the grid-print template. It builds frmDoc_Find minimized, loads it through
    ''' Find_sp and prints with the count 1. It uses the same Close_Window_Prompt_Flag toggle around
    ''' Close as Prn_Set_LS.
    ''' </summary>
    Public Sub Prn_Set_dgvprn(Prn_MbFilename As String, Optional ByVal Prn_Test_Page_Flag As Boolean = False)
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If

        Dim frm As New frmDoc_Find ' 浏览商品资料窗体。
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        ' The second argument is the condition text "1=0", which can never be true.
        frm.Find_sp("", "1=0")
        frm.Prn_Dj(1, True, Prn_MbFilename, Prn_Test_Page_Flag)
        Close_Window_Prompt_Flag = False
        frm.Close()
        Close_Window_Prompt_Flag = True
    End Sub

    ''' <summary>
    ''' Member top-up test print. frmhyxx_hycz is built, shown hidden and printed with an empty
    ''' number, then closed. No work state is set on it.
    ''' </summary>
    Private Sub btnsethycz_Click(sender As Object, e As EventArgs) Handles btnsethycz.Click
        Dim prn_mb_file As String = Me.txthycz.Text
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As New frmhyxx_hycz(False)
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj("", True, prn_mb_file)
        frm.Close()
    End Sub
    ''' <summary>
    ''' Card top-up test print, using frmIC, which is created without constructor arguments.
    ''' </summary>
    Private Sub btnsetickcz_Click(sender As Object, e As EventArgs) Handles btnsetickcz.Click
        Dim prn_mb_file As String = Me.txtickcz.Text
        If File.Exists(Application.StartupPath & "\" & prn_mb_file) = False Then
            MessageBox.Show(prn_mb_file & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As New frmIC
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        ' Fixed sample arguments fill the receipt: a literal number string, two zero amounts, the
        ' current time, the text "现金", and the current OC_Curr_Gh and OC_Curr_StoreName globals.
        frm.Prn_Dj("12345678", 0, 0, Now, "现金", OC_Curr_Gh, OC_Curr_StoreName, "", True, prn_mb_file)
        frm.Close()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        ' Cancel leaves all the stored settings untouched. Edits in the text boxes are lost unless
        ' Btnok was clicked first. Closing also gives the dialog DialogResult.Cancel, and closes the
        ' page inside the settings window.
        Close()
    End Sub
End Class

Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal

Namespace MyProg
    ''' <summary>
    ''' Window and grid helpers: rights on grid columns, grid right-click menus, pickers, the
    ''' "please wait" window, input checks of text boxes, sounds, help and files.
    ''' </summary>
    Partial Module Mdl_公共子程序

#Region " 表格 "
        ''' <summary>
        ''' Hides the grid columns the signed-in employee may not see: Money_Cols (purchase and
        ''' cost prices, amounts) without the 查看进货价 right, Data_Cols (stock quantities) without
        ''' the 查看商品库存 right. Columns the grid does not have are skipped.
        ''' </summary>
        Public Sub Set_DGV_YgQx(ByVal Dgv As DataGridView, ByVal Money_Cols() As String, ByVal Data_Cols() As String)
            If Dgv Is Nothing Then Exit Sub
            If Money_Cols IsNot Nothing AndAlso Money_Cols.Length > 0 AndAlso Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") Then
                For Each C As String In Money_Cols
                    If Dgv.Columns.Contains(C) Then Dgv.Columns(C).Visible = False
                Next
            End If
            If Data_Cols IsNot Nothing AndAlso Data_Cols.Length > 0 AndAlso Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看商品库存", False, "") Then
                For Each C As String In Data_Cols
                    If Dgv.Columns.Contains(C) Then Dgv.Columns(C).Visible = False
                Next
            End If
        End Sub

        ''' <summary>Whether the grid has a column named ColName.</summary>
        Public Function Check_DGV_ColName_Exist_Flag(ByVal Dgv As DataGridView, ByVal ColName As String) As Boolean
            If Dgv Is Nothing Then Return False
            Return Dgv.Columns.Contains(ColName)
        End Function

        ''' <summary>Whether a row other than Skip_Row (-1 = none) holds Val in column ColName.</summary>
        Public Function Is_Exist_Dgv_Have_Val(ByVal Dgv As DataGridView, ByVal ColName As String, ByVal Val As String, ByVal Skip_Row As Integer) As Boolean
            If Not Dgv.Columns.Contains(ColName) Then Return False
            For Each R As DataGridViewRow In Dgv.Rows
                If R.IsNewRow OrElse R.Index = Skip_Row Then Continue For
                If OC_DbFiledVal_Ret_StrVal(R.Cells(ColName).Value) = Val Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Collects the ColName values of the chosen rows into Ret_Val: the rows ticked in a 选取
        ''' column, else the selected rows, else the current row (only the current row with
        ''' Only_Current_Row_Flag). Empty values are skipped, as is the last row when it is a sum
        ''' row (unless Include_Sum_Row_Flag); Distinct_Flag drops repeats. With Prompt_Flag an empty
        ''' choice is reported. False when nothing was collected.
        ''' </summary>
        Public Function Select_Dgv_Rows(ByVal Dgv As DataGridView, ByVal ColName As String, ByRef Ret_Val() As String,
                                        ByVal Only_Current_Row_Flag As Boolean, ByVal Prompt_Flag As Boolean,
                                        ByVal Distinct_Flag As Boolean, ByVal Include_Sum_Row_Flag As Boolean) As Boolean
            Dim Rows As New List(Of DataGridViewRow)
            If Dgv.Columns.Contains(ColName) Then
                If Only_Current_Row_Flag Then
                    If Dgv.CurrentRow IsNot Nothing Then Rows.Add(Dgv.CurrentRow)
                Else
                    If Dgv.Columns.Contains("选取") Then
                        For Each R As DataGridViewRow In Dgv.Rows
                            If OC_DbFiledVal_Ret_BooleanVal(R.Cells("选取").Value) Then Rows.Add(R)
                        Next
                    End If
                    If Rows.Count = 0 Then
                        For Each R As DataGridViewRow In Dgv.SelectedRows
                            Rows.Add(R)
                        Next
                        Rows.Sort(Function(a, b) a.Index.CompareTo(b.Index))
                    End If
                    If Rows.Count = 0 AndAlso Dgv.CurrentRow IsNot Nothing Then Rows.Add(Dgv.CurrentRow)
                End If
            End If
            Dim Ret As New List(Of String)
            Dim Last As Integer = Dgv.Rows.Count - 1
            For Each R As DataGridViewRow In Rows
                If R.IsNewRow Then Continue For
                ' A sum row is the last row; its first cell holds the sum label.
                If Not Include_Sum_Row_Flag AndAlso R.Index = Last AndAlso Last > 0 AndAlso OC_DbFiledVal_Ret_StrVal(R.Cells(0).Value).Contains("合计") Then Continue For
                Dim V As String = OC_DbFiledVal_Ret_StrVal(R.Cells(ColName).Value)
                If V = "" Then Continue For
                If Distinct_Flag AndAlso Ret.Contains(V) Then Continue For
                Ret.Add(V)
            Next
            Ret_Val = Ret.ToArray
            If Ret.Count = 0 AndAlso Prompt_Flag Then MsgBox("请先在表格中选择！")
            Return Ret.Count > 0
        End Function

        ''' <summary>
        ''' Right mouse button on a grid: a menu at the pointer to copy the current cell, the
        ''' selected rows (tab-separated, with the headers) or select everything.
        ''' </summary>
        Public Sub proc_dgv_mouse_right(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal Pos As Point, ByVal Menu_Title As String)
            Dim Dgv As DataGridView = TryCast(sender, DataGridView)
            If Dgv Is Nothing Then Exit Sub
            Dim Menu As New ContextMenuStrip
            If Menu_Title <> "" Then
                Menu.Items.Add(Menu_Title).Enabled = False
                Menu.Items.Add(New ToolStripSeparator)
            End If
            AddHandler Menu.Items.Add("复制当前单元格").Click,
                Sub()
                    If Dgv.CurrentCell IsNot Nothing Then Copy_To_Clipboard(OC_DbFiledVal_Ret_StrVal(Dgv.CurrentCell.FormattedValue))
                End Sub
            AddHandler Menu.Items.Add("复制选中的行").Click,
                Sub()
                    Dim Sb As New System.Text.StringBuilder
                    Dim Cols = Dgv.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
                    Sb.AppendLine(String.Join(vbTab, Cols.Select(Function(c) c.HeaderText)))
                    For Each R As DataGridViewRow In Dgv.Rows
                        If R.IsNewRow OrElse Not (R.Selected OrElse (Dgv.SelectedRows.Count = 0 AndAlso R Is Dgv.CurrentRow)) Then Continue For
                        Sb.AppendLine(String.Join(vbTab, Cols.Select(Function(c) OC_DbFiledVal_Ret_StrVal(R.Cells(c.Index).FormattedValue))))
                    Next
                    Copy_To_Clipboard(Sb.ToString)
                End Sub
            AddHandler Menu.Items.Add("全选").Click, Sub() Dgv.SelectAll()
            Menu.Show(Pos)
        End Sub

        Private Sub Copy_To_Clipboard(ByVal Text As String)
            Try
                If Text = "" Then Clipboard.Clear() Else Clipboard.SetText(Text)
            Catch ex As Exception
                MsgBox("复制失败！" & vbCrLf & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' The product menu of a grid with a 商品编号 column, on its current row: 复制商品编号 /
        ''' 复制商品名称 / 复制条形码 copy the value, 查看商品 opens the product card, 查看商品图片 shows
        ''' the product's picture.
        ''' </summary>
        Public Sub DGV_Mouse_Right(ByVal Dgv As DataGridView, ByVal Opt_Type As String)
            If Dgv.CurrentRow Is Nothing OrElse Not Dgv.Columns.Contains("商品编号") Then
                MsgBox("请先在表格中选择一行！")
                Exit Sub
            End If
            Dim Spbh As String = OC_DbFiledVal_Ret_StrVal(Dgv.CurrentRow.Cells("商品编号").Value)
            If Spbh = "" Then Exit Sub
            Select Case Opt_Type
                Case "复制商品编号"
                    Copy_To_Clipboard(Spbh)
                Case "复制商品名称", "复制条形码"
                    Dim Col As String = IIf(Opt_Type = "复制商品名称", "商品名称", "条形码")
                    If Dgv.Columns.Contains(Col) Then
                        Copy_To_Clipboard(OC_DbFiledVal_Ret_StrVal(Dgv.CurrentRow.Cells(Col).Value))
                    Else
                        Copy_To_Clipboard(Read_Sp_Field(Spbh, Col))
                    End If
                Case "查看商品"
                    ' The product card belongs to Class_SP (OPEN_window_SP_Look); it is reached by
                    ' name so that this module does not depend on the product forms.
                    Dim T As Type = GetType(Mdl_公共子程序).Assembly.GetType("WindowsApplication1.Class_SP")
                    If T Is Nothing Then
                        MsgBox("商品档案窗口不可用！")
                    Else
                        Dim Sp As Object = Activator.CreateInstance(T)
                        Sp.OPEN_window_SP_Look(Spbh)
                    End If
                Case "查看商品图片"
                    Dim Frm As New frmLook_SpPic
                    If Frm.Load_Pic(Spbh) Then
                        Frm.ShowDialog()
                    Else
                        MsgBox("此商品没有图片！")
                    End If
                    Frm.Dispose()
            End Select
        End Sub

        ''' <summary>One text field of a product of 新商品信息 ("" when there is none).</summary>
        Private Function Read_Sp_Field(ByVal Spbh As String, ByVal Field As String) As String
            Dim Rs As OleDbDataReader = Nothing
            Try
                Rs = CNmain.RunSql_Para_Reader("select [" & Field & "] from 新商品信息 where 商品编号=?", Spbh)
                If Rs.Read Then Return OC_DbFiledVal_Ret_StrVal(Rs(0))
                Return ""
            Catch ex As Exception
                MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return ""
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
        End Function
#End Region

#Region " 选择 "
        ''' <summary>Lets the user pick an item of a list kept in 类别 (商品单位, 商品产地, 商品品牌, 货架楼层 ...); "" when cancelled.</summary>
        Public Function Select_info(ByVal Kind As String) As String
            Dim Frm As New FrmSelect_Info(Kind, "", Nothing)
            Try
                If Frm.ShowDialog() = DialogResult.OK Then Return Frm.cmblb.Text
                Return ""
            Finally
                Frm.Dispose()
            End Try
        End Function

        ''' <summary>Shows one big button per item (touch-screen friendly) under Title; returns the item clicked, Default_Val when closed.</summary>
        Public Function Selct_btn_info_RetMC(ByVal Items() As String, ByVal Title As String, ByVal Default_Val As String) As String
            If Items Is Nothing OrElse Items.Length = 0 Then Return Default_Val
            Dim Frm As New frmSelect_Btn(Items, Title)
            Try
                If Frm.ShowDialog() = DialogResult.OK Then Return Frm.Ret_Val
                Return Default_Val
            Finally
                Frm.Dispose()
            End Try
        End Function

        ''' <summary>Whether Str is one of the items of the ComboBox.</summary>
        Public Function Check_CMB_samp_strval(ByVal Cmb As ComboBox, ByVal Str As String) As Boolean
            For Each Item As Object In Cmb.Items
                If Item.ToString = Str Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Enter (or ↓ in a text box) moves the focus to the next control and gives "down"; ↑ moves
        ''' it back and gives "up" (a dropped-down list keeps its keys). Anything else gives "".
        ''' </summary>
        Public Function Proc_Cmb_Key(ByVal Frm As Form, ByVal sender As Object, ByVal e As KeyEventArgs) As String
            Dim Ctl As Control = TryCast(sender, Control)
            If Ctl Is Nothing Then Return ""
            Dim Cmb As ComboBox = TryCast(sender, ComboBox)
            If Cmb IsNot Nothing AndAlso Cmb.DroppedDown AndAlso e.KeyCode <> Keys.Enter Then Return ""
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    Frm.SelectNextControl(Ctl, True, True, True, True)
                    Return "down"
                Case Keys.Down
                    If Cmb IsNot Nothing Then Return ""
                    e.Handled = True
                    Frm.SelectNextControl(Ctl, True, True, True, True)
                    Return "down"
                Case Keys.Up
                    If Cmb IsNot Nothing Then Return ""
                    e.Handled = True
                    Frm.SelectNextControl(Ctl, False, True, True, True)
                    Return "up"
            End Select
            Return ""
        End Function
#End Region

#Region " 输入检查 "
        ''' <summary>A discount: blank becomes 1; it must be a number from 0 to 折扣最大值 (LOA_Sng_Zk_Max_Val).</summary>
        Public Function Check_TextBox_To_ZK(ByVal Txt As TextBox) As Boolean
            If Txt.Text.Trim = "" Then Txt.Text = "1"
            If Not IsNumeric(Txt.Text) OrElse CDec(Txt.Text) < 0 OrElse CDec(Txt.Text) > CDec(LOA_Sng_Zk_Max_Val) Then
                MsgBox("折扣要求录入 0 至 " & LOA_Sng_Zk_Max_Val.ToString & " 之间的数字，如 0.85 表示八五折！", MsgBoxStyle.Information)
                Return False
            End If
            Txt.Text = CDec(Txt.Text).ToString(OC_format_Num)
            Return True
        End Function

        ''' <summary>A price or amount: blank becomes 0; it must be a number, not below 0.</summary>
        Public Function Check_TextBox_To_DjJe(ByVal Txt As TextBox) As Boolean
            If Txt.Text.Trim = "" Then Txt.Text = "0"
            If Not IsNumeric(Txt.Text) OrElse CDec(Txt.Text) < 0 Then
                MsgBox("要求录入不小于0的金额！", MsgBoxStyle.Information)
                Return False
            End If
            Txt.Text = CDec(Txt.Text).ToString(OC_format_Num)
            Return True
        End Function

        ''' <summary>A quantity or other decimal number: blank becomes 0; it must be a number.</summary>
        Public Function Check_TextBox_To_Decimal(ByVal Txt As TextBox) As Boolean
            If Txt.Text.Trim = "" Then Txt.Text = "0"
            If Not IsNumeric(Txt.Text) Then
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
                Return False
            End If
            Txt.Text = CDec(Txt.Text).ToString(OC_format_Num)
            Return True
        End Function
#End Region

#Region " 窗口 "
        Private Prompt_Frm As frmPrompt_Proc = Nothing

        ''' <summary>Shows the small "please wait" window with Text (reused while open).</summary>
        Public Sub Prompt_Proc_Disp(ByVal Text As String)
            If Prompt_Frm Is Nothing OrElse Prompt_Frm.IsDisposed Then Prompt_Frm = New frmPrompt_Proc
            Prompt_Frm.lbtext.Text = Text
            If Not Prompt_Frm.Visible Then Prompt_Frm.Show()
            Prompt_Frm.BringToFront()
            Prompt_Frm.Refresh()
            Application.DoEvents()
        End Sub

        ''' <summary>Closes the "please wait" window, if shown.</summary>
        Public Sub Prompt_Proc_Close()
            If Prompt_Frm Is Nothing Then Exit Sub
            If Not Prompt_Frm.IsDisposed Then Prompt_Frm.Close()
            Prompt_Frm = Nothing
        End Sub

        ''' <summary>The open window named Frm_Name, or Nothing.</summary>
        Public Function Check_WinForm_Open(ByVal Frm_Name As String) As Object
            For Each F As Form In Application.OpenForms
                If F.Name = Frm_Name Then Return F
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Whether the retail window runs in touch-screen mode: LOC_int_Qtls_Is_TouchScreen, an open
        ''' retail window with its 触摸屏 box ticked, or a touch digitizer reported by Windows.
        ''' </summary>
        Public Function Check_Is_TouchScreen_LS_Windows() As Boolean
            If LOC_int_Qtls_Is_TouchScreen Then Return True
            Dim Qt As Object = Check_WinForm_Open("frmqt")
            If Qt IsNot Nothing Then
                Dim Chk As Control() = CType(Qt, Form).Controls.Find("chkTouchScreen", True)
                If Chk.Length > 0 AndAlso TypeOf Chk(0) Is CheckBox AndAlso CType(Chk(0), CheckBox).Checked Then Return True
            End If
            Try
                ' SM_DIGITIZER (94): NID_READY (&H80) with an integrated or external touch input.
                Dim Flags As Integer = GetSystemMetrics(94)
                Return (Flags And &H80) <> 0 AndAlso (Flags And &H3) <> 0
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer

        ''' <summary>The black retail colour scheme (LOC_Int_QtLS_Color_Black): black backgrounds and white text on the window and its controls.</summary>
        Public Sub Set_Window_Black_White(ByVal Frm As Form)
            If LOC_Int_QtLS_Color_Black = 0 Then Exit Sub
            Frm.BackColor = Color.Black
            Frm.ForeColor = Color.White
            Set_Controls_Black_White(Frm.Controls)
        End Sub

        Private Sub Set_Controls_Black_White(ByVal Ctls As Control.ControlCollection)
            For Each C As Control In Ctls
                If TypeOf C Is DataGridView Then Continue For
                C.BackColor = Color.Black
                C.ForeColor = Color.White
                If C.HasChildren Then Set_Controls_Black_White(C.Controls)
            Next
        End Sub

        ''' <summary>Opens the help page of a topic (help\topic.htm or .html beside the program).</summary>
        Public Sub Show_Help(ByVal Topic As String)
            Dim Fn As String = ""
            For Each Ext As String In {".htm", ".html", ".pdf", ".txt"}
                Dim F As String = IO.Path.Combine(Application.StartupPath, "help", Topic & Ext)
                If IO.File.Exists(F) Then Fn = F : Exit For
            Next
            If Fn = "" Then
                MsgBox("没有找到【" & Topic & "】的帮助文件！", MsgBoxStyle.Information)
                Exit Sub
            End If
            Try
                Process.Start(Fn)
            Catch ex As Exception
                MsgBox("打开帮助文件失败！" & vbCrLf & ex.Message)
            End Try
        End Sub

        ''' <summary>Opens a spreadsheet file with the program the system has for it.</summary>
        Public Sub Open_File_Xls(ByVal FileName As String)
            Try
                Process.Start(FileName)
            Catch ex As Exception
                MsgBox("打开文件失败！" & vbCrLf & FileName & vbCrLf & ex.Message)
            End Try
        End Sub
#End Region

#Region " 商品查找条件 "
        ''' <summary>
        ''' Fills the product search panel (UC_find_windows_sp): its category box (CmbLb) with the
        ''' product categories and its supplier picker (Uc_Gys1) with the suppliers.
        ''' </summary>
        Public Sub Fill_Uc_Find_windows_Sp(ByVal Uc As UC_find_windows_sp)
            Fill_Splb(Uc.CmbLb)
            Uc.Uc_Gys1.Fill_Val(True, Nothing)
        End Sub

        ''' <summary>Copies the search conditions typed in one product search panel into another: text, ticks, dates and numbers of the same-named controls.</summary>
        Public Sub Copy_UC_find_windows_sp(ByVal Sou As Control, ByVal Dest As Control)
            For Each C As Control In Sou.Controls
                Dim D() As Control = If(C.Name & "" = "", New Control() {}, Dest.Controls.Find(C.Name, False))
                If C.Name <> "" AndAlso D.Length > 0 AndAlso D(0).GetType Is C.GetType Then
                    If TypeOf C Is TextBox OrElse TypeOf C Is ComboBox Then
                        D(0).Text = C.Text
                    ElseIf TypeOf C Is CheckBox Then
                        CType(D(0), CheckBox).Checked = CType(C, CheckBox).Checked
                    ElseIf TypeOf C Is RadioButton Then
                        CType(D(0), RadioButton).Checked = CType(C, RadioButton).Checked
                    ElseIf TypeOf C Is DateTimePicker Then
                        CType(D(0), DateTimePicker).Value = CType(C, DateTimePicker).Value
                    ElseIf TypeOf C Is NumericUpDown Then
                        CType(D(0), NumericUpDown).Value = CType(C, NumericUpDown).Value
                    End If
                    If C.HasChildren AndAlso Not TypeOf C Is UserControl Then Copy_UC_find_windows_sp(C, D(0))
                End If
            Next
        End Sub
#End Region

#Region " 文件 "
        ''' <summary>The sub-folders of Path matching Pattern (e.g. 备份_*).</summary>
        Public Function Get_ALL_Directory(ByVal Path As String, ByVal Pattern As String) As IO.DirectoryInfo()
            Return New IO.DirectoryInfo(Path).GetDirectories(Pattern)
        End Function

        ''' <summary>The folder exports are written to (导出文件 beside the program), created when missing.</summary>
        Public Function Get_Output_Path() As String
            Dim P As String = IO.Path.Combine(Application.StartupPath, "导出文件")
            If Not IO.Directory.Exists(P) Then IO.Directory.CreateDirectory(P)
            Return P
        End Function
#End Region

#Region " 声音 "
        ''' <summary>
        ''' Plays one of the retail sounds when sounds are on (Loc_Int_Sound_Use): 1 cash drawer,
        ''' 2 product entered, 3 product not found, 4 sale completed; 5 plays FileName. Test_Flag
        ''' plays even with sounds off and reports a failure.
        ''' </summary>
        Public Sub PlaySound_Fn(ByVal Sound_Type As Integer, Optional ByVal Test_Flag As Boolean = False, Optional ByVal FileName As String = "")
            If Loc_Int_Sound_Use = 0 AndAlso Not Test_Flag Then Exit Sub
            Select Case Sound_Type
                Case MyVal.Con_SoundType.Open_Cash : FileName = Loc_Str_SoundFileName_OpenCash
                Case MyVal.Con_SoundType.Input_Sp_Success : FileName = Loc_Str_SoundFileName_SP_Input
                Case MyVal.Con_SoundType.Input_Sp_Err : FileName = Loc_Str_SoundFileName_SP_NoFind
                Case MyVal.Con_SoundType.Jywc : FileName = Loc_Str_SoundFileName_Qtls_Jywc
            End Select
            If FileName = "" OrElse Not IO.File.Exists(FileName) Then
                If Test_Flag Then MsgBox("声音文件不存在！" & vbCrLf & FileName)
                Exit Sub
            End If
            Try
                Dim Player As New System.Media.SoundPlayer(FileName)
                Player.Play()
            Catch ex As Exception
                If Test_Flag Then MsgBox("播放声音失败！" & vbCrLf & ex.Message)
            End Try
        End Sub

        ''' <summary>Speaks Text with the system's speech engine (SAPI); Test_Flag reports a failure.</summary>
        Public Sub PlaySound_Text(ByVal Text As String, Optional ByVal Test_Flag As Boolean = False)
            Try
                Dim Voice As Object = CreateObject("SAPI.SpVoice")
                Voice.Speak(Text, 1)
            Catch ex As Exception
                If Test_Flag Then MsgBox("无法朗读文字，系统没有可用的语音引擎！" & vbCrLf & ex.Message)
            End Try
        End Sub
#End Region

    End Module
End Namespace

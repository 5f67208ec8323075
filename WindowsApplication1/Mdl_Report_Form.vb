Option Compare Text

''' <summary>
''' What the report and search windows laid out in code share: the labelled fields and the row of
''' buttons of a find panel, the date pickers' format, the grid filled through Class_SQLRD_DT_DGV
''' (with its sum row) and the grid's print; and the layout of a list dialog.
''' </summary>
Public Module Mdl_Report_Form

    ''' <summary>Adds to Pan the label Caption at (L, T + 4) and after it control C at (L + 66, T), W wide.</summary>
    Public Sub Report_Add_Field(ByVal Pan As Control, ByVal Caption As String, ByVal C As Control, ByVal L As Integer, ByVal T As Integer, ByVal W As Integer)
        Pan.Controls.Add(New Label With {.Text = Caption, .Location = New Point(L, T + 4), .AutoSize = True})
        C.SetBounds(L + 66, T, W, 22)
        Pan.Controls.Add(C)
    End Sub

    ''' <summary>Adds the buttons to Pan in a row at height T from X on, each 70 wide and 76 after the one before.</summary>
    Public Sub Report_Add_Buttons(ByVal Pan As Control, ByVal X As Integer, ByVal T As Integer, ByVal ParamArray Btns() As Button)
        For Each B As Button In Btns
            B.SetBounds(X, T, 70, 28) : X += 76
            Pan.Controls.Add(B)
        Next
    End Sub

    ''' <summary>The employees' numbers, after an empty entry that means "all".</summary>
    Public Sub Report_Fill_Gh(ByVal Cmb As ComboBox)
        Cmb.Items.Clear()
        Cmb.Items.Add("")
        For Each R As DataRow In CNmain.RunSql_Para_Table("select 工号 from 员工信息 order by 工号").Rows
            Cmb.Items.Add(OC_DbFiledVal_Ret_StrVal(R("工号")))
        Next
    End Sub

    ''' <summary>Shows date and time (yyyy-MM-dd HH:mm:ss) in the pickers.</summary>
    Public Sub Report_Format_Dates(ByVal ParamArray Dtps() As DateTimePicker)
        For Each D As DateTimePicker In Dtps
            D.Format = DateTimePickerFormat.Custom : D.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Next
    End Sub

    ''' <summary>
    ''' Shows Dt in Dgv (of form Frm) through Class_Dgv, without row headers, numbered when Add_NO,
    ''' in the grid's saved layout (Frm.Name.Dgv.Name); with a Sumcol_Text, under a sum row of
    ''' Sumcol_hjcols labelled in column Sumcol_Text.
    ''' </summary>
    Public Sub Report_Dt_To_Dgv(ByVal Class_Dgv As Class_SQLRD_DT_DGV, ByVal Dt As DataTable, ByVal Frm As Form, ByVal Dgv As DataGridView,
                                ByVal Sumcol_Text As String, ByVal Sumcol_hjcols() As String, Optional ByVal Add_NO As Boolean = True)
        Class_Dgv.T_Dt = Dt
        Class_Dgv.T_Dgv = Dgv
        If Sumcol_Text <> "" Then
            Class_Dgv.T_Sumcol_Text = Sumcol_Text
            Class_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
        End If
        If Add_NO Then Class_Dgv.T_Add_NO = True
        Class_Dgv.T_RowHeadersVisible = False
        Class_Dgv.T_table_Name = Frm.Name & "." & Dgv.Name
        If Sumcol_Text <> "" Then Class_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
        Class_Dgv.OC_Dt_To_Dgv()
    End Sub

    ''' <summary>Prints Dgv (of form Frm) under the title Title, with the period of DTPrq1 and DTPrq2.</summary>
    Public Sub Report_Prn_Dgv(ByVal Frm As Form, ByVal Dgv As DataGridView, ByVal Title As String, ByVal DTPrq1 As DateTimePicker, ByVal DTPrq2 As DateTimePicker)
        Dim fr As New frmprndgv(Dgv, Frm.Name & "." & Dgv.Name, Title, "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If fr Is Nothing OrElse fr.IsDisposed Then Exit Sub
        fr.ShowDialog()
        fr.Dispose()
    End Sub

    ''' <summary>
    ''' Lays out a list dialog Frm: the read-only grid Dgv filling it (whole rows, one at a time unless
    ''' Multi_Select) and the panel Pan of its buttons; Ok_Btn answers Enter, Cancel_Btn Esc.
    ''' </summary>
    Public Sub Report_Layout_List(ByVal Frm As Form, ByVal Dgv As DataGridView, ByVal Pan As Panel, ByVal Multi_Select As Boolean, ByVal Ok_Btn As Button, ByVal Cancel_Btn As Button)
        Dgv.Dock = DockStyle.Fill
        Dgv.ReadOnly = True
        Dgv.AllowUserToAddRows = False
        Dgv.MultiSelect = Multi_Select
        Dgv.RowHeadersVisible = False
        Dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Frm.Controls.Add(Dgv)
        Frm.Controls.Add(Pan)
        Frm.AcceptButton = Ok_Btn
        Frm.CancelButton = Cancel_Btn
    End Sub
End Module

Option Compare Text
''' <summary>
''' Pieces the document windows share: binding a document's table to its grid, the rows a menu
''' command works on, moving a line, checking a typed number, the grid's column menu and printing a
''' document through frmprndj.
''' </summary>
Module Mdl_Dj_Window

    ''' <summary>
    ''' Shows Dt in Dgv through Class_Dgv (Add_NO numbers the lines; Col_Name / Col_DispFlag are the
    ''' columns the column menu offers, Nothing for all).
    ''' </summary>
    Friend Sub Dj_Dt_To_Dgv(ByVal Class_Dgv As Class_SQLRD_DT_DGV, ByVal Dgv As DataGridView, ByVal Dt As DataTable, ByVal Add_NO As Boolean, ByVal Table_Name As String,
                            ByVal Col_Name() As String, ByVal Col_DispFlag() As Boolean)
        With Class_Dgv
            .T_Add_NO = Add_NO
            .T_Dgv = Dgv
            .T_Dt = Dt
            .T_RowHeadersVisible = True
            .T_SQLreader = Nothing
            .T_Sumcol_hjcols = {}
            .T_Sumcol_Text = ""
            .T_table_Name = Table_Name
            .T_DGVCOL_name = Col_Name
            .T_DGVCOL_DispFlag = Col_DispFlag
            .OC_Dt_To_Dgv()
        End With
    End Sub

    ''' <summary>The selected rows of Dgv, or its current row when none is selected.</summary>
    Friend Function Dgv_Chosen_Rows(ByVal Dgv As DataGridView) As List(Of DataGridViewRow)
        Dim Rows As New List(Of DataGridViewRow)
        For Each r As DataGridViewRow In Dgv.SelectedRows
            Rows.Add(r)
        Next
        If Rows.Count = 0 AndAlso Dgv.CurrentRow IsNot Nothing Then Rows.Add(Dgv.CurrentRow)
        Return Rows
    End Function

    ''' <summary>
    ''' Swaps the current line of Dgv with the one Stp rows away (in Dt, the grid's source) and
    ''' keeps the numbering; False when there is no such line.
    ''' </summary>
    Friend Function Dgv_Dt_Row_Move(ByVal Dgv As DataGridView, ByVal Dt As DataTable, ByVal Class_Dgv As Class_SQLRD_DT_DGV, ByVal Stp As Integer) As Boolean
        If Dgv.CurrentRow Is Nothing Then Return False
        Dim r As Integer = Dgv.CurrentRow.Index
        If r + Stp < 0 Or r + Stp > Dt.Rows.Count - 1 Then Return False
        Dim Col As Integer = Dgv.CurrentCell.ColumnIndex
        Dim Tmp() As Object = Dt.Rows(r).ItemArray
        Dt.Rows(r).ItemArray = Dt.Rows(r + Stp).ItemArray
        Dt.Rows(r + Stp).ItemArray = Tmp
        Class_Dgv.OC_Dgv_XH_rewrite()
        Dgv.CurrentCell = Dgv.Rows(r + Stp).Cells(Col)
        Return True
    End Function

    ''' <summary>
    ''' A value typed in a grid's number cell: not a number or over MyVal.OC_Max_Val is refused (the
    ''' edit is cancelled, with a message) and gives False.
    ''' </summary>
    Friend Function Dgv_Num_Input_Ok(ByVal e As DataGridViewCellValidatingEventArgs) As Boolean
        If IsNumeric(e.FormattedValue.ToString) = False Then
            MsgBox("要求录入数字！", MsgBoxStyle.Information)
            e.Cancel = True
            Return False
        End If
        If CDec(e.FormattedValue.ToString) > MyVal.OC_Max_Val Then
            MsgBox("录入的值太大！", MsgBoxStyle.Information)
            e.Cancel = True
            Return False
        End If
        Return True
    End Function

    ''' <summary>The grid's column menu (frmDgvMenu) at the mouse pointer, until it is closed.</summary>
    Friend Sub Show_Dgv_Menu(ByVal Frm As Form, ByVal Dgv As DataGridView, ByVal Col_Name() As String, ByVal Col_DispFlag() As Boolean)
        Dim frmct As New frmDgvMenu(Frm, Dgv, Frm.Name & "." & Dgv.Name, Col_Name, Col_DispFlag)
        If frmct Is Nothing OrElse frmct.IsDisposed Then Exit Sub
        frmct.Left = Control.MousePosition.X
        frmct.Top = Control.MousePosition.Y
        frmct.ShowDialog()
        frmct.Dispose()
    End Sub

    ''' <summary>
    ''' The data set a document prints from: 公司信息 (filled in), 单据汇总 (dt_HZ, left for the
    ''' caller's fields) and 明细记录 (Dgv's lines).
    ''' </summary>
    Friend Function Dj_Prn_DataSet(ByVal Dgv As DataGridView, ByRef dt_HZ As DataTable) As DataSet
        Dim myds As New DataSet
        Dim dt_Com As New DataTable : dt_Com.TableName = "公司信息" : myds.Tables.Add(dt_Com)
        dt_HZ = New DataTable : dt_HZ.TableName = "单据汇总" : myds.Tables.Add(dt_HZ)
        Dim dt_Mx As New DataTable : dt_Mx.TableName = "明细记录" : myds.Tables.Add(dt_Mx)
        Mdl_prn.Prn_Fill_Gsxx(dt_Com)
        Mdl_prn.Prn_Fill_Dgv_To_DataTable(dt_Mx, Dgv, True)
        Return myds
    End Function

    ''' <summary>
    ''' Prints myds with the template Prn_File (in the program's folder) on _PrinterName; with ""
    ''' frmprndj (titled after Djtype) picks the template, printer and copies, or previews. A print
    ''' marks document Djbh of Prn_Type printed. With _Edit_Flag the template _FrxFilename opens in
    ''' the designer instead.
    ''' </summary>
    Friend Sub Dj_Prn_Report(ByVal myds As DataSet, ByVal Dgv As DataGridView, ByVal Prn_File As String, ByVal Djtype As String, ByVal Prn_Type As String, ByVal Djbh As String,
                             ByVal _PrinterName As String, ByVal _Edit_Flag As Boolean, ByVal _FrxFilename As String)
        Dim myreport As New FastReport.Report
        myreport.RegisterData(myds)
        myreport.PrintSettings.ShowDialog = False
        If _Edit_Flag Then
            myreport.Load(_FrxFilename)
            myreport.Design()
            Exit Sub
        End If
        myreport.Load(Application.StartupPath & "\" & Prn_File)
        If _PrinterName = "" Then
            Using FRM As New frmprndj(Dgv, Prn_File, Djtype)
                If FRM.ShowDialog <> DialogResult.OK Then Exit Sub
                myreport.Load(Application.StartupPath & "\" & FRM.cmbprnfilename.Text)
                myreport.PrintSettings.Printer = FRM.CmbPrinter.Text
                myreport.PrintSettings.Copies = FRM.NUDcopierNum.Value
                If FRM.Pre_Flag Then
                    myreport.Show(True)
                    Exit Sub
                End If
            End Using
        Else
            myreport.PrintSettings.Printer = _PrinterName
        End If
        myreport.Print()
        Ywdj_Prn_Flag_Set(Prn_Type, Djbh)
    End Sub
End Module

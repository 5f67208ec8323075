Option Compare Text

''' <summary>
''' Printing a document with a FastReport template, as the print settings (frmset_prn) try it:
''' the data 公司信息, 单据汇总 (one row) and, when there is a grid, 明细记录.
''' </summary>
Module Mdl_Prn_Frx

    ''' <summary>
    ''' Prints with the template Prn_File on the printer PrinterName ("" lets the user pick); with
    ''' Edit_Flag the template FrxFilename (a bare name lies in the program's folder) opens in the
    ''' designer instead. Hz gives the 单据汇总 fields (name, value); Mx_Dgv, when given, the
    ''' 明细记录 lines; Add_Tables adds further tables; Before_Print runs just before a print.
    ''' Errors are shown as "打印出错".
    ''' </summary>
    Friend Sub Prn_Frx_Dj(ByVal Prn_File As String, ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String, ByVal Hz As Func(Of String()()),
                          Optional ByVal Mx_Dgv As DataGridView = Nothing, Optional ByVal Add_Tables As Action(Of DataSet) = Nothing, Optional ByVal Before_Print As Action = Nothing)
        Try
            Dim Ds As New DataSet
            Dim Dt_Com As New DataTable With {.TableName = "公司信息"} : Ds.Tables.Add(Dt_Com)
            Dim Dt_Hz As New DataTable With {.TableName = "单据汇总"} : Ds.Tables.Add(Dt_Hz)
            Mdl_prn.Prn_Fill_Gsxx(Dt_Com)
            If Add_Tables IsNot Nothing Then Add_Tables(Ds)
            For Each V As String() In Hz()
                Mdl_prn.Dt_Add_ColAndVal_Str(Dt_Hz, V(0), V(1))
            Next
            If Mx_Dgv IsNot Nothing Then
                Dim Dt_Mx As New DataTable With {.TableName = "明细记录"} : Ds.Tables.Add(Dt_Mx)
                Mdl_prn.Prn_Fill_Dgv_To_DataTable(Dt_Mx, Mx_Dgv, True)
            End If
            Dim Report As New FastReport.Report
            Report.RegisterData(Ds)
            If Edit_Flag Then
                Report.Load(IIf(IO.Path.GetFileName(FrxFilename) = FrxFilename, Application.StartupPath & "\" & FrxFilename, FrxFilename))
                Report.Design()
            Else
                Report.Load(Application.StartupPath & "\" & Prn_File)
                Report.PrintSettings.Printer = PrinterName
                Report.PrintSettings.ShowDialog = (PrinterName = "")
                If Before_Print IsNot Nothing Then Before_Print()
                Report.Print()
            End If
        Catch ex As Exception
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        End Try
    End Sub
End Module

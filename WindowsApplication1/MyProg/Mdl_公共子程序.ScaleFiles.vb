Option Compare Text
Imports System.Text

Namespace MyProg
    ''' <summary>
    ''' Text files made from a product grid for devices: barcode scales (Mettler Toledo and
    ''' Shanghai Yousheng TM series, imported with the scale's own software) and stock-taking data
    ''' collectors. Rows without a 商品编号 (such as a sum row) are skipped.
    ''' </summary>
    Partial Module Mdl_公共子程序

        ''' <summary>
        ''' Toledo scale PLU file, one product per line, comma separated: PLU number (the code's
        ''' digits), 商品编号, 商品名称, 零售价, 计价方式 (0 by weight, 1 by piece: unit 个/件/包...),
        ''' 保质期 days. FileName "" asks where to save. Returns the file written, "" when cancelled
        ''' or failed.
        ''' </summary>
        Public Function Creat_Tmc_TxtFileName_For_TLD(ByVal FileName As String, ByVal Dgv As DataGridView) As String
            Return Write_Dgv_TxtFile(FileName, Dgv, "托利多秤导入文件",
                Function(R As DataGridViewRow) String.Join(",", Plu_No(R), Cell_Str(R, "商品编号"), Cell_Str(R, "商品名称"),
                    OC_DbFiledVal_Ret_DecimalVal(Cell_Obj(R, "零售价")).ToString("0.00"), Jjfs(R), OC_DbFiledVal_Ret_IntegetVal(Cell_Obj(R, "保质期")).ToString))
        End Function

        ''' <summary>
        ''' Shanghai Yousheng TM scale file, tab separated: PLU number, 商品名称, 商品编号, 零售价,
        ''' 计价方式 (0 by weight, 1 by piece), 保质期 days. FileName "" asks where to save.
        ''' </summary>
        Public Function Creat_Tmc_TxtFileName_For_SHYS(ByVal FileName As String, ByVal Dgv As DataGridView) As String
            Return Write_Dgv_TxtFile(FileName, Dgv, "友声秤导入文件",
                Function(R As DataGridViewRow) String.Join(vbTab, Plu_No(R), Cell_Str(R, "商品名称"), Cell_Str(R, "商品编号"),
                    OC_DbFiledVal_Ret_DecimalVal(Cell_Obj(R, "零售价")).ToString("0.00"), Jjfs(R), OC_DbFiledVal_Ret_IntegetVal(Cell_Obj(R, "保质期")).ToString))
        End Function

        ''' <summary>Data collector file, comma separated: 商品编号, 条形码, 商品名称, 零售价. Asks where to save.</summary>
        Public Function Creat_Pdj_Cjq_TxtFileName(ByVal Dgv As DataGridView) As String
            Return Write_Dgv_TxtFile("", Dgv, "盘点机导入文件",
                Function(R As DataGridViewRow) String.Join(",", Cell_Str(R, "商品编号"), Cell_Str(R, "条形码"), Cell_Str(R, "商品名称"),
                    OC_DbFiledVal_Ret_DecimalVal(Cell_Obj(R, "零售价")).ToString("0.00")))
        End Function

        Private Function Write_Dgv_TxtFile(ByVal FileName As String, ByVal Dgv As DataGridView, ByVal Title As String, ByVal Line As Func(Of DataGridViewRow, String)) As String
            If Not Dgv.Columns.Contains("商品编号") Then
                MsgBox("表格中没有【商品编号】列！")
                Return ""
            End If
            If FileName = "" Then
                Using Dlg As New SaveFileDialog
                    Dlg.Title = Title
                    Dlg.Filter = "文本文件 *.txt|*.txt"
                    Dlg.FileName = Title & "_" & Now.ToString("yyyyMMddHHmmss") & ".txt"
                    If Dlg.ShowDialog() <> DialogResult.OK Then Return ""
                    FileName = Dlg.FileName
                End Using
            End If
            Try
                Dim Sb As New StringBuilder
                For Each R As DataGridViewRow In Dgv.Rows
                    If R.IsNewRow OrElse Cell_Str(R, "商品编号") = "" Then Continue For
                    Sb.AppendLine(Line(R))
                Next
                IO.File.WriteAllText(FileName, Sb.ToString, Encoding.GetEncoding(0))
                Return FileName
            Catch ex As Exception
                MsgBox("生成文件失败！" & vbCrLf & FileName & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return ""
            End Try
        End Function

        Private Function Cell_Obj(ByVal R As DataGridViewRow, ByVal Col As String) As Object
            If R.DataGridView.Columns.Contains(Col) Then Return R.Cells(Col).Value
            Return Nothing
        End Function

        Private Function Cell_Str(ByVal R As DataGridViewRow, ByVal Col As String) As String
            Return OC_DbFiledVal_Ret_StrVal(Cell_Obj(R, Col)).Replace(",", "，").Replace(vbTab, " ")
        End Function

        ''' <summary>The scale's PLU number: the digits of the product code (its row number when it has none).</summary>
        Friend Function Plu_No(ByVal R As DataGridViewRow) As String
            Dim D As String = New String(Cell_Str(R, "商品编号").Where(Function(c) Char.IsDigit(c)).ToArray)
            If D = "" Then Return (R.Index + 1).ToString
            Return D
        End Function

        ''' <summary>0 when the product is sold by weight (unit kg, 公斤, 千克, 斤, g, 克), else 1.</summary>
        Friend Function Jjfs(ByVal R As DataGridViewRow) As String
            Select Case Cell_Str(R, "单位").ToLower
                Case "kg", "公斤", "千克", "斤", "g", "克"
                    Return "0"
                Case Else
                    Return "1"
            End Select
        End Function
    End Module
End Namespace

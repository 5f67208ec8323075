' Stand-in for FastReport (report engine): Report.Load / RegisterData / Show / Print / Design /
' PrintSettings and EnvironmentSettings.ReportSettings, the members the code calls. It renders no
' .frx template: it lays the registered tables out as text. Load needs the template file to exist,
' as the real engine does. Show and Design open a preview window (the laid-out text and one grid
' per table). Print writes the laid-out text, once per copy, to a text file in the temp folder:
' <temp>/FastReport_Print/<template name>_<yyyyMMdd_HHmmss_fff>.txt (Report.Print_Folder).
Option Compare Text
Imports System.IO
Imports System.Text

Namespace Global.FastReport

    ''' <summary>Printer, copies and print dialog of a report.</summary>
    Public Class PrintSettings
        Public Property Printer As String = ""
        Public Property Copies As Integer = 1
        Public Property ShowDialog As Boolean = True
    End Class

    Public Class ReportSettings
        Public Property ShowProgress As Boolean = True
    End Class

    Public Class EnvironmentSettings
        Public ReadOnly Property ReportSettings As New ReportSettings
    End Class

    Public Class Report
        Inherits System.ComponentModel.Component
        ''' <summary>Folder the stand-in's Print writes its text files to.</summary>
        Public Shared ReadOnly Property Print_Folder As String
            Get
                Return Path.Combine(Path.GetTempPath(), "FastReport_Print")
            End Get
        End Property

        Public ReadOnly Property PrintSettings As New PrintSettings
        Private Frx_File As String = ""
        Private Data As New List(Of DataTable)

        ''' <summary>Loads a template; like the real engine it fails when the file is missing.</summary>
        Public Sub Load(ByVal FileName As String)
            Dim Local_Name As String = FileName & ""
            If Path.DirectorySeparatorChar <> "\"c Then Local_Name = Local_Name.Replace("\"c, Path.DirectorySeparatorChar)
            If File.Exists(Local_Name) = False Then
                Throw New FileNotFoundException("Could not find file '" & FileName & "'.", FileName)
            End If
            Frx_File = Local_Name
        End Sub

        ''' <summary>Registers every table of the data set under its own name.</summary>
        Public Sub RegisterData(ByVal Ds As DataSet)
            For Each Dt As DataTable In Ds.Tables
                Data.RemoveAll(Function(T) T.TableName = Dt.TableName)
                Data.Add(Dt)
            Next
        End Sub

        ''' <summary>Opens the preview window.</summary>
        Public Sub Show(ByVal Modal As Boolean)
            Dim Frm As Form = Creat_Preview()
            If Modal Then
                Frm.ShowDialog()
                Frm.Dispose()
            Else
                Frm.Show()
            End If
        End Sub

        ''' <summary>No designer here: shows the same preview.</summary>
        Public Sub Design()
            Using Frm As Form = Creat_Preview()
                Frm.Text = "报表设计(预览) - " & Path.GetFileName(Frx_File)
                Frm.ShowDialog()
            End Using
        End Sub

        ''' <summary>Writes the laid-out text, PrintSettings.Copies times, to a file in Print_Folder.</summary>
        Public Sub Print()
            Directory.CreateDirectory(Print_Folder)
            Dim Base_Name As String = IIf(Frx_File = "", "report", Path.GetFileNameWithoutExtension(Frx_File))
            Dim Out_File As String = Path.Combine(Print_Folder, Base_Name & "_" & Now.ToString("yyyyMMdd_HHmmss_fff") & ".txt")
            Dim N As Integer = 1
            Do While File.Exists(Out_File)
                N += 1
                Out_File = Path.Combine(Print_Folder, Base_Name & "_" & Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & N & ".txt")
            Loop
            Dim Sb As New StringBuilder
            Sb.AppendLine("打印机: " & IIf(PrintSettings.Printer = "", "(默认打印机)", PrintSettings.Printer))
            Sb.AppendLine("份数: " & Math.Max(1, PrintSettings.Copies))
            Sb.AppendLine("打印时间: " & Now.ToString("yyyy-MM-dd HH:mm:ss"))
            Dim Text As String = Lay_Out()
            For I As Integer = 1 To Math.Max(1, PrintSettings.Copies)
                Sb.AppendLine()
                Sb.Append(Text)
            Next
            File.WriteAllText(Out_File, Sb.ToString, Encoding.UTF8)
        End Sub

        ''' <summary>The registered tables as text: a one-row table with many columns as name: value
        ''' lines, any other as columns padded to the widest value.</summary>
        Private Function Lay_Out() As String
            Dim Sb As New StringBuilder
            Sb.AppendLine("报表: " & Path.GetFileName(Frx_File))
            For Each Dt As DataTable In Data
                Sb.AppendLine()
                Sb.AppendLine("[" & Dt.TableName & "]")
                Dim Rows As List(Of DataRow) = Dt.Rows.Cast(Of DataRow).Where(Function(R) R.RowState <> DataRowState.Deleted).ToList
                If Rows.Count = 1 AndAlso Dt.Columns.Count > 4 Then
                    Dim W As Integer = Dt.Columns.Cast(Of DataColumn).Max(Function(C) Text_Width(C.ColumnName))
                    For Each C As DataColumn In Dt.Columns
                        Sb.AppendLine(Pad(C.ColumnName, W) & " : " & Cell_Text(Rows(0)(C)))
                    Next
                    Continue For
                End If
                Dim Widths(Dt.Columns.Count - 1) As Integer
                For J As Integer = 0 To Dt.Columns.Count - 1
                    Widths(J) = Text_Width(Dt.Columns(J).ColumnName)
                    For Each R As DataRow In Rows
                        Widths(J) = Math.Max(Widths(J), Text_Width(Cell_Text(R(J))))
                    Next
                Next
                Dim Line As New StringBuilder
                For J As Integer = 0 To Dt.Columns.Count - 1
                    Line.Append(Pad(Dt.Columns(J).ColumnName, Widths(J))).Append("  ")
                Next
                Sb.AppendLine(Line.ToString.TrimEnd)
                Sb.AppendLine(New String("-"c, Math.Max(1, Widths.Sum + 2 * Widths.Length)))
                For Each R As DataRow In Rows
                    Line = New StringBuilder
                    For J As Integer = 0 To Dt.Columns.Count - 1
                        Line.Append(Pad(Cell_Text(R(J)), Widths(J))).Append("  ")
                    Next
                    Sb.AppendLine(Line.ToString.TrimEnd)
                Next
                Sb.AppendLine("(" & Rows.Count & " 行)")
            Next
            Return Sb.ToString
        End Function

        Private Shared Function Cell_Text(ByVal V As Object) As String
            If V Is Nothing OrElse IsDBNull(V) Then Return ""
            If TypeOf V Is Date Then Return CDate(V).ToString("yyyy-MM-dd HH:mm:ss")
            Return V.ToString.Replace(vbCrLf, " ").Replace(vbLf, " ")
        End Function

        ''' <summary>Width in fixed-pitch cells: full-width (CJK) characters take two.</summary>
        Private Shared Function Text_Width(ByVal S As String) As Integer
            Dim W As Integer = 0
            For Each Ch As Char In S
                W += IIf(AscW(Ch) > &H2E7F, 2, 1)
            Next
            Return W
        End Function

        Private Shared Function Pad(ByVal S As String, ByVal W As Integer) As String
            Return S & New String(" "c, Math.Max(0, W - Text_Width(S)))
        End Function

        Private Function Creat_Preview() As Form
            Dim Frm As New Form
            Frm.Text = "打印预览 - " & Path.GetFileName(Frx_File)
            Frm.Size = New Size(900, 600)
            Frm.StartPosition = FormStartPosition.CenterScreen
            Dim Tab As New TabControl With {.Dock = DockStyle.Fill}
            Dim Page As New TabPage("打印内容")
            Dim Txt As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both,
                                         .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 10), .Text = Lay_Out().Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)}
            Page.Controls.Add(Txt)
            Tab.TabPages.Add(Page)
            For Each Dt As DataTable In Data
                Page = New TabPage(Dt.TableName)
                Page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = Dt})
                Tab.TabPages.Add(Page)
            Next
            Dim Pan As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
            Dim BtnPrn As New Button With {.Text = "打印", .Location = New Point(10, 8), .Size = New Size(80, 25)}
            Dim BtnClose As New Button With {.Text = "关闭", .Location = New Point(100, 8), .Size = New Size(80, 25), .DialogResult = DialogResult.Cancel}
            AddHandler BtnPrn.Click, Sub()
                                         Try
                                             Print()
                                             MessageBox.Show("已打印到: " & Print_Folder)
                                         Catch ex As Exception
                                             MessageBox.Show("打印出错" & vbCrLf & ex.Message)
                                         End Try
                                     End Sub
            Pan.Controls.Add(BtnPrn)
            Pan.Controls.Add(BtnClose)
            Frm.Controls.Add(Tab)
            Frm.Controls.Add(Pan)
            Frm.CancelButton = BtnClose
            Return Frm
        End Function
    End Class
End Namespace

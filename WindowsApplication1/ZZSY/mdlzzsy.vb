Option Compare Text
Namespace ZZSY
    ''' <summary>Self-service checkout: whether it is in use and its picture.</summary>
    Module mdlzzsy
        Public Zzsy_use_flag As Boolean = False
        Public LOC_str_zzsy_pic As String = ""

        ''' <summary>Shows Text in a prompt window that closes itself after Ms milliseconds.</summary>
        Public Sub disp_prompt_window(ByVal Text As String, ByVal Ms As Integer)
            Dim Frm As New Form With {.Text = "提示", .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(420, 160), .TopMost = True}
            Frm.Controls.Add(New Label With {.Text = Text, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            Dim T As New Timer With {.Interval = Math.Max(Ms, 1)}
            AddHandler T.Tick, Sub()
                                   T.Stop()
                                   Frm.Close()
                               End Sub
            T.Start()
            Frm.ShowDialog()
            T.Dispose()
        End Sub
    End Module
End Namespace

Option Compare Text
Namespace MyProg
    ''' <summary>Opens the document windows (purchase, purchase return, wholesale, wholesale return) and a document's operation history.</summary>
    Public Module Mdl_单据打开_删除

        ''' <summary>Opens a new purchase receipt window; Nothing when the employee may not open or save one. Callers pass "" as Djbh (a new document).</summary>
        Public Function Creat_New_Windows_Cg_jh(ByVal Djbh As String) As Frmjh
            Return Creat_Jh(False)
        End Function

        ''' <summary>Opens a new purchase return window; Nothing when the employee may not open or save one.</summary>
        Public Function Creat_New_Windows_Cg_th(ByVal Djbh As String) As Frmjh
            Return Creat_Jh(True)
        End Function

        Private Function Creat_Jh(ByVal Th_Flag As Boolean) As Frmjh
            Dim Frm As New Frmjh(YwDj_Type.Jh_zsd, True)
            ' A refused permission closes (disposes) the window inside New or Set_Window_Work_State.
            If Frm.IsDisposed Then Return Nothing
            If Not Frm.Set_Window_Work_State("新增") Then Return Nothing
            Frm.TH_Flag = Th_Flag
            Frm.Show()
            Return Frm
        End Function

        ''' <summary>Opens a new purchase receipt holding the products Spbh with the quantities Sl (e.g. to restock what sold); Nothing as Creat_New_Windows_Cg_jh.</summary>
        Public Function Creat_New_Windows_jh_bh(ByVal Spbh() As String, ByVal Sl() As Decimal) As Frmjh
            Dim Frm As Frmjh = Creat_Jh(False)
            If Frm Is Nothing Then Return Nothing
            MyInData.IN_Rec_num = Spbh.GetUpperBound(0)
            MyInData.IN_spbh = Spbh
            MyInData.IN_SL = Sl
            Frm.IN_Add_SP(False, False)
            Return Frm
        End Function

        ''' <summary>Opens a new wholesale window; Nothing when the employee may not open or save one.</summary>
        Public Function Creat_New_Windows_pf_xs(ByVal Djbh As String) As frmpf
            Return Creat_Pf(False)
        End Function

        ''' <summary>Opens a new wholesale return window; Nothing when the employee may not open or save one.</summary>
        Public Function Creat_New_Windows_pf_th(ByVal Djbh As String) As frmpf
            Return Creat_Pf(True)
        End Function

        Private Function Creat_Pf(ByVal Th_Flag As Boolean) As frmpf
            Dim Frm As New frmpf(YwDj_Type.Pf_zsd, True)
            If Frm.IsDisposed Then Return Nothing
            If Not Frm.Set_Window_Work_State("新增") Then Return Nothing
            Frm.TH_Flag = Th_Flag
            Frm.Show()
            Return Frm
        End Function

        ''' <summary>Shows what was done to a document (单据操作记录): when, by whom, and the note.</summary>
        Public Sub Look_Dj_Operation_History(ByVal DjType As String, ByVal Djbh As String)
            If Djbh = "" Then Exit Sub
            Dim Dt As DataTable = CNmain.RunSql_Para_Table("select 时间,操作,说明,工号 from 单据操作记录 where 单据类型=? and 单据编号=? order by 时间", DjType, Djbh)
            Dim Frm As New Form With {.Text = "单据操作记录 - " & DjType & " " & Djbh, .Size = New Size(640, 400), .StartPosition = FormStartPosition.CenterScreen}
            Dim Dgv As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = Dt}
            Frm.Controls.Add(Dgv)
            Frm.ShowDialog()
            Frm.Dispose()
        End Sub
    End Module
End Namespace

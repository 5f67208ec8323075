Option Compare Text

''' <summary>
''' What the tests share besides the databases (TestDb): a value read as a number, the POS (frmqt)
''' opened as the main window opens it, products scanned into its code box, a dialog filled once,
''' and closing the POS without its prompt.
''' </summary>
Public Module Test_Helpers
    ''' <summary>The value that Sql (with the values Vals for its parameters) reads, as a number.</summary>
    Public Function Scalar(ByVal Sql As String, ByVal ParamArray Vals() As Object) As Decimal
        Return CDec(CNmain.RunSql_Para_Scalar(Sql, Vals))
    End Function

    ''' <summary>A product (cost 5) with Stock in the archive and the main warehouse.</summary>
    Public Sub Add_Sp(ByVal Bh As String, ByVal Txm As String, ByVal Mc As String, ByVal Lsj As Decimal, ByVal Stock As Decimal)
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,条形码,商品名称,单位,零售价,零售折扣,成本单价,数量,删除,停用", Bh, Txm, Mc, "个", Lsj, 1D, 5D, Stock, False, False)
        CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", Bh, "主仓库", Stock)
    End Sub

    ''' <summary>The POS opened as the main window opens it.</summary>
    Public Function Open_Qt() As frmqt
        Dim F As New frmqt(True)
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ''' <summary>Presses Enter in the box Txt.</summary>
    Public Sub Press_Enter(ByVal Txt As Control)
        Press_Key(Txt, Keys.Enter)
    End Sub

    ''' <summary>Presses Key in the control Ctl (a form with KeyPreview, a box).</summary>
    Public Sub Press_Key(ByVal Ctl As Control, ByVal Key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctl, {New KeyEventArgs(Key)})
    End Sub

    ''' <summary>Types Code (quantity Sl) into the code box and presses Enter.</summary>
    Public Sub Scan(ByVal F As frmqt, ByVal Code As String, ByVal Sl As String)
        F.txtsl.Text = Sl
        F.txtbhtm.Text = Code
        Press_Enter(F.txtbhtm)
    End Sub

    Public Sub Close_Qt(ByVal F As frmqt)
        Close_Window_Prompt_Flag = False
        F.Close()
        Close_Window_Prompt_Flag = True
    End Sub

    ''' <summary>
    ''' Presses Btn; the first dialog of type T is filled by Fill and its button Ok clicked once the
    ''' timer's turn is over (so that a refusal can be answered); a T still open after that is
    ''' cancelled, the other dialogs are answered OK. Returns the dialogs seen.
    ''' </summary>
    Public Function Enter_Once(Of T As Form)(ByVal Btn As Button, ByVal Fill As Action(Of T), ByVal Ok As Func(Of T, Button)) As List(Of String)
        Dim Entered As Boolean = False
        Using D As New Dialogs
            D.Fill = Sub(w)
                         D.Answer = DialogResult.OK
                         If TypeOf w Is T Then
                             D.Answer = If(Entered, DialogResult.Cancel, DialogResult.None)
                             If Not Entered Then Fill(CType(w, T)) : w.BeginInvoke(New MethodInvoker(AddressOf Ok(CType(w, T)).PerformClick))
                             Entered = True
                         End If
                     End Sub
            Btn.PerformClick()
            Return D.Seen
        End Using
    End Function
End Module

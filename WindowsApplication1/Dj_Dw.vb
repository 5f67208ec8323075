Option Compare Text

''' <summary>
''' The party of a money document (Frm_Yk_Dj, Frm_Sfk_Dj): a supplier's Uc_Gys or a customer's
''' Uc_kh control, and what the document asks of it.
''' </summary>
Public Class Dj_Dw
    ''' <summary>The control on the window.</summary>
    Public ReadOnly Ctl As Control
    ''' <summary>The party's name in the texts: 供应商 or 客户.</summary>
    Public ReadOnly Name As String
    Private ReadOnly Gys As Uc_Gys
    Private ReadOnly Kh As Uc_kh

    Public Sub New(ByVal Gys As Uc_Gys)
        Me.Gys = Gys : Ctl = Gys : Name = "供应商"
    End Sub

    Public Sub New(ByVal Kh As Uc_kh)
        Me.Kh = Kh : Ctl = Kh : Name = "客户"
    End Sub

    Public Function Bh() As String
        Return If(Gys IsNot Nothing, Gys.GetBh, Kh.GetBh)
    End Function

    Public Function Mc() As String
        Return If(Gys IsNot Nothing, Gys.Getmc, Kh.Getmc)
    End Function

    Public Sub SetBh(ByVal Bh As String)
        If Gys IsNot Nothing Then Gys.SetBh(Bh) Else Kh.SetBh(Bh)
    End Sub

    ''' <summary>Fills the party list; Changed runs whenever the party typed or chosen changes.</summary>
    Public Sub Fill(ByVal Changed As Action)
        If Gys IsNot Nothing Then
            Gys.Fill_Val(True, Nothing)
            AddHandler Gys.cmbgys.TextChanged, Sub() Changed()
        Else
            Kh.Fill_Val(True, Nothing)
            AddHandler Kh.cmbkh.TextChanged, Sub() Changed()
        End If
    End Sub

    ''' <summary>Whether party Bh is on file.</summary>
    Public Function Exists(ByVal Bh As String) As Boolean
        Return If(Gys IsNot Nothing, New Class_GYS().Check_Exist_Gysbh(Bh), New Class_Kh().Check_Exist_Khbh(Bh))
    End Function

    ''' <summary>
    ''' Saves a document of Djtype (window Title) for party Bh of amount Je in one transaction: a new
    ''' number, Dj_Add(number) writes it, and the mini-program document wxxcx_in_djbh (if any) is
    ''' deleted and cleared. Gives the number, "" when it was not saved.
    ''' </summary>
    Public Function Save_Dj(ByVal Title As String, ByVal Djtype As String, ByVal Bh As String, ByVal Je As Decimal, ByRef wxxcx_in_djbh As String, ByVal Dj_Add As Func(Of String, Boolean)) As String
        Dim Djbh As String = ""
        Try
            CNmain.BeginTransaction()
            Djbh = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(Djtype, True, True)
            If Djbh = "" OrElse Not Dj_Add(Djbh) Then
                CNmain.Rollback()
                Return ""
            End If
            If wxxcx_in_djbh <> "" Then Wxxcx.MDL_wxxcx.deldj(wxxcx_in_djbh)
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("保存" & Title & "失败！" & vbCrLf & ex.Message)
            Return ""
        End Try
        Sysrec_Add(Now, OC_Curr_Gh, Title & "-保存:" & Djbh & " " & Name & ":" & Bh & " 金额:" & Je)
        wxxcx_in_djbh = ""
        Return Djbh
    End Function

    ''' <summary>Fills a print's 供应商信息 / 客户信息 table Dt with party Bh.</summary>
    Public Sub Prn_Fill(ByVal Dt As DataTable, ByVal Bh As String)
        If Gys IsNot Nothing Then Mdl_prn.Prn_Fill_Gysxx(Dt, Bh) Else Mdl_prn.Prn_Fill_khxx(Dt, Bh)
    End Sub
End Class

' Handles the product records used by the rest of the program in three ways. It looks up a barcode
' in a remote catalogue through oceanlib and lets the user confirm the new product in
' frmDoc_splib. It resets a _SP record to default values. It reads and writes product pictures in
' table [新商品图片], keyed by [商品编号]. The read methods query through CNmain.RunSql into a data reader
' that Finally always closes; the write methods open their own OleDbConnection from
' CNmain.ConnString, delete any existing row and then insert the new bytes. Option Compare Text
' makes every string comparison here case-insensitive, including Select Case LOC_Str_DbType.
Option Compare Text

Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography


Partial Public Class Class_SP

    Dim SqlStr As String = ""
    Dim Dt As New DataTable
    Dim N As Integer
    Public SpDefault As _SP
    Public Spxx As _SP
    Dim Spxx_From_In_Struct() As _SP

    Public Dj_Copyinfo() As _CopyDj

    Public Pfdj() As _Pfdj

    Public Jhdj() As _Jhdj

    Public KcTable() As _KcTable
    '商品、接口各仓库结构数组
    Public Storenamejg() As _Ckjg

    Public Hyzk() As _Hyzk


    Public Kcdtb As _Kcdtb
    Public Kcdtb_Arr() As _Kcdtb


    Public XLH() As _XLH

    ''' <summary>
    ''' Returns the product code chosen in the dialog, or "" on every failure path. The barcode must
    ''' be 10 to 13 characters long and numeric, so a 13-digit code passes while "12345" fails the
    ''' length check.
    ''' </summary>
    Public Function Check_Lib_Add(ByVal Txm As String, ByVal NoFind_Prompt_flag As Boolean, ByVal edit_flag As Boolean) As String

        Try
            If (Txm.Length < 10) Or (Txm.Length > 13) Then Return ""
            If Not (IsNumeric(Txm)) Then Return ""

            Dim Dt3 As New DataTable

            Dim Txtk As New oceanlib.Class_oceanlib
            Dim Info As String = ""

            ' get_bk may return Nothing and put a message in Info; that message is always shown,
            ' while the generic not-found prompt appears only when NoFind_Prompt_flag is True.
            Dt3 = Txtk.get_bk(Txm, Info)

            If IsNothing(Dt3) Then
                If Not Info = "" Then
                    MessageBox.Show(Info)
                Else
                    If NoFind_Prompt_flag Then MessageBox.Show("不能从远程服务器资料库中找到此条码的商品!")
                End If
                Return ""
            End If

            ' Dt3 cannot be Nothing here because that case returned above, so only the zero-row
            ' case is handled.
            If Not IsNothing(Dt3) Then
                If Dt3.Rows.Count = 0 Then
                    If NoFind_Prompt_flag Then MessageBox.Show("不能从远程服务器资料库中找到此条码的商品!")
                    Return ""
                End If
            End If

            Dim frmDoc_splib As New frmDoc_splib(edit_flag)

            If frmDoc_splib Is Nothing OrElse frmDoc_splib.IsDisposed Then
                Return ""
            End If

            ' A False result from Disp_xx is treated the same as a barcode that was not found.
            If Not frmDoc_splib.Disp_xx(Txm, Dt3) Then
                If NoFind_Prompt_flag Then MessageBox.Show("不能从远程服务器资料库中找到此条码的商品!")
                Return ""
            End If

            ' Only DialogResult.OK returns the new code from Add_Ret_spbh; cancelling or closing
            ' the dialog returns "".
            If frmDoc_splib.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return frmDoc_splib.Add_Ret_spbh
            End If
            Return ""

        Catch ex As Exception
            ' Any exception is reported with the method name and turned into "", so callers only
            ' need to test for an empty string.
            MessageBox.Show("从书库获取信息失败-Check_Lib_Add!" & vbCrLf & ex.Message)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Resets the caller's variable in place because it is passed ByRef. Text fields become "",
    ''' numbers become 0 and dates become OC_Min_Date. Dw becomes "个", Bzq_Dw becomes "天", and Lszk
    ''' and Hyzk become 1.0 instead of 0. Jfsp_Flag is the only flag set to True.
    ''' </summary>
    Sub SP_Init(ByRef spxx As _SP)

        spxx.Spbh = ""
        spxx.Txm = ""
        spxx.Spmc = ""
        spxx.Spmc_Py = ""
        spxx.Ggxh = ""
        spxx.Hjh = ""
        spxx.Lb = ""
        spxx.Cd = ""
        spxx.Pp = ""
        spxx.SPjj = ""
        spxx.Pic_Path_Filename = ""
        spxx.Dw = "个"

        spxx.Lsj = 0
        spxx.Lszk = 1.0

        spxx.Hyzk = 1.0

        spxx.Zdlsj = 0
        spxx.Pfj1 = 0
        spxx.Pfj2 = 0
        spxx.Pfj3 = 0

        spxx.Jhj = 0
        spxx.Zhjhj = 0
        spxx.Hyj = 0
        spxx.Cbj = 0

        spxx.Kcsl = 0
        spxx.Xzsl = 0
        spxx.Kczxspbh = ""
        spxx.KcXx = 0
        spxx.KcSx = 0

        spxx.Cxsp_Flag = False
        spxx.Cxj = 0

        spxx.Fdsp_Flag = False
        spxx.Fdl = 0
        spxx.Dxsp_Flag = False
        spxx.Dxds = 0
        spxx.Bzq_day = 0
        spxx.Bzq_Dw = "天"
        spxx.Scrq = MyVal.Mdl_全局常量.OC_Min_Date
        spxx.Dqrq = MyVal.Mdl_全局常量.OC_Min_Date
        spxx.Jfsp_Flag = True
        spxx.Jfj = 0
        spxx.Jfhgds = 0
        spxx.Xgsp_Flag = False

        spxx.Xgsl = 0

        spxx.Czsp_Flag = False
        spxx.online_Flag = False
        spxx.online_no = 0

        spxx.TotalJhSL = 0
        spxx.TotalSaleSL = 0
        spxx.Zhjhsj = ""
        spxx.Zhsalesj = ""
        spxx.Zhchgsj = ""
        spxx.Creatsj = ""

        spxx.Use_Flag = False
        spxx.Del_Flag = False
        spxx.Stop_Flag = False
        spxx.Tjsp_Flag = False

        spxx.Qtsx1 = ""
        spxx.Qtsx2 = ""

    End Sub

    ''' <summary>
    ''' Returns the raw 图片 bytes of the first matching row. It returns Nothing for an empty code or
    ''' no row. On an error, such as a DBNull column failing the DirectCast, it shows a message and
    ''' also returns Nothing.
    ''' </summary>
    Public Function SP_Read_Pic_To_Byte(ByVal Spbh As String) As Byte()
        If Spbh = "" Then
            Return Nothing
        End If

        Dim Dr As System.Data.OleDb.OleDbDataReader = Nothing
        Dim img() As Byte

        Try
            ' Doubling single quotes keeps the literal intact, so code O'1 is sent as 'O''1'.
            CNmain.RunSql("select * from [新商品图片] where [商品编号]='" & Spbh.Replace("'", "''") & "'", Dr)

            If Not Dr.HasRows Then
                Return Nothing
            End If
            Dr.Read()

            img = DirectCast(Dr("图片"), Byte())
            Return img

        Catch ex As Exception
            MessageBox.Show("读取商品图片失败！" & vbCrLf & ex.Message)
            Return Nothing
        Finally
            ' This runs on every exit, including the early Return when no row exists.
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query as SP_Read_Pic_To_Byte but wraps the bytes in a new MemoryStream; the
    ''' caller owns that stream and should dispose it.
    ''' </summary>
    Public Function SP_Read_Pic_To_memoryStream(ByVal Spbh As String) As MemoryStream
        If Spbh = "" Then
            Return Nothing
        End If

        Dim Dr As System.Data.OleDb.OleDbDataReader = Nothing
        Dim img() As Byte
        Dim Ms As MemoryStream

        Try
            CNmain.RunSql("select * from [新商品图片] where [商品编号]='" & Spbh.Replace("'", "''") & "'", Dr)

            If Not Dr.HasRows Then
                Return Nothing
            End If
            Dr.Read()

            img = DirectCast(Dr("图片"), Byte())

            Ms = New MemoryStream(img)
            Return Ms

        Catch ex As Exception
            MessageBox.Show("读取商品图片失败！" & vbCrLf & ex.Message)
            Return Nothing
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' The PictureBox is cleared first, so after any False result it shows no image.
    ''' </summary>
    Public Function SP_Read_Pic(ByVal Spbh As String, ByRef Pic As PictureBox) As Boolean
        Pic.Image = Nothing
        If Spbh = "" Then
            Return False
        End If

        Dim Dr As System.Data.OleDb.OleDbDataReader = Nothing
        Dim img() As Byte
        Dim Ms As MemoryStream
        Try
            CNmain.RunSql("select * from [新商品图片] where [商品编号]='" & Spbh.Replace("'", "''") & "'", Dr)

            If Not Dr.HasRows Then
                Return False
            End If
            Dr.Read()

            img = DirectCast(Dr("图片"), Byte())

            Ms = New MemoryStream(img)
            Pic.Image = New Bitmap(Ms)
            Ms.Dispose()
            Return True

        Catch ex As Exception
            MessageBox.Show("读取商品图片失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function


    ''' <summary>
    ''' Copies a file into the picture table by reading the whole file, deleting the old row for
    ''' Cpbh and inserting the bytes on one connection. It returns False for an empty code, an empty
    ''' or missing path, or any exception.
    ''' </summary>
    Public Function SP_Write_Pic(ByVal Cpbh As String, ByVal Pic_Path_FileName As String) As Boolean
        If Cpbh = "" Then
            Return False
        End If

        Dim Fs As System.IO.FileStream = Nothing
        Dim Fw As System.IO.StreamReader = Nothing

        Dim Tran As System.Data.OleDb.OleDbTransaction
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim Cnn As New System.Data.OleDb.OleDbConnection(CNmain.ConnString)

        Dim Dr As System.Data.OleDb.OleDbDataReader = Nothing

        Try
            If Pic_Path_FileName = "" Then Return False
            If Not File.Exists(Pic_Path_FileName) Then
                Return False
            End If

            Fs = New FileStream(Pic_Path_FileName, FileMode.Open, FileAccess.Read, FileShare.Read)
            Fw = New StreamReader(Fs)

            ' The bound is Length - 1 because VB array bounds are inclusive; a 2048-byte file
            ' gives Img(2047), which holds 2048 elements.
            Dim Img(CType(Fs.Length - 1, Integer)) As Byte
            Fs.Read(Img, 0, Fs.Length)

            Cnn.Open()
            Cmd = New System.Data.OleDb.OleDbCommand()
            Cmd.Connection = Cnn
            Cmd.CommandType = CommandType.Text
            ' Access needs "delete * from", other databases "delete from"; with LOC_Str_DbType
            ' "Access" the text becomes "delete  * from [新商品图片] ...".
            Cmd.CommandText = "delete  " & IIf(LOC_Str_DbType.ToUpper = "access".ToUpper, "*", "") & " from [新商品图片] where [商品编号]=?"
            Cmd.Parameters.Add("?", OleDbType.VarChar).Value = Cpbh
            Cmd.ExecuteNonQuery()
            Cmd = Nothing

            Cmd = New System.Data.OleDb.OleDbCommand()
            Cmd.Connection = Cnn
            Cmd.CommandType = CommandType.Text
            ' OleDb binds parameters by the order of Add, not by name, so both branches bind the
            ' code first and the bytes second.
            Select Case LOC_Str_DbType
                Case "access"
                    Cmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (@spbh,@img)"
                    Cmd.Parameters.Add("@spbh", OleDbType.VarChar).Value = Cpbh
                    Cmd.Parameters.Add("@img", OleDbType.Binary).Value = Img
                Case Else

                    Cmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (?,?)"
                    Cmd.Parameters.Add("?", OleDbType.VarChar).Value = Cpbh
                    Cmd.Parameters.Add("?", OleDbType.Binary).Value = Img
            End Select


            Cmd.ExecuteNonQuery()
            Cmd = Nothing

            Return True

        Catch ex As Exception
            MessageBox.Show("保存商品图片失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' Finally closes the reader, connection and file streams on every exit, including the
            ' early Return False checks.
            If Not IsNothing(Dr) Then Dr.Close()
            If Cnn.State = ConnectionState.Open Then Cnn.Close()
            Cnn.Close()
            If Not IsNothing(Fw) Then
                Fw.Close()
                Fw = Nothing
            End If
            If Not IsNothing(Fs) Then
                Fs.Close()
                Fs = Nothing
            End If
        End Try

    End Function


    ''' <summary>
    ''' Differs from SP_Write_Pic in order: the delete runs through CNmain.RunSql before the file is
    ''' checked. A missing file therefore still removes the existing picture and returns False.
    ''' </summary>
    Public Function SP_Write_Pic_old(ByVal Spbh As String, ByVal Pic_Path_FileName As String) As Boolean
        If Spbh = "" Then
            Return False
        End If

        Dim Tran As System.Data.OleDb.OleDbTransaction
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim Cnn As New System.Data.OleDb.OleDbConnection(CNmain.ConnString)

        Dim Dr As System.Data.OleDb.OleDbDataReader = Nothing

        Try
            CNmain.RunSql("delete * from [新商品图片] where [商品编号]='" & Spbh.Replace("'", "''") & "'")
            If Not File.Exists(Pic_Path_FileName) Then
                Return False
            End If


            ' These streams are local to the Try and are closed only by the Fs.Close on the
            ' success path, not in Finally.
            Dim Fs As New FileStream(Pic_Path_FileName, FileMode.Open, FileAccess.Read, FileShare.Read)
            Dim Fw As New StreamReader(Fs)
            Dim Img(CType(Fs.Length - 1, Integer)) As Byte
            Fs.Read(Img, 0, Fs.Length)

            Cnn.Open()

            Cmd.Connection = Cnn
            Cmd.CommandType = CommandType.Text
            Select Case LOC_Str_DbType
                Case "access"
                    Cmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (@spbh,@img)"
                    Cmd.Parameters.Add("@spbh", OleDbType.VarChar).Value = Spbh
                    Cmd.Parameters.Add("@img", OleDbType.Binary).Value = Img
                Case Else

                    Cmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (?,?)"
                    Cmd.Parameters.Add("?", OleDbType.VarChar).Value = Spbh
                    Cmd.Parameters.Add("?", OleDbType.Binary).Value = Img
            End Select

            Cmd.ExecuteNonQuery()
            Cmd = Nothing

            Cnn.Close()
            Fs.Close()


            Return True

        Catch ex As Exception
            MessageBox.Show("保存商品图片失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(Dr) Then Dr.Close()

            ' Closes the connection if it is still open, which is the case when an exception
            ' occurs after Cnn.Open.
            If Cnn.State = ConnectionState.Open Then Cnn.Close()
        End Try

    End Function

End Class

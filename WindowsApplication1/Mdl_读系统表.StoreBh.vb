' Looks up a store's number by its name in 门店信息 and returns an empty string when no row matches.
Option Compare Text

Partial Module Mdl_读系统表

    '通过门店名称，读取门店编号
    Function Read_StoreBh_Form_StoreName(StoreName As String) As String
        Dim FoundRec As Boolean
        Dim SQLstr As String
        Dim Myrs As OleDb.OleDbDataReader = Nothing
        Try
            ' Doubling single quotes keeps a name like O'Neil from ending the SQL literal early.
            SQLstr = "select 编号 from 门店信息 where 名称='" & Replace(StoreName, "'", "''") & "'"
            CNmain.RunSql(SQLstr, Myrs)
            FoundRec = Myrs.HasRows
            If FoundRec = True Then
                Myrs.Read()
                ' Only the first matching row is read, so duplicate names return whichever number
                ' comes first.
                Return MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(Myrs.Item("编号"))
            Else
                Return ""
            End If
        Catch ex As Exception
            ' Rethrowing keeps the original stack trace, and Finally still closes any opened
            ' reader.
            Throw
        Finally
            If Not IsNothing(Myrs) Then Myrs.Close()
        End Try
    End Function

End Module

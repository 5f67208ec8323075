Option Compare Text

''' <summary>MyDB over the OLE DB stand-in, and the schema upgrade that runs through it.</summary>
Public Class MyDBTests
    <Fact>
    Public Sub Writes_a_row_and_reads_it_back_with_a_Jet_date_literal_and_TOP()
        Open_Dbs()
        ' The row is inserted with the triple-# literal, and the next row with a slashed date.
        ' Both must be read as Jet date literals.
        CNmain.RunSql("insert into 系统操作记录 (时间,工号,操作内容) values (###2026-03-01 08:30:00###,'0001','开机')")
        CNmain.RunSql("insert into 系统操作记录 (时间,工号,操作内容) values (#2026/3/2 09:00:00#,'0002','关机')")
        Dim Changed As Integer
        ' Changed receives the number of rows updated. Only the 2026-03-02 row is on or after that
        ' date, so it is 1.
        CNmain.RunSql("update 系统操作记录 set 门店名称='总店' where 时间 >= #2026-03-02#", Changed)
        Assert.Equal(1, Changed)
        ' The update left only the 2026-03-01 row with no 门店名称, so TOP 1 gives it and a second
        ' Read finds nothing. Jet's & joins the two fields as text.
        Dim Reader = CNmain.RunSql_Para_Reader("select top 1 时间,工号 & '-' & 操作内容 as 内容 from 系统操作记录 where 门店名称 is null order by 时间 desc")
        Assert.True(Reader.Read())
        Assert.Equal(#3/1/2026 8:30:00 AM#, Reader("时间"))
        Assert.Equal("0001-开机", Reader("内容"))
        Assert.False(Reader.Read())
        Reader.Close()
        ' Jet's + beside a text literal joins text.
        CNmain.RunSql("update 系统操作记录 set 操作内容=操作内容 + '(退)' where 工号='0001'")
        Assert.Equal("开机(退)", CNmain.RunSql_Para_Scalar("select 操作内容 from 系统操作记录 where 工号='0001'"))
    End Sub

    <Fact>
    Public Sub Upgrade_adds_its_tables_and_fields_and_a_second_run_changes_nothing()
        Open_Dbs()
        ' A table and a field are removed so the upgrade has something to put back, with no
        ' message shown.
        CNmain.RunSql("drop table 微信小程序客户供应商登录")
        CNmain.RunSql("alter table 批发总表 drop column 提货进度")
        Using Answers As New Dialogs
            DbUpdate_Main("access")
            Assert.Empty(Answers.Seen)
        End Using
        Assert.True(CNmain.DB_Table_Check_exist("微信小程序客户供应商登录"))
        Assert.True(CNmain.DB_Field_Check_exist("批发总表", "提货进度"))
        ' The schema is taken as the CREATE text of every object in name order. A second upgrade
        ' that alters anything shows up as different text.
        Dim Schema As String = Schema_Text()
        DbUpdate_Main("access")
        Assert.Equal(Schema, Schema_Text())
    End Sub

    <Fact>
    Public Sub Upgrade_of_another_database_counts_the_members_points_in_that_database()
        Dim Folder As String = Open_Dbs()
        Dim Other As New MyDB
        Other.OpenDb("access", Make_Db("wjjxc", IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "other")).FullName), "", "", "")
        Other.RunSql("alter table 会员信息 drop column 累计积分")
        Other.RunSql_Para_Insert("会员信息", "会员卡号", "H1")
        ' Of the three point rows, the gains 100 + 50 give 150, and the −30 use is left out of the
        ' recomputed 累计积分.
        Other.RunSql_Para_Insert("会员积分表", "会员卡号,积分变化,业务", "H1", 100D, Class_hy.Jf_Add_Dec_Ywlx.AddJf)
        Other.RunSql_Para_Insert("会员积分表", "会员卡号,积分变化,业务", "H1", 50D, Class_hy.Jf_Add_Dec_Ywlx.LsAddJf)
        Other.RunSql_Para_Insert("会员积分表", "会员卡号,积分变化,业务", "H1", -30D, Class_hy.Jf_Add_Dec_Ywlx.UseJf)
        ' The upgrade is given Other, so it must work on that database and not on CNmain.
        DbUpdate_Main("access", Other)
        Assert.Equal(150D, CDec(Other.RunSql_Para_Scalar("select 累计积分 from 会员信息 where 会员卡号='H1'")))
        Other.Close()
    End Sub

    Private Function Schema_Text() As String
        Dim Reader = CNmain.RunSql_Para_Reader("select sql from sqlite_master order by name")
        Dim Text As New System.Text.StringBuilder
        Do While Reader.Read()
            Text.AppendLine(Reader(0).ToString())
        Loop
        Reader.Close()
        Return Text.ToString()
    End Function
End Class

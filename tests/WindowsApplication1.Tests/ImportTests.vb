Option Compare Text
Imports System.IO

''' <summary>Import of old data, import from the older sales program, clearing and backup.</summary>
Public Class ImportTests
    Private Function Old_Db(ByVal Name As String, ByVal Folder As String) As MyDB
        Dim Db As New MyDB
        Assert.True(Db.OpenDb("access", Make_Db(Name, Folder), "admin", "", ""))
        Return Db
    End Function

    ''' <summary>Runs an import form on the file, keeping the program open after FrmFirstRun.</summary>
    Private Function Import(ByVal F As Form, ByVal File As String) As Dialogs
        ' Dialogs snapshots the open forms when it is built, but F is shown afterwards, so F would
        ' count as new. It is still never answered, because Close_New skips forms that are not
        ' modal and Show opens F modelessly. Only the dialogs the import opens get the default OK.
        Dim D As New Dialogs With {.Fill = Sub(Dlg) If TypeOf Dlg Is FrmFirstRun Then CType(Dlg, FrmFirstRun).Close_Exit_System_Flag = False}
        F.Show()
        ' Documents dated before 2026-02-01 are left out of the import. The test below writes one
        ' document on 2026-01-05 and one on 2026-03-05 to each table, so only the March ones
        ' should arrive.
        CType(F.Controls.Find("DTPrq", True)(0), DateTimePicker).Value = #2/1/2026#
        F.Controls.Find("TxtDbPath", True)(0).Text = File
        CType(F.Controls.Find("optmdb", True)(0), RadioButton).Checked = True
        ' PerformClick runs the whole import before it returns. Any message box the import opens
        ' is closed from inside that box's own loop by D's timer.
        CType(F.Controls.Find("btnStartIn", True)(0), Button).PerformClick()
        F.Close()
        D.Dispose()
        ' D is disposed, so its timer stops, but its Seen list stays readable. A caller can check
        ' which messages the import showed, as the wrong-file case further down does.
        Return D
    End Function

    <Fact>
    Public Sub Old_version_database_imports_what_is_on_or_after_the_date()
        Dim Folder As String = Open_Dbs()
        OC_Curr_Gh = "0001"
        ' The old database is left open here for filling. It is closed before the import form is
        ' given its path.
        Dim Old As MyDB = Old_Db("old_wjjxc", Folder)
        Old.RunSql("insert into 仓库信息 (仓库) values ('旧仓库')")
        Old.RunSql("insert into 商品信息 (商品编号,商品名称,单价,删除) values ('P1','旧商品一',12,0)")
        Old.RunSql("insert into 商品数量 (商品编号,仓库,数量) values ('P1','旧仓库',3)")
        Old.RunSql("insert into 客户信息 (客户编号,客户) values ('K1','老客户')")
        ' The card password is stored as EDcode gives it. The member read back after the import
        ' must carry the plain "1234" again.
        Old.RunSql_Para("insert into 会员信息 (会员卡号,姓名,折扣,卡密码) values ('H1','老会员',1,?)", Frmset_in_old_jxcsoft_mdb.EDcode("1234"))
        For Each Day As String In {"2026-01-05", "2026-03-05"}
            ' The date without dashes becomes the document number shared by all four tables. For
            ' example, "2026-01-05" gives 20260105.
            Dim Bh As Integer = CInt(Day.Replace("-", ""))
            Old.RunSql_Para("insert into 进货总表 (进货单编号,日期,日期time,付款期限,退货,状态,机器编号,银行帐户,合计金额) values (?,?,?,?,0,'有效','01','现金',24)", Bh, Day, Day, Day)
            Old.RunSql_Para("insert into 进货明细表 (进货单编号,分发仓库,商品编号,数量小计,单价,金额,日期,日期time) values (?,'旧仓库','P1',2,12,24,?,?)", Bh, Day, Day)
            Old.RunSql_Para("insert into 批发总表 (批发单编号,日期,日期time,收款期限,退货,状态,客户编号,合计金额) values (?,?,?,?,0,'有效','K1',12)", Bh, Day, Day, Day)
            Old.RunSql_Para("insert into 批发明细表 (批发单编号,仓库,商品编号,数量小计,单价,金额,日期,日期time) values (?,'旧仓库','P1',1,12,12,?,?)", Bh, Day, Day)
        Next
        Old.Close()
        Import(New FrmSet_In_old_mdb, Path.Combine(Folder, "old_wjjxc.mdb"))
        Assert.Equal("旧商品一", CNmain.RunSql_Para_Scalar("select 商品名称 from 新商品信息 where 商品编号='P1'"))
        Assert.Equal("老客户", CNmain.RunSql_Para_Scalar("select 客户 from 客户信息 where 客户编号='K1'"))
        Dim Hy As New Class_hy
        Assert.True(Hy.HY_Read("H1", False))
        Assert.Equal("1234", Hy.Hyxx.Pass)
        ' Each table held two documents, and only the 2026-03-05 one is on or after the chosen
        ' date. So one row is left in each, and none dated before February.
        Assert.Equal(1L, CLng(CNmain.RunSql_Para_Scalar("select count(*) from 进货总表")))
        Assert.Equal(1L, CLng(CNmain.RunSql_Para_Scalar("select count(*) from 批发总表")))
        Assert.Equal(0L, CLng(CNmain.RunSql_Para_Scalar("select count(*) from 进货总表 where 日期<'2026-02-01'")))
    End Sub

    <Fact>
    Public Sub Older_program_database_imports_products_with_their_stock()
        Dim Folder As String = Open_Dbs()
        OC_Curr_Gh = "0001"
        Dim Old As MyDB = Old_Db("jxcsoft", Folder)
        Old.RunSql("insert into 仓库信息 (仓库) values ('老仓库')")
        For Each Bh As String In {"A1", "A2"}
            Old.RunSql_Para("insert into 商品信息 (商品编号,商品名称,删除) values (?,?,0)", Bh, "老程序商品" & Bh)
            Old.RunSql_Para("insert into 商品数量 (商品编号,零售价1,数量1) values (?,5,7)", Bh)
            ' Stock 7 is written both in 商品数量 and per warehouse in wj仓库. The import must bring
            ' over the warehouse figure, so A2 ends with 7 in 老仓库.
            Old.RunSql_Para("insert into wj仓库 (商品编号,仓库,数量1) values (?,'老仓库',7)", Bh)
        Next
        Old.Close()
        Import(New Frmset_in_old_jxcsoft_mdb, Path.Combine(Folder, "jxcsoft.mdb"))
        Assert.Equal(2L, CLng(CNmain.RunSql_Para_Scalar("select count(*) from 新商品信息 where 商品名称 like '老程序商品%'")))
        Assert.Equal(7D, New Class_SP().Get_SP_KCSL("A2", "老仓库"))
    End Sub

    <Fact>
    Public Sub Clearing_all_data_empties_the_documents_and_a_wrong_file_is_refused()
        Dim Folder As String = Open_Dbs()
        OC_Curr_Gh = "0001"
        CNmain.RunSql("insert into 进货总表 (单据编号) values ('JH1')")
        CNmain.RunSql("insert into 新商品信息 (商品编号,商品名称) values ('X1','有数据')")
        ' Yes answers the clearing confirmations, so the clear goes ahead and the 进货总表 row
        ' inserted above is gone afterwards.
        Using D As New Dialogs With {.Answer = DialogResult.Yes}
            Dim F As New FrmSet_In_old_mdb
            F.Show()
            F.BtnCls_All_Data.PerformClick()
            F.Close()
        End Using
        Assert.Equal(0L, CLng(CNmain.RunSql_Para_Scalar("select count(*) from 进货总表")))
        ' The program's own main database is not a database of the old version.
        CNmain.RunSql("delete from 新商品信息")
        ' A fresh main-program database is built in its own sub-folder so it does not clash with
        ' the open one. The import is expected to show the message asking to upgrade the old
        ' software first.
        Dim D2 As Dialogs = Import(New FrmSet_In_old_mdb, Make_Db("wjjxc", Directory.CreateDirectory(Path.Combine(Folder, "other")).FullName))
        Assert.Contains(D2.Seen, Function(s) s.Contains("请先将旧版软件升级"))
    End Sub

    <Fact>
    Public Sub Backup_overwrites_or_adds_and_prunes_old_folders()
        Dim Folder As String = Open_Dbs()
        OC_Curr_Gh = "0001"
        CNmain.RunSql("insert into 新商品信息 (商品编号,商品名称) values ('X1','有数据')")
        Dim Bak As String = Path.Combine(Folder, "bak")
        LOC_Str_bakdbpath = Bak
        ' In 覆盖 mode a single wjjxc.bak is written straight into the backup folder.
        LOC_Str_bak_mode = "覆盖"
        Assert.True(Mdb_Bak.mdb_bak.Bak_Db(Bak))
        Assert.True(File.Exists(Path.Combine(Bak, "wjjxc.bak")))
        ' The timestamp is 40 days old, which is past the 30-day limit set on the next line. So
        ' the pruning that follows a 新增 backup must delete this folder.
        Dim Stale As String = Path.Combine(Bak, "备份_" & Now.AddDays(-40).ToString("yyyyMMddHHmmss"))
        Directory.CreateDirectory(Stale)
        LOC_Str_bak_mode = "新增" : LOC_Int_Bak_new_del_flag = 1 : LOC_Int_Bak_new_del_day = 30
        Using D As New Dialogs
            Dim F As New FrmSet_In_old_mdb
            F.Show()
            F.BtnBak.PerformClick()
            F.Close()
        End Using
        Assert.False(Directory.Exists(Stale))
        ' The 新增 backup adds its own 备份_ folder while the stale one is removed. Exactly one folder
        ' must remain.
        Assert.Single(Directory.GetDirectories(Bak, "备份_*"))
    End Sub

    <Fact>
    Public Sub Both_imports_from_the_main_window_are_refused_without_the_settings_right()
        Open_Dbs()
        ' Staff 0002 is not an administrator (管理员 0). Once signed in as 0002, each of the two
        ' import buttons should show one refusal, two texts in all.
        CNmain.RunSql("insert into 员工信息 (工号,姓名,密码,门店名称,管理员,停用) values ('0002','店员','','总店',0,0)")
        OC_Curr_Gh = "0002"
        Using D As New Dialogs, Main As New frmmain
            Main.Show()
            For Each Name As String In {"btn导入旧版数据", "btn从销售管理系统导入"}
                CType(Main.Controls.Find(Name, True)(0), Button).PerformClick()
            Next
            Assert.Equal(2, D.Seen.Count)
        End Using
    End Sub
End Class

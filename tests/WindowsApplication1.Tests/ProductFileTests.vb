Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>Products carried to another database in an mdb file, and the label-scale file of products.</summary>
Public Class ProductFileTests
    Private Sub Add_Sp(ByVal Spbh As String, ByVal Spmc As String, ByVal Lsj As Decimal)
        Dim Sp As New Class_SP
        ' SP_Init fills in the record before the fields are set. The purchase price of 2 lets the
        ' import test show that it is not carried over.
        Sp.SP_Init(Sp.Spxx)
        Sp.Spxx.Spbh = Spbh
        Sp.Spxx.Spmc = Spmc
        Sp.Spxx.Lb = "水果"
        Sp.Spxx.Lsj = Lsj
        Sp.Spxx.Jhj = 2
        Assert.True(Sp.SP_Add("导入商品", False))
    End Sub

    ''' <summary>Exports P001 and P002 (the template laid beside the program) and returns the file written.</summary>
    Private Function Export_Two() As String
        Open_Dbs()
        Add_Sp("P001", "苹果", 5.5D)
        Add_Sp("P002", "香蕉", 3.2D)
        ' Make_Db builds a wjjxc_emp database in a new folder and copies it over the file named by
        ' Main_Mdb_EMP_Filename.
        File.Copy(Make_Db("wjjxc_emp", New_Folder()), Path.Combine(Application.StartupPath, MyVal.Mdl_全局常量.Main_Mdb_EMP_Filename), True)
        Using D As New Dialogs
            Assert.Equal(2, New Class_SP().导出商品与单据到MDB({"P001", "P002"}, False))
            Dim Msg As String = D.Seen.Last(Function(s) s.Contains("导出文件:"))
            ' "导出文件:" is 5 characters, so the path starts just after it and is trimmed.
            Return Msg.Substring(Msg.IndexOf("导出文件:") + 5).Trim
        End Using
    End Function

    Private Function New_Folder() As String
        ' A GUID in the name gives each call its own folder.
        Dim F As String = Path.Combine(Path.GetTempPath(), "wj_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(F)
        Return F
    End Function

    <Fact>
    Public Sub Two_products_exported_to_an_mdb_file_are_imported_into_another_database()
        Dim Out_File As String = Export_Two()
        Assert.True(File.Exists(Out_File))
        ' Open_Dbs gives a fresh database to import into, apart from the one exported from.
        Open_Dbs()
        ' Fill writes the exported path into the file-choice window when it appears.
        Using D As New Dialogs With {.Fill = Sub(F) If TypeOf F Is FrmFrom_Select_file Then CType(F, FrmFrom_Select_file).TxtPath_Filename.Text = Out_File}
            Assert.Equal(2, New Class_SP().从文件导入商品("mdb", False, ""))
        End Using
        Dim T As DataTable = CNmain.RunSql_Para_Table("select 商品编号,商品名称,零售价,进货价 from 新商品信息 order by 商品编号")
        Assert.Equal({"P001", "P002"}, T.Rows.Cast(Of DataRow).Select(Function(r) r("商品编号").ToString))
        Assert.Equal("香蕉", T.Rows(1)("商品名称"))
        Assert.Equal(3.2D, CDec(T.Rows(1)("零售价")))
        ' 进货价 is not ticked in the item choice by default, so it travels as 0.
        Assert.Equal(0D, CDec(T.Rows(0)("进货价")))
        ' The category 水果 must exist exactly once after the import.
        Assert.Equal(1L, CLng(CNmain.RunSql_Para_Scalar("select count(*) from 类别 where 项目='商品' and 类别=?", "水果")))
    End Sub

    <Fact>
    Public Sub Cancelled_item_choice_exports_nothing_and_cancelled_file_choice_imports_nothing()
        Open_Dbs()
        Add_Sp("P001", "苹果", 5.5D)
        ' Cancel answers both the item choice and the file choice, and each call returns −1.
        Using D As New Dialogs With {.Answer = DialogResult.Cancel}
            Assert.Equal(-1, New Class_SP().导出商品与单据到MDB({"P001"}, False))
            Assert.Contains(D.Seen, Function(s) s.StartsWith("商品项目选择"))
            Assert.Equal(-1, New Class_SP().从文件导入商品("mdb", False, ""))
            Assert.Contains(D.Seen, Function(s) s.Contains("没能读取到商品，导入失败"))
        End Using
    End Sub

    Private Function Table_Input_Save(ParamArray Rows()() As Object) As List(Of String)
        Open_Dbs()
        Add_Sp("P001", "苹果", 5.5D)
        ' 水果 is added with 顺序 0, and SysVal_read runs afterwards so the input table sees it.
        CNmain.RunSql_Para("insert into 类别 (顺序,类别,类别层次,项目) values (0,?,1,'商品')", "水果")
        SysVal_read("商品")
        Dim Frm As New frmdoc_table_input
        Frm.Show()
        For Each R() As Object In Rows
            ' Each array becomes one grid row, in the grid's column order.
            Frm.DGV.Rows.Add(R)
        Next
        Using D As New Dialogs
            Frm.BtnSave.PerformClick()
            Frm.Close()
            Return D.Seen
        End Using
    End Function

    <Fact>
    Public Sub Table_input_adds_a_new_product_and_changes_an_existing_one()
        ' P001 already exists and is changed, while P002 is new and is added, which gives the
        ' counts in the message.
        Dim Seen = Table_Input_Save({"P001", "", "红苹果", "", "", "", 6D, 0D, 0D, 0D}, {"P002", "", "香蕉", "", "", "水果", 3D, 0D, 0D, 0D})
        Assert.Contains(Seen, Function(s) s.Contains("增加了 1 个商品，更改了 1 个商品"))
        Assert.Equal("红苹果", CNmain.RunSql_Para_Scalar("select 商品名称 from 新商品信息 where 商品编号='P001'"))
        Assert.Equal(3D, CDec(CNmain.RunSql_Para_Scalar("select 零售价 from 新商品信息 where 商品编号='P002'")))
    End Sub

    <Fact>
    Public Sub Table_input_saves_nothing_when_a_row_fails()
        ' The second row has no name, so the whole save is abandoned: P001 keeps 苹果 and only one
        ' product exists.
        Dim Seen = Table_Input_Save({"P001", "", "红苹果", "", "", "", 6D, 0D, 0D, 0D}, {"P002", "", "", "", "", "水果", 3D, 0D, 0D, 0D})
        Assert.Contains(Seen, Function(s) s.Contains("商品名称不能为空"))
        Assert.Equal("苹果", CNmain.RunSql_Para_Scalar("select 商品名称 from 新商品信息 where 商品编号='P001'"))
        Assert.Equal(1L, CLng(CNmain.RunSql_Para_Scalar("select count(*) from 新商品信息")))
    End Sub

    <Fact>
    Public Sub Dahua_scale_gets_a_plu_line_per_product_with_code_price_and_name()
        Open_Dbs()
        Dim Dgv As New DataGridView
        For Each C As String In {"商品编号", "商品名称", "零售价", "单位"}
            Dgv.Columns.Add(C, C)
        Next
        Dgv.Rows.Add("P001", "苹果", 5.5D, "个")
        Dgv.Rows.Add("P002", "香蕉", 3.2D, "公斤")
        ' Port 0 lets the system pick a free port, which is then written into TxtPort.
        Dim Scale As New TcpListener(IPAddress.Loopback, 0)
        Scale.Start()
        ' The listener accepts and reads to the end on a background task started before the send,
        ' so it captures everything until the connection closes.
        Dim Got = Threading.Tasks.Task.Run(Function() New StreamReader(Scale.AcceptTcpClient().GetStream).ReadToEnd)
        Dim Frm As New FrmDOC_TMC_DH_tm(Dgv)
        Frm.Show()
        Frm.TxtIp.Text = "127.0.0.1"
        Frm.TxtPort.Text = CType(Scale.LocalEndpoint, IPEndPoint).Port.ToString
        Using D As New Dialogs
            Frm.BtnSend.PerformClick()
            Assert.Contains(D.Seen, Function(s) s.Contains("下发成功"))
        End Using
        ' The reading task gets up to 5000 ms.
        Assert.True(Got.Wait(5000))
        Scale.Stop()
        Frm.Close()
        ' Lines are split on CRLF, and empty entries are dropped.
        Dim Lines() As String = Got.Result.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        ' PLU from the code's digits, item code, price in 分, 1 by piece / 0 by weight, tare,
        ' shelf life, shop 00, name in 区位码.
        Assert.Equal({"!0V0001A0000001" & "000550" & "1" & "000000" & "000" & "00" & "B38272591CDE",
                      "!0V0002A0000002" & "000320" & "0" & "000000" & "000" & "00" & "B47672922CDE"}, Lines)
        ' The file left in Dh_File must hold the same text that was sent.
        Assert.Equal(Got.Result, File.ReadAllText(Frm.Dh_File))
    End Sub

    <Fact>
    Public Sub Mini_program_link_is_refused_without_a_merchant_account()
        Using D As New Dialogs
            ' An empty link comes back, and the message asks for the 商家编号 to be set.
            Assert.Equal("", HY_wxxcx.mdl_wxxcx_hy_para.cread_wxxcx_link_cp_url("P001", True))
            Assert.Contains(D.Seen, Function(s) s.Contains("设置商家编号"))
        End Using
    End Sub
End Class

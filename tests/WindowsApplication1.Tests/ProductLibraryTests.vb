Option Compare Text
Imports System.IO

''' <summary>
''' The cloud product library: a barcode keyed in as a new product is looked up in it (the local
''' stand-in service on 127.0.0.1) and the product is added from it; its settings; the upload that
''' the missing dongle refuses.
''' </summary>
Public Class ProductLibraryTests
    Private Const Txm As String = "6901234567892"

    ''' <summary>Fresh databases and a library that knows one product; the program pointed at it.</summary>
    Private Function Start_Library() As Splib_Service
        Dim Lib_File As String = Path.Combine(Open_Dbs(), "splib.json")
        OC_Curr_Gh = "0001"
        File.WriteAllText(Lib_File, "[{""txm"":""" & Txm & """,""mc"":""红烧牛肉面"",""lb"":""方便食品"",""dw"":""袋"",""dj"":""4.50"",""spjj"":""经典口味"",""cs_ggxh"":""105g"",""cs_cd"":""天津"",""cs_pp"":""康师傅""}]")
        Dim Srv As New Splib_Service(Lib_File)
        ASHX.mdl_ashx.LOA_Str_splib = Srv.Url
        Return Srv
    End Function

    <Fact>
    Public Sub Product_keyed_in_with_a_barcode_the_library_knows_is_filled_from_it()
        Using Srv As Splib_Service = Start_Library(), Answers As New Dialogs
            Answers.Fill = Sub(F) If TypeOf F Is frmDoc_splib Then DirectCast(F, frmDoc_splib).BtnOk.PerformClick()
            Dim Doc As FrmDOC = New Class_SP().OPEN_window_SP_Add(False, "", False)
            Application.DoEvents()
            Doc.TxtSpbh.Text = Txm
            Press_Enter(Doc.TxtSpbh)
            Assert.Equal("红烧牛肉面", Doc.Txtspmc.Text)
            Assert.Equal("康师傅", Doc.cmbpp.Text)
            Doc.Close()
        End Using
        Dim Row As DataRow = CNmain.RunSql_Para_Table("select * from 新商品信息 where 商品编号=?", Txm).Rows(0)
        Assert.Equal("105g", Row("规格型号"))
        Assert.Equal(4.5D, CDec(Row("零售价")))
        ' The library's category is new to the store: by default it is added to the categories.
        Assert.Equal("方便食品", Row("类别"))
        Assert.Equal(1, CInt(CNmain.RunSql_Para_Scalar("select count(*) from 类别 where 项目='商品' and 类别='方便食品'")))
    End Sub

    <Fact>
    Public Sub Library_settings_put_every_download_in_the_default_category()
        Using Srv As Splib_Service = Start_Library(), Answers As New Dialogs
            Dim Frm As New frmset_lib
            Frm.Show()
            Frm.CmbDefault_lb.Text = "远程商品"
            Frm.ChkLb_set_local.Checked = True
            Frm.BtnSave.PerformClick()
            Assert.Equal("1", Read_gsxx_simp_para("书库下载分类固定设置为默认类别"))
            Answers.Fill = Sub(F) If TypeOf F Is frmDoc_splib Then DirectCast(F, frmDoc_splib).BtnOk.PerformClick()
            Assert.Equal(Txm, New Class_SP().Check_Lib_Add(Txm, True, False))
        End Using
        Assert.Equal("远程商品", CNmain.RunSql_Para_Scalar("select 类别 from 新商品信息 where 商品编号=?", Txm))
    End Sub

    <Fact>
    Public Sub Barcode_the_library_does_not_know_adds_nothing()
        Using Srv As Splib_Service = Start_Library(), Answers As New Dialogs
            Assert.Equal("", New Class_SP().Check_Lib_Add("6900000000001", True, False))
            Assert.Contains(Answers.Seen, Function(s) s.Contains("不能从远程服务器资料库中找到此条码的商品"))
        End Using
        Assert.Equal(0, CInt(CNmain.RunSql_Para_Scalar("select count(*) from 新商品信息 where 商品编号='6900000000001'")))
    End Sub

    <Fact>
    Public Sub Product_saved_in_the_archive_is_not_uploaded_without_a_dongle()
        Using Srv As Splib_Service = Start_Library(), Answers As New Dialogs
            Dim Doc As FrmDOC = New Class_SP().OPEN_window_SP_Add(False, "", False)
            Application.DoEvents()
            Doc.TxtSpbh.Text = "6900000000002"
            Doc.Txtspmc.Text = "矿泉水"
            Doc.CmbLb.Text = "饮料"
            Doc.BtnAdd.PerformClick()
            Doc.Close()
            Assert.Equal("矿泉水", CNmain.RunSql_Para_Scalar("select 商品名称 from 新商品信息 where 商品编号='6900000000002'"))
            ' add_bk sends MyLiv's dongle serial, and there is none: the library refuses the upload.
            Assert.Null(New oceanlib.Class_oceanlib().get_bk("6900000000002", ""))
        End Using
    End Sub
End Class

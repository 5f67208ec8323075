' Exports chosen products, and optionally a list of document lines, into a fresh copy of an empty
' Access template so another installation can import them. The public function asks the user to
' confirm, copies the template to a timestamped file in the output path and opens it through MyDB.
' For each product number it loads the product into the shared Spxx record with SP_Read, blanks
' the fields the user left unticked, then calls SP_Add_To_Out, which writes from Spxx through the
' same open connection. SP_Read must therefore run before each SP_Add_To_Out. Document rows from
' Dj_Copyinfo are written after all products.
Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyRunTimes.Mdl_加密

Partial Public Class Class_SP

    ''' <summary>
    ''' Returns -1 when the user cancels any prompt or the template is missing, 0 when an exception
    ''' ends the export, and otherwise the number of successful product writes. Out_Have_Dj_Flag
    ''' only picks which confirmation is shown; the file name and the document rows depend on
    ''' whether Dj_Copyinfo is set.
    ''' </summary>
    Public Function 导出商品与单据到MDB(spbh() As String, Out_Have_Dj_Flag As Boolean) As Integer
        Dim out_File As String
        Dim i As Integer
        Dim CNCopy As MyDB

        Dim MDBReader As OleDb.OleDbDataReader
        Dim OleDbReader As OleDb.OleDbDataReader

        If Out_Have_Dj_Flag Then
            Dim f As New frmprompt_Select_YesNo("商品与单据_复制与导入")
            f.lbtext.Text = "您现在确认要把单据清单以及清单里的商品资料一起复制生成mdb文件吗？" & vbCrLf &
                "复制生成的文件，可以在大洋软件里导入"
            If f.ShowDialog <> DialogResult.Yes Then
                Return -1
            End If
        Else
            If MessageBox.Show("您现在确认要把这些商品导出生成mdb文件吗？" & vbCrLf &
                               "复制生成的mdb文件，可以导入回到大洋软件里" & vbCrLf &
                               "导入方法:软件窗口的【商品档案】-按钮【其它功能】-【导入、导出】-【从mdb文件导入】", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                Return -1
            End If
        End If

        out_File = Get_Output_Path() & "\导出商品信息"
        If Dj_Copyinfo Is Nothing = False Then
            out_File = out_File & "与单据"
        End If

        ' The 14-digit second-resolution stamp keeps names distinct across seconds; a second
        ' export within the same second gets the same name and is overwritten by the Copy below,
        ' since it passes True.
        out_File = out_File & "_" & Now.ToString("yyyyMMddHHmmss") & ".mdb"

        ' Finally checks both readers against Nothing, so they must start out as Nothing.
        MDBReader = Nothing
        OleDbReader = Nothing

        ' Created before Try because Finally runs on every Return inside it, including the cancel
        ' returns that happen before OpenDb.
        CNCopy = New MyDB
        Dim n1 As Integer = 0

        Try
            ' The ticks on this form decide which prices, shelf-life data, shelf number and
            ' supplier are kept in the export; the chkfgsp box is hidden.
            Dim Tempfrm As New frmdoc_in_out_item_select
            Tempfrm.chkfgsp.Visible = False
            If Tempfrm.ShowDialog = DialogResult.Cancel Then
                Return -1
            End If

            '开始导出
            If System.IO.File.Exists(Application.StartupPath & "\" & Main_Mdb_EMP_Filename) = False Then
                MessageBox.Show("在软件路径 " & Application.StartupPath & " 里缺少 " & Main_Mdb_EMP_Filename & " 文件！")
                Return -1
            End If
            System.IO.File.Copy(Application.StartupPath & "\" & Main_Mdb_EMP_Filename, out_File, True)
            ' The copy is opened with Mdb_Pass, so the template file must carry that password.
            CNCopy.OpenDb("access", out_File, "admin", Mdb_Pass, "")

            For i = 0 To spbh.GetUpperBound(0)
                '在该部分，我们循环查找需要导出的商品在这个时期的信息，然后重新更新
                If spbh(i) = "" Then Continue For

                ' A product that cannot be read is reported; answering No returns -1, but products
                ' already written stay in the file.
                If SP_Read(spbh(i), False) = False Then    '如果商品读取不到则退出
                    If MessageBox.Show("不能找到商品:" & spbh(i) & " ，您要继续导出吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                        Return -1
                    End If
                Else
                    '20200512 加入根据Tempfrm的repond而更新商品信息
                    If Tempfrm.chklsj.Checked = False Then
                        Spxx.Lsj = 0   '零售
                    End If
                    If Tempfrm.chkjhj.Checked = False Then
                        Spxx.Jhj = 0 '进货价
                    End If
                    If Tempfrm.chkzhjhj.Checked = False Then
                        Spxx.Zhjhj = 0 '最后进货
                    End If
                    If Tempfrm.chkcbdj.Checked = False Then
                        Spxx.Cbj = 0   '成本单价
                    End If
                    If Tempfrm.chkhyj.Checked = False Then
                        Spxx.Hyj = 0     '会员价
                    End If
                    If Tempfrm.chkcxj.Checked = False Then
                        Spxx.Cxj = 0     '促销价
                    End If
                    ' Clearing shelf life sets zero days in the unit "天" and puts both dates at
                    ' OC_Min_Date.
                    If Tempfrm.chkbzq.Checked = False Then
                        Spxx.Bzq_day = 0   '保质期
                        Spxx.Bzq_Dw = "天"
                        Spxx.Scrq = OC_Min_Date    '生产日期
                        Spxx.Dqrq = OC_Min_Date    '到期日期
                    End If
                    If Tempfrm.chkhjh.Checked = False Then
                        Spxx.Hjh = ""   '货架号
                    End If
                    If Tempfrm.chkgys.Checked = False Then
                        Spxx.Qtsx2 = ""  '供应商
                    End If
                    ' SP_Add_To_Out also returns True when the product is already in the copy, so
                    ' repeats are counted again: spbh = {"A", "A", ""} gives n1 = 2 while the file
                    ' holds one product row.
                    If SP_Add_To_Out(CNCopy) = False Then    '如果商品复制失败则退出
                        If MessageBox.Show("商品:" & spbh(i) & " 导出失改，您要继续导出吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                            Return -1
                        End If
                    Else
                        n1 = n1 + 1
                    End If
                End If


            Next

            ' Only text fields are quote-doubled; numbers are concatenated as they stand. A
            ' failing insert jumps to Catch and returns 0, even though the products are already in
            ' the file.
            If Dj_Copyinfo Is Nothing = False Then
                For i = 0 To Dj_Copyinfo.GetUpperBound(0)
                    CNCopy.RunSql("insert into 单据 (商品编号,数量,单价,折扣,备注)" &
                                   " values ('" & Replace(Dj_Copyinfo(i).spbh, "'", "''") & "'," & Dj_Copyinfo(i).SL & "," & Dj_Copyinfo(i).Dj & "," & Dj_Copyinfo(i).Zk & ",'" & Replace(Dj_Copyinfo(i).Bz, "'", "''") & "')")
                Next
            End If


            ' With n1 = 0 the file is still left on disk; only the message differs.
            If n1 > 0 Then
                MessageBox.Show("导出成功，共导出了 " & n1.ToString & " 个商品!" & vbCrLf &
                                "导出文件:" & out_File)
            Else
                MessageBox.Show("导出失败,没有商品被导出！")
            End If
            Return n1
        Catch ex As Exception
            MessageBox.Show("导出商品信息有误！" & vbCrLf & ex.Message)
            Return 0
        Finally
            If IsNothing(MDBReader) = False Then
                MDBReader.Close()
            End If

            If IsNothing(OleDbReader) = False Then
                OleDbReader.Close()
            End If

            CNCopy.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the product held in Spxx into the open copy; it returns False without writing
    ''' anything when Check_info fails.
    ''' </summary>
    Private Function SP_Add_To_Out(ByRef CncopyDB As MyDB) As Boolean
        If Check_info() = False Then Return False
        Dim MySelect As OleDb.OleDbDataReader
        MySelect = Nothing
        Try
            ' The category row is inserted on every call, before the existence check, so products
            ' that share a category each attempt the same insert.
            SqlStr = "insert into 类别 (顺序,类别,类别层次,项目) values (0,'" & Replace(Spxx.Lb, "'", "''") & "',1,'商品')"
            CncopyDB.RunSql(SqlStr)

            ' If the product number is already in the copy, it returns True without inserting, so
            ' the first occurrence wins.
            CncopyDB.RunSql("select 商品编号 from 新商品信息 where 商品编号='" & Replace(Spxx.Spbh, "'", "''") & "'", MySelect)
            If MySelect.HasRows = True Then
                Return True
            End If

            ' The values appended below match this column list by position only; adding a column
            ' means adding its value at the same place.
            SqlStr = "insert into [新商品信息] (商品编号,条形码,商品名称,拼音编号,规格型号,货架号,类别,产地,品牌,商品简介,图片路径,单位,零售价,零售折扣,会员折扣,最低零售价"
            SqlStr += ",批发价1,批发价2,批发价3,进货价,最后进货价,会员价,成本单价,数量,商品箱装数量,库存指向商品编号,库存下限,库存上限"
            SqlStr += ",促销商品,促销价,返点商品,返点率,保质期,保质期单位,生产日期,到期日期,积分商品,积分价,积分换购点数,限购商品,限购数量,称重商品,线上商品,线上顺序,总销售数量,总进货数量,最后进货时间,最后销售时间,最后变更时间,建档时间,使用,删除,停用,特价商品,其它属性1,其它属性2,代销商品,代销点数"
            SqlStr += ") Values ("
            SqlStr = SqlStr & "'" & Replace(Spxx.Spbh, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Txm, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Spmc, "'", "''") & "'"
            ' The pinyin code is computed from the name through Get_Py rather than copied, and it
            ' is not quote-escaped.
            SqlStr = SqlStr & ",'" & Get_Py(Spxx.Spmc) & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Ggxh, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Hjh, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Lb, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Cd, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Pp, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.SPjj, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Pic_Path_Filename, "'", "''") & "'"
            SqlStr = SqlStr & ",'" & Replace(Spxx.Dw, "'", "''") & "'"
            SqlStr = SqlStr & "," & Spxx.Lsj
            SqlStr = SqlStr & "," & Spxx.Lszk
            SqlStr = SqlStr & "," & Spxx.Hyzk
            SqlStr = SqlStr & "," & Spxx.Zdlsj
            SqlStr = SqlStr & "," & Spxx.Pfj1
            SqlStr = SqlStr & "," & Spxx.Pfj2
            SqlStr = SqlStr & "," & Spxx.Pfj3
            SqlStr = SqlStr & "," & Spxx.Jhj
            SqlStr = SqlStr & "," & Spxx.Zhjhj
            SqlStr = SqlStr & "," & Spxx.Hyj
            SqlStr = SqlStr & "," & Spxx.Cbj
            ' Stock quantity and case count start at 0, and the stock-pointer field is blank, so
            ' the export carries no stock.
            SqlStr = SqlStr & "," & 0  '数量
            SqlStr = SqlStr & "," & 0  '商品箱装数量
            SqlStr = SqlStr & ",''"  '库存指向商品编号
            SqlStr = SqlStr & "," & Spxx.KcXx    '库存下限
            SqlStr = SqlStr & "," & Spxx.KcSx    '库存上限
            SqlStr = SqlStr & "," & Spxx.Cxsp_Flag
            SqlStr = SqlStr & "," & Spxx.Cxj    '促销价
            SqlStr = SqlStr & "," & Spxx.Fdsp_Flag
            SqlStr = SqlStr & "," & Spxx.Fdl    '返点率
            SqlStr = SqlStr & "," & Spxx.Bzq_day    '保质期
            SqlStr = SqlStr & ",'" & Replace(Spxx.Bzq_Dw, "'", "''") & "'"    '保质期单位
            ' These two dates use OC_format_DateTime, while the four time fields below use the
            ' default ToString of the current culture.
            SqlStr = SqlStr & ",'" & Spxx.Scrq.ToString(OC_format_DateTime) & "'" '生产日期
            SqlStr = SqlStr & ",'" & Spxx.Dqrq.ToString(OC_format_DateTime) & "'" '到期日期
            SqlStr = SqlStr & "," & Spxx.Jfsp_Flag
            SqlStr = SqlStr & "," & Spxx.Jfj
            SqlStr = SqlStr & "," & Spxx.Jfhgds    '积分换购点数
            SqlStr = SqlStr & "," & Spxx.Xgsp_Flag    '限购商品
            SqlStr = SqlStr & "," & Spxx.Xgsl    '限购数量
            SqlStr = SqlStr & "," & Spxx.Czsp_Flag    '称重商品
            SqlStr = SqlStr & "," & Spxx.online_Flag    '线上商品
            SqlStr = SqlStr & "," & Spxx.online_no    '线上顺序
            SqlStr = SqlStr & "," & Spxx.TotalSaleSL    '总销售数量
            SqlStr = SqlStr & "," & Spxx.TotalJhSL    '总进货数量
            SqlStr = SqlStr & ",'" & Spxx.Zhjhsj.ToString() & "'" '最后进货日期
            SqlStr = SqlStr & ",'" & Spxx.Zhsalesj.ToString() & "'" '最后销售日期
            SqlStr = SqlStr & ",'" & Spxx.Zhchgsj.ToString() & "'" '最后变更日期
            SqlStr = SqlStr & ",'" & Spxx.Creatsj.ToString() & "'" '建档日期
            ' The 使用, 删除 and 停用 flags are always written as 0.
            SqlStr = SqlStr & "," & 0 '使用
            SqlStr = SqlStr & "," & 0 '删除
            SqlStr = SqlStr & "," & 0 '停用
            SqlStr = SqlStr & "," & Spxx.Tjsp_Flag    '特价商品
            SqlStr = SqlStr & ",'" & Replace(Spxx.Qtsx1, "'", "''") & "'" '其它属性1
            SqlStr = SqlStr & ",'" & Replace(Spxx.Qtsx2, "'", "''") & "'" '其它属性2
            SqlStr = SqlStr & "," & Spxx.Dxsp_Flag    '代销商品
            SqlStr = SqlStr & "," & Spxx.Dxds    '代销点数
            SqlStr = SqlStr & ")"
            ' SqlStr is not declared in this method, so it is shared with other code on this
            ' class.
            CncopyDB.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            ' The message is shown here; the caller then asks whether to continue with the next
            ' product.
            MsgBox("增加失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Runs on every exit, including the early Return True for an existing product, so the
            ' reader is always closed.
            If IsNothing(MySelect) = False Then
                MySelect.Close()
            End If
        End Try
    End Function
End Class

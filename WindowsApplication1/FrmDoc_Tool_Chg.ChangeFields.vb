' Applies batch edits to every product row currently in the DGV grid. Each button handler loops
' over DGV.Rows, reads the 商品编号 cell, and sends one SQL statement per product through
' CNmain.RunSql, against either 新商品信息 (keyed by product only) or 分店价格表 (keyed by product and
' 门店名称). Text values are escaped with Sql_Esc, while numbers and Booleans are concatenated as VB
' renders them. Each loop sits inside a Try, so an error on one row stops the remaining rows but
' keeps the rows already written, then shows the message. Option Compare Text makes the combo-text
' comparisons below case-insensitive.
Option Compare Text

Partial Public Class FrmDoc_Tool_Chg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string, then each single quote is
    ''' doubled, so O'Neil becomes O''Neil inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function Sql_Esc(ByVal val As Object) As String
        Return Convert.ToString(val).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Sets the 有效 flag of the store chosen in cmbfdjg_sou for every listed product.
    ''' </summary>
    Private Sub btnchgfdjg_flag_Click(sender As System.Object, e As System.EventArgs) Handles btnchgfdjg_flag.Click
        ' Without a store name the WHERE clause would only match rows whose 门店名称 is empty, so the
        ' handler stops here instead.
        If cmbfdjg_sou.Text = "" Then
            MessageBox.Show("请先选择一个更改的分店名称")
            cmbfdjg_sou.Focus()
            Exit Sub
        End If

        Dim ii As Integer

        Try
            For ii = 0 To DGV.Rows.Count - 1
                ' The Checked Boolean is concatenated unquoted and becomes the text True or False,
                ' so the database must accept those words as literals.
                CNmain.RunSql("update 分店价格表 set 有效=" & chkfdjg_flag.Checked & " where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Esc(cmbfdjg_sou.Text) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies 零售价, 会员价, 零售折扣 and 有效 from a source (cmbfdjg_dsg) to the target store (cmbfdjg_sou),
    ''' updating the target row or inserting it if none exists. Both combos must be filled.
    ''' </summary>
    Private Sub btnchgfdjg_jgAndZk_Click(sender As System.Object, e As System.EventArgs) Handles btnchgfdjg_jgAndZk.Click
        If cmbfdjg_sou.Text = "" Then
            MessageBox.Show("请先选择一个更改的分店名称")
            cmbfdjg_sou.Focus()
            Exit Sub
        End If
        If cmbfdjg_dsg.Text = "" Then
            MessageBox.Show("请先选择一个取值的分店名称")
            cmbfdjg_dsg.Focus()
            Exit Sub
        End If

        Dim dt As OleDb.OleDbDataReader = Nothing

        Dim ii As Integer
        Dim astr As String
        Dim Dttmp As Integer

        Try
            For ii = 0 To DGV.Rows.Count - 1
                ' The same reader variable is reused for each product, so the previous row's
                ' reader is closed before the next query fills it.
                If Not IsNothing(dt) Then dt.Close()
                ' This special entry reads the prices from 新商品信息 rather than another store. That
                ' query has no 有效 column, so the later branches supply True in its place.
                If cmbfdjg_dsg.Text = "商品档案里的价格折扣" Then
                    CNmain.RunSql("select 商品编号,零售价,零售折扣,会员价 from 新商品信息 where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'", dt)
                Else
                    CNmain.RunSql("select * from 分店价格表 where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Esc(cmbfdjg_dsg.Text) & "'", dt)
                End If
                ' Products with no source row are skipped, and their target row is left unchanged.
                If dt.HasRows Then
                    dt.Read()
                    astr = ""
                    astr = "update 分店价格表 set 零售价=" & dt.Item("零售价") & ",会员价=" & dt.Item("会员价") & ",零售折扣=" & dt.Item("零售折扣")
                    If cmbfdjg_dsg.Text = "商品档案里的价格折扣" Then
                        astr = astr & ",有效= " & True
                    Else
                        astr = astr & ",有效=" & dt.Item("有效")
                    End If
                    astr = astr & " where 商品编号='" & Sql_Esc(dt.Item("商品编号")) & "' and 门店名称='" & Sql_Esc(cmbfdjg_sou.Text) & "'"

                    ' Dttmp is reset before each update and checked afterwards. A value of 0 is
                    ' taken to mean no target row matched, which triggers the insert below.
                    Dttmp = 0
                    CNmain.RunSql(astr, Dttmp)
                    If Dttmp = 0 Then
                        ' Example: the source store has a row for a product but the target store
                        ' does not. The update leaves Dttmp at 0, so a new target row is built
                        ' from the source prices.
                        astr = "insert into 分店价格表 (商品编号,门店名称,零售价,零售折扣,会员价,货架号,有效) values ("
                        astr = astr & "'" & Sql_Esc(dt.Item("商品编号")) & "'"
                        astr = astr & ",'" & Sql_Esc(cmbfdjg_sou.Text) & "'"
                        astr = astr & "," & dt.Item("零售价")
                        astr = astr & "," & dt.Item("零售折扣")
                        astr = astr & "," & dt.Item("会员价")
                        ' A newly inserted row always gets an empty 货架号. Shelf numbers are not
                        ' copied by this handler.
                        astr = astr & ",''"
                        If cmbfdjg_dsg.Text = "商品档案里的价格折扣" Then
                            astr = astr & "," & True
                        Else
                            astr = astr & "," & dt.Item("有效")
                        End If
                        astr = astr & ")"
                        CNmain.RunSql(astr)
                    End If

                End If
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)

        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        Finally
            ' Runs on both success and error, so the last reader opened in the loop is always
            ' closed.
            If Not IsNothing(dt) Then dt.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Writes the cmbhjh text as 货架号 for every listed product.
    ''' </summary>
    Private Sub btnhjhchg_Click(sender As System.Object, e As System.EventArgs) Handles btnhjh_chg.Click
        Dim ii As Integer
        Dim astr As String
        Try
            For ii = 0 To DGV.Rows.Count - 1
                ' The entry 商品档案 targets 新商品信息 with no store filter. Any other text is treated as
                ' a store name in 分店价格表.
                Select Case cmbhjh_Storename.Text
                    Case "商品档案"
                        CNmain.RunSql("update 新商品信息 set 货架号='" & Sql_Esc(cmbhjh.Text) & "' where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
                    Case Else
                        astr = ""
                        astr = "update 分店价格表 set 货架号='" & Sql_Esc(cmbhjh.Text) & "'"
                        astr = astr & " where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Esc(cmbhjh_Storename.Text) & "'"
                        CNmain.RunSql(astr)
                End Select

            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Copies 货架号 per product from the location named in cmbhjh_Storename_copy to the location
    ''' named in cmbhjh_Storename. Either location can be 商品档案 or a store.
    ''' </summary>
    Private Sub btnhjh_copy_Click(sender As System.Object, e As System.EventArgs) Handles btnhjh_copy.Click
        Dim astr As String = ""
        Dim BH As String = ""

        Dim dt As OleDb.OleDbDataReader = Nothing

        Dim ii As Integer
        Try
            For ii = 0 To DGV.Rows.Count - 1
                ' Closes the reader left over from the previous iteration, including one left open
                ' by the Continue For below.
                If Not IsNothing(dt) Then dt.Close()

                Select Case cmbhjh_Storename_copy.Text
                    Case "商品档案"
                        astr = "select 货架号 from 新商品信息 where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'"
                    Case Else
                        astr = "select 货架号 from 分店价格表 where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Esc(cmbhjh_Storename_copy.Text) & "'"
                End Select
                CNmain.RunSql(astr, dt)
                ' A product with no source record is skipped, and its target keeps its current
                ' shelf number.
                If Not dt.HasRows Then
                    Continue For
                End If
                dt.Read()
                ' A null source shelf number becomes an empty string, so the copy clears the
                ' target's 货架号 rather than skipping it.
                BH = Convert.ToString(dt.Item("货架号"))

                Select Case cmbhjh_Storename.Text
                    Case "商品档案"
                        CNmain.RunSql("update 新商品信息 set 货架号='" & Sql_Esc(BH) & "' where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
                    Case Else
                        astr = "update 分店价格表 set 货架号='" & Sql_Esc(BH) & "'"
                        astr = astr & " where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Esc(cmbhjh_Storename.Text) & "'"
                        CNmain.RunSql(astr)
                End Select

            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(dt) Then dt.Close()
        End Try

    End Sub
    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Stores the cmbqtsx1 text in 其它属性1 for every listed product.
    ''' </summary>
    Private Sub btnchgqtsx1_Click(sender As System.Object, e As System.EventArgs) Handles btnchgqtsx1.Click

        Dim ii As Integer

        Try
            For ii = 0 To DGV.Rows.Count - 1
                CNmain.RunSql("update 新商品信息 set 其它属性1='" & Sql_Esc(cmbqtsx1.Text) & "' where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    Private Sub btnchggys_Click(sender As System.Object, e As System.EventArgs) Handles btnchggys.Click

        Dim ii As Integer

        Try
            ' When Check_CMB_samp_strval returns False, the supplier-not-found message is shown
            ' and no rows are updated.
            If MyProg.Mdl_公共子程序.Check_CMB_samp_strval(cmbgys, cmbgys.Text) = False Then
                MessageBox.Show("供应商不存在,请重新选择!")
                Exit Sub
            End If

            For ii = 0 To DGV.Rows.Count - 1
                ' The selected supplier text is stored in the 其它属性2 column.
                CNmain.RunSql("update 新商品信息 set 其它属性2='" & Sql_Esc(cmbgys.Text) & "' where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Stores the cmbCD text in 产地 for every listed product.
    ''' </summary>
    Private Sub btnchgcd_Click(sender As System.Object, e As System.EventArgs) Handles btnchgcd.Click

        Dim ii As Integer

        Try
            For ii = 0 To DGV.Rows.Count - 1
                CNmain.RunSql("update 新商品信息 set 产地='" & Sql_Esc(cmbCD.Text) & "' where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Stores the cmbPP text in 品牌 for every listed product.
    ''' </summary>
    Private Sub btnchgpp_Click(sender As System.Object, e As System.EventArgs) Handles btnchgpp.Click

        Dim ii As Integer

        Try
            For ii = 0 To DGV.Rows.Count - 1
                CNmain.RunSql("update 新商品信息 set 品牌='" & Sql_Esc(cmbPP.Text) & "' where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    Private Sub btnchg_kcsx_Click(sender As System.Object, e As System.EventArgs) Handles btnchg_kcsx.Click

        Dim ii As Integer, dec_val As Decimal

        Try
            dec_val = 0
            ' Non-numeric text leaves dec_val at 0, so it writes 0 rather than being rejected.
            ' Examples: "abc" becomes 0, "12.5" becomes 12.5, and "-3" is refused by the check
            ' below.
            If IsNumeric(txtkcsx.Text) Then dec_val = txtkcsx.Text
            If dec_val < 0 Then
                MessageBox.Show("上限数值要求不能小于0!")
                Exit Sub
            End If
            For ii = 0 To DGV.Rows.Count - 1
                ' The Decimal is concatenated unquoted into the SET clause of 库存上限.
                CNmain.RunSql("update 新商品信息 set 库存上限=" & dec_val & " where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    Private Sub btnchg_kcxx_Click(sender As System.Object, e As System.EventArgs) Handles btnchg_kcxx.Click

        Dim ii As Integer, dec_val As Decimal

        Try
            dec_val = 0
            ' Same parsing as the upper limit: non-numeric input becomes 0 and negatives are
            ' refused.
            If IsNumeric(txtkcxx.Text) Then dec_val = txtkcxx.Text
            If dec_val < 0 Then
                MessageBox.Show("下限数值要求不能小于0!")
                Exit Sub
            End If
            For ii = 0 To DGV.Rows.Count - 1
                CNmain.RunSql("update 新商品信息 set 库存下限=" & dec_val & " where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Sets 称重商品 to the checkbox state for every listed product, written as the literal True or
    ''' False.
    ''' </summary>
    Private Sub btnchg_zt_cz_Click(sender As System.Object, e As System.EventArgs) Handles btnchg_zt_cz.Click

        Dim ii As Integer

        Try
            For ii = 0 To DGV.Rows.Count - 1
                CNmain.RunSql("update 新商品信息 set 称重商品=" & chkczsp_flag.Checked & " where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    Private Sub btnfdjg_lszk_Click(sender As System.Object, e As System.EventArgs) Handles btnfdjg_lszk.Click
        Dim ii As Integer
        ' Nothing is written when Check_TextBox_To_ZK returns False.
        If MyProg.Mdl_公共子程序.Check_TextBox_To_ZK(txtfdjg_lszk) = False Then
            Exit Sub
        End If

        Try
            For ii = 0 To DGV.Rows.Count - 1
                ' Rounding happens in SQL, via round(), to the number of decimal places returned
                ' by Get_Xsd_lenger(OC_format_ZK_Xsd). The store filter comes from cmbfdjg_sou.
                CNmain.RunSql("update 分店价格表 set 零售折扣=round(" & CDec(txtfdjg_lszk.Text) & "," & Get_Xsd_lenger(OC_format_ZK_Xsd) & ")" & " where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Esc(cmbfdjg_sou.Text) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub
    Private Sub btnfdjg_hyj_Click(sender As System.Object, e As System.EventArgs) Handles btnfdjg_hyj.Click

        Dim ii As Integer

        ' Checking IsNumeric first keeps the CDec call below from failing on non-numeric text.
        If IsNumeric(txtfdjg_hyj.Text) = False Then
            MessageBox.Show("会员价录入有误,请录入数值!")
            Exit Sub
        End If
        Try
            For ii = 0 To DGV.Rows.Count - 1
                ' Writes the same 会员价 to every listed product for the store in cmbfdjg_sou.
                CNmain.RunSql("update 分店价格表 set 会员价=" & CDec(txtfdjg_hyj.Text) & " where 商品编号='" & Sql_Esc(DGV.Rows(ii).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Esc(cmbfdjg_sou.Text) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

End Class

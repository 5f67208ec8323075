' Copies customer and supplier records from an old database into the main one, one function per
' table, and each returns True on success or False after showing the error. Both functions follow
' the same order: empty the target table through CNmain, count the source rows, add a progress row
' to dt and select it in dgv, then query the source with category names joined in. Each source row
' is loaded into a reused record object, reset first, and saved through its Add method. The reader
' dr1 serves both queries in turn and is closed in Finally on every path.
Option Compare Text
Option Explicit On
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.Mdl_数据库相关

Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports all customers, and for each one also its category name and pricing settings.
    ''' </summary>
    Private Function IN_kh(ByVal olddb As MyDB) As Boolean
        Dim recNum As Integer = 0, dr1 As OleDb.OleDbDataReader = Nothing
        Try
            Dim khxx As New Class_Kh, soql As String = ""
            ' The delete runs before anything is read from the old database, so a failure later on
            ' leaves the customer table empty or only partly refilled.
            CNmain.RunSql("delete * from 客户信息")

            ' A count query always yields exactly one row, so the single Read is enough before
            ' reading spnum as the progress total.
            olddb.RunSql("select count(*) as spnum from 客户信息 ", dr1)
            dr1.Read()
            dr = dt.NewRow
            dr("项目") = "导入客户"
            dr("总数") = dr1("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            ' Setting the current cell to the new last row brings the progress line for this
            ' import into view.
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            soql = "select 类别编号,类别 from 类别 where 项目='客户'"
            ' The category subquery is filtered to customer categories, so a category number from
            ' another group is not matched.
            soql = "select kh.*,lb.类别 as 类别名称 from 客户信息 kh left join (" & soql & ") lb on kh.类别=lb.类别编号   "
            ' A second left join adds 单价取值 and 优先记忆, so a customer with no pricing row is still
            ' imported.
            soql = "select   kh.*,jg.单价取值,jg.优先记忆 from (" & soql & ") kh left join 客户定价方式 jg on kh.客户编号=jg.客户编号"

            ' The count reader must be closed before dr1 is reused for the main query.
            If Not IsNothing(dr1) Then dr1.Close()
            olddb.RunSql(soql, dr1)
            Do While dr1.Read

                recNum += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = recNum
                ' The UI is pumped only on every 50th record: at 50, 50/50 equals Int(1), but at
                ' 51, 1.02 differs from 1.
                If recNum / 50 = Int(recNum / 50) Then Application.DoEvents()

                ' khxx is one object reused for every row, so this reset keeps values from the
                ' previous customer from carrying over.
                khxx.KH_Init(khxx.Khxx)
                khxx.Khxx.Khbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户编号")))
                khxx.Khxx.Khmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户")))
                khxx.Khxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("类别名称")))
                khxx.Khxx.Lxr(0).Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户联系人")))

                khxx.Khxx.Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户电话")))
                khxx.Khxx.Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户手机")))
                khxx.Khxx.Cz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户传真")))
                khxx.Khxx.Email = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户email")))
                khxx.Khxx.Http = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户http")))
                khxx.Khxx.qq = ""
                khxx.Khxx.Yb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户邮编")))
                khxx.Khxx.Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户地址")))
                khxx.Khxx.Khh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户开户行1")))
                khxx.Khxx.Khh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户开户行2")))
                khxx.Khxx.Khh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户开户行3")))
                khxx.Khxx.Khh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户开户行4")))
                khxx.Khxx.Zh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户帐号1")))
                khxx.Khxx.Zh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户帐号2")))
                khxx.Khxx.Zh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户帐号3")))
                khxx.Khxx.Zh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户帐号4")))
                khxx.Khxx.Sh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("客户税号")))
                khxx.Khxx.Lsh = 1
                khxx.Khxx.Bz = ""
                khxx.Khxx.Jsfs = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("货款结算方式")))
                khxx.Khxx.Fhfs = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("发货方式")))
                khxx.Khxx.Jyfw = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("经营范围")))
                khxx.Khxx.Xydj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("信用等级")))
                ' The outstanding balance is collapsed into Zje. For example, 1000 total minus 600
                ' received, 100 prepaid and 0 rounded off gives 300. The three paid fields are
                ' then zeroed and Zyis set to that same 300.
                khxx.Khxx.Zje = OC_DbFiledVal_Ret_DecimalVal(dr1("总金额")) - OC_DbFiledVal_Ret_DecimalVal(dr1("总收款")) - OC_DbFiledVal_Ret_DecimalVal(dr1("总预收")) - OC_DbFiledVal_Ret_DecimalVal(dr1("总去零"))
                khxx.Khxx.Zsk = 0
                khxx.Khxx.ZyUs = 0
                khxx.Khxx.Zql = 0
                khxx.Khxx.Zyis = khxx.Khxx.Zje
                khxx.Khxx.Qkqx = OC_DbFiledVal_Ret_DecimalVal(dr1("欠款期限"))
                khxx.Khxx.Qksx = OC_DbFiledVal_Ret_DecimalVal(dr1("欠款上限"))
                khxx.Khxx.Dj_Val_type = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("单价取值")))
                ' Only a stored value of exactly 1 becomes 是, and anything else becomes 否.
                khxx.Khxx.Dj_Val_Yxjy = IIf(OC_DbFiledVal_Ret_DecimalVal(dr1("优先记忆")) = 1, "是", "否")
                ' Under Option Compare Text, any price type outside the three accepted ones is
                ' replaced by 批发价1 with the 是 flag.
                Select Case khxx.Khxx.Dj_Val_type
                    Case "批发价1", "批发价2", "批发价3"
                    Case Else
                        khxx.Khxx.Dj_Val_type = "批发价1"
                        khxx.Khxx.Dj_Val_Yxjy = "是"
                End Select

                khxx.Khxx.Stop_Flag = False

                khxx.KH_Add("旧版导入")

            Loop
            ' True is reached only after every source row has been saved.
            Return True
        Catch ex As Exception
            MessageBox.Show("导入客户信息失败！" & vbCrLf & ex.Message)
            ' Records saved before the exception stay in the table, because nothing is rolled
            ' back.
            Return False
        Finally
            If Not IsNothing(dr1) Then dr1.Close()
        End Try

    End Function
    ''' <summary>
    ''' Imports suppliers the same way as customers, but without the pricing join or the price-type
    ''' fallback.
    ''' </summary>
    Private Function IN_gys(ByVal olddb As MyDB) As Boolean
        Dim recNum As Integer = 0, dr1 As OleDb.OleDbDataReader = Nothing
        Try
            Dim gysxx As New Class_GYS, soql As String = ""
            ' As with customers, the supplier table is cleared before the old database is read.
            CNmain.RunSql("delete * from 供应商信息")

            olddb.RunSql("select count(*) as spnum from 供应商信息 ", dr1)
            dr1.Read()
            dr = dt.NewRow
            dr("项目") = "导入供应商"
            dr("总数") = dr1("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            soql = "select 类别编号,类别 from 类别 where 项目='供应商'"
            ' Only supplier categories are matched, and the left join keeps suppliers whose
            ' category has no name.
            soql = "select kh.*,lb.类别 as 类别名称 from 供应商信息 kh left join (" & soql & ") lb on kh.类别=lb.类别编号  "

            ' The count reader is closed here so dr1 can take the supplier query.
            If Not IsNothing(dr1) Then dr1.Close()
            olddb.RunSql(soql, dr1)
            Do While dr1.Read

                recNum += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = recNum
                If recNum / 50 = Int(recNum / 50) Then Application.DoEvents()

                ' gysxx is reused across rows, so it is reset before each one is filled.
                gysxx.GYS_Init(gysxx.Gysxx)
                gysxx.Gysxx.gysbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商编号")))
                gysxx.Gysxx.gysmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商")))
                gysxx.Gysxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("类别名称")))
                gysxx.Gysxx.Lxr(0).Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商联系人")))

                gysxx.Gysxx.Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商电话")))
                gysxx.Gysxx.Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商手机")))
                gysxx.Gysxx.Cz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商传真")))
                gysxx.Gysxx.Email = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商email")))
                gysxx.Gysxx.Http = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商http")))
                gysxx.Gysxx.qq = ""
                gysxx.Gysxx.Yb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商邮编")))

                gysxx.Gysxx.Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商地址")))
                gysxx.Gysxx.Khh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商开户行1")))
                gysxx.Gysxx.Khh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商开户行2")))
                gysxx.Gysxx.Khh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商开户行3")))
                gysxx.Gysxx.Khh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商开户行4")))
                gysxx.Gysxx.Zh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商帐号1")))
                gysxx.Gysxx.Zh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商帐号2")))
                gysxx.Gysxx.Zh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商帐号3")))
                gysxx.Gysxx.Zh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商帐号4")))
                gysxx.Gysxx.Sh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("供应商税号")))
                gysxx.Gysxx.Lsh = 1
                gysxx.Gysxx.Bz = ""
                gysxx.Gysxx.Jsfs = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("货款结算方式")))
                gysxx.Gysxx.Fhfs = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("发货方式")))
                gysxx.Gysxx.Jyfw = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("经营范围")))
                gysxx.Gysxx.Xydj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr1("信用等级")))
                ' The balance uses paid and prepaid columns, so 800 total minus 500 paid, 200
                ' prepaid and 0 rounded off gives 100, which also goes to Zyif.
                gysxx.Gysxx.Zje = OC_DbFiledVal_Ret_DecimalVal(dr1("总金额")) - OC_DbFiledVal_Ret_DecimalVal(dr1("总付款")) - OC_DbFiledVal_Ret_DecimalVal(dr1("总预付")) - OC_DbFiledVal_Ret_DecimalVal(dr1("总去零"))
                gysxx.Gysxx.Zfk = 0
                gysxx.Gysxx.Zyuf = 0
                gysxx.Gysxx.Zql = 0
                gysxx.Gysxx.Zyif = gysxx.Gysxx.Zje
                gysxx.Gysxx.Fkqx = OC_DbFiledVal_Ret_DecimalVal(dr1("付款期限"))
                gysxx.Gysxx.Stop_Flag = False

                gysxx.Gys_Add("旧版导入")
            Loop
            Return True
        Catch ex As Exception
            MessageBox.Show("导入供应商信息失败！" & vbCrLf & ex.Message)
            ' Any exception stops the import at the current row and shows its message.
            Return False
        Finally

            If Not IsNothing(dr1) Then dr1.Close()

        End Try

    End Function


End Class

' Builds a touch-screen product picker on the till form, with a strip of top-level category
' buttons, a strip of subcategory buttons and a panel of product tiles, each filled from OleDb
' queries. Control cascades: Find_maxLb feeds Load_MaxLb, which selects the first entry and calls
' Find_MinLb; that feeds Load_MinLb, which calls Find_Doc, and Find_Doc feeds Load_Doc. The
' selection is shared through Cur_MaxLb and Cur_MinLb, and the built controls are kept in MaxLb,
' MinLb and Doc. Clicking a tile puts its code into txtbhtm and calls Bhtm_Keydown("="). A
' serial-port handler writes a scale reading into the quantity box, arrow buttons scroll the
' strips, and a timer keeps the second screen's timer running.
Option Compare Text

Imports System.Data.OleDb
Imports System.IO.Ports
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.FileIO
Imports System.Threading
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyHD.Mdl_零售活动
Imports WindowsApplication1.DaHua.MdlDaHua
Imports WindowsApplication1.Screen2.MdlScreen2

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

#Region "大华acs称重称"

    ''' <summary>
    ''' Acts only when LOC_Int_TaiChen_DaHua_JJC_Use is nonzero and the configured scale type
    ''' matches "大华acs系列". A reading of zero or below is shown as "1". Serial_Close is called after
    ''' every reading handled here.
    ''' </summary>
    Private Sub SerialPort_Dahua_DataReceived(sender As System.Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort_Dahua.DataReceived


        If LOC_Int_TaiChen_DaHua_JJC_Use = 0 Then Exit Sub

        Select Case LOC_Str_TaiChen_type.ToUpper
            Case "大华acs系列".ToUpper
                Dim j As Decimal
                j = Receive_data(SerialPort_Dahua)
                ' This runs on the port's thread: the quantity box is set on the window's thread.
                Me.Invoke(Sub() txtsl.Text = IIf(j > 0, j.ToString, "1"))
                Serial_Close(SerialPort_Dahua)

        End Select
    End Sub

#End Region
#Region "触摸屏"
    ''' <summary>
    ''' Resets the strip height to one button height plus 5 pixels, then removes every button from
    ''' the top-level strip.
    ''' </summary>
    Private Sub Cls_MaxLb()
        Dim Obj As Control
        FlowLayoutDocSPLBmax.Height = LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh + 5

        Me.ResizeRedraw = False
        Dim intCount As Integer = -1
        Dim ControlArray() As uc_lb_max = Nothing
        ' The children are copied out first because removing items from the collection being
        ' walked by For Each would break the enumeration.
        For Each Obj In FlowLayoutDocSPLBmax.Controls
            intCount += 1
            ReDim Preserve ControlArray(intCount)
            ' CType expects every child to be a uc_lb_max; any other control type in this strip
            ' throws InvalidCastException here.
            ControlArray(intCount) = CType(Obj, uc_lb_max)
        Next

        ' Removal runs from the last index down to 0. With no children, intCount stays -1 and the
        ' body never runs.
        For intCount = intCount To 0 Step -1
            FlowLayoutDocSPLBmax.Controls.Remove(ControlArray(intCount))
            ControlArray(intCount) = Nothing
        Next
        Me.ResizeRedraw = True
    End Sub
    ''' <summary>
    ''' Does the same as Cls_MaxLb for the subcategory strip, except that each removed uc_lb_min is
    ''' also disposed.
    ''' </summary>
    Private Sub Cls_MinLb()
        Dim Obj As Control
        FlowLayoutDocSPLBmin.Height = LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh + 5
        Me.ResizeRedraw = False
        Dim intCount As Integer = -1
        Dim ControlArray() As uc_lb_min = Nothing
        For Each Obj In FlowLayoutDocSPLBmin.Controls
            intCount += 1
            ReDim Preserve ControlArray(intCount)
            ControlArray(intCount) = CType(Obj, uc_lb_min)
        Next

        For intCount = intCount To 0 Step -1
            FlowLayoutDocSPLBmin.Controls.Remove(ControlArray(intCount))
            ControlArray(intCount).Dispose()
            ControlArray(intCount) = Nothing
        Next
        Me.ResizeRedraw = True
    End Sub

    ''' <summary>
    ''' Reads every 商品 category in 顺序 order and collects the run of rows right after the row equal
    ''' to Cur_MaxLb whose 类别层次 is above 1. For example, with rows A(1), a1(2), a2(2), B(1) and
    ''' Cur_MaxLb = A, the result is {a1, a2}. If no row matches Cur_MaxLb, nothing is collected.
    ''' </summary>
    Private Sub Find_MinLb()
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim strsql As String = ""
        strsql = "select 类别,类别层次 from [类别]  where  项目='商品' order by 顺序"
        Dim RSSp As OleDbDataReader = Nothing
        Try
            Dim type1() As String = Nothing
            CNmain.RunSql(strsql.ToString, RSSp)
            If Not RSSp.HasRows Then
                Call Load_MinLb(Nothing)
                Exit Try
            End If
            Dim i As Integer = -1
            Dim trf As Boolean = False
            Do While RSSp.Read

                ' Rows before the match are skipped. trf stays set, so the rows that follow are
                ' tested as subcategories.
                If RSSp("类别") = Cur_MaxLb Then
                    trf = True
                ElseIf trf Then
                    ' The first following row whose level is not above 1 ends the scan, so the
                    ' next top-level category's children are never taken.
                    If RSSp("类别层次") > 1 Then
                        i += 1
                        ReDim Preserve type1(i)
                        type1(i) = RSSp("类别")
                    Else
                        GoTo LOOP_END
                    End If
                End If
            Loop
LOOP_END:

            ' i is still -1 when no subcategory followed the match, and Nothing is passed instead
            ' of an array.
            If i = -1 Then
                Call Load_MinLb(Nothing)
            Else
                Call Load_MinLb(type1)
            End If

        Catch ex As Exception
            MsgBox("显示小类名称失败！" & vbCrLf & vbCrLf & ex.Message, 16 + 0)
        Finally
            ' The reader is closed and the cursor restored whether or not the query threw.
            If Not IsNothing(RSSp) Then RSSp.Close()
            Me.Cursor = Cursors.Default
            Me.FlowLayoutDocSPLBmin.AutoScroll = False
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the subcategory buttons, one uc_lb_min per name, sized and fonted from the
    ''' touch-screen settings and wired to MinLb_Click. The first name becomes Cur_MinLb, or "" when
    ''' Nothing is passed. It ends with Find_Doc("") so the tiles follow the current category pair.
    ''' </summary>
    Private Sub Load_MinLb(ByVal MinLbmc() As String)
        Cls_MinLb()
        If MinLbmc Is Nothing Then
            Cur_MinLb = ""
        Else
            ' MinLb is replaced by a fresh array; the old buttons were already removed by
            ' Cls_MinLb.
            ReDim MinLb(MinLbmc.GetUpperBound(0))
            For i As Integer = 0 To MinLbmc.GetUpperBound(0)
                MinLb(i) = New uc_lb_min
                MinLb(i).Btn.Text = MinLbmc(i)
                MinLb(i).Width = LOC_Int_Qtls_Fun_Btn_TouchScreen_Width
                MinLb(i).Height = LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh
                MinLb(i).Btn.Font = New System.Drawing.Font("宋体", LOC_Int_Qtls_Fun_Btn_TouchScreen_fontsize, System.Drawing.FontStyle.Bold)
                AddHandler MinLb(i).Btn.Click, AddressOf MinLb_Click
                FlowLayoutDocSPLBmin.Controls.Add(MinLb(i))
            Next
            ' A zero-length array would give -1 here and leave Cur_MinLb unchanged.
            If MinLbmc.GetUpperBound(0) >= 0 Then
                Cur_MinLb = MinLbmc(0)
            End If
        End If
        Call Find_Doc("")
    End Sub
    ''' <summary>
    ''' Builds the top-level list with "常用类" fixed at index 0, followed by every level-1 商品 category
    ''' in 顺序 order. For example, rows X and Y give {"常用类", "X", "Y"}. When the query returns no
    ''' rows, Load_MaxLb is not called and the existing strip stays.
    ''' </summary>
    Private Sub Find_maxLb()

        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim strsql As String = ""
        strsql = "select 类别 from [类别]  where 类别层次=1 and 项目='商品'"
        strsql = strsql & " order by 顺序 "

        Dim RSSp As OleDbDataReader = Nothing
        Try
            ' Index 0 is reserved for 常用类, so the loop increments i before each store and the rows
            ' start at index 1.
            Dim type1(0) As String
            type1(0) = "常用类"

            CNmain.RunSql(strsql.ToString, RSSp)

            If RSSp.HasRows Then
                Dim i As Integer = 0
                Do While RSSp.Read
                    i += 1
                    ReDim Preserve type1(i)
                    type1(i) = RSSp("类别")
                Loop
                Call Load_MaxLb(type1)
            End If

        Catch ex As Exception
            MsgBox("显示大类名称失败！" & vbCrLf & vbCrLf & ex.Message, 16 + 0)
        Finally
            If Not IsNothing(RSSp) Then RSSp.Close()
            Me.Cursor = Cursors.Default
            Me.FlowLayoutDocSPLBmax.AutoScroll = False

        End Try
    End Sub
    ''' <summary>
    ''' Clears and rebuilds the top-level buttons, selects the first name as Cur_MaxLb and cascades
    ''' through Find_MinLb to the product tiles. Passing Nothing only clears the strip and skips
    ''' Set_Color_Style.
    ''' </summary>
    Private Sub Load_MaxLb(ByVal MaxLbmc() As String)
        Cls_MaxLb()
        If MaxLbmc Is Nothing Then
            Exit Sub
        End If

        ReDim MaxLb(MaxLbmc.GetUpperBound(0))

        For i As Integer = 0 To MaxLbmc.GetUpperBound(0)

            MaxLb(i) = New uc_lb_max
            MaxLb(i).Btn.Text = MaxLbmc(i)
            MaxLb(i).Width = LOC_Int_Qtls_Fun_Btn_TouchScreen_Width
            MaxLb(i).Height = LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh
            MaxLb(i).Btn.Font = New System.Drawing.Font("宋体", LOC_Int_Qtls_Fun_Btn_TouchScreen_fontsize, System.Drawing.FontStyle.Bold)
            AddHandler MaxLb(i).Btn.Click, AddressOf MaxLb_Click

            FlowLayoutDocSPLBmax.Controls.Add(MaxLb(i))

        Next
        ' Fed by Find_maxLb, the first entry is "常用类", so every reload selects that entry and its
        ' tiles.
        If MaxLbmc.GetUpperBound(0) >= 0 Then
            Cur_MaxLb = MaxLbmc(0)
            Call Find_MinLb()
        End If
        Call Set_Color_Style(False)
    End Sub

    ''' <summary>
    ''' The handler is attached to the inner Btn, so the sender's Parent is the uc_lb_max whose
    ''' button text becomes the new top-level selection. Find_MinLb then reloads both the
    ''' subcategories and the tiles.
    ''' </summary>
    Private Sub MaxLb_Click(sender As Object, e As EventArgs)
        Dim btn As New Button
        btn = sender
        Dim lb As New uc_lb_max

        lb = btn.Parent
        Cur_MaxLb = lb.Btn.Text
        Call Find_MinLb()
    End Sub
    ''' <summary>
    ''' Changes only the subcategory; Find_Doc reloads the tiles under the unchanged Cur_MaxLb.
    ''' </summary>
    Private Sub MinLb_Click(sender As Object, e As EventArgs)
        Dim btn As New Button
        btn = sender
        Dim lb As New uc_lb_min

        lb = btn.Parent
        Cur_MinLb = lb.Btn.Text
        Find_Doc("")

    End Sub
    ''' <summary>
    ''' Only uc_spinfo tiles are removed, and released; any other control in FlowLayoutDoc stays.
    ''' The scroll returns to the top afterwards.
    ''' </summary>
    Private Sub Cls_Doc()
        Dim Obj As Control

        Me.ResizeRedraw = False
        Dim intCount As Integer = -1
        Dim ControlArray() As uc_spinfo = Nothing
        For Each Obj In FlowLayoutDoc.Controls
            If TypeOf Obj Is uc_spinfo Then
                intCount += 1
                ReDim Preserve ControlArray(intCount)
                ControlArray(intCount) = CType(Obj, uc_spinfo)
            End If

        Next
        For intCount = intCount To 0 Step -1
            FlowLayoutDoc.Controls.Remove(ControlArray(intCount))
            ControlArray(intCount).Dispose()
            ControlArray(intCount) = Nothing
        Next
        Me.ResizeRedraw = True
        FlowLayoutDoc.Refresh()
        FlowLayoutDoc.AutoScrollPosition = New Point(0, 0)
    End Sub

    ''' <summary>
    ''' Chooses one of three queries. A non-empty WhereSQl filters by that clause. A Cur_MaxLb of
    ''' "常用类" reads the 常用类 list in 序号 order. Otherwise it matches 类别 against Cur_MaxLb or
    ''' Cur_MinLb. Every branch keeps rows with 停用 false in the warehouse named in cmbck and caps
    ''' the count at LOC_Int_TouchScreen_Max_Disp_RecNum. The rows are gathered into DispInfo for
    ''' Load_Doc.
    ''' </summary>
    Private Sub Find_Doc(ByVal WhereSQl As String)
        FlowLayoutDoc.AutoScroll = True
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim strsql As String = ""
        Dim DispInfo() As _Struct_DispInfo
        Dim DispInfoi As Integer

        ' WhereSQl must itself begin with a where clause, because " and ..." is appended straight
        ' after it.
        If WhereSQl <> "" Then
            strsql = "select top " & LOC_Int_TouchScreen_Max_Disp_RecNum.ToString & " 新商品信息.[商品编号],[商品名称],成本单价,单位,零售价,wj仓库.数量 from 新商品信息 left join wj仓库 on 新商品信息.商品编号=wj仓库.商品编号 "
            strsql = strsql & WhereSQl
            ' Single quotes in the warehouse name are doubled so the text stays inside the SQL
            ' string literal.
            strsql = strsql & " and [新商品信息].[停用] = false and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
            strsql = strsql & " order by [新商品信息].商品编号 "
        ElseIf (Cur_MaxLb = "常用类") Then
            strsql = "select top " & LOC_Int_TouchScreen_Max_Disp_RecNum.ToString & " 新商品信息.[商品编号],商品名称,成本单价,单位,零售价  from 常用类 left join 新商品信息 on 常用类.商品编号=新商品信息.商品编号 "
            strsql = strsql & "where  常用类.名称='常用类'"
            strsql = strsql & " and [新商品信息].[停用] = false"
            strsql = strsql & " order by [常用类].序号 "
            ' The row cap applies inside, before the warehouse join; the outer filter then drops
            ' capped rows with no stock row for that warehouse. For example, a cap of 10 with 3
            ' products missing such a row gives 7 tiles.
            strsql = "select  bk.[商品编号],[商品名称],成本单价,单位,零售价,ck.数量 from (" & strsql & ") as bk left join wj仓库 as ck on bk.商品编号=ck.商品编号 "
            strsql = strsql & " where 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
        Else
            strsql = "select top " & LOC_Int_TouchScreen_Max_Disp_RecNum.ToString & " 新商品信息.[商品编号],[商品名称],成本单价,单位,零售价,wj仓库.数量 from 新商品信息 left join wj仓库 on 新商品信息.商品编号=wj仓库.商品编号 "
            ' Matches products filed under the top-level category itself or under the chosen
            ' subcategory. With Cur_MinLb set to "", the second test compares 类别 with ''.
            strsql = strsql & "where  (类别='" & Replace(Cur_MaxLb, "'", "''") & "' or 类别 ='" & Replace(Cur_MinLb, "'", "''") & "')"
            strsql = strsql & " and [新商品信息].[停用] = false and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
            strsql = strsql & " order by [新商品信息].商品编号 "
        End If
        Dim RSSp As OleDbDataReader = Nothing
        Try
            DispInfo = Nothing
            CNmain.RunSql(strsql.ToString, RSSp)
            DispInfoi = -1
            ' Jumping to LABEL_END skips reading but still lets the 常用类 extras below be added.
            If Not RSSp.HasRows Then
                GoTo LABEL_END
            End If

            Do While RSSp.Read
                DispInfoi += 1
                ReDim Preserve DispInfo(DispInfoi)
                DispInfo(DispInfoi).spbh = RSSp("商品编号")
                DispInfo(DispInfoi).spmc = RSSp("商品名称")
                DispInfo(DispInfoi).dw = RSSp("单位")
                DispInfo(DispInfoi).lsj = OC_DbFiledVal_Ret_DecimalVal(RSSp("零售价"))
                DispInfo(DispInfoi).cbdj = OC_DbFiledVal_Ret_DecimalVal(RSSp("成本单价"))
                DispInfo(DispInfoi).kcsl = OC_DbFiledVal_Ret_DecimalVal(RSSp("数量"))
            Loop

LABEL_END:
            ' For 常用类, each name from Get_ALL_HDMc(LSHD.GDZHXS) is appended after the products as
            ' a tile whose code and name are both that name and whose unit is "常用类". For example,
            ' 4 products plus 2 names end with DispInfoi = 5, giving six tiles.
            If Cur_MaxLb = "常用类" Then
                Dim tempcyString() As String
                tempcyString = Get_ALL_HDMc(LSHD.GDZHXS)
                If tempcyString IsNot Nothing Then
                    For j As Integer = 0 To tempcyString.GetUpperBound(0)
                        DispInfoi += 1
                        ReDim Preserve DispInfo(DispInfoi)
                        DispInfo(DispInfoi).spbh = tempcyString(j)
                        DispInfo(DispInfoi).spmc = tempcyString(j)
                        DispInfo(DispInfoi).dw = "常用类"
                        DispInfo(DispInfoi).lsj = 0
                        DispInfo(DispInfoi).cbdj = 0
                        DispInfo(DispInfoi).kcsl = 0

                    Next
                End If

            End If
            ' DispInfoi is still -1 only when neither products nor extra names were found;
            ' Load_Doc(Nothing) then just clears the panel.
            If DispInfoi = -1 Then
                Call Load_Doc(Nothing)
            Else
                Call Load_Doc(DispInfo)
            End If

        Catch ex As Exception
            MsgBox("显示商品失败！" & vbCrLf & vbCrLf & ex.Message, 16 + 0)
        Finally
            If Not IsNothing(RSSp) Then RSSp.Close()
            Me.Cursor = Cursors.Default
            Me.FlowLayoutDoc.AutoScroll = False

        End Try
    End Sub
    ''' <summary>
    ''' Clears the tiles and builds one uc_spinfo per entry. Each is named "uc_spinfo" plus the
    ''' six-digit index, so index 7 becomes "uc_spinfo000007", and DOC_Click tells tiles apart by
    ''' these unique names. Exceptions are swallowed, so a failure partway leaves the tiles added up
    ''' to that point.
    ''' </summary>
    Private Sub Load_Doc(ByVal DispInfo() As _Struct_DispInfo)
        Dim i As Integer
        Try
            Call Cls_Doc()
            If DispInfo Is Nothing Then
                Exit Try
            End If
            ReDim Doc(DispInfo.GetUpperBound(0))
            For i = 0 To DispInfo.GetUpperBound(0)

                Doc(i) = New uc_spinfo
                Doc(i).Name = "uc_spinfo" & Format(i, "000000")
                Doc(i).DocName = DispInfo(i).spmc
                Doc(i).DocBh = DispInfo(i).spbh
                Doc(i).Docdw = DispInfo(i).dw
                Doc(i).Docdj = DispInfo(i).lsj
                Doc(i).pic.Visible = False
                Doc(i).setinit()
                ' Tiles added from the 常用类 name list carry the unit "常用类", so they get the
                ' MistyRose background.
                If Doc(i).Docdw = "常用类" Then
                    Doc(i).BackColor = Color.MistyRose
                End If
                AddHandler Doc(i).Event_click, AddressOf DOC_Click
                FlowLayoutDoc.Controls.Add(Doc(i))
            Next
            Call Set_Color_Style(False)
        Catch ex As Exception

        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Marks the clicked tile selected and every other tile unselected by comparing names. It
    ''' copies the clicked tile's DocBh into txtbhtm and enters it through Bhtm_Keydown("="). If
    ''' frmqt_TouchScreen_findSp is open, its search box is cleared. The sender must be a uc_spinfo,
    ''' or DirectCast throws.
    ''' </summary>
    Private Sub DOC_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctl As New Control
        ctl = sender

        txtbhtm.Text = ""
        For Each ctr As Control In FlowLayoutDoc.Controls
            If TypeOf ctr Is uc_spinfo Then
                If DirectCast(sender, uc_spinfo).Name = DirectCast(ctr, uc_spinfo).Name Then
                    DirectCast(ctr, uc_spinfo).set_select_yes()
                    txtbhtm.Text = DirectCast(sender, uc_spinfo).DocBh
                Else
                    DirectCast(ctr, uc_spinfo).set_select_no()

                End If

            End If
        Next
        Call Bhtm_Keydown("=")
        Call TxtBhTm_SetFocus()

        Dim fef As Object = Check_WinForm_Open("frmqt_TouchScreen_findSp")
        If Not IsNothing(fef) Then
            CType(fef, frmqt_TouchScreen_findSp).txtcpbh.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Each text change reruns Find_Doc. With chklike checked, 拼音编号 or 商品编号 is matched as a
    ''' substring (text "ab" gives like '%ab%'); otherwise it must equal the text. Empty text passes
    ''' "" and brings back the category listing.
    ''' </summary>
    Private Sub txtcpbh_TextChanged(sender As Object, e As EventArgs) Handles txtcpbh.TextChanged
        Dim sqlstr As String = ""
        Try
            If txtcpbh.Text <> "" Then
                If (chklike.Checked = True) Then
                    sqlstr = sqlstr & " where (新商品信息.拼音编号 like '%" & Replace(txtcpbh.Text, "'", "''") & "%' " & " or 新商品信息.商品编号 like '%" & Replace(txtcpbh.Text, "'", "''") & "%')"
                Else
                    sqlstr = sqlstr & " where (新商品信息.拼音编号 = '" & Replace(txtcpbh.Text, "'", "''") & "' " & " or 新商品信息.商品编号 = '" & Replace(txtcpbh.Text, "'", "''") & "')"
                End If
            End If
            Call Find_Doc(sqlstr)
        Catch ex As Exception
            MessageBox.Show("筛选产品失败!" & vbNewLine & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' The AutoScrollPosition getter reports the offset as zero or negative, so -X is the current
    ''' offset. For example, at offset 300 with MoveLen 100, X is -300 and the new position is 200.
    ''' </summary>
    Private Sub btnmaxlb_left_Click(sender As System.Object, e As System.EventArgs) Handles btnmaxlb_left.Click
        Dim lef As Integer = 0
        If Not (FlowLayoutDocSPLBmax.AutoScrollPosition.X > 0) Then
            FlowLayoutDocSPLBmax.AutoScrollPosition = New Point(FlowLayoutDocSPLBmax.AutoScrollPosition.X * -1 - MoveLen, 0)

        Else
            FlowLayoutDocSPLBmax.AutoScrollPosition = New Point(FlowLayoutDocSPLBmax.HorizontalScroll.Minimum + MoveLen, 0)

        End If

    End Sub

    ''' <summary>
    ''' lef starts at 0, so the new position is MoveLen past the current offset (200 becomes 300
    ''' with MoveLen 100). Once Value reaches Maximum, Maximum is added to the offset instead.
    ''' </summary>
    Private Sub btnmaxlb_right_Click(sender As System.Object, e As System.EventArgs) Handles btnmaxlb_right.Click
        Dim lef As Integer = 0
        If (FlowLayoutDocSPLBmax.HorizontalScroll.Value < FlowLayoutDocSPLBmax.HorizontalScroll.Maximum) Then

            lef += MoveLen
        Else
            lef = FlowLayoutDocSPLBmax.HorizontalScroll.Maximum
        End If

        FlowLayoutDocSPLBmax.AutoScrollPosition = New Point(lef - FlowLayoutDocSPLBmax.AutoScrollPosition.X, 0)

    End Sub

    ''' <summary>
    ''' Same stepping as btnmaxlb_left_Click, applied to the subcategory strip.
    ''' </summary>
    Private Sub btnminlb_left_Click(sender As System.Object, e As System.EventArgs) Handles btnminlb_left.Click
        Dim lef As Integer = 0
        If Not (FlowLayoutDocSPLBmin.AutoScrollPosition.X > 0) Then
            FlowLayoutDocSPLBmin.AutoScrollPosition = New Point(FlowLayoutDocSPLBmin.AutoScrollPosition.X * -1 - MoveLen, 0)
        Else
            FlowLayoutDocSPLBmin.AutoScrollPosition = New Point(FlowLayoutDocSPLBmin.HorizontalScroll.Minimum + MoveLen, 0)
        End If

    End Sub

    ''' <summary>
    ''' Same stepping as btnmaxlb_right_Click, applied to the subcategory strip.
    ''' </summary>
    Private Sub btnminlb_right_Click(sender As System.Object, e As System.EventArgs) Handles btnminlb_right.Click
        Dim lef As Integer = 0
        If (FlowLayoutDocSPLBmin.HorizontalScroll.Value < FlowLayoutDocSPLBmin.HorizontalScroll.Maximum) Then
            lef += MoveLen
        Else
            lef = FlowLayoutDocSPLBmin.HorizontalScroll.Maximum
        End If
        FlowLayoutDocSPLBmin.AutoScrollPosition = New Point(lef - FlowLayoutDocSPLBmin.AutoScrollPosition.X, 0)

    End Sub

    ''' <summary>
    ''' Steps the tile panel up by MoveLen, negating Y the same way as the strip buttons; any
    ''' exception is ignored.
    ''' </summary>
    Private Sub btndoc_up_Click(sender As System.Object, e As System.EventArgs) Handles btndoc_up.Click
        Try
            If Not (FlowLayoutDoc.AutoScrollPosition.Y > 0) Then
                FlowLayoutDoc.AutoScrollPosition = New Point(0, FlowLayoutDoc.AutoScrollPosition.Y * -1 - MoveLen)
            Else
                FlowLayoutDoc.AutoScrollPosition = New Point(0, FlowLayoutDoc.HorizontalScroll.Minimum + MoveLen)

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moves down by MoveLen from the current offset (-Y); any exception is ignored.
    ''' </summary>
    Private Sub btndoc_down_Click(sender As System.Object, e As System.EventArgs) Handles btndoc_down.Click

        Try
            FlowLayoutDoc.AutoScrollPosition = New Point(0, FlowLayoutDoc.AutoScrollPosition.Y * -1 + MoveLen)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Ignored while the form is hidden. Showing the panel reloads the whole cascade from the
    ''' database each time, while hiding it only collapses the panel.
    ''' </summary>
    Private Sub chkTouchScreen_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTouchScreen.CheckedChanged
        If Me.Visible = False Then
            Exit Sub
        End If
        If chkTouchScreen.Checked Then
            SplitContainer_Sp.Panel2Collapsed = False
            Call Find_maxLb()
        Else
            SplitContainer_Sp.Panel2Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Every resize puts the tile panel back at the top.
    ''' </summary>
    Private Sub frmqt_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        FlowLayoutDoc.Refresh()

        FlowLayoutDoc.AutoScrollPosition = New Point(0, 0)
    End Sub

    ''' <summary>
    ''' Turns itself off once Fscreen2 is Nothing. Otherwise, in the "动态" and "动态一直" modes, it
    ''' re-enables Fscreen2.Timer1 on every tick, so that timer is kept running while this one runs.
    ''' </summary>
    Private Sub Timerqt2_disp_GG_Tick(sender As System.Object, e As System.EventArgs) Handles Timerqt2_disp_GG.Tick
        If Fscreen2 Is Nothing Then
            Timerqt2_disp_GG.Enabled = False
            Exit Sub
        End If

        If LOC_Str_Screen2_Pic_Disp_Mode = "动态" Or LOC_Str_Screen2_Pic_Disp_Mode = "动态一直" Then
            Fscreen2.Timer1.Enabled = True
        End If

    End Sub
#End Region

End Class

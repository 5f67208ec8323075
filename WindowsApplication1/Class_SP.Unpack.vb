' Breaks larger units of a linked product into smaller ones when a product's stock in a warehouse
' is negative, and records the result as a stock count document. SP_KCSL_cj handles one product
' and SP_KCSL_cj_proc handles a batch; both first call SP_cmp_spcj, which fills slots 1..n of a
' quantity array and a product-number array and returns n. They then pass these arrays to
' SP_KCSL_cj_to_PDD. That method writes one document line per slot through PDD_ADD, sets the stock
' through SPKC_Chg and adds a ledger row. The remaining methods read cost prices and the weighing
' flag from 新商品信息. Option Compare Text makes every string comparison and Select Case match here
' ignore case.
Option Compare Text
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyProg
Partial Public Class Class_SP

    '-1:不用拆借,返回拆借层次数目
    Public Function SP_cmp_spcj(ByVal Spbh As String, ByVal CK As String, ByVal pdsl() As Decimal, ByVal pdspbh() As String, _
                                ByVal Cmp_pds_check As Boolean, ByVal Cmp_pds_check_kcs As Decimal) As Integer
        ' Walks a chain of products, each found with Get_sp_kczxspbh, up to four links above Spbh.
        ' Get_sp_xzsl gives each product's factor, the number of units of the level below that one
        ' of its units holds. The walk stops at the first level where the combined stock covers
        ' the shortage. Each filled slot holds the amount to subtract from that product's current
        ' stock, and a negative amount means its stock rises. The caller's arrays need at least
        ' n+1 elements because slot 0 is never used.
        Dim jcfac As Decimal
        Dim cj_sl As Decimal = 0
        Dim cjby_kcs, kcs As Decimal
        Dim sp As String = Spbh
        ' cjby is the first link, and an empty result means no chain, so -1 is returned.
        Dim cjby As String = Get_sp_kczxspbh(sp)
        Dim cjby_kc_xzsl, cjby_sl, cjby_kc, cjfac, cjby_kc_yy As Decimal
        Dim cjby_cjby As String
        Dim cjby_cjby_kc_xzsl, cjby_cjby_sl, cjby_cjby_kc, cjby_cjfac, cjby_cjby_kc_yy As Decimal
        Dim cjby_cjby_cjby As String
        Dim cjby_cjby_cjby_kc_xzsl, cjby_cjby_cjby_sl, cjby_cjby_cjby_kc, cjby_cjby_cjfac, cjby_cjby_cjby_kc_yy As Decimal
        Dim cjby_cjby_cjby_cjby As String
        Dim cjby_cjby_cjby_cjby_kc_xzsl, cjby_cjby_cjby_cjby_sl, cjby_cjby_cjby_cjby_kc, cjby_cjby_cjby_cjfac As Decimal
        Dim cjby_cjby_cjby_cjby_cjby As String

        If cjby = "" Then
            Return -1
        End If

        '计算已有的中间量:商品的库存总量
        If Not Cmp_pds_check Then
            ' In normal mode the stock is read here, and nothing is done unless it is negative.
            ' With Cmp_pds_check the caller supplies the stock figure, and this early exit is
            ' skipped.
            kcs = Get_SP_KCSL(sp, CK)
            cjby_kcs = kcs
            If kcs >= 0 Then
                Return -1
            End If
        Else
            cjby_kcs = Cmp_pds_check_kcs
            kcs = cjby_kcs
        End If

        '先计算本身:本身的需要的数量*拆分因子
        jcfac = Get_sp_xzsl(Spbh)

        '默认的
        cjby_sl = 0
        ' cjfac is the first link's stock expressed in units of Spbh. cjby_kc_yy keeps that stock
        ' before the deeper levels below raise cjby_kc.
        cjby_kc = Get_SP_KCSL(cjby, CK)
        cjby_kc_yy = cjby_kc
        cjby_kc_xzsl = Get_sp_xzsl(cjby)
        cjby_cjby = Get_sp_kczxspbh(cjby)
        cjfac = cjby_kc * cjby_kc_xzsl

        '先计算中间量
        If kcs + cjfac >= 0 Then
            '不够的，计算中间量可以拆分为几个
            cjby_kc += 0 * cjby_kc_xzsl
            ' Finds the smallest count i of first-link units that covers the shortage. Example:
            ' kcs -5, link stock 3, factor 4 gives cjfac 12. Then i=1 leaves -1 and i=2 leaves 3,
            ' so slot 1 = -8, slot 2 = 2, and the result is 2. A Decimal loop up to zero or a
            ' negative stock runs no times.
            For i As Decimal = 1 To cjby_kc
                If i * cjby_kc_xzsl + kcs >= 0 Then
                    cjby_sl = i
                    cj_sl = i * cjby_kc_xzsl * -1

                    pdsl(1) = cj_sl
                    pdspbh(1) = sp
                    pdsl(2) = cjby_sl
                    pdspbh(2) = cjby

                    Return 2
                End If
            Next
        End If

        '判断：为空一定不用拆;为本身也不用拆(最后一个商品拆未中间量单位)
        If cjby_cjby = "" Then
            Return -1
        End If
        ' The walk stops if the next link is empty or points back to a product already in the
        ' chain, since following it would loop.
        If cjby_cjby.ToUpper = cjby.ToUpper Or cjby_cjby.ToUpper = sp.ToUpper Then
            Return -1
        End If

        cjby_cjby_sl = 0
        cjby_cjby_kc = Get_SP_KCSL(cjby_cjby, CK)
        cjby_cjby_kc_yy = cjby_cjby_kc
        cjby_cjby_kc_xzsl = Get_sp_xzsl(cjby_cjby)
        cjby_cjby_cjby = Get_sp_kczxspbh(cjby_cjby)
        ' Converts the second link's stock into units of Spbh by multiplying both factors.
        cjby_cjfac = cjby_cjby_kc * cjby_cjby_kc_xzsl * cjby_kc_xzsl

        If kcs + cjfac + cjby_cjfac >= 0 Then
            ' Chooses the smallest count k of second-link units. Example: kcs -10, first link
            ' stock 1 with factor 4 (cjfac 4), second link stock 2 with factor 3. With k=1 the
            ' total is 12+4-10=6, so one unit is broken.
            For k As Decimal = 1 To cjby_cjby_kc
                If k * cjby_cjby_kc_xzsl * cjby_kc_xzsl + cjfac + kcs >= 0 Then
                    cjby_cjby_sl = k

                    '先拆中间量，再拆最上层
                    cjby_kc = cjby_kc + k * cjby_cjby_kc_xzsl
                    ' After breaking k units, the first link holds its stock plus k times its
                    ' factor, and i is the smallest count of those units to break. cjby_sl is then
                    ' i minus the units gained. Continuing the example: the first link becomes 4,
                    ' i=3 covers -10, and cjby_sl = 3-4+1 = 0. The slots are -12, 0 and 1, so the
                    ' stocks end at 2, 1 and 1.
                    For i As Decimal = 1 To cjby_kc
                        If i * cjby_kc_xzsl + kcs >= 0 Then
                            cjby_sl = i - cjby_kc + cjby_kc_yy
                            cj_sl = i * cjby_kc_xzsl * -1
                            Exit For
                        End If
                    Next

                    ' The return value equals the number of filled slots and is passed on as
                    ' Ret_cmp_pds.
                    pdsl(1) = cj_sl
                    pdspbh(1) = sp

                    pdsl(2) = cjby_sl
                    pdspbh(2) = cjby

                    pdsl(3) = cjby_cjby_sl
                    pdspbh(3) = cjby_cjby

                    Return 3
                End If
            Next
        End If

        '判断：为空一定不用拆;为本身也不用拆(最后一个商品拆未中间量单位)
        If cjby_cjby_cjby = "" Then
            Return -1
        End If
        ' At this level the loop guard compares only with the two products directly below.
        If cjby_cjby_cjby.ToUpper = cjby_cjby.ToUpper Or cjby_cjby_cjby.ToUpper = cjby.ToUpper Then
            Return -1
        End If

        cjby_cjby_cjby_sl = 0
        cjby_cjby_cjby_kc = Get_SP_KCSL(cjby_cjby_cjby, CK)
        cjby_cjby_cjby_kc_yy = cjby_cjby_cjby_kc
        cjby_cjby_cjby_kc_xzsl = Get_sp_xzsl(cjby_cjby_cjby)
        cjby_cjby_cjby_cjby = Get_sp_kczxspbh(cjby_cjby_cjby)
        ' The third link's stock reaches units of Spbh through three factors.
        cjby_cjby_cjfac = cjby_cjby_cjby_kc * cjby_cjby_cjby_kc_xzsl * cjby_cjby_kc_xzsl * cjby_kc_xzsl

        If kcs + cjfac + cjby_cjfac + cjby_cjby_cjfac >= 0 Then

            '先拆分最上层
            For l As Decimal = 1 To cjby_cjby_cjby_kc
                ' Same scheme one level deeper. The top count l is chosen first and its units are
                ' added to the level below. Then k and i are chosen in turn, and each net change
                ' is the count broken minus the units gained from above.
                If l * cjby_cjby_cjby_kc_xzsl * cjby_cjby_kc_xzsl * cjby_kc_xzsl + cjby_cjfac + cjfac + kcs >= 0 Then
                    cjby_cjby_cjby_sl = l
                    '然后拆cjby_cjby
                    cjby_cjby_kc = cjby_cjby_kc + l * cjby_cjby_cjby_kc_xzsl
                    For k As Decimal = 1 To cjby_cjby_kc
                        If k * cjby_cjby_kc_xzsl * cjby_kc_xzsl + cjfac + kcs >= 0 Then
                            cjby_cjby_sl = k - cjby_cjby_kc + cjby_cjby_kc_yy

                            '先拆中间量，再拆最上层
                            cjby_kc = cjby_kc + k * cjby_cjby_kc_xzsl
                            For i As Decimal = 1 To cjby_kc
                                If i * cjby_kc_xzsl + kcs >= 0 Then
                                    cjby_sl = i - cjby_kc + cjby_kc_yy
                                    cj_sl = i * cjby_kc_xzsl * -1
                                    Exit For
                                End If
                            Next

                            pdsl(1) = cj_sl
                            pdspbh(1) = sp

                            pdsl(2) = cjby_sl
                            pdspbh(2) = cjby

                            pdsl(3) = cjby_cjby_sl
                            pdspbh(3) = cjby_cjby

                            pdsl(4) = cjby_cjby_cjby_sl
                            pdspbh(4) = cjby_cjby_cjby

                            Return 4
                        End If
                    Next
                End If
            Next
        End If

        ' The fourth level repeats the pattern with four factors. If even this total cannot cover
        ' the shortage, the method falls through to -1.
        cjby_cjby_cjby_cjby_sl = 0
        cjby_cjby_cjby_cjby_kc = Get_SP_KCSL(cjby_cjby_cjby_cjby, CK)
        cjby_cjby_cjby_cjby_kc_xzsl = Get_sp_xzsl(cjby_cjby_cjby_cjby)
        cjby_cjby_cjby_cjby_cjby = Get_sp_kczxspbh(cjby_cjby_cjby_cjby)
        cjby_cjby_cjby_cjfac = cjby_cjby_cjby_cjby_kc * cjby_cjby_cjby_cjby_kc_xzsl * cjby_cjby_cjby_kc_xzsl * cjby_cjby_kc_xzsl * cjby_kc_xzsl

        If kcs + cjfac + cjby_cjfac + cjby_cjby_cjfac + cjby_cjby_cjby_cjfac >= 0 Then

            '先拆最上层cjby_cjby_cjby_cjby
            For j As Decimal = 1 To cjby_cjby_cjby_cjby_kc
                If j * cjby_cjby_cjby_cjby_kc_xzsl * cjby_cjby_cjby_kc_xzsl * cjby_cjby_kc_xzsl * cjby_kc_xzsl + cjby_cjby_cjfac + cjby_cjfac + cjfac + kcs >= 0 Then
                    cjby_cjby_cjby_cjby_sl = j
                    '然后拆cjby_cjby_cjby
                    cjby_cjby_cjby_kc = cjby_cjby_cjby_kc + j * cjby_cjby_cjby_cjby_kc_xzsl
                    For l As Decimal = 1 To cjby_cjby_cjby_kc
                        If l * cjby_cjby_cjby_kc_xzsl * cjby_cjby_kc_xzsl * cjby_kc_xzsl + cjby_cjfac + cjfac + kcs >= 0 Then
                            cjby_cjby_cjby_sl = l - cjby_cjby_cjby_kc + cjby_cjby_cjby_kc_yy
                            '然后拆cjby_cjby
                            cjby_cjby_kc = cjby_cjby_kc + l * cjby_cjby_cjby_kc_xzsl
                            For k As Decimal = 1 To cjby_cjby_kc
                                If k * cjby_cjby_kc_xzsl * cjby_kc_xzsl + cjfac + kcs >= 0 Then
                                    cjby_cjby_sl = k - cjby_cjby_kc + cjby_cjby_kc_yy

                                    '先拆中间量，再拆最上层
                                    cjby_kc = cjby_kc + k * cjby_cjby_kc_xzsl
                                    For i As Decimal = 1 To cjby_kc
                                        If i * cjby_kc_xzsl + kcs >= 0 Then
                                            cjby_sl = i - cjby_kc + cjby_kc_yy
                                            cj_sl = i * cjby_kc_xzsl * -1
                                            Exit For
                                        End If
                                    Next

                                    pdsl(1) = cj_sl
                                    pdspbh(1) = sp

                                    pdsl(2) = cjby_sl
                                    pdspbh(2) = cjby

                                    pdsl(3) = cjby_cjby_sl
                                    pdspbh(3) = cjby_cjby

                                    pdsl(4) = cjby_cjby_cjby_sl
                                    pdspbh(4) = cjby_cjby_cjby

                                    pdsl(5) = cjby_cjby_cjby_cjby_sl
                                    pdspbh(5) = cjby_cjby_cjby_cjby

                                    Return 5
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If


        '到这一步说明拆分层次太深了，暂定为5层，当拆分到第五层的时候
        '直接返回-1，如果需要，可以再增加层次,主要是受pdspbh数据属性
        '的限制，可能需要增加为 20等，具体是多少。

        Return -1
    End Function


    ''' <summary>
    ''' Handles one product. Products with no link or with non-negative stock are skipped. Otherwise
    ''' the breakdown is computed and written as one document, and True is returned only when a
    ''' document number comes back. Arrays of 11 elements cover the five slots used at most.
    ''' </summary>
    Public Function SP_KCSL_cj(ByVal Spbh As String, ByVal CK As String) As Boolean

        Try
            Dim pdsl(10) As Decimal
            Dim pdspbh(10) As String
            Dim Ret_pds As Long

            If Get_sp_kczxspbh(Spbh) = "" Then
                SP_KCSL_cj = False
                Exit Function
            ElseIf Get_SP_KCSL(Spbh, CK) >= 0 Then
                SP_KCSL_cj = False
                Exit Function
            End If

            ' False is passed for Cmp_pds_check, so SP_cmp_spcj reads the stock itself.
            Ret_pds = SP_cmp_spcj(Spbh, CK, pdsl, pdspbh, False, 0)
            If Ret_pds = -1 Then
                SP_KCSL_cj = False
                Exit Function
            End If

            If SP_KCSL_cj_to_PDD(CK, Ret_pds, pdspbh, pdsl) = "" Then
                SP_KCSL_cj = False
                Exit Function
            End If

            SP_KCSL_cj = True
        Catch ex As Exception
            ' Any exception is shown to the user and reported as False instead of being rethrown.
            MessageBox.Show("拆借商品失败！" & vbNewLine & ex.Message)
            SP_KCSL_cj = False
        End Try
    End Function

    ''' <summary>
    ''' Batch version in two phases. First, breakdowns are computed for every product without
    ''' writing anything. Then all documents are written in one CNmain transaction. Nothing input,
    ''' or no product needing a breakdown, returns True; a calculation error or any failed document
    ''' returns False.
    ''' </summary>
    Public Function SP_KCSL_cj_proc(ByVal Spbh() As String, ByVal CK As String) As Boolean

        Dim cj_cnt As Integer = -1
        Dim cj_sp() As _CJ = Nothing

        Try

            If IsNothing(Spbh) Then
                SP_KCSL_cj_proc = True
                Exit Function
            End If

            Dim pdsl() As Decimal
            Dim pdspbh() As String
            Dim Ret_pds As Long

            For i As Integer = 0 To Spbh.GetUpperBound(0)
                ' ReDim creates new arrays on each pass. Each _CJ entry keeps a reference to them,
                ' so reusing one array would leave every entry holding the last product's figures.
                ReDim pdsl(10)
                ReDim pdspbh(10)
                If Get_sp_kczxspbh(Spbh(i)) = "" Then
                ElseIf Get_SP_KCSL(Spbh(i), CK) >= 0 Then
                Else
                    Ret_pds = SP_cmp_spcj(Spbh(i), CK, pdsl, pdspbh, False, 0)
                    If Ret_pds = -1 Then
                    Else
                        '需要拆借的商品，计算信息
                        cj_cnt += 1
                        ' cj_sp grows by one per product that needs a breakdown. cj_cnt stays -1
                        ' if none does.
                        ReDim Preserve cj_sp(cj_cnt)
                        cj_sp(cj_cnt).spbh = Spbh(i)
                        cj_sp(cj_cnt).Ret_cmp_pds = Ret_pds
                        cj_sp(cj_cnt).pdspbh = pdspbh
                        cj_sp(cj_cnt).pdsl = pdsl
                    End If
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("计算拆借商品失败！" & vbNewLine & ex.Message)
            SP_KCSL_cj_proc = False
            Exit Function
        End Try

        Try
            If cj_cnt = -1 Then
                SP_KCSL_cj_proc = True
                Exit Function
            End If

            '生成拆借商品的单据
            '即使是一个事务，虽然单据在一起，但最大可能还是分成多个
            '单据拆分的依据可能是 拆分项目累计数
            CNmain.BeginTransaction()
            For i As Integer = 0 To cj_cnt
                ' Each product gets its own document number, so one batch can produce several
                ' documents inside one transaction. An empty result from any of them rolls back
                ' all of them.
                If SP_KCSL_cj_to_PDD(CK, cj_sp(i).Ret_cmp_pds, cj_sp(i).pdspbh, cj_sp(i).pdsl) = "" Then
                    '一个为空，全部为空
                    CNmain.Rollback()
                    SP_KCSL_cj_proc = False
                    Exit Function
                End If
            Next

            '只有在循环中全部拆分单据生成功，才能提交事务
            CNmain.Commit()

            SP_KCSL_cj_proc = True
        Catch ex As Exception
            ' This rollback covers exceptions thrown by the document writes or by the commit.
            CNmain.Rollback()
            MessageBox.Show("生成拆借商品单据失败！" & vbNewLine & ex.Message)
            SP_KCSL_cj_proc = False
        End Try

    End Function

    ''' <summary>
    ''' Turns slots 1..Ret_cmp_pds into one stock count document in mode 拆借 under a newly issued
    ''' number, with one line per product. Each line is then applied to stock and to the ledger.
    ''' Returns the document number, or "" on any failure.
    ''' </summary>
    Public Function SP_KCSL_cj_to_PDD(ByVal ck As String, ByVal Ret_cmp_pds As Long, ByVal spbh() As String, ByVal sl() As Decimal) As String
        Dim ywdj_type As String = Mdl_全局变量.YwDj_Type.Pd_zsd
        Dim [myclass] As New Class_SP
        Dim myDjbh As String = ""
        Dim pd_mode As String = "拆借"

        Try
            myDjbh = Mdl_单据编号.GetORSet_New_Djbh(ywdj_type, True, True)
            If myDjbh = "" Then
                SP_KCSL_cj_to_PDD = ""
                Exit Function
            End If
            Dim DJPDD() As Mdl_金额_收款单_付款单._DJStruct_PDD
            Dim dq_kcsl As Decimal
            ' All lines share one timestamp built from the formatted current date and time.
            Dim Rq As DateTime = Now.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time)
            Dim i As Integer

            ' Index 0 is left unused so that line i matches slot i.
            ReDim DJPDD(Ret_cmp_pds)
            For i = 1 To Ret_cmp_pds
                DJPDD(i).djbh = myDjbh
                DJPDD(i).Djzt = Mdl_全局变量.YwDj_Zt.YXDJ
                DJPDD(i).Rq = Rq
                DJPDD(i).Ck = ck
                DJPDD(i).PD_MODE = pd_mode
                DJPDD(i).Gh = Mdl_全局变量.OC_Curr_Gh
                DJPDD(i).StoreName = Mdl_全局变量.OC_Curr_StoreName

                DJPDD(i).Hjsl = 0
                DJPDD(i).Hjje = 0
                DJPDD(i).HjPdqsl = 0
                DJPDD(i).HjPdqje = 0
                DJPDD(i).HjYksl = 0
                DJPDD(i).HjYkje = 0

                DJPDD(i).DjBz = "商品拆借"
                DJPDD(i).Jqbh = OC_Curr_jqbh

                DJPDD(i).Spbh = spbh(i)
                ' Stock is read again at this point; the figure SP_cmp_spcj worked from is not
                ' reused.
                dq_kcsl = [myclass].Get_SP_KCSL(spbh(i), ck)
                DJPDD(i).Cbdj = [myclass].Get_Sp_CBDj(spbh(i))

                ' sl is the counted quantity, equal to current stock minus the slot amount. In the
                ' first example the product gives -5-(-8)=3 and the link gives 3-2=1. Yksl then
                ' equals the negated slot amount.
                DJPDD(i).sl = dq_kcsl - sl(i)
                DJPDD(i).je = DJPDD(i).Cbdj * DJPDD(i).sl

                DJPDD(i).Pdqsl = dq_kcsl
                DJPDD(i).Pdqje = DJPDD(i).Cbdj * DJPDD(i).Pdqsl
                DJPDD(i).Yksl = DJPDD(i).sl - DJPDD(i).Pdqsl
                DJPDD(i).Ykje = DJPDD(i).Cbdj * DJPDD(i).Yksl

                DJPDD(i).bz = ""

            Next

            '小计
            For i = 1 To Ret_cmp_pds
                ' The totals were zeroed above and each line adds only its own values, so every
                ' line's Hj fields equal that line's figures.
                DJPDD(i).Hjsl += DJPDD(i).sl
                DJPDD(i).Hjje += DJPDD(i).je
                DJPDD(i).HjPdqsl += DJPDD(i).Pdqsl
                DJPDD(i).HjPdqje += DJPDD(i).Pdqje
                DJPDD(i).HjYksl += DJPDD(i).Yksl
                DJPDD(i).HjYkje += DJPDD(i).Ykje
            Next

            For i = 1 To Ret_cmp_pds
                ' For each line, the row is inserted, stock is set to sl through SPKC_Chg, and a
                ' ledger row is added. The first failure returns "", and rows already written are
                ' left to any transaction the caller holds.
                If PDD_ADD(DJPDD(i), ywdj_type) = False Then
                    SP_KCSL_cj_to_PDD = ""
                    Exit Function
                End If

                If Not [myclass].SPKC_Chg(spbh(i), ck, DJPDD(i).sl) Then
                    SP_KCSL_cj_to_PDD = ""
                    Exit Function
                End If

                [myclass].Kcdtb.djbh = DJPDD(i).djbh

                [myclass].Kcdtb.dwbh = ""
                [myclass].Kcdtb.dwmc = ""
                [myclass].Kcdtb.rq = DJPDD(i).Rq.ToString(OC_format_DateTime)
                [myclass].Kcdtb.ywlx = Mdl_全局变量.YwDj_Type.Pd_zsd
                [myclass].Kcdtb.ck = DJPDD(i).Ck
                [myclass].Kcdtb.spbh = DJPDD(i).Spbh

                ' The ledger row records the gain or loss quantity and amount, not the new stock.
                [myclass].Kcdtb.sl = DJPDD(i).Yksl

                [myclass].Kcdtb.dj = DJPDD(i).Cbdj
                [myclass].Kcdtb.je = DJPDD(i).Ykje
                [myclass].Kcdtb.cbdj = DJPDD(i).Cbdj
                [myclass].Kcdtb.cbje = DJPDD(i).Ykje

                [myclass].Kcdtb.gh = DJPDD(i).Gh
                [myclass].Kcdtb.ywy = ""

                [myclass].Kcdtb.fdl = 0
                [myclass].Kcdtb.fdje = 0
                [myclass].Kcdtb.StoreName = DJPDD(i).StoreName
                [myclass].Kcdtb.Jqbh = DJPDD(i).Jqbh

                If [myclass].kcdtb_add([myclass].Kcdtb) = False Then
                    SP_KCSL_cj_to_PDD = ""
                    Exit Function
                End If
            Next

            SP_KCSL_cj_to_PDD = myDjbh

        Catch ex As Exception
            MsgBox("拆借单据保存失败！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            SP_KCSL_cj_to_PDD = ""
        End Try
    End Function


    ''' <summary>
    ''' Writes one line of a 盘点单 (with the document's header and totals) into the table named
    ''' by Ywdj_Type (盘点单 or 盘点待审核单). Stock and the ledger are left to the caller.
    ''' </summary>
    Friend Function PDD_ADD(ByVal Rec As Mdl_金额_收款单_付款单._DJStruct_PDD, ByVal Ywdj_Type As String) As Boolean
        ' Appending "" turns Nothing string fields into empty strings. The values must stay in the
        ' same order as the column list.
        Try
            With Rec
                CNmain.RunSql_Para_Insert(Ywdj_Type, "单据编号,日期,仓库,盘点方式,合计数量,合计金额,合计盘点前数量,合计盘点前金额,合计盈亏数量,合计盈亏金额," &
                                          "商品编号,成本单价,数量,金额,盘点前数量,盘点前金额,盈亏数量,盈亏金额,备注,单据备注,工号,门店名称,机器编号,作废",
                                          .djbh & "", .Rq, .Ck & "", .PD_MODE & "", .Hjsl, .Hjje, .HjPdqsl, .HjPdqje, .HjYksl, .HjYkje,
                                          .Spbh & "", .Cbdj, .sl, .je, .Pdqsl, .Pdqje, .Yksl, .Ykje, .bz & "", .DjBz & "", .Gh & "", .StoreName & "", .Jqbh & "", .Djzt & "")
            End With
            Return True
        Catch ex As Exception
            MsgBox("保存盘点单失败！单号:" & Rec.djbh & " 商品编号:" & Rec.Spbh & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets a product's stock to NewSL through the stock count form. The form is opened in 新增
    ''' state, shown minimized, and asked to create the adjusting document. It is disposed on every
    ''' exit path, and any failure returns False.
    ''' </summary>
    Public Function SP_KCSL_Chg(ByVal Spbh As String, ByVal CK As String, ByVal NewSL As Decimal) As Boolean

        Dim frmPD As frmkcpd = Nothing
        Try
            frmPD = New frmkcpd(True)
            If frmPD.Set_Window_Work_State("新增", True) = False Then
                frmPD.Dispose()
                SP_KCSL_Chg = False
                Exit Function
            End If
            frmPD.WindowState = FormWindowState.Minimized
            frmPD.Show()
            '新增盘点单编号
            If frmPD.Cread_New_dj_ToChgSL(CK, Spbh, NewSL) = "" Then
                frmPD.Dispose()
                SP_KCSL_Chg = False
                Exit Function
            End If
            frmPD.Dispose()

            SP_KCSL_Chg = True
        Catch ex As Exception
            If Not IsNothing(frmPD) Then frmPD.Dispose()
            MessageBox.Show("使用盘点方式更改数量失败SP_KCSL_Chg！" & vbNewLine & ex.Message)
            SP_KCSL_Chg = False
        End Try
    End Function

    '获取商品的成本单价,参照初始单价的模式
    Public Function Get_Sp_CBDj(ByVal Spbh As String) As Decimal
        ' LOA_Str_cbhs chooses which price column counts as cost, and any other setting returns 0.
        Select Case LOA_Str_cbhs
            Case "移动加权"
                Return Get_Sp_Dj(Spbh, "成本单价")
            Case "进货价"
                Return Get_Sp_Dj(Spbh, "进货价")
            Case "最后进货价"
                Return Get_Sp_Dj(Spbh, "最后进货价")
            Case Else
                Return 0
        End Select
    End Function


    Public Function Sp_Get_Czsp_Flag(ByVal Spbh As String) As Boolean
        Dim DR As OleDb.OleDbDataReader = Nothing
        Try
            ' SqlStr is not a local, so each call overwrites it. Single quotes in Spbh are doubled
            ' to keep the literal intact.
            SqlStr = "select [称重商品] " & _
                     " from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"

            CNmain.RunSql(SqlStr.ToString, DR)
            ' An unknown product number reads as not weighed.
            If Not DR.HasRows Then
                Return False
            End If

            DR.Read()
            Return OC_DbFiledVal_Ret_BooleanVal(DR("称重商品"))

        Catch ex As Exception
            MsgBox("读取 称重商品 状态出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' The reader is closed here whether the read succeeded, found no row or threw.
            If Not IsNothing(DR) Then
                DR.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' spdj_type is spliced in as a bracketed column name, so it must exactly match a column of
    ''' 新商品信息; Get_Sp_CBDj passes only fixed names. A missing product or a read error gives 0.
    ''' </summary>
    Public Function Get_Sp_Dj(ByVal Spbh As String, ByVal spdj_type As String) As Decimal
        Dim DR As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select [" & spdj_type & "] " & _
                     " from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"

            CNmain.RunSql(SqlStr.ToString, DR)

            If Not DR.HasRows Then
                Return 0
            End If
            DR.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(DR(spdj_type))
        Catch ex As Exception
            MsgBox("读取" & spdj_type & "出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(DR) Then
                DR.Close()
            End If
        End Try
    End Function

End Class

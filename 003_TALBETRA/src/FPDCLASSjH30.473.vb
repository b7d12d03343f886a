' Builds fixed-layout output rows for the 事業主 FPD from table JISY08F11A. A control query picks the
' DIV 31 rows for a year range and a prefecture, optionally for one insurer. For each of those
' rows, a second query fetches the six companion rows (DIV 32 to 37) of the same year, prefecture
' and insurer as one joined row. The values go into a 55-slot string buffer and are then formatted
' into text fields of the two-dimensional array JISYFDW, one column per output row, counted by
' OUTCNT. JISYFDW and OUTCNT live outside this method, so each call appends after the rows earlier
' calls wrote.
Option Explicit On
Imports System
Imports System.Math
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 事業主FPD出力処理
    ''' </summary>
    Public Function DJOY07015F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '   戻り値:True-性常終了、False-異常終了
        '　　関数名    : DJOY07015F07 
        '　　機能      : 事業主ＦＰＤ作成処理　事業主: Firstpage17
        '　　引数      : g開始年度       -開始年度
        '                g終了年度       -終了年度
        '                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ -都道府県番号
        '                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ    -保険者番号
        '--------------------------------------------------------------------
        Dim Rs As OdbcDataReader = Nothing
        ' Reader for the joined companion row. It is reused for every control row, disposed before
        ' each new query and disposed once more in Finally.
        Dim ItemRs As OdbcDataReader = Nothing
        ' Holds the control query, which is built once, before the Try block.
        Dim strw1 As String = ""   'WORK
        ' Holds the per-row companion query, rebuilt from empty on each pass of the loop.
        Dim strw2 As String = ""   'WORK

        '***************************************************************
        '   制御データ取得
        '***************************************************************
        strw1 = "Select "
        ' The nine value columns read here (J0001, J0011 to J0015, J0017 to J0019) are reached
        ' later through their tb1_ aliases and fill fields 47 and 77 to 84.
        strw1 = strw1 & " tb1.NENDO As tb1_NENDO"
        strw1 = strw1 & ", tb1.TCD As tb1_TCD"
        strw1 = strw1 & ", tb1.HCD As tb1_HCD"
        strw1 = strw1 & ", tb1.J0001 As tb1_J0001"
        strw1 = strw1 & ", tb1.J0011 As tb1_J0011"
        strw1 = strw1 & ", tb1.J0012 As tb1_J0012"
        strw1 = strw1 & ", tb1.J0013 As tb1_J0013"
        strw1 = strw1 & ", tb1.J0014 As tb1_J0014"
        strw1 = strw1 & ", tb1.J0015 As tb1_J0015"
        strw1 = strw1 & ", tb1.J0017 As tb1_J0017"
        strw1 = strw1 & ", tb1.J0018 As tb1_J0018"
        strw1 = strw1 & ", tb1.J0019 As tb1_J0019"
        strw1 = strw1 & ", tb1.NENDO  As tb1_NENDO "
        strw1 = strw1 & ", tb1.TCD  As tb1_TCD "
        strw1 = strw1 & ", tb1.HCD  As tb1_HCD "
        ' The control rows come from the same table the companion query joins; only DIV tells them
        ' apart.
        strw1 = strw1 & " from JISY08F11A As tb1 "
        '保険者スロット番号が設定されていない場合
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer number, every insurer of the prefecture is covered. The year bounds
            ' are quoted text with any single quote doubled, so they compare as strings. The
            ' prefecture number is parsed to Long and inlined unquoted, so "01" becomes 1, and
            ' non-numeric text throws a FormatException before the Try block, without the
            ' method-name prefix. EXISTS keeps insurers present in 保険者マスタ. The subquery keeps rows
            ' whose 報告マスタ J_FPD is 1; a missing 報告マスタ row gives NULL and drops the row. HCD codes
            ' 901 to 914 are excluded by text comparison.
            strw1 = strw1 & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & " and   tb1.DIV=31" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter with the insurer number added. It is parsed the same way, so "012"
            ' matches HCD=12, and an unparsable value throws before the Try block.
            strw1 = strw1 & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and   tb1.DIV=31" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result stays False until control reaches ExitHandler. Failures inside the Try block
        ' leave through the rethrow in Catch instead of returning.
        DJOY07015F07 = False

        Try
            ' The reader returned here stays open while the companion queries run inside the loop.
            Rs = dbj.ExecuteSql2(strw1)

            ' With no control rows nothing is appended, OUTCNT is unchanged and the method still
            ' returns True.
            If Rs.HasRows = True Then
                ' Each control row yields exactly one output row, whether or not its companion row
                ' is found.
                While Rs.Read

                    '年度
                    Dim 年度 As Date
                    年度 = Rs("tb1_NENDO")

                    '***************************************************************
                    '   財政状況データ取得
                    '***************************************************************
                    strw2 = ""
                    ' Six aliases of JISY08F11A, t1 to t6, each contribute the same nine value
                    ' columns, so the result is one row of 54 values grouped by alias.
                    strw2 = strw2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Listing the table six times with the join conditions below makes an inner
                    ' join. If any one of the six DIV rows is missing for this year, prefecture
                    ' and insurer, no row comes back.
                    strw2 = strw2 & " FROM JISY08F11A As t1,JISY08F11A As t2,JISY08F11A As t3,JISY08F11A As t4,JISY08F11A As t5,JISY08F11A As t6"
                    ' All aliases are tied to t1's NENDO, TCD and HCD, and t1 is pinned to the
                    ' current control row. The year is written back as yyyy/MM/dd text from the
                    ' Date read above; in that custom format the slashes take the current
                    ' culture's date separator. TCD and HCD are inlined unquoted, as the reader
                    ' returns them.
                    strw2 = strw2 & " WHERE t1.NENDO = t2.NENDO" _
                        & " AND t1.TCD   = t2.TCD" _
                        & " AND t1.HCD   = t2.HCD" _
                        & " AND t1.NENDO = t3.NENDO" _
                        & " AND t1.TCD   = t3.TCD" _
                        & " AND t1.HCD   = t3.HCD" _
                        & " AND t1.NENDO = t4.NENDO" _
                        & " AND t1.TCD   = t4.TCD" _
                        & " AND t1.HCD   = t4.HCD" _
                        & " AND t1.NENDO = t5.NENDO" _
                        & " AND t1.TCD   = t5.TCD" _
                        & " AND t1.HCD   = t5.HCD" _
                        & " AND t1.NENDO = t6.NENDO" _
                        & " AND t1.TCD   = t6.TCD" _
                        & " AND t1.HCD   = t6.HCD" _
                        & " AND  t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & Rs("tb1_TCD") _
                        & " AND t1.HCD=" & Rs("tb1_HCD")
                    ' The database evaluates 01+31 through 06+31, so t1 to t6 select DIV 32, 33,
                    ' 34, 35, 36 and 37 in that order.
                    strw2 = strw2 & " AND t1.DIV=01+31" _
                        & " AND t2.DIV=02+31" _
                        & " AND t3.DIV=03+31" _
                        & " AND t4.DIV=04+31" _
                        & " AND t5.DIV=05+31" _
                        & " AND t6.DIV=06+31"

                    ' The previous control row's reader is disposed before the variable is
                    ' reassigned, so only one companion reader is open at a time.
                    If ItemRs IsNot Nothing Then ItemRs.Dispose()
                    ' Runs on the same dbj object while the control reader Rs is still open.
                    ItemRs = dbj.ExecuteSql2(strw2)

                    '2018/04/02 No.1778 @S

                    'Nothingがくる場合があったため
                    Dim pItemList(54) As String
                    ' pItemList(54) has slots 0 to 54. Slot = 9 × (alias number − 1) + column
                    ' position, with positions 0 to 8 for J0001, J0011 to J0015, J0017, J0018 and
                    ' J0019. The listed indexes pre-fill with "0" every slot except slot 54, the
                    ' J0001 positions (0, 9, 18, 27, 36, 45) and the J0017 positions (6, 15, 24,
                    ' 33, 42, 51). Pre-filled fields still format as zero when a column is NULL or
                    ' no joined row exists; the unlisted slots stay Nothing in that case.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        pItemList(k0) = "0"
                    Next

                    ' At most one joined row is read. Each non-NULL column overwrites its slot,
                    ' and a NULL column keeps whatever the slot already held.
                    If ItemRs.HasRows = True Then
                        ItemRs.Read()

                        ' The slot rule in practice: t1_J0001 lands in slot 0, and further down
                        ' t3_J0014 lands in 2 × 9 + 4 = 22.
                        If IsDBNull(ItemRs("t1_J0001")) = False Then
                            pItemList(0) = ItemRs("t1_J0001")
                        End If
                        If IsDBNull(ItemRs("t1_J0011")) = False Then
                            pItemList(1) = ItemRs("t1_J0011")
                        End If
                        If IsDBNull(ItemRs("t1_J0012")) = False Then
                            pItemList(2) = ItemRs("t1_J0012")
                        End If
                        If IsDBNull(ItemRs("t1_J0013")) = False Then
                            pItemList(3) = ItemRs("t1_J0013")
                        End If
                        If IsDBNull(ItemRs("t1_J0014")) = False Then
                            pItemList(4) = ItemRs("t1_J0014")
                        End If
                        If IsDBNull(ItemRs("t1_J0015")) = False Then
                            pItemList(5) = ItemRs("t1_J0015")
                        End If
                        If IsDBNull(ItemRs("t1_J0017")) = False Then
                            pItemList(6) = ItemRs("t1_J0017")
                        End If
                        If IsDBNull(ItemRs("t1_J0018")) = False Then
                            pItemList(7) = ItemRs("t1_J0018")
                        End If
                        If IsDBNull(ItemRs("t1_J0019")) = False Then
                            pItemList(8) = ItemRs("t1_J0019")
                        End If

                        ' The t2 columns fill slots 9 to 17.
                        If IsDBNull(ItemRs("t2_J0001")) = False Then
                            pItemList(9) = ItemRs("t2_J0001")
                        End If
                        If IsDBNull(ItemRs("t2_J0011")) = False Then
                            pItemList(10) = ItemRs("t2_J0011")
                        End If
                        If IsDBNull(ItemRs("t2_J0012")) = False Then
                            pItemList(11) = ItemRs("t2_J0012")
                        End If
                        If IsDBNull(ItemRs("t2_J0013")) = False Then
                            pItemList(12) = ItemRs("t2_J0013")
                        End If
                        If IsDBNull(ItemRs("t2_J0014")) = False Then
                            pItemList(13) = ItemRs("t2_J0014")
                        End If
                        If IsDBNull(ItemRs("t2_J0015")) = False Then
                            pItemList(14) = ItemRs("t2_J0015")
                        End If
                        If IsDBNull(ItemRs("t2_J0017")) = False Then
                            pItemList(15) = ItemRs("t2_J0017")
                        End If
                        If IsDBNull(ItemRs("t2_J0018")) = False Then
                            pItemList(16) = ItemRs("t2_J0018")
                        End If
                        If IsDBNull(ItemRs("t2_J0019")) = False Then
                            pItemList(17) = ItemRs("t2_J0019")
                        End If

                        ' The t3 columns fill slots 18 to 26.
                        If IsDBNull(ItemRs("t3_J0001")) = False Then
                            pItemList(18) = ItemRs("t3_J0001")
                        End If
                        If IsDBNull(ItemRs("t3_J0011")) = False Then
                            pItemList(19) = ItemRs("t3_J0011")
                        End If
                        If IsDBNull(ItemRs("t3_J0012")) = False Then
                            pItemList(20) = ItemRs("t3_J0012")
                        End If
                        If IsDBNull(ItemRs("t3_J0013")) = False Then
                            pItemList(21) = ItemRs("t3_J0013")
                        End If
                        If IsDBNull(ItemRs("t3_J0014")) = False Then
                            pItemList(22) = ItemRs("t3_J0014")
                        End If
                        If IsDBNull(ItemRs("t3_J0015")) = False Then
                            pItemList(23) = ItemRs("t3_J0015")
                        End If
                        If IsDBNull(ItemRs("t3_J0017")) = False Then
                            pItemList(24) = ItemRs("t3_J0017")
                        End If
                        If IsDBNull(ItemRs("t3_J0018")) = False Then
                            pItemList(25) = ItemRs("t3_J0018")
                        End If
                        If IsDBNull(ItemRs("t3_J0019")) = False Then
                            pItemList(26) = ItemRs("t3_J0019")
                        End If

                        ' The t4 columns fill slots 27 to 35.
                        If IsDBNull(ItemRs("t4_J0001")) = False Then
                            pItemList(27) = ItemRs("t4_J0001")
                        End If
                        If IsDBNull(ItemRs("t4_J0011")) = False Then
                            pItemList(28) = ItemRs("t4_J0011")
                        End If
                        If IsDBNull(ItemRs("t4_J0012")) = False Then
                            pItemList(29) = ItemRs("t4_J0012")
                        End If
                        If IsDBNull(ItemRs("t4_J0013")) = False Then
                            pItemList(30) = ItemRs("t4_J0013")
                        End If
                        If IsDBNull(ItemRs("t4_J0014")) = False Then
                            pItemList(31) = ItemRs("t4_J0014")
                        End If
                        If IsDBNull(ItemRs("t4_J0015")) = False Then
                            pItemList(32) = ItemRs("t4_J0015")
                        End If
                        If IsDBNull(ItemRs("t4_J0017")) = False Then
                            pItemList(33) = ItemRs("t4_J0017")
                        End If
                        If IsDBNull(ItemRs("t4_J0018")) = False Then
                            pItemList(34) = ItemRs("t4_J0018")
                        End If
                        If IsDBNull(ItemRs("t4_J0019")) = False Then
                            pItemList(35) = ItemRs("t4_J0019")
                        End If

                        ' The t5 columns fill slots 36 to 44.
                        If IsDBNull(ItemRs("t5_J0001")) = False Then
                            pItemList(36) = ItemRs("t5_J0001")
                        End If
                        If IsDBNull(ItemRs("t5_J0011")) = False Then
                            pItemList(37) = ItemRs("t5_J0011")
                        End If
                        If IsDBNull(ItemRs("t5_J0012")) = False Then
                            pItemList(38) = ItemRs("t5_J0012")
                        End If
                        If IsDBNull(ItemRs("t5_J0013")) = False Then
                            pItemList(39) = ItemRs("t5_J0013")
                        End If
                        If IsDBNull(ItemRs("t5_J0014")) = False Then
                            pItemList(40) = ItemRs("t5_J0014")
                        End If
                        If IsDBNull(ItemRs("t5_J0015")) = False Then
                            pItemList(41) = ItemRs("t5_J0015")
                        End If
                        If IsDBNull(ItemRs("t5_J0017")) = False Then
                            pItemList(42) = ItemRs("t5_J0017")
                        End If
                        If IsDBNull(ItemRs("t5_J0018")) = False Then
                            pItemList(43) = ItemRs("t5_J0018")
                        End If
                        If IsDBNull(ItemRs("t5_J0019")) = False Then
                            pItemList(44) = ItemRs("t5_J0019")
                        End If

                        ' The t6 columns fill slots 45 to 53.
                        If IsDBNull(ItemRs("t6_J0001")) = False Then
                            pItemList(45) = ItemRs("t6_J0001")
                        End If
                        If IsDBNull(ItemRs("t6_J0011")) = False Then
                            pItemList(46) = ItemRs("t6_J0011")
                        End If
                        If IsDBNull(ItemRs("t6_J0012")) = False Then
                            pItemList(47) = ItemRs("t6_J0012")
                        End If
                        If IsDBNull(ItemRs("t6_J0013")) = False Then
                            pItemList(48) = ItemRs("t6_J0013")
                        End If
                        If IsDBNull(ItemRs("t6_J0014")) = False Then
                            pItemList(49) = ItemRs("t6_J0014")
                        End If
                        If IsDBNull(ItemRs("t6_J0015")) = False Then
                            pItemList(50) = ItemRs("t6_J0015")
                        End If
                        If IsDBNull(ItemRs("t6_J0017")) = False Then
                            pItemList(51) = ItemRs("t6_J0017")
                        End If
                        If IsDBNull(ItemRs("t6_J0018")) = False Then
                            pItemList(52) = ItemRs("t6_J0018")
                        End If
                        If IsDBNull(ItemRs("t6_J0019")) = False Then
                            pItemList(53) = ItemRs("t6_J0019")
                        End If

                    End If

                    ' The named locals regroup the buffer by column across the six aliases. Offset
                    ' 0 (J0001) comes first, so alias N reads slot 9 × (N − 1). The names exist
                    ' only to feed the formatting below.
                    Dim 部以外１_前年退職被保険者等制度加入 As String = pItemList(0)
                    Dim 部以外２_前年退職被保険者等制度加入 As String = pItemList(9)
                    Dim 部以外３_前年退職被保険者等制度加入 As String = pItemList(18)
                    Dim 部以外４_前年退職被保険者等制度加入 As String = pItemList(27)
                    Dim 部以外５_前年退職被保険者等制度加入 As String = pItemList(36)
                    Dim 部以外６_前年退職被保険者等制度加入 As String = pItemList(45)

                    ' Offset 1 (J0011) of each alias: slots 1, 10, 19, 28, 37, 46.
                    Dim 部以外１_前々年前期高齢者納付金加入 As String = pItemList(1)
                    Dim 部以外２_前々年前期高齢者納付金加入 As String = pItemList(10)
                    Dim 部以外３_前々年前期高齢者納付金加入 As String = pItemList(19)
                    Dim 部以外４_前々年前期高齢者納付金加入 As String = pItemList(28)
                    Dim 部以外５_前々年前期高齢者納付金加入 As String = pItemList(37)
                    Dim 部以外６_前々年前期高齢者納付金加入 As String = pItemList(46)

                    ' Offset 2 (J0012): slots 2, 11, 20, 29, 38, 47.
                    Dim 部以外１_前年度前期高齢者納付金加入 As String = pItemList(2)
                    Dim 部以外２_前年度前期高齢者納付金加入 As String = pItemList(11)
                    Dim 部以外３_前年度前期高齢者納付金加入 As String = pItemList(20)
                    Dim 部以外４_前年度前期高齢者納付金加入 As String = pItemList(29)
                    Dim 部以外５_前年度前期高齢者納付金加入 As String = pItemList(38)
                    Dim 部以外６_前年度前期高齢者納付金加入 As String = pItemList(47)

                    ' Offset 3 (J0013): slots 3, 12, 21, 30, 39, 48.
                    Dim 部以外１_本年度前期高齢者納付金加入 As String = pItemList(3)
                    Dim 部以外２_本年度前期高齢者納付金加入 As String = pItemList(12)
                    Dim 部以外３_本年度前期高齢者納付金加入 As String = pItemList(21)
                    Dim 部以外４_本年度前期高齢者納付金加入 As String = pItemList(30)
                    Dim 部以外５_本年度前期高齢者納付金加入 As String = pItemList(39)
                    Dim 部以外６_本年度前期高齢者納付金加入 As String = pItemList(48)

                    ' Offset 4 (J0014): slots 4, 13, 22, 31, 40, 49.
                    Dim 部以外１_前年度後期高齢者支援金加入 As String = pItemList(4)
                    Dim 部以外２_前年度後期高齢者支援金加入 As String = pItemList(13)
                    Dim 部以外３_前年度後期高齢者支援金加入 As String = pItemList(22)
                    Dim 部以外４_前年度後期高齢者支援金加入 As String = pItemList(31)
                    Dim 部以外５_前年度後期高齢者支援金加入 As String = pItemList(40)
                    Dim 部以外６_前年度後期高齢者支援金加入 As String = pItemList(49)

                    ' Offset 5 (J0015): slots 5, 14, 23, 32, 41, 50.
                    Dim 部以外１_本年度後期高齢者支援金加入 As String = pItemList(5)
                    Dim 部以外２_本年度後期高齢者支援金加入 As String = pItemList(14)
                    Dim 部以外３_本年度後期高齢者支援金加入 As String = pItemList(23)
                    Dim 部以外４_本年度後期高齢者支援金加入 As String = pItemList(32)
                    Dim 部以外５_本年度後期高齢者支援金加入 As String = pItemList(41)
                    Dim 部以外６_本年度後期高齢者支援金加入 As String = pItemList(50)

                    ' Offset 6 (J0017): slots 6, 15, 24, 33, 42, 51. These values are the ones
                    ' later multiplied by 100000.
                    Dim 部以外１_前年度介護納付金加入 As String = pItemList(6)
                    Dim 部以外２_前年度介護納付金加入 As String = pItemList(15)
                    Dim 部以外３_前年度介護納付金加入 As String = pItemList(24)
                    Dim 部以外４_前年度介護納付金加入 As String = pItemList(33)
                    Dim 部以外５_前年度介護納付金加入 As String = pItemList(42)
                    Dim 部以外６_前年度介護納付金加入 As String = pItemList(51)

                    ' Offset 7 (J0018): slots 7, 16, 25, 34, 43, 52.
                    Dim 部以外１_本年度介護納付金加入 As String = pItemList(7)
                    Dim 部以外２_本年度介護納付金加入 As String = pItemList(16)
                    Dim 部以外３_本年度介護納付金加入 As String = pItemList(25)
                    Dim 部以外４_本年度介護納付金加入 As String = pItemList(34)
                    Dim 部以外５_本年度介護納付金加入 As String = pItemList(43)
                    Dim 部以外６_本年度介護納付金加入 As String = pItemList(52)

                    ' Offset 8 (J0019): slots 8, 17, 26, 35, 44, 53.
                    Dim 部以外１_前年度日本年金機構交付金加入 As String = pItemList(8)
                    Dim 部以外２_前年度日本年金機構交付金加入 As String = pItemList(17)
                    Dim 部以外３_前年度日本年金機構交付金加入 As String = pItemList(26)
                    Dim 部以外４_前年度日本年金機構交付金加入 As String = pItemList(35)
                    Dim 部以外５_前年度日本年金機構交付金加入 As String = pItemList(44)
                    Dim 部以外６_前年度日本年金機構交付金加入 As String = pItemList(53)

                    '***************************************************************

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension, so the field index stays
                    ' fixed at 0 to 200 and OUTCNT selects the row. Because OUTCNT is incremented
                    ' first, a run starting from 0 writes rows 1 upward.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of the control row's NENDO, re-parsed from the reader; a
                    ' NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(Rs("tb1_NENDO")).ToString("yy")
                    ' Val then "00": a TCD of 1 becomes "01", and a value of three or more digits
                    ' prints in full.
                    JISYFDW(1, OUTCNT) = (Val(Rs("tb1_TCD"))).ToString("00")
                    ' HCD zero-padded to three digits, so 7 becomes "007".
                    JISYFDW(2, OUTCNT) = (Val(Rs("tb1_HCD"))).ToString("000")
                    JISYFDW(3, OUTCNT) = "07"
                    ' This is the run date, not the data year, so the same data produces a
                    ' different field on a different day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This lookup is keyed by HCD and TCD, like the queries above, which also
                    ' match TCD. Val turns a non-numeric result into 0, which is written as "0". A
                    ' multi-digit DIV is written in full.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Rs("tb1_HCD") & " and TCD=" & Rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' J0001 is padded with spaces up to 10 as measured by LenB. A value already 10
                    ' or longer passes through unchanged and is not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(Rs("tb1_J0001")) < 10, Rs("tb1_J0001") & New String(" ", 10 - LenB(Rs("tb1_J0001"))), Rs("tb1_J0001"))

                    ' Each numeric field is a sign character plus a 12-digit magnitude: "0" for
                    ' zero or more, "-" below zero. For example, -1234 gives "-" & "000000001234"
                    ' = "-000000001234", 13 characters. The custom format does not cut digits, so
                    ' a magnitude over 12 digits widens the field. Any fraction is rounded to a
                    ' whole number by the format.
                    JISYFDW(77, OUTCNT) = If(Rs("tb1_J0011") >= 0, "0" & (Math.Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000")))
                    JISYFDW(78, OUTCNT) = If(Rs("tb1_J0012") >= 0, "0" & (Math.Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000")))
                    JISYFDW(79, OUTCNT) = If(Rs("tb1_J0013") >= 0, "0" & (Math.Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000")))
                    JISYFDW(80, OUTCNT) = If(Rs("tb1_J0014") >= 0, "0" & (Math.Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000")))
                    JISYFDW(81, OUTCNT) = If(Rs("tb1_J0015") >= 0, "0" & (Math.Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000")))
                    ' J0017 is multiplied by 100000 before formatting, turning five decimal places
                    ' into whole digits: 0.12345 becomes 12345 and is written "0000000012345". The
                    ' sign test still uses the unscaled value.
                    JISYFDW(82, OUTCNT) = If(Rs("tb1_J0017") >= 0, "0" & (Math.Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000")))
                    JISYFDW(83, OUTCNT) = If(Rs("tb1_J0018") >= 0, "0" & (Math.Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000")))
                    JISYFDW(84, OUTCNT) = If(Rs("tb1_J0019") >= 0, "0" & (Math.Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000")))

                    ' Alias 1 block: J0001 goes to field 48, padded like field 47. The eight
                    ' numeric values go to fields 85 to 92 in the same order as fields 77 to 84.
                    ' Each later alias N uses field 47 + N and fields 85 + 8 × (N − 1) to 92 + 8 ×
                    ' (N − 1).
                    JISYFDW(48, OUTCNT) = If(LenB(部以外１_前年退職被保険者等制度加入) < 10, 部以外１_前年退職被保険者等制度加入 & New String(" ", 10 - LenB(部以外１_前年退職被保険者等制度加入)), 部以外１_前年退職被保険者等制度加入)
                    ' The buffer values are strings, so the >= 0 test compares their numeric
                    ' value. A pre-filled "0" takes the "0" branch and yields "0000000000000".
                    JISYFDW(85, OUTCNT) = If(部以外１_前々年前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外１_前々年前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外１_前々年前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(部以外１_前年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外１_前年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外１_前年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(部以外１_本年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外１_本年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外１_本年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(部以外１_前年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外１_前年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外１_前年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(部以外１_本年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外１_本年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外１_本年度後期高齢者支援金加入))).ToString("000000000000"))
                    ' Alias 1's J0017 value is scaled by 100000 like field 82; the multiplication
                    ' works on the numeric value of the text.
                    JISYFDW(90, OUTCNT) = If(部以外１_前年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外１_前年度介護納付金加入 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外１_前年度介護納付金加入 * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(部以外１_本年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外１_本年度介護納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外１_本年度介護納付金加入))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(部以外１_前年度日本年金機構交付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外１_前年度日本年金機構交付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外１_前年度日本年金機構交付金加入))).ToString("000000000000"))

                    ' Alias 2: field 49 and fields 93 to 100. For example, t2_J0019 sits in slot
                    ' 17 and is written to field 100.
                    JISYFDW(49, OUTCNT) = If(LenB(部以外２_前年退職被保険者等制度加入) < 10, 部以外２_前年退職被保険者等制度加入 & New String(" ", 10 - LenB(部以外２_前年退職被保険者等制度加入)), 部以外２_前年退職被保険者等制度加入)
                    JISYFDW(93, OUTCNT) = If(部以外２_前々年前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外２_前々年前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外２_前々年前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(部以外２_前年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外２_前年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外２_前年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(部以外２_本年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外２_本年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外２_本年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(部以外２_前年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外２_前年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外２_前年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(部以外２_本年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外２_本年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外２_本年度後期高齢者支援金加入))).ToString("000000000000"))
                    ' Alias 2's scaled J0017 value, field 98.
                    JISYFDW(98, OUTCNT) = If(部以外２_前年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外２_前年度介護納付金加入 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外２_前年度介護納付金加入 * 100000))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(部以外２_本年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外２_本年度介護納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外２_本年度介護納付金加入))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(部以外２_前年度日本年金機構交付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外２_前年度日本年金機構交付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外２_前年度日本年金機構交付金加入))).ToString("000000000000"))

                    ' Alias 3: field 50 and fields 101 to 108, with the scaled J0017 value in
                    ' field 106.
                    JISYFDW(50, OUTCNT) = If(LenB(部以外３_前年退職被保険者等制度加入) < 10, 部以外３_前年退職被保険者等制度加入 & New String(" ", 10 - LenB(部以外３_前年退職被保険者等制度加入)), 部以外３_前年退職被保険者等制度加入)
                    JISYFDW(101, OUTCNT) = If(部以外３_前々年前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外３_前々年前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外３_前々年前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(部以外３_前年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外３_前年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外３_前年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(部以外３_本年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外３_本年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外３_本年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(部以外３_前年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外３_前年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外３_前年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(部以外３_本年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外３_本年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外３_本年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(部以外３_前年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外３_前年度介護納付金加入 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外３_前年度介護納付金加入 * 100000))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(部以外３_本年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外３_本年度介護納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外３_本年度介護納付金加入))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(部以外３_前年度日本年金機構交付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外３_前年度日本年金機構交付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外３_前年度日本年金機構交付金加入))).ToString("000000000000"))

                    ' Alias 4: field 51 and fields 109 to 116. For example, t4_J0018 (slot 34)
                    ' ends up in field 115.
                    JISYFDW(51, OUTCNT) = If(LenB(部以外４_前年退職被保険者等制度加入) < 10, 部以外４_前年退職被保険者等制度加入 & New String(" ", 10 - LenB(部以外４_前年退職被保険者等制度加入)), 部以外４_前年退職被保険者等制度加入)
                    JISYFDW(109, OUTCNT) = If(部以外４_前々年前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外４_前々年前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外４_前々年前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(部以外４_前年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外４_前年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外４_前年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(部以外４_本年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外４_本年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外４_本年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(部以外４_前年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外４_前年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外４_前年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(部以外４_本年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外４_本年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外４_本年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(部以外４_前年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外４_前年度介護納付金加入 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外４_前年度介護納付金加入 * 100000))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(部以外４_本年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外４_本年度介護納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外４_本年度介護納付金加入))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(部以外４_前年度日本年金機構交付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外４_前年度日本年金機構交付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外４_前年度日本年金機構交付金加入))).ToString("000000000000"))

                    ' Alias 5: field 52 and fields 117 to 124, with the scaled J0017 value in
                    ' field 122.
                    JISYFDW(52, OUTCNT) = If(LenB(部以外５_前年退職被保険者等制度加入) < 10, 部以外５_前年退職被保険者等制度加入 & New String(" ", 10 - LenB(部以外５_前年退職被保険者等制度加入)), 部以外５_前年退職被保険者等制度加入)
                    JISYFDW(117, OUTCNT) = If(部以外５_前々年前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外５_前々年前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外５_前々年前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(部以外５_前年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外５_前年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外５_前年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(部以外５_本年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外５_本年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外５_本年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(部以外５_前年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外５_前年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外５_前年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(部以外５_本年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外５_本年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外５_本年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(部以外５_前年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外５_前年度介護納付金加入 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外５_前年度介護納付金加入 * 100000))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(部以外５_本年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外５_本年度介護納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外５_本年度介護納付金加入))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(部以外５_前年度日本年金機構交付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外５_前年度日本年金機構交付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外５_前年度日本年金機構交付金加入))).ToString("000000000000"))

                    ' Alias 6: field 53 and fields 125 to 132, the last field this method fills.
                    ' Fields 7 to 46, 54 to 76 and 133 to 200 are not assigned here.
                    JISYFDW(53, OUTCNT) = If(LenB(部以外６_前年退職被保険者等制度加入) < 10, 部以外６_前年退職被保険者等制度加入 & New String(" ", 10 - LenB(部以外６_前年退職被保険者等制度加入)), 部以外６_前年退職被保険者等制度加入)
                    JISYFDW(125, OUTCNT) = If(部以外６_前々年前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外６_前々年前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外６_前々年前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(部以外６_前年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外６_前年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外６_前年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(部以外６_本年度前期高齢者納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外６_本年度前期高齢者納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外６_本年度前期高齢者納付金加入))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(部以外６_前年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外６_前年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外６_前年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(部以外６_本年度後期高齢者支援金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外６_本年度後期高齢者支援金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外６_本年度後期高齢者支援金加入))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(部以外６_前年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外６_前年度介護納付金加入 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外６_前年度介護納付金加入 * 100000))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(部以外６_本年度介護納付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外６_本年度介護納付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外６_本年度介護納付金加入))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(部以外６_前年度日本年金機構交付金加入 >= 0, "0" & (Math.Abs(Decimal.Parse(部以外６_前年度日本年金機構交付金加入))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(部以外６_前年度日本年金機構交付金加入))).ToString("000000000000"))

                    '2018/04/02 No.1778 @E
                End While
            End If
            ' On normal completion GoTo leaves the Try block; Finally runs first, then control
            ' lands on ExitHandler.
            GoTo ExitHandler

        Catch ex As Exception
            ' Any failure in the loop is rethrown with the method name prepended and the original
            ' kept as InnerException, so the caller sees an exception rather than False. Rows
            ' appended before the failure stay in JISYFDW and OUTCNT.
            Throw New Exception("DJOY07015F07 " & ex.Message, ex)

        Finally
            ' ItemRs is disposed before Rs, and each only if it was created, since an early
            ' failure can leave either one Nothing.
            If ItemRs IsNot Nothing Then ItemRs.Dispose()

            ' The readers are disposed here.
            If Rs IsNot Nothing Then
                Rs.Dispose()
            End If

        End Try

' Reached only through the GoTo, after Finally has run.
ExitHandler:
        ' True means every control row was read and one output row was appended for each.
        DJOY07015F07 = True

    End Function

End Class

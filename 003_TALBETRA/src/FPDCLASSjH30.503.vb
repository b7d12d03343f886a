' Builds fixed-width output records from table JISY08KF721 and appends them to the shared
' two-dimensional array JISYFDW, one record per DIV 46 row that matches the year range,
' prefecture, optional insurer and KBN. Two readers do the work: drMX walks those DIV 46 rows, and
' for each one drMX1 runs a self-join that brings back the six matching rows with DIV 47 to 52
' side by side in a single result row. Those values go into the wStr array and then into named
' locals. The record is then written as a header, seven left-aligned J0001 texts and seven groups
' of eight signed 13-character amounts. The method continues from whatever JISYFDW and OUTCNT
' already hold, so records from earlier calls stay in front of the new ones.
Imports System.Data.Odbc
Imports System.Globalization


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as text with NENDO in a BETWEEN, so both bounds are inclusive
    ''' and must be in the same text form as the stored NENDO values. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass through ToSqlIntegerLiteral before they are compared with TCD and HCD, and
    ''' gKBN must match KBN exactly.
    ''' </summary>
    Public Function DJOY070211F10(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                  ByVal gKBN As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the DIV 46 rows. It stays open for the whole loop, because each record reads
        ' NENDO, TCD, HCD, KBN and the tb1 amounts directly from its current row.
        Dim drMX As OdbcDataReader = Nothing
        ' Reader for the per-row self-join, replaced once for each outer row. It is declared
        ' outside the loop so the Finally block can close whichever reader is open when the loop
        ' ends or fails.
        Dim drMX1 As OdbcDataReader = Nothing

        Dim strSql As String = ""

        ' Text of the per-row self-join. It is reset to an empty string on each pass so that no
        ' text from the previous row carries over.
        Dim strMainSql As String = ""

        '''データ抽出
        strSql = "Select "
        ' Later code reads the outer row only through these tb1_ aliases. Renaming one here means
        ' changing every drMX lookup that uses it.
        strSql &= " tb1.NENDO As tb1_NENDO"
        strSql &= ", tb1.TCD As tb1_TCD"
        strSql &= ", tb1.HCD As tb1_HCD"
        '総括情報
        strSql &= ", tb1.J0001 As tb1_J0001"
        ' The tb1 amounts J0011 to J0019 go to fields 77 to 84 of the record; J0016 is not
        ' selected. The text J0001 goes to field 47.
        strSql &= ", tb1.J0011 As tb1_J0011"
        strSql &= ", tb1.J0012 As tb1_J0012"
        strSql &= ", tb1.J0013 As tb1_J0013"
        strSql &= ", tb1.J0014 As tb1_J0014"
        strSql &= ", tb1.J0015 As tb1_J0015"
        strSql &= ", tb1.J0017 As tb1_J0017"
        strSql &= ", tb1.J0018 As tb1_J0018"
        strSql &= ", tb1.J0019 As tb1_J0019"

        strSql &= ", tb1.NENDO  As tb1_NENDO "
        strSql &= ", tb1.TCD  As tb1_TCD "
        strSql &= ", tb1.HCD  As tb1_HCD "
        ' KBN is selected only in this block, and tb1_KBN keys the per-row query below.
        strSql &= ", tb1.KBN  As tb1_KBN "

        ' Only this query reads the DIV 46 rows. The rows with DIV 47 to 52 are fetched separately
        ' for each result row further down.
        strSql &= " from JISY08KF721 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture except HCD 901 to 914;
        ' otherwise only that insurer is selected. In VB, Nothing compares equal to "", so Nothing
        ' also takes the whole-prefecture path. Both branches share the same remaining filter: the
        ' NENDO range inclusive, DIV 46, the insurer present in 保険者マスタ, J_FPD = 1 in 報告マスタ, and
        ' the given KBN. Text values are quoted with single quotes doubled.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '広域連合

            strSql &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                    & "  and   tb1.DIV=46" _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                    & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                    & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else
            '後期

            strSql &= " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                    & "   and   tb1.HCD=" & ToSqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                     & "   and   tb1.DIV=46" _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                    & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                    & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ' The Catch rethrows, so this method never returns False; it returns True or throws. True
        ' also covers a range with no matching rows, where nothing is appended.
        DJOY070211F10 = False

        ' Everything from the first query to the last field assignment is inside this block, so
        ' any database, conversion or format error ends in the Catch.
        Try
            ' The query text is sent exactly as built above, with the values already placed in it
            ' and no parameters.
            drMX = dbj.ExecuteSql2(strSql)

            '読込データが有る時の処理
            If drMX.HasRows = True Then

                '1行目読込
                While drMX.Read

                    ' CDate reads NENDO using the current culture. A value it cannot read as a
                    ' date throws and ends the whole run, leaving the records already appended in
                    ' place.
                    Dim wNENDO As Date = CDate(drMX("tb1_NENDO"))

                    '全データを抽出
                    strMainSql = ""

                    ' t1 to t6 use the same nine-column order. The t1_ to t6_ aliases are the
                    ' names that the IsDBNull checks and CStr reads below look up.
                    strMainSql &= "SELECT" _
                    & " t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" _
                    & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" _
                    & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" _
                    & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" _
                    & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" _
                    & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' The six aliases of one table produce a result row that holds six JISY08KF721
                    ' rows side by side. This is an inner join: if any one of the six DIV rows is
                    ' missing for this NENDO, TCD, HCD and KBN, no row comes back and every wStr
                    ' entry keeps its start value.
                    strMainSql &= " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"

                    ' The first part ties t2 to t6 to t1 on all four key columns, and the second
                    ' part pins t1 to the current outer row. In the format pattern, "/" is
                    ' replaced by the current culture's date separator, so the literal matches
                    ' stored NENDO text only when the two forms agree. TCD and HCD are inserted
                    ' unquoted, exactly as read.
                    strMainSql &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " _
                     & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & drMX("tb1_TCD") & " AND t1.HCD=" & drMX("tb1_HCD") & " AND t1.KBN   = '" & Replace(CStr(drMX("tb1_KBN")), "'", "''") & "'"

                    ' The database evaluates these sums: 01+46 is 47, so t1 to t6 are the rows
                    ' with DIV 47 to 52. Each table number is added to the outer row's DIV 46.
                    strMainSql &= " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"

                    ' Closes the previous outer row's reader before the next one is opened, so at
                    ' most one inner reader is open at a time.
                    If drMX1 IsNot Nothing Then drMX1.Dispose()
                    drMX1 = dbj.ExecuteSql2(strMainSql)

                    ' Indexes 0 to 53 hold the six joined tables, nine columns each, in the order
                    ' J0001, J0011, J0012, J0013, J0014, J0015, J0017, J0018, J0019. The rule is
                    ' index = 9 × (table − 1) + column position; for t3.J0014 that is 9 × 2 + 4 =
                    ' 22. Index 54 is never filled, and a NULL column leaves its entry at its start
                    ' value.
                    Dim wStr(54) As String
                    ' wStr is declared inside the loop, so each outer row starts with a fresh
                    ' array. The list skips each table's positions 0 and 6, which hold J0001 and
                    ' J0017 (for t2 that is 9 and 15). Those entries stay Nothing when no value is
                    ' read, while every other amount defaults to "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        wStr(k) = "0"
                    Next

                    ' Only the first row of the join is used; if several rows match the keys, the
                    ' others are ignored. When there is no row, the record is built from the start
                    ' values set above.
                    If drMX1.HasRows = True AndAlso drMX1.Read() Then

                        '単項目
                        'J0001 、J0011、J0012、J0013、J0014、J0015、J0017、J0018、J0019

                        If IsDBNull(drMX1("t1_J0001")) = False Then
                            ' t1 fills indexes 0 to 8, in the column order of the SELECT.
                            wStr(0) = CStr(drMX1("t1_J0001"))
                        End If
                        If IsDBNull(drMX1("t1_J0011")) = False Then
                            wStr(1) = CStr(drMX1("t1_J0011"))
                        End If
                        If IsDBNull(drMX1("t1_J0012")) = False Then
                            wStr(2) = CStr(drMX1("t1_J0012"))
                        End If
                        If IsDBNull(drMX1("t1_J0013")) = False Then
                            wStr(3) = CStr(drMX1("t1_J0013"))
                        End If
                        If IsDBNull(drMX1("t1_J0014")) = False Then
                            wStr(4) = CStr(drMX1("t1_J0014"))
                        End If
                        If IsDBNull(drMX1("t1_J0015")) = False Then
                            wStr(5) = CStr(drMX1("t1_J0015"))
                        End If
                        If IsDBNull(drMX1("t1_J0017")) = False Then
                            wStr(6) = CStr(drMX1("t1_J0017"))
                        End If
                        If IsDBNull(drMX1("t1_J0018")) = False Then
                            wStr(7) = CStr(drMX1("t1_J0018"))
                        End If
                        If IsDBNull(drMX1("t1_J0019")) = False Then
                            wStr(8) = CStr(drMX1("t1_J0019"))
                        End If

                        '********

                        'J0001 、J0011、J0012、J0013、J0014、J0015、J0017、J0018、J0019

                        If IsDBNull(drMX1("t2_J0001")) = False Then
                            ' t2 starts at index 9, nine places after t1.
                            wStr(9) = CStr(drMX1("t2_J0001"))
                        End If
                        If IsDBNull(drMX1("t2_J0011")) = False Then
                            wStr(10) = CStr(drMX1("t2_J0011"))
                        End If
                        If IsDBNull(drMX1("t2_J0012")) = False Then
                            wStr(11) = CStr(drMX1("t2_J0012"))
                        End If
                        If IsDBNull(drMX1("t2_J0013")) = False Then
                            wStr(12) = CStr(drMX1("t2_J0013"))
                        End If
                        If IsDBNull(drMX1("t2_J0014")) = False Then
                            wStr(13) = CStr(drMX1("t2_J0014"))
                        End If
                        If IsDBNull(drMX1("t2_J0015")) = False Then
                            wStr(14) = CStr(drMX1("t2_J0015"))
                        End If
                        If IsDBNull(drMX1("t2_J0017")) = False Then
                            wStr(15) = CStr(drMX1("t2_J0017"))
                        End If
                        If IsDBNull(drMX1("t2_J0018")) = False Then
                            wStr(16) = CStr(drMX1("t2_J0018"))
                        End If
                        If IsDBNull(drMX1("t2_J0019")) = False Then
                            wStr(17) = CStr(drMX1("t2_J0019"))
                        End If

                        '********
                        'J0001 、J0011、J0012、J0013、J0014、J0015、J0017、J0018、J0019

                        If IsDBNull(drMX1("t3_J0001")) = False Then
                            ' t3 fills indexes 18 to 26.
                            wStr(18) = CStr(drMX1("t3_J0001"))
                        End If
                        If IsDBNull(drMX1("t3_J0011")) = False Then
                            wStr(19) = CStr(drMX1("t3_J0011"))
                        End If
                        If IsDBNull(drMX1("t3_J0012")) = False Then
                            wStr(20) = CStr(drMX1("t3_J0012"))
                        End If
                        If IsDBNull(drMX1("t3_J0013")) = False Then
                            wStr(21) = CStr(drMX1("t3_J0013"))
                        End If
                        If IsDBNull(drMX1("t3_J0014")) = False Then
                            wStr(22) = CStr(drMX1("t3_J0014"))
                        End If
                        If IsDBNull(drMX1("t3_J0015")) = False Then
                            wStr(23) = CStr(drMX1("t3_J0015"))
                        End If
                        If IsDBNull(drMX1("t3_J0017")) = False Then
                            wStr(24) = CStr(drMX1("t3_J0017"))
                        End If
                        If IsDBNull(drMX1("t3_J0018")) = False Then
                            wStr(25) = CStr(drMX1("t3_J0018"))
                        End If
                        If IsDBNull(drMX1("t3_J0019")) = False Then
                            wStr(26) = CStr(drMX1("t3_J0019"))
                        End If

                        '********
                        'J0001 、J0011、J0012、J0013、J0014、J0015、J0017、J0018、J0019

                        If IsDBNull(drMX1("t4_J0001")) = False Then
                            ' t4 fills indexes 27 to 35.
                            wStr(27) = CStr(drMX1("t4_J0001"))
                        End If
                        If IsDBNull(drMX1("t4_J0011")) = False Then
                            wStr(28) = CStr(drMX1("t4_J0011"))
                        End If
                        If IsDBNull(drMX1("t4_J0012")) = False Then
                            wStr(29) = CStr(drMX1("t4_J0012"))
                        End If
                        If IsDBNull(drMX1("t4_J0013")) = False Then
                            wStr(30) = CStr(drMX1("t4_J0013"))
                        End If
                        If IsDBNull(drMX1("t4_J0014")) = False Then
                            wStr(31) = CStr(drMX1("t4_J0014"))
                        End If
                        If IsDBNull(drMX1("t4_J0015")) = False Then
                            wStr(32) = CStr(drMX1("t4_J0015"))
                        End If
                        If IsDBNull(drMX1("t4_J0017")) = False Then
                            wStr(33) = CStr(drMX1("t4_J0017"))
                        End If
                        If IsDBNull(drMX1("t4_J0018")) = False Then
                            wStr(34) = CStr(drMX1("t4_J0018"))
                        End If
                        If IsDBNull(drMX1("t4_J0019")) = False Then
                            wStr(35) = CStr(drMX1("t4_J0019"))
                        End If

                        '********
                        'J0001 、J0011、J0012、J0013、J0014、J0015、J0017、J0018、J0019

                        If IsDBNull(drMX1("t5_J0001")) = False Then
                            ' t5 fills indexes 36 to 44.
                            wStr(36) = CStr(drMX1("t5_J0001"))
                        End If
                        If IsDBNull(drMX1("t5_J0011")) = False Then
                            wStr(37) = CStr(drMX1("t5_J0011"))
                        End If
                        If IsDBNull(drMX1("t5_J0012")) = False Then
                            wStr(38) = CStr(drMX1("t5_J0012"))
                        End If
                        If IsDBNull(drMX1("t5_J0013")) = False Then
                            wStr(39) = CStr(drMX1("t5_J0013"))
                        End If
                        If IsDBNull(drMX1("t5_J0014")) = False Then
                            wStr(40) = CStr(drMX1("t5_J0014"))
                        End If
                        If IsDBNull(drMX1("t5_J0015")) = False Then
                            wStr(41) = CStr(drMX1("t5_J0015"))
                        End If
                        If IsDBNull(drMX1("t5_J0017")) = False Then
                            wStr(42) = CStr(drMX1("t5_J0017"))
                        End If
                        If IsDBNull(drMX1("t5_J0018")) = False Then
                            wStr(43) = CStr(drMX1("t5_J0018"))
                        End If
                        If IsDBNull(drMX1("t5_J0019")) = False Then
                            wStr(44) = CStr(drMX1("t5_J0019"))
                        End If

                        '********
                        'J0001 、J0011、J0012、J0013、J0014、J0015、J0017、J0018、J0019

                        If IsDBNull(drMX1("t6_J0001")) = False Then
                            ' t6 fills indexes 45 to 53. These are the last slots written.
                            wStr(45) = CStr(drMX1("t6_J0001"))
                        End If
                        If IsDBNull(drMX1("t6_J0011")) = False Then
                            wStr(46) = CStr(drMX1("t6_J0011"))
                        End If
                        If IsDBNull(drMX1("t6_J0012")) = False Then
                            wStr(47) = CStr(drMX1("t6_J0012"))
                        End If
                        If IsDBNull(drMX1("t6_J0013")) = False Then
                            wStr(48) = CStr(drMX1("t6_J0013"))
                        End If
                        If IsDBNull(drMX1("t6_J0014")) = False Then
                            wStr(49) = CStr(drMX1("t6_J0014"))
                        End If
                        If IsDBNull(drMX1("t6_J0015")) = False Then
                            wStr(50) = CStr(drMX1("t6_J0015"))
                        End If
                        If IsDBNull(drMX1("t6_J0017")) = False Then
                            wStr(51) = CStr(drMX1("t6_J0017"))
                        End If
                        If IsDBNull(drMX1("t6_J0018")) = False Then
                            wStr(52) = CStr(drMX1("t6_J0018"))
                        End If
                        If IsDBNull(drMX1("t6_J0019")) = False Then
                            wStr(53) = CStr(drMX1("t6_J0019"))
                        End If

                    End If

                    '単項目
                    Dim w総括表情報1_J0001 As String = wStr(0)
                    ' Each name suffix stands for one joined table. The plain name is t1 and 被保険者数
                    ' is t2; 療養の給付及び入院時食事療養費等, the two 負担軽減 names and 特別療養費 follow at offsets 18,
                    ' 27, 45 and 36, covering t3 to t6.
                    Dim w総括表情報1_J0001被保険者数 As String = wStr(9)
                    Dim w総括表情報1_J0001療養の給付及び入院時食事療養費等 As String = wStr(18)
                    Dim w総括表情報1_J0001入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(27)
                    Dim w総括表情報1_J0001入院時食事療養費自己負担額の特別療養費 As String = wStr(36)
                    Dim w総括表情報1_J0001入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(45)

                    ' The six locals for each column step through wStr in strides of 9. For J0011
                    ' that gives 1, 10, 19, 28, 37 and 46.
                    Dim w総括表情報1_J0011 As String = wStr(1)
                    Dim w総括表情報1_J0011被保険者数 As String = wStr(10)
                    Dim w総括表情報1_J0011療養の給付及び入院時食事療養費等 As String = wStr(19)
                    Dim w総括表情報1_J0011入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(28)
                    Dim w総括表情報1_J0011入院時食事療養費自己負担額の特別療養費 As String = wStr(37)
                    Dim w総括表情報1_J0011入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(46)


                    ' The J0012 locals come from indexes 2, 11, 20, 29, 38 and 47.
                    Dim w総括表情報1_J0012 As String = wStr(2)
                    Dim w総括表情報1_J0012被保険者数 As String = wStr(11)
                    Dim w総括表情報1_J0012療養の給付及び入院時食事療養費等 As String = wStr(20)
                    Dim w総括表情報1_J0012入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(29)
                    Dim w総括表情報1_J0012入院時食事療養費自己負担額の特別療養費 As String = wStr(38)
                    Dim w総括表情報1_J0012入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(47)

                    ' The J0013 locals come from indexes 3, 12, 21, 30, 39 and 48.
                    Dim w総括表情報1_J0013 As String = wStr(3)
                    Dim w総括表情報1_J0013被保険者数 As String = wStr(12)
                    Dim w総括表情報1_J0013療養の給付及び入院時食事療養費等 As String = wStr(21)
                    Dim w総括表情報1_J0013入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(30)
                    Dim w総括表情報1_J0013入院時食事療養費自己負担額の特別療養費 As String = wStr(39)
                    Dim w総括表情報1_J0013入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(48)

                    ' The J0014 locals come from indexes 4, 13, 22, 31, 40 and 49.
                    Dim w総括表情報1_J0014 As String = wStr(4)
                    Dim w総括表情報1_J0014被保険者数 As String = wStr(13)
                    Dim w総括表情報1_J0014療養の給付及び入院時食事療養費等 As String = wStr(22)
                    Dim w総括表情報1_J0014入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(31)
                    Dim w総括表情報1_J0014入院時食事療養費自己負担額の特別療養費 As String = wStr(40)
                    Dim w総括表情報1_J0014入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(49)

                    ' The J0015 locals come from indexes 5, 14, 23, 32, 41 and 50.
                    Dim w総括表情報1_J0015 As String = wStr(5)
                    Dim w総括表情報1_J0015被保険者数 As String = wStr(14)
                    Dim w総括表情報1_J0015療養の給付及び入院時食事療養費等 As String = wStr(23)
                    Dim w総括表情報1_J0015入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(32)
                    Dim w総括表情報1_J0015入院時食事療養費自己負担額の特別療養費 As String = wStr(41)
                    Dim w総括表情報1_J0015入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(50)

                    ' The J0017 locals come from indexes 6, 15, 24, 33, 42 and 51. None of these
                    ' is set to "0" beforehand, so each holds Nothing when the joined row is
                    ' absent or the column is NULL.
                    Dim w総括表情報1_J0017 As String = wStr(6)
                    Dim w総括表情報1_J0017被保険者数 As String = wStr(15)
                    Dim w総括表情報1_J0017療養の給付及び入院時食事療養費等 As String = wStr(24)
                    Dim w総括表情報1_J0017入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(33)
                    Dim w総括表情報1_J0017入院時食事療養費自己負担額の特別療養費 As String = wStr(42)
                    Dim w総括表情報1_J0017入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(51)

                    ' The J0018 locals come from indexes 7, 16, 25, 34, 43 and 52.
                    Dim w総括表情報1_J0018 As String = wStr(7)
                    Dim w総括表情報1_J0018被保険者数 As String = wStr(16)
                    Dim w総括表情報1_J0018療養の給付及び入院時食事療養費等 As String = wStr(25)
                    Dim w総括表情報1_J0018入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(34)
                    Dim w総括表情報1_J0018入院時食事療養費自己負担額の特別療養費 As String = wStr(43)
                    Dim w総括表情報1_J0018入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(52)

                    Dim w総括表情報1_J0019 As String = wStr(8)
                    Dim w総括表情報1_J0019被保険者数 As String = wStr(17)
                    Dim w総括表情報1_J0019療養の給付及び入院時食事療養費等 As String = wStr(26)
                    Dim w総括表情報1_J0019入院時食事療養費1食標準負担額減額認定証等による負担軽減 As String = wStr(35)
                    Dim w総括表情報1_J0019入院時食事療養費自己負担額の特別療養費 As String = wStr(44)
                    ' After this last local, the record header is written to fields 0 to 6: the
                    ' two-digit year of NENDO, TCD padded to two digits with Val (7 becomes "07"),
                    ' HCD padded to three (5 becomes "005"), the constant "10", today's date as
                    ' yyMMdd, the Refer2 lookup of DIV in 保険者マスタ turned into one digit with Val,
                    ' and 84 spaces.
                    Dim w総括表情報1_J0019入院時生活医療費1食標準負担額減額認定証等による負担軽減 As String = wStr(53)


                    '出力データ編集&出力
                    OUTCNT += 1
                    ' OUTCNT is raised before the array grows, so each record fills the new last
                    ' column OUTCNT. ReDim Preserve may only change the last bound, so the field
                    ' bound must stay 200 here and wherever else JISYFDW is resized, or an error
                    ' is raised. JISYFDW and OUTCNT are shared members; this method only appends
                    ' to them and never clears them.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' 　年度（２）
                    JISYFDW(0, OUTCNT) = Date.Parse(drMX("tb1_NENDO")).ToString("yy")

                    ' 　都道府県（２）
                    JISYFDW(1, OUTCNT) = Val(drMX("tb1_TCD")).ToString("00")

                    ' 　 保険者番号（３）
                    JISYFDW(2, OUTCNT) = Val(drMX("tb1_HCD")).ToString("000")

                    '            提供情報識別（昭和）（２）
                    JISYFDW(3, OUTCNT) = "10"

                    '            情報作成年月日（３）
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '            保険者区分（１）
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV",
                        "HCD=" & drMX("tb1_HCD") & " and TCD=" & drMX("tb1_TCD"))).ToString("0"))

                    '            「空白」（８４）
                    JISYFDW(6, OUTCNT) = Space(84)


                    '　要素-0001-000000001　療養の給付等に係る保険点数（４２）

                    '総括表（１行目）
                    JISYFDW(47, OUTCNT) = If(LenB(drMX("tb1_J0001")) < 10, drMX("tb1_J0001") & Space(10 - LenB(drMX("tb1_J0001"))), drMX("tb1_J0001")) ' J0001
                    ' Each amount becomes a sign character, "0" when not negative and "-"
                    ' otherwise, followed by the absolute value zero-filled to 12 digits. So 56
                    ' gives "0000000000056" and -1234 gives "-000000001234". The custom format
                    ' rounds any fraction to a whole number. A magnitude of 10^12 or more yields
                    ' more than 12 digits, so the field keeps its 13-character width only below
                    ' that. A DBNull column raises an exception here rather than writing zero.
                    JISYFDW(77, OUTCNT) = If(drMX("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(drMX("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drMX("tb1_J0011"))).ToString("000000000000")) ' J0011
                    ' The tb1 row writes its amounts to fields 77 to 84 and its J0001 to field 47.
                    ' These values come straight from drMX, so the "0" defaults in wStr do not
                    ' apply to them.
                    JISYFDW(78, OUTCNT) = If(drMX("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(drMX("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drMX("tb1_J0012"))).ToString("000000000000")) ' J0012
                    ' The >= 0 test compares the column value with an integer through late
                    ' binding, while Decimal.Parse reads the value as text in the current culture.
                    ' Both must accept the value. Zero takes the "0" branch and is written as
                    ' "0000000000000".
                    JISYFDW(79, OUTCNT) = If(drMX("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(drMX("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drMX("tb1_J0013"))).ToString("000000000000")) ' J0013
                    JISYFDW(80, OUTCNT) = If(drMX("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(drMX("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drMX("tb1_J0014"))).ToString("000000000000")) ' J0014
                    JISYFDW(81, OUTCNT) = If(drMX("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(drMX("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drMX("tb1_J0015"))).ToString("000000000000")) ' J0015
                    ' Only J0017 is multiplied by 100000 before formatting, so it is written with
                    ' five implied decimal places. For example, 1.5 becomes 150000, written
                    ' "0000000150000". Every line below scales J0017 the same way, so its integer
                    ' part must stay under 10^7 to fit in 12 digits.
                    JISYFDW(82, OUTCNT) = If(drMX("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(drMX("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drMX("tb1_J0017") * 100000)).ToString("000000000000")) ' J0017
                    ' J0018 and J0019 are written unscaled, in the same way as J0011 to J0015.
                    JISYFDW(83, OUTCNT) = If(drMX("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(drMX("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drMX("tb1_J0018"))).ToString("000000000000")) ' J0018
                    ' Field 84 ends the tb1 group. Each later group starts eight fields further
                    ' on.
                    JISYFDW(84, OUTCNT) = If(drMX("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(drMX("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drMX("tb1_J0019"))).ToString("000000000000")) ' J0019

                    '(２行目）
                    JISYFDW(48, OUTCNT) = If(LenB(w総括表情報1_J0001) < 10, w総括表情報1_J0001 & Space(10 - LenB(w総括表情報1_J0001)), w総括表情報1_J0001) ' J0001
                    ' t1 (DIV 47) writes its J0001 to field 48 and its amounts to fields 85 to 92,
                    ' taken from wStr instead of drMX. When the joined row is missing, the
                    ' defaulted locals write "0000000000000" into these fields.
                    JISYFDW(85, OUTCNT) = If(w総括表情報1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0011)).ToString("000000000000")) ' J0011
                    ' The J0001 fields, such as field 48 above, are padded on the right with
                    ' spaces until LenB reaches 10. If LenB reports 4, six spaces are added. A
                    ' value with a LenB of 10 or more is kept whole and not cut.
                    JISYFDW(86, OUTCNT) = If(w総括表情報1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0012)).ToString("000000000000")) ' J0012
                    JISYFDW(87, OUTCNT) = If(w総括表情報1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0013)).ToString("000000000000")) ' J0013
                    JISYFDW(88, OUTCNT) = If(w総括表情報1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0014)).ToString("000000000000")) ' J0014
                    JISYFDW(89, OUTCNT) = If(w総括表情報1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0015)).ToString("000000000000")) ' J0015
                    ' t1's J0017 gets the same scaling by 100000 as tb1's. Its local has no "0"
                    ' default, so it holds Nothing when no joined row was read.
                    JISYFDW(90, OUTCNT) = If(w総括表情報1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0017 * 100000)).ToString("000000000000")) ' J0017
                    JISYFDW(91, OUTCNT) = If(w総括表情報1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0018)).ToString("000000000000")) ' J0018
                    JISYFDW(92, OUTCNT) = If(w総括表情報1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0019)).ToString("000000000000")) ' J0019

                    '(３行目）　
                    JISYFDW(49, OUTCNT) = If(LenB(w総括表情報1_J0001被保険者数) < 10, w総括表情報1_J0001被保険者数 & Space(10 - LenB(w総括表情報1_J0001被保険者数)), w総括表情報1_J0001被保険者数)  'J0001:被保険者数
                    ' t2 (DIV 48) is group 2. Its J0001 field is 47 + 2 = 49, and its amounts run
                    ' from 77 + 8 × 2 = 93 to 100.
                    JISYFDW(93, OUTCNT) = If(w総括表情報1_J0011被保険者数 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0011被保険者数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0011被保険者数)).ToString("000000000000"))  'J0011:被保険者数
                    JISYFDW(94, OUTCNT) = If(w総括表情報1_J0012被保険者数 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0012被保険者数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0012被保険者数)).ToString("000000000000"))  'J0012:被保険者数
                    JISYFDW(95, OUTCNT) = If(w総括表情報1_J0013被保険者数 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0013被保険者数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0013被保険者数)).ToString("000000000000"))  'J0013:被保険者数
                    JISYFDW(96, OUTCNT) = If(w総括表情報1_J0014被保険者数 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0014被保険者数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0014被保険者数)).ToString("000000000000"))  'J0014:被保険者数
                    JISYFDW(97, OUTCNT) = If(w総括表情報1_J0015被保険者数 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0015被保険者数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0015被保険者数)).ToString("000000000000"))  'J0015:被保険者数
                    ' Field 98 scales t2's J0017 by 100000 as well. A stored 0.25 becomes 25000
                    ' and is written "0000000025000".
                    JISYFDW(98, OUTCNT) = If(w総括表情報1_J0017被保険者数 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0017被保険者数 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0017被保険者数 * 100000)).ToString("000000000000"))  'J0017:被保険者数
                    JISYFDW(99, OUTCNT) = If(w総括表情報1_J0018被保険者数 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0018被保険者数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0018被保険者数)).ToString("000000000000"))  'J0018:被保険者数
                    JISYFDW(100, OUTCNT) = If(w総括表情報1_J0019被保険者数 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0019被保険者数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0019被保険者数)).ToString("000000000000")) 'J0019:被保険者数

                    '(４行目）
                    JISYFDW(50, OUTCNT) = If(LenB(w総括表情報1_J0001療養の給付及び入院時食事療養費等) < 10, w総括表情報1_J0001療養の給付及び入院時食事療養費等 & Space(10 - LenB(w総括表情報1_J0001療養の給付及び入院時食事療養費等)), w総括表情報1_J0001療養の給付及び入院時食事療養費等)  'J0001:療養の給付及び入院時食事療養費等
                    ' t3 (DIV 49) is group 3. Its J0001 field is 47 + 3 = 50, and its amounts run
                    ' from 77 + 8 × 3 = 101 to 108.
                    JISYFDW(101, OUTCNT) = If(w総括表情報1_J0011療養の給付及び入院時食事療養費等 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0011療養の給付及び入院時食事療養費等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0011療養の給付及び入院時食事療養費等)).ToString("000000000000"))  'J0011:療養の給付及び入院時食事療養費等
                    JISYFDW(102, OUTCNT) = If(w総括表情報1_J0012療養の給付及び入院時食事療養費等 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0012療養の給付及び入院時食事療養費等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0012療養の給付及び入院時食事療養費等)).ToString("000000000000"))  'J0012:療養の給付及び入院時食事療養費等
                    JISYFDW(103, OUTCNT) = If(w総括表情報1_J0013療養の給付及び入院時食事療養費等 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0013療養の給付及び入院時食事療養費等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0013療養の給付及び入院時食事療養費等)).ToString("000000000000"))  'J0013:療養の給付及び入院時食事療養費等
                    JISYFDW(104, OUTCNT) = If(w総括表情報1_J0014療養の給付及び入院時食事療養費等 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0014療養の給付及び入院時食事療養費等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0014療養の給付及び入院時食事療養費等)).ToString("000000000000"))  'J0014:療養の給付及び入院時食事療養費等
                    JISYFDW(105, OUTCNT) = If(w総括表情報1_J0015療養の給付及び入院時食事療養費等 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0015療養の給付及び入院時食事療養費等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0015療養の給付及び入院時食事療養費等)).ToString("000000000000"))  'J0015:療養の給付及び入院時食事療養費等
                    ' Field 106 is the scaled t3 J0017. Like every J0017 field, its integer part
                    ' must stay under 10^7 to keep 12 digits.
                    JISYFDW(106, OUTCNT) = If(w総括表情報1_J0017療養の給付及び入院時食事療養費等 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0017療養の給付及び入院時食事療養費等 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0017療養の給付及び入院時食事療養費等 * 100000)).ToString("000000000000"))  'J0017:療養の給付及び入院時食事療養費等
                    JISYFDW(107, OUTCNT) = If(w総括表情報1_J0018療養の給付及び入院時食事療養費等 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0018療養の給付及び入院時食事療養費等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0018療養の給付及び入院時食事療養費等)).ToString("000000000000"))  'J0018:療養の給付及び入院時食事療養費等
                    JISYFDW(108, OUTCNT) = If(w総括表情報1_J0019療養の給付及び入院時食事療養費等 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0019療養の給付及び入院時食事療養費等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0019療養の給付及び入院時食事療養費等)).ToString("000000000000")) 'J0019:療養の給付及び入院時食事療養費等

                    '(５行目）
                    JISYFDW(51, OUTCNT) = If(LenB(w総括表情報1_J0001入院時食事療養費1食標準負担額減額認定証等による負担軽減) < 10, w総括表情報1_J0001入院時食事療養費1食標準負担額減額認定証等による負担軽減 & Space(10 - LenB(w総括表情報1_J0001入院時食事療養費1食標準負担額減額認定証等による負担軽減)), w総括表情報1_J0001入院時食事療養費1食標準負担額減額認定証等による負担軽減) 'J0001:入院時食事療養費1食標準負担額減額認定証等による負担軽減
                    ' t4 (DIV 50) is group 4. Its J0001 goes to field 51 and its amounts to fields
                    ' 109 to 116.
                    JISYFDW(109, OUTCNT) = If(w総括表情報1_J0011入院時食事療養費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0011入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0011入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0011:入院時食事療養費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(110, OUTCNT) = If(w総括表情報1_J0012入院時食事療養費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0012入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0012入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0012:入院時食事療養費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(111, OUTCNT) = If(w総括表情報1_J0013入院時食事療養費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0013入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0013入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0013:入院時食事療養費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(112, OUTCNT) = If(w総括表情報1_J0014入院時食事療養費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0014入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0014入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0014:入院時食事療養費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(113, OUTCNT) = If(w総括表情報1_J0015入院時食事療養費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0015入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0015入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0015:入院時食事療養費1食標準負担額減額認定証等による負担軽減
                    ' A negative scaled J0017 keeps its sign. For example, -0.5 becomes -50000 and
                    ' is written "-000000050000".
                    JISYFDW(114, OUTCNT) = If(w総括表情報1_J0017入院時食事療養費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0017入院時食事療養費1食標準負担額減額認定証等による負担軽減 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0017入院時食事療養費1食標準負担額減額認定証等による負担軽減 * 100000)).ToString("000000000000")) 'J0017:入院時食事療養費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(115, OUTCNT) = If(w総括表情報1_J0018入院時食事療養費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0018入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0018入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0018:入院時食事療養費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(116, OUTCNT) = If(w総括表情報1_J0019入院時食事療養費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0019入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0019入院時食事療養費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0019:入院時食事療養費1食標準負担額減額認定証等による負担軽減

                    '(６行目）
                    JISYFDW(52, OUTCNT) = If(LenB(w総括表情報1_J0001入院時食事療養費自己負担額の特別療養費) < 10, w総括表情報1_J0001入院時食事療養費自己負担額の特別療養費 & Space(10 - LenB(w総括表情報1_J0001入院時食事療養費自己負担額の特別療養費)), w総括表情報1_J0001入院時食事療養費自己負担額の特別療養費) 'J0001:入院時食事療養費自己負担額の特別療養費
                    ' t5 (DIV 51) is group 5. Its J0001 goes to field 52 and its amounts to fields
                    ' 117 to 124.
                    JISYFDW(117, OUTCNT) = If(w総括表情報1_J0011入院時食事療養費自己負担額の特別療養費 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0011入院時食事療養費自己負担額の特別療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0011入院時食事療養費自己負担額の特別療養費)).ToString("000000000000")) 'J0011:入院時食事療養費自己負担額の特別療養費
                    JISYFDW(118, OUTCNT) = If(w総括表情報1_J0012入院時食事療養費自己負担額の特別療養費 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0012入院時食事療養費自己負担額の特別療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0012入院時食事療養費自己負担額の特別療養費)).ToString("000000000000")) 'J0012:入院時食事療養費自己負担額の特別療養費
                    JISYFDW(119, OUTCNT) = If(w総括表情報1_J0013入院時食事療養費自己負担額の特別療養費 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0013入院時食事療養費自己負担額の特別療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0013入院時食事療養費自己負担額の特別療養費)).ToString("000000000000")) 'J0013:入院時食事療養費自己負担額の特別療養費
                    JISYFDW(120, OUTCNT) = If(w総括表情報1_J0014入院時食事療養費自己負担額の特別療養費 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0014入院時食事療養費自己負担額の特別療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0014入院時食事療養費自己負担額の特別療養費)).ToString("000000000000")) 'J0014:入院時食事療養費自己負担額の特別療養費
                    JISYFDW(121, OUTCNT) = If(w総括表情報1_J0015入院時食事療養費自己負担額の特別療養費 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0015入院時食事療養費自己負担額の特別療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0015入院時食事療養費自己負担額の特別療養費)).ToString("000000000000")) 'J0015:入院時食事療養費自己負担額の特別療養費
                    JISYFDW(122, OUTCNT) = If(w総括表情報1_J0017入院時食事療養費自己負担額の特別療養費 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0017入院時食事療養費自己負担額の特別療養費 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0017入院時食事療養費自己負担額の特別療養費 * 100000)).ToString("000000000000")) 'J0017:入院時食事療養費自己負担額の特別療養費
                    JISYFDW(123, OUTCNT) = If(w総括表情報1_J0018入院時食事療養費自己負担額の特別療養費 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0018入院時食事療養費自己負担額の特別療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0018入院時食事療養費自己負担額の特別療養費)).ToString("000000000000")) 'J0018:入院時食事療養費自己負担額の特別療養費
                    JISYFDW(124, OUTCNT) = If(w総括表情報1_J0019入院時食事療養費自己負担額の特別療養費 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0019入院時食事療養費自己負担額の特別療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0019入院時食事療養費自己負担額の特別療養費)).ToString("000000000000")) 'J0019:入院時食事療養費自己負担額の特別療養費

                    '(７行目）
                    JISYFDW(53, OUTCNT) = If(LenB(w総括表情報1_J0001入院時生活医療費1食標準負担額減額認定証等による負担軽減) < 10, w総括表情報1_J0001入院時生活医療費1食標準負担額減額認定証等による負担軽減 & Space(10 - LenB(w総括表情報1_J0001入院時生活医療費1食標準負担額減額認定証等による負担軽減)), w総括表情報1_J0001入院時生活医療費1食標準負担額減額認定証等による負担軽減) 'J0001:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                    ' t6 (DIV 52) is the last group. Its J0001 goes to field 53 and its amounts to
                    ' fields 125 to 132, the highest index this method writes, inside the bound of
                    ' 200 set by ReDim Preserve.
                    JISYFDW(125, OUTCNT) = If(w総括表情報1_J0011入院時生活医療費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0011入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0011入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0011:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(126, OUTCNT) = If(w総括表情報1_J0012入院時生活医療費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0012入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0012入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0012:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(127, OUTCNT) = If(w総括表情報1_J0013入院時生活医療費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0013入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0013入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0013:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(128, OUTCNT) = If(w総括表情報1_J0014入院時生活医療費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0014入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0014入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0014:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(129, OUTCNT) = If(w総括表情報1_J0015入院時生活医療費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0015入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0015入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0015:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(130, OUTCNT) = If(w総括表情報1_J0017入院時生活医療費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0017入院時生活医療費1食標準負担額減額認定証等による負担軽減 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0017入院時生活医療費1食標準負担額減額認定証等による負担軽減 * 100000)).ToString("000000000000")) 'J0017:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                    JISYFDW(131, OUTCNT) = If(w総括表情報1_J0018入院時生活医療費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0018入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0018入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0018:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                    ' After field 132 the loop moves on to the next drMX row. drMX1 stays open
                    ' until it is disposed at the start of the next pass or in Finally.
                    JISYFDW(132, OUTCNT) = If(w総括表情報1_J0019入院時生活医療費1食標準負担額減額認定証等による負担軽減 >= 0, "0" & Math.Abs(Decimal.Parse(w総括表情報1_J0019入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w総括表情報1_J0019入院時生活医療費1食標準負担額減額認定証等による負担軽減)).ToString("000000000000")) 'J0019:入院時生活医療費1食標準負担額減額認定証等による負担軽減
                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException. The
            ' record already counted in OUTCNT stays in JISYFDW partly filled.
            Throw New Exception("DJOY070211F10 " & ex.Message, ex)
        Finally
            ' This runs both on success and after the Catch rethrows, so neither reader is left
            ' open on either path.
            If drMX1 IsNot Nothing Then drMX1.Dispose()
            ' The readers are closed here. Their initial Nothing covers a failure before they
            ' were opened.
            If drMX IsNot Nothing Then
                drMX.Dispose()
            End If
        End Try
        ' Reached only when the Try block finishes without an exception, because the Catch always
        ' throws.
        DJOY070211F10 = True
    End Function


End Class

' Builds fixed-width export records from table JISY08F31A. An outer query selects DIV 19 totals
' rows by year range and prefecture, and optionally by one insurer. For each totals row, a second
' query fetches the six matching rows with DIV 20 to 25 through a six-way self join. The 54
' breakdown values are staged in a string array. The totals and breakdown amounts are then written
' as 13-character signed, zero-padded text into a new column of the shared JISYFDW array, and
' OUTCNT counts the records. ToSqlIntegerLiteral2 checks the numeric codes that are spliced into
' the outer query text.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Builds one fixed-width record per yearly totals row (DIV 19) of JISY08F31A in the year range
    ''' g開始年度..g終了年度 for prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, plus its six breakdown rows. An empty
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means every qualifying insurer of the prefecture. Records are appended to
    ''' JISYFDW after the current OUTCNT.
    ''' </summary>
    Public Function DJOY07035F05(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the totals rows; it is disposed in the Finally block.
        Dim odReader As Odbc.OdbcDataReader = Nothing
        ' Inner reader, assigned afresh for every totals row by the breakdown query.
        Dim odReader2 As Odbc.OdbcDataReader = Nothing

        ' Outer totals query text. It is finished before the Try and run exactly once, as the
        ' first step inside it.
        Dim Strsql As String = ""
        ' Breakdown query text, declared once outside the loop and rebuilt on every pass from the
        ' current totals row's year, prefecture and insurer.
        Dim strsqlT As String = ""

        ' The tb1_ aliases are the names read back through odReader.Item below. J0016 is not
        ' selected, so only J0001 and the eight amounts J0011..J0015, J0017..J0019 reach the
        ' record.
        Strsql = "Select "

        ' The year read back through this alias is parsed twice per row: by CDate for the
        ' breakdown filter and by DateTime.Parse for the two-digit year in field 0. Both
        ' conversions must therefore accept the text the provider returns for NENDO.
        Strsql += " tb1.NENDO As tb1_NENDO"
        ' Prefecture code. It is spliced unquoted into the breakdown WHERE and into the Refer2
        ' filter, and it is formatted with Val and "00" for field 1, so 5 becomes "05".
        Strsql += ", tb1.TCD As tb1_TCD"
        ' Insurer code. The 901 to 914 exclusion compares it with quoted text, while the
        ' single-insurer branch compares it with a bare integer. It is formatted with Val and
        ' "000" for field 2, so 13 becomes "013".
        Strsql += ", tb1.HCD As tb1_HCD"
        ' J0001 goes to field 47 as text padded with spaces until its LenB reaches 10. For
        ' example, a LenB of 4 gets 6 spaces. Text at or above 10 is kept whole, not cut.
        Strsql += ", tb1.J0001 As tb1_J0001"
        ' J0011 becomes field 77. Each amount is tested against 0 through late binding and written
        ' as a sign character plus at least 12 zero-padded digits. For example, 1234 gives
        ' "0000000001234" and -1234 gives "-000000001234".
        Strsql += ", tb1.J0011 As tb1_J0011"
        ' J0012 becomes field 78, in the same 13-character form. Fractions are rounded away by the
        ' digit-only format, so 12.6 is written with digits 000000000013.
        Strsql += ", tb1.J0012 As tb1_J0012"
        ' J0013 becomes field 79.
        Strsql += ", tb1.J0013 As tb1_J0013"
        ' J0014 becomes field 80.
        Strsql += ", tb1.J0014 As tb1_J0014"
        ' J0015 becomes field 81.
        Strsql += ", tb1.J0015 As tb1_J0015"
        ' J0017 becomes field 82. Unlike the other totals amounts, it is multiplied by 100000
        ' before formatting, so 1.5 is written as "0000000150000". A value of 10000000 or more
        ' scales to 13 digits, and the record field grows wider instead of being cut.
        Strsql += ", tb1.J0017 As tb1_J0017"
        ' J0018 becomes field 83.
        Strsql += ", tb1.J0018 As tb1_J0018"
        ' J0019 becomes field 84, the last totals amount. The breakdown amounts continue from
        ' field 85.
        Strsql += ", tb1.J0019 As tb1_J0019"
        ' The first three columns are selected a second time under the same aliases. Both copies
        ' carry the same value, so a lookup by alias gives the same result whichever copy the
        ' provider matches.
        Strsql += ", tb1.NENDO  As tb1_NENDO "
        Strsql += ", tb1.TCD  As tb1_TCD "
        Strsql += ", tb1.HCD  As tb1_HCD "
        ' Totals and breakdown rows live in this one table and are told apart only by DIV: 19 for
        ' totals, 20 to 25 for the six breakdown rows.
        Strsql += " from JISY08F31A As tb1 "

        ' Both branches share the same filters: DIV 19 totals only, the insurer must exist in
        ' 保険者マスタ for the same prefecture, 報告マスタ.J_FPD must be 1, and insurer codes 901 to 914 are
        ' left out. A 報告マスタ with no matching row yields NULL, which is not equal to 1, so that
        ' insurer is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year text are doubled so each value stays one literal. The text is
            ' otherwise passed as given, so it must be in a form the database compares against
            ' NENDO. The prefecture code goes through ToSqlIntegerLiteral, which throws before the
            ' Try for non-numeric input, so that error is not wrapped by the Catch below.
            Strsql += " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and  " &
                " tb1.TCD=" & ToSqlIntegerLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                "  and  " &
                " tb1.DIV=19 " &
                "and  " &
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and  " &
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                "  and  " &
                " HCD=tb1.HCD)=1" &
                " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as above, narrowed to one insurer. ToSqlIntegerLiteral drops leading
            ' zeros, so "013" is sent as 13.
            Strsql += " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and  " &
                " tb1.TCD=" & ToSqlIntegerLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                "  and  " &
                " tb1.HCD=" & ToSqlIntegerLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                "  and  " &
                " tb1.DIV=19 " &
                "and  " &
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and  " &
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                "  and  " &
                " HCD=tb1.HCD)=1" &
                " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Only set to True after the Try finishes. Any failure inside leaves through the rethrow
        ' in the Catch, so callers see True or an exception.
        DJOY07035F05 = False

        ' Only query execution, reading and record formatting are wrapped here. Any conversion
        ' failure in a field becomes an exception carrying the method name.
        Try
            ' The totals reader stays open for the whole loop, while one breakdown reader at a
            ' time is opened beside it.
            odReader = dbj.ExecuteSql2(Strsql)

            ' Inside this With, a leading dot means the totals reader, except within the nested
            ' With odReader2 further down. For that reason the record code names odReader
            ' explicitly rather than using the dot.
            With odReader
                ' With no matching totals rows, nothing is appended, OUTCNT is unchanged and the
                ' method still returns True.
                If .HasRows Then
                    ' One pass per (NENDO, TCD, HCD) totals row; each pass adds exactly one
                    ' record.
                    Do Until .Read = False

                        ' The year is handled as a date so it can be rewritten in one fixed text
                        ' form for the breakdown query.
                        Dim NENDO2 = CDate(.Item("tb1_NENDO"))

                        ' Needed because the select text below is appended with +=. Without this
                        ' reset, every pass would tack its query onto the previous row's text.
                        strsqlT = ""

                        ' Nine columns per alias, t1..t6, in the same order as the totals select:
                        ' J0001, J0011..J0015, J0017..J0019.
                        strsqlT += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                        ' One table copy per breakdown DIV. Only the first joined row is read
                        ' below, so if the table holds duplicate rows for one key and DIV, the
                        ' extra matches are ignored.
                        strsqlT += " FROM JISY08F31A As t1,JISY08F31A As t2,JISY08F31A As t3,JISY08F31A As t4,JISY08F31A As t5,JISY08F31A As t6"

                        ' All six aliases are tied to the same year, prefecture and insurer. A
                        ' combination missing any one of the six breakdown rows therefore gives no
                        ' row at all. In the .NET format "yyyy/MM/dd", '/' is the current
                        ' culture's date separator, so the literal has slashes only under a
                        ' culture that uses '/'.
                        strsqlT = strsqlT & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                                            " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                                            " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                                            " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                                            " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                                            " AND  t1.NENDO='" & NENDO2.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & .Item("tb1_TCD") & " AND t1.HCD=" & .Item("tb1_HCD")
                        ' t1.DIV=01 + t2.DIV=02 + t3.DIV=03 + t4.DIV=04 + t5.DIV=05 + t6.DIV=06 19つけたしてね
                        strsqlT += " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                        ' Runs once per totals row, so the database is queried 1 + N times for N
                        ' records.
                        If odReader2 IsNot Nothing Then odReader2.Dispose()
                        ' The previous pass's reader is disposed just before this assignment. The
                        ' reader from the final pass, or from a pass that failed, is disposed in
                        ' Finally.
                        odReader2 = dbj.ExecuteSql2(strsqlT)

                        ' 54 used slots, 0..53, in six blocks of nine, one block per breakdown
                        ' row. Slot = (block - 1) * 9 + column position. For example t3_J0014 is 2
                        ' * 9 + 4 = 22. Slots keep their start value when the query yields no row or the
                        ' column is null; the formatting below substitutes no default for them.
                        Dim ArySumData(54) As String
                        ' Seeds the listed slots with "0". The J0001 slots 0, 9, 18, 27, 36, 45,
                        ' the J0017 slots 6, 15, 24, 33, 42, 51, and slot 54 are not listed, so
                        ' they start as Nothing.
                        For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                            ' The array is created anew for each totals row, so no value from one
                            ' record can reach the next.
                            ArySumData(k) = "0"
                        Next

                        ' HasRows is checked before Read, and Read is called only once, so the
                        ' first joined row alone fills the array.
                        With odReader2
                            ' When there is no row, the whole array is left as Nothing.
                            If .HasRows AndAlso .Read() Then

                                ' Block 1 (t1, DIV 20 = 01+19): slots 0..8.
                                If Not IsDBNull(odReader2.Item("t1_J0001")) Then ArySumData(0) = odReader2.Item("t1_J0001")
                                ' Each value is stored as String through implicit conversion,
                                ' which this method relies on throughout (Option Strict off). The
                                ' text is later read back by Decimal.Parse under the current
                                ' culture, the same culture this conversion uses.
                                If Not IsDBNull(odReader2.Item("t1_J0011")) Then ArySumData(1) = odReader2.Item("t1_J0011")
                                ' Slot 2 feeds JISYD1CD and field 86.
                                If Not IsDBNull(odReader2.Item("t1_J0012")) Then ArySumData(2) = odReader2.Item("t1_J0012")
                                ' Slot 3 feeds JISYD1SSD and field 87.
                                If Not IsDBNull(odReader2.Item("t1_J0013")) Then ArySumData(3) = odReader2.Item("t1_J0013")
                                ' Slot 4 feeds JISYD1SCD and field 88.
                                If Not IsDBNull(odReader2.Item("t1_J0014")) Then ArySumData(4) = odReader2.Item("t1_J0014")
                                ' Slot 5 feeds JISYD1ZD and field 89.
                                If Not IsDBNull(odReader2.Item("t1_J0015")) Then ArySumData(5) = odReader2.Item("t1_J0015")
                                ' Slot 6 holds J0017 of DIV 20. It is one of the values multiplied
                                ' by 100000 on output, in field 90.
                                If Not IsDBNull(odReader2.Item("t1_J0017")) Then ArySumData(6) = odReader2.Item("t1_J0017")
                                If Not IsDBNull(odReader2.Item("t1_J0018")) Then ArySumData(7) = odReader2.Item("t1_J0018")
                                If Not IsDBNull(odReader2.Item("t1_J0019")) Then ArySumData(8) = odReader2.Item("t1_J0019")

                                ' Block 2 (t2, DIV 21): slots 9..17.
                                If Not IsDBNull(odReader2.Item("t2_J0001")) Then ArySumData(9) = odReader2.Item("t2_J0001")
                                ' Slot 10 is J0011 of DIV 21 (02+19) and reaches field 93 through
                                ' JISYD2SD.
                                If Not IsDBNull(odReader2.Item("t2_J0011")) Then ArySumData(10) = odReader2.Item("t2_J0011")
                                If Not IsDBNull(odReader2.Item("t2_J0012")) Then ArySumData(11) = odReader2.Item("t2_J0012")
                                If Not IsDBNull(odReader2.Item("t2_J0013")) Then ArySumData(12) = odReader2.Item("t2_J0013")
                                If Not IsDBNull(odReader2.Item("t2_J0014")) Then ArySumData(13) = odReader2.Item("t2_J0014")
                                If Not IsDBNull(odReader2.Item("t2_J0015")) Then ArySumData(14) = odReader2.Item("t2_J0015")
                                ' Slot 15 holds J0017 of DIV 21, scaled by 100000 for field 98.
                                If Not IsDBNull(odReader2.Item("t2_J0017")) Then ArySumData(15) = odReader2.Item("t2_J0017")
                                If Not IsDBNull(odReader2.Item("t2_J0018")) Then ArySumData(16) = odReader2.Item("t2_J0018")
                                If Not IsDBNull(odReader2.Item("t2_J0019")) Then ArySumData(17) = odReader2.Item("t2_J0019")

                                ' Block 3 (t3, DIV 22): slots 18..26.
                                If Not IsDBNull(odReader2.Item("t3_J0001")) Then ArySumData(18) = odReader2.Item("t3_J0001")
                                ' Slot 19 is J0011 of DIV 22 and reaches field 101 through
                                ' JISYD3SD.
                                If Not IsDBNull(odReader2.Item("t3_J0011")) Then ArySumData(19) = odReader2.Item("t3_J0011")
                                If Not IsDBNull(odReader2.Item("t3_J0012")) Then ArySumData(20) = odReader2.Item("t3_J0012")
                                If Not IsDBNull(odReader2.Item("t3_J0013")) Then ArySumData(21) = odReader2.Item("t3_J0013")
                                ' Slot 22 is t3's J0014, matching the worked example above. Its
                                ' output field is 104.
                                If Not IsDBNull(odReader2.Item("t3_J0014")) Then ArySumData(22) = odReader2.Item("t3_J0014")
                                If Not IsDBNull(odReader2.Item("t3_J0015")) Then ArySumData(23) = odReader2.Item("t3_J0015")
                                ' Slot 24 holds J0017 of DIV 22, scaled by 100000 for field 106.
                                If Not IsDBNull(odReader2.Item("t3_J0017")) Then ArySumData(24) = odReader2.Item("t3_J0017")
                                If Not IsDBNull(odReader2.Item("t3_J0018")) Then ArySumData(25) = odReader2.Item("t3_J0018")
                                If Not IsDBNull(odReader2.Item("t3_J0019")) Then ArySumData(26) = odReader2.Item("t3_J0019")

                                ' Block 4 (t4, DIV 23): slots 27..35.
                                If Not IsDBNull(odReader2.Item("t4_J0001")) Then ArySumData(27) = odReader2.Item("t4_J0001")
                                ' Slot 28 is J0011 of DIV 23 and reaches field 109 through
                                ' JISYD4SD.
                                If Not IsDBNull(odReader2.Item("t4_J0011")) Then ArySumData(28) = odReader2.Item("t4_J0011")
                                If Not IsDBNull(odReader2.Item("t4_J0012")) Then ArySumData(29) = odReader2.Item("t4_J0012")
                                If Not IsDBNull(odReader2.Item("t4_J0013")) Then ArySumData(30) = odReader2.Item("t4_J0013")
                                If Not IsDBNull(odReader2.Item("t4_J0014")) Then ArySumData(31) = odReader2.Item("t4_J0014")
                                If Not IsDBNull(odReader2.Item("t4_J0015")) Then ArySumData(32) = odReader2.Item("t4_J0015")
                                ' Slot 33 holds J0017 of DIV 23, scaled by 100000 for field 114.
                                If Not IsDBNull(odReader2.Item("t4_J0017")) Then ArySumData(33) = odReader2.Item("t4_J0017")
                                If Not IsDBNull(odReader2.Item("t4_J0018")) Then ArySumData(34) = odReader2.Item("t4_J0018")
                                If Not IsDBNull(odReader2.Item("t4_J0019")) Then ArySumData(35) = odReader2.Item("t4_J0019")

                                ' Block 5 (t5, DIV 24): slots 36..44.
                                If Not IsDBNull(odReader2.Item("t5_J0001")) Then ArySumData(36) = odReader2.Item("t5_J0001")
                                ' Slot 37 is J0011 of DIV 24 and reaches field 117 through
                                ' JISYD5SD.
                                If Not IsDBNull(odReader2.Item("t5_J0011")) Then ArySumData(37) = odReader2.Item("t5_J0011")
                                If Not IsDBNull(odReader2.Item("t5_J0012")) Then ArySumData(38) = odReader2.Item("t5_J0012")
                                If Not IsDBNull(odReader2.Item("t5_J0013")) Then ArySumData(39) = odReader2.Item("t5_J0013")
                                If Not IsDBNull(odReader2.Item("t5_J0014")) Then ArySumData(40) = odReader2.Item("t5_J0014")
                                If Not IsDBNull(odReader2.Item("t5_J0015")) Then ArySumData(41) = odReader2.Item("t5_J0015")
                                ' Slot 42 holds J0017 of DIV 24, scaled by 100000 for field 122.
                                If Not IsDBNull(odReader2.Item("t5_J0017")) Then ArySumData(42) = odReader2.Item("t5_J0017")
                                If Not IsDBNull(odReader2.Item("t5_J0018")) Then ArySumData(43) = odReader2.Item("t5_J0018")
                                If Not IsDBNull(odReader2.Item("t5_J0019")) Then ArySumData(44) = odReader2.Item("t5_J0019")

                                ' Block 6 (t6, DIV 25): slots 45..53.
                                If Not IsDBNull(odReader2.Item("t6_J0001")) Then ArySumData(45) = odReader2.Item("t6_J0001")
                                ' Slot 46 is J0011 of DIV 25 and reaches field 125 through
                                ' JISYD6SD.
                                If Not IsDBNull(odReader2.Item("t6_J0011")) Then ArySumData(46) = odReader2.Item("t6_J0011")
                                If Not IsDBNull(odReader2.Item("t6_J0012")) Then ArySumData(47) = odReader2.Item("t6_J0012")
                                If Not IsDBNull(odReader2.Item("t6_J0013")) Then ArySumData(48) = odReader2.Item("t6_J0013")
                                If Not IsDBNull(odReader2.Item("t6_J0014")) Then ArySumData(49) = odReader2.Item("t6_J0014")
                                If Not IsDBNull(odReader2.Item("t6_J0015")) Then ArySumData(50) = odReader2.Item("t6_J0015")
                                ' Slot 51 holds J0017 of DIV 25, scaled by 100000 for field 130.
                                If Not IsDBNull(odReader2.Item("t6_J0017")) Then ArySumData(51) = odReader2.Item("t6_J0017")
                                If Not IsDBNull(odReader2.Item("t6_J0018")) Then ArySumData(52) = odReader2.Item("t6_J0018")
                                ' Slot 53 is the last one filled. Slot 54 exists only because the
                                ' array's upper bound is 54, and nothing reads it.
                                If Not IsDBNull(odReader2.Item("t6_J0019")) Then ArySumData(53) = odReader2.Item("t6_J0019")

                            End If
                        End With

                        ' JISYDnSHD takes the J0001 text of block n, slot (n - 1) * 9. The groups
                        ' below take the following slots in column order: SD = J0011, CD = J0012,
                        ' SSD = J0013, SCD = J0014, ZD = J0015, ISD = J0017, ICD = J0018, ISSD =
                        ' J0019. Changing these offsets moves values between record fields.
                        Dim JISYD1SHD As String = ArySumData(0)
                        ' The six J0001 texts fill fields 48 to 53 in block order, starting with
                        ' block 1 in field 48. Each is padded like field 47: spaces are added
                        ' until LenB reaches 10.
                        Dim JISYD2SHD As String = ArySumData(9)
                        ' Block 3's J0001, from slot 18, becomes field 50.
                        Dim JISYD3SHD As String = ArySumData(18)
                        ' Block 4's J0001, from slot 27, becomes field 51.
                        Dim JISYD4SHD As String = ArySumData(27)
                        ' Block 5's J0001, from slot 36, becomes field 52.
                        Dim JISYD5SHD As String = ArySumData(36)
                        ' Block 6's J0001, from slot 45, becomes field 53.
                        Dim JISYD6SHD As String = ArySumData(45)

                        ' Each block takes eight consecutive amount fields, so field = 85 + (block
                        ' - 1) * 8 + (position - 1), where position runs 1 to 8 over J0011 to
                        ' J0019. Example: block 3's J0014 (position 4) lands in 85 + 16 + 3 = 104.
                        Dim JISYD1SD As String = ArySumData(1)
                        ' The String >= 0 tests convert the text to a number at run time. Text
                        ' that cannot be converted raises InvalidCastException, which the Catch
                        ' wraps with the method name.
                        Dim JISYD2SD As String = ArySumData(10)
                        ' The sign test and Decimal.Parse read the same text, so the leading
                        ' character is "0" for zero and positive values and "-" for negative ones.
                        Dim JISYD3SD As String = ArySumData(19)
                        Dim JISYD4SD As String = ArySumData(28)
                        Dim JISYD5SD As String = ArySumData(37)
                        Dim JISYD6SD As String = ArySumData(46)

                        ' J0012 per block goes to fields 86, 94, 102, 110, 118 and 126.
                        Dim JISYD1CD As String = ArySumData(2)
                        Dim JISYD2CD As String = ArySumData(11)
                        Dim JISYD3CD As String = ArySumData(20)
                        Dim JISYD4CD As String = ArySumData(29)
                        Dim JISYD5CD As String = ArySumData(38)
                        Dim JISYD6CD As String = ArySumData(47)

                        ' J0013 per block goes to fields 87, 95, 103, 111, 119 and 127.
                        Dim JISYD1SSD As String = ArySumData(3)
                        Dim JISYD2SSD As String = ArySumData(12)
                        Dim JISYD3SSD As String = ArySumData(21)
                        Dim JISYD4SSD As String = ArySumData(30)
                        Dim JISYD5SSD As String = ArySumData(39)
                        Dim JISYD6SSD As String = ArySumData(48)

                        ' J0014 per block goes to fields 88, 96, 104, 112, 120 and 128.
                        Dim JISYD1SCD As String = ArySumData(4)
                        Dim JISYD2SCD As String = ArySumData(13)
                        Dim JISYD3SCD As String = ArySumData(22)
                        Dim JISYD4SCD As String = ArySumData(31)
                        Dim JISYD5SCD As String = ArySumData(40)
                        Dim JISYD6SCD As String = ArySumData(49)

                        ' J0015 per block goes to fields 89, 97, 105, 113, 121 and 129.
                        Dim JISYD1ZD As String = ArySumData(5)
                        Dim JISYD2ZD As String = ArySumData(14)
                        Dim JISYD3ZD As String = ArySumData(23)
                        Dim JISYD4ZD As String = ArySumData(32)
                        Dim JISYD5ZD As String = ArySumData(41)
                        Dim JISYD6ZD As String = ArySumData(50)

                        ' J0017 per block goes to fields 90, 98, 106, 114, 122 and 130. These are
                        ' the only breakdown fields multiplied by 100000 before formatting, and
                        ' their slots are not seeded with "0".
                        Dim JISYD1ISD As String = ArySumData(6)
                        Dim JISYD2ISD As String = ArySumData(15)
                        Dim JISYD3ISD As String = ArySumData(24)
                        Dim JISYD4ISD As String = ArySumData(33)
                        Dim JISYD5ISD As String = ArySumData(42)
                        Dim JISYD6ISD As String = ArySumData(51)

                        ' J0018 per block goes to fields 91, 99, 107, 115, 123 and 131.
                        Dim JISYD1ICD As String = ArySumData(7)
                        Dim JISYD2ICD As String = ArySumData(16)
                        Dim JISYD3ICD As String = ArySumData(25)
                        Dim JISYD4ICD As String = ArySumData(34)
                        Dim JISYD5ICD As String = ArySumData(43)
                        Dim JISYD6ICD As String = ArySumData(52)

                        ' J0019 per block goes to fields 92, 100, 108, 116, 124 and 132. Field 132
                        ' is the highest index this method writes, well within the first bound of
                        ' 200.
                        Dim JISYD1ISSD As String = ArySumData(8)
                        Dim JISYD2ISSD As String = ArySumData(17)
                        Dim JISYD3ISSD As String = ArySumData(26)
                        Dim JISYD4ISSD As String = ArySumData(35)
                        Dim JISYD5ISSD As String = ArySumData(44)
                        ' OUTCNT is raised before the resize, so the new record's column is the
                        ' previous OUTCNT plus one; starting from 0, the first record lands in
                        ' column 1. Field 4 is today's date as yyMMdd, so output differs by run
                        ' day. Field 5 costs one Refer2 lookup per record.
                        Dim JISYD6ISSD As String = ArySumData(53)

                        ' Record layout by first index:
                        OUTCNT += 1

                        ' Each record goes into the column after the current OUTCNT, so records
                        ' from earlier calls are kept. ReDim Preserve may only change the last
                        ' dimension, so the first bound must stay 200 wherever JISYFDW is resized.
                        ReDim Preserve JISYFDW(200, OUTCNT)

                        ' 年度(西暦下2ケタ)
                        JISYFDW(0, OUTCNT) = DateTime.Parse(odReader.Item("tb1_NENDO")).ToString("yy")

                        ' 都道府県番号
                        JISYFDW(1, OUTCNT) = Val(odReader.Item("tb1_TCD")).ToString("00")

                        ' 保険者番号
                        JISYFDW(2, OUTCNT) = Val(odReader.Item("tb1_HCD")).ToString("000")

                        ' 県連合会番号
                        JISYFDW(3, OUTCNT) = "05"

                        ' 作成年月日
                        JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                        ' 保険者区分
                        JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odReader.Item("tb1_HCD") & " and TCD=" & odReader.Item("tb1_TCD"))).ToString("0")

                        ' 空白
                        JISYFDW(6, OUTCNT) = New String(" ", 84)

                        '1号1と申請者
                        JISYFDW(47, OUTCNT) = If(modString.LenB(odReader.Item("tb1_J0001")) < 10,
                                                 odReader.Item("tb1_J0001") & New String(" ", 10 - modString.LenB(odReader.Item("tb1_J0001"))),
                                                 odReader.Item("tb1_J0001"))

                        ' 基本賃金総額の額　額
                        JISYFDW(77, OUTCNT) = If(odReader.Item("tb1_J0011") >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0011"))).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0011"))).ToString("000000000000"))

                        ' 各種手当の額　額
                        JISYFDW(78, OUTCNT) = If(odReader.Item("tb1_J0012") >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0012"))).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0012"))).ToString("000000000000"))

                        ' 標準賃金月額の　額
                        JISYFDW(79, OUTCNT) = If(odReader.Item("tb1_J0013") >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0013"))).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0013"))).ToString("000000000000"))
                        ' 保険料額の合計（２）　額
                        JISYFDW(80, OUTCNT) = If(odReader.Item("tb1_J0014") >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0014"))).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0014"))).ToString("000000000000"))
                        ' 保険料額（被保険者分）　額
                        JISYFDW(81, OUTCNT) = If(odReader.Item("tb1_J0015") >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0015"))).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0015"))).ToString("000000000000"))
                        ' 標準賃金月額の対象被保険者数　額
                        JISYFDW(82, OUTCNT) = If(odReader.Item("tb1_J0017") >= 0,
                                               "0" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0017") * 100000)).ToString("000000000000"),
                                               "-" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                        ' 標準報酬決定時の額の合計（４）　額
                        JISYFDW(83, OUTCNT) = If(odReader.Item("tb1_J0018") >= 0,
                                                "0" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0018"))).ToString("000000000000"),
                                                "-" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0018"))).ToString("000000000000"))
                        ' 標準報酬決定時の額（４）　額
                        JISYFDW(84, OUTCNT) = If(odReader.Item("tb1_J0019") >= 0,
                                                "0" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0019"))).ToString("000000000000"),
                                                "-" & Math.Abs(Decimal.Parse(
                           odReader.Item("tb1_J0019"))).ToString("000000000000"))

                        '1号2と申請者
                        JISYFDW(48, OUTCNT) = If(modString.LenB(JISYD1SHD) < 10,
                                                 JISYD1SHD & New String(" ", 10 - modString.LenB(JISYD1SHD)),
                                                 JISYD1SHD)

                        ' 基本賃金総額の額　額
                        JISYFDW(85, OUTCNT) = If(JISYD1SD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD1SD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD1SD)).ToString("000000000000"))
                        ' 各種手当の額　額
                        JISYFDW(86, OUTCNT) = If(JISYD1CD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD1CD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD1CD)).ToString("000000000000"))
                        ' 標準賃金月額の　額
                        JISYFDW(87, OUTCNT) = If(JISYD1SSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD1SSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD1SSD)).ToString("000000000000"))
                        ' 保険料額の合計（２）　額
                        JISYFDW(88, OUTCNT) = If(JISYD1SCD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD1SCD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD1SCD)).ToString("000000000000"))
                        ' 保険料額（被保険者分）　額
                        JISYFDW(89, OUTCNT) = If(JISYD1ZD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD1ZD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD1ZD)).ToString("000000000000"))
                        ' 標準賃金月額の対象被保険者数　額
                        JISYFDW(90, OUTCNT) = If(JISYD1ISD >= 0,
                                             "0" & Math.Abs(Decimal.Parse(
                           JISYD1ISD * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(
                           JISYD1ISD * 100000)).ToString("000000000000"))
                        ' 標準報酬決定時の額の合計（４）　額
                        JISYFDW(91, OUTCNT) = If(JISYD1ICD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD1ICD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD1ICD)).ToString("000000000000"))
                        ' 標準報酬決定時の額（４）　額
                        JISYFDW(92, OUTCNT) = If(JISYD1ISSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD1ISSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD1ISSD)).ToString("000000000000"))

                        '1号3と申請者
                        JISYFDW(49, OUTCNT) = If(modString.LenB(JISYD2SHD) < 10,
                                                 JISYD2SHD & New String(" ", 10 - modString.LenB(JISYD2SHD)),
                                                 JISYD2SHD)

                        ' 基本賃金総額の額　額
                        JISYFDW(93, OUTCNT) = If(JISYD2SD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD2SD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD2SD)).ToString("000000000000"))
                        ' 各種手当の額　額
                        JISYFDW(94, OUTCNT) = If(JISYD2CD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD2CD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD2CD)).ToString("000000000000"))
                        ' 標準賃金月額の　額
                        JISYFDW(95, OUTCNT) = If(JISYD2SSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD2SSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD2SSD)).ToString("000000000000"))
                        ' 保険料額の合計（２）　額
                        JISYFDW(96, OUTCNT) = If(JISYD2SCD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD2SCD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD2SCD)).ToString("000000000000"))
                        ' 保険料額（被保険者分）　額
                        JISYFDW(97, OUTCNT) = If(JISYD2ZD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD2ZD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD2ZD)).ToString("000000000000"))
                        ' 標準賃金月額の対象被保険者数　額
                        JISYFDW(98, OUTCNT) = If(JISYD2ISD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD2ISD * 100000)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD2ISD * 100000)).ToString("000000000000"))
                        ' 標準報酬決定時の額の合計（４）　額
                        JISYFDW(99, OUTCNT) = If(JISYD2ICD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD2ICD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD2ICD)).ToString("000000000000"))
                        ' 標準報酬決定時の額（４）　額
                        JISYFDW(100, OUTCNT) = If(JISYD2ISSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD2ISSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD2ISSD)).ToString("000000000000"))

                        '1号4と申請者
                        JISYFDW(50, OUTCNT) = If(modString.LenB(JISYD3SHD) < 10,
                                                 JISYD3SHD & New String(" ", 10 - modString.LenB(JISYD3SHD)),
                                                 JISYD3SHD)

                        ' 基本賃金総額の額　額
                        JISYFDW(101, OUTCNT) = If(JISYD3SD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD3SD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD3SD)).ToString("000000000000"))
                        ' 各種手当の額　額
                        JISYFDW(102, OUTCNT) = If(JISYD3CD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD3CD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD3CD)).ToString("000000000000"))
                        ' 標準賃金月額の　額
                        JISYFDW(103, OUTCNT) = If(JISYD3SSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD3SSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD3SSD)).ToString("000000000000"))
                        ' 保険料額の合計（２）　額
                        JISYFDW(104, OUTCNT) = If(JISYD3SCD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD3SCD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD3SCD)).ToString("000000000000"))
                        ' 保険料額（被保険者分）　額
                        JISYFDW(105, OUTCNT) = If(JISYD3ZD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD3ZD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD3ZD)).ToString("000000000000"))
                        ' 標準賃金月額の対象被保険者数　額
                        JISYFDW(106, OUTCNT) = If(JISYD3ISD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD3ISD * 100000)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD3ISD * 100000)).ToString("000000000000"))
                        ' 標準報酬決定時の額の合計（４）　額
                        JISYFDW(107, OUTCNT) = If(JISYD3ICD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD3ICD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD3ICD)).ToString("000000000000"))
                        ' 標準報酬決定時の額（４）　額
                        JISYFDW(108, OUTCNT) = If(JISYD3ISSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD3ISSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD3ISSD)).ToString("000000000000"))

                        '1号5と申請者
                        JISYFDW(51, OUTCNT) = If(modString.LenB(JISYD4SHD) < 10,
                                                 JISYD4SHD & New String(" ", 10 - modString.LenB(JISYD4SHD)),
                                                 JISYD4SHD)

                        ' 基本賃金総額の額　額
                        JISYFDW(109, OUTCNT) = If(JISYD4SD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD4SD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD4SD)).ToString("000000000000"))
                        ' 各種手当の額　額
                        JISYFDW(110, OUTCNT) = If(JISYD4CD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD4CD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD4CD)).ToString("000000000000"))
                        ' 標準賃金月額の　額
                        JISYFDW(111, OUTCNT) = If(JISYD4SSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD4SSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD4SSD)).ToString("000000000000"))
                        ' 保険料額の合計（２）　額
                        JISYFDW(112, OUTCNT) = If(JISYD4SCD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD4SCD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD4SCD)).ToString("000000000000"))
                        ' 保険料額（被保険者分）　額
                        JISYFDW(113, OUTCNT) = If(JISYD4ZD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD4ZD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD4ZD)).ToString("000000000000"))
                        ' 標準賃金月額の対象被保険者数　額
                        JISYFDW(114, OUTCNT) = If(JISYD4ISD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD4ISD * 100000)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD4ISD * 100000)).ToString("000000000000"))
                        ' 標準報酬決定時の額の合計（４）　額
                        JISYFDW(115, OUTCNT) = If(JISYD4ICD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD4ICD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD4ICD)).ToString("000000000000"))
                        ' 標準報酬決定時の額（４）　額
                        JISYFDW(116, OUTCNT) = If(JISYD4ISSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD4ISSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD4ISSD)).ToString("000000000000"))

                        '1号6と申請者
                        JISYFDW(52, OUTCNT) = If(modString.LenB(JISYD5SHD) < 10,
                                                 JISYD5SHD & New String(" ", 10 - modString.LenB(JISYD5SHD)),
                                                 JISYD5SHD)

                        ' 基本賃金総額の額　額
                        JISYFDW(117, OUTCNT) = If(JISYD5SD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD5SD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD5SD)).ToString("000000000000"))
                        ' 各種手当の額　額
                        JISYFDW(118, OUTCNT) = If(JISYD5CD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD5CD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD5CD)).ToString("000000000000"))
                        ' 標準賃金月額の　額
                        JISYFDW(119, OUTCNT) = If(JISYD5SSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD5SSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD5SSD)).ToString("000000000000"))
                        ' 保険料額の合計（２）　額
                        JISYFDW(120, OUTCNT) = If(JISYD5SCD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD5SCD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD5SCD)).ToString("000000000000"))
                        ' 保険料額（被保険者分）　額
                        JISYFDW(121, OUTCNT) = If(JISYD5ZD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD5ZD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD5ZD)).ToString("000000000000"))
                        ' 標準賃金月額の対象被保険者数　額
                        JISYFDW(122, OUTCNT) = If(JISYD5ISD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD5ISD * 100000)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD5ISD * 100000)).ToString("000000000000"))
                        ' 標準報酬決定時の額の合計（４）　額
                        JISYFDW(123, OUTCNT) = If(JISYD5ICD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD5ICD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD5ICD)).ToString("000000000000"))
                        ' 標準報酬決定時の額（４）　額
                        JISYFDW(124, OUTCNT) = If(JISYD5ISSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD5ISSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD5ISSD)).ToString("000000000000"))

                        '外国年金と申請者
                        JISYFDW(53, OUTCNT) = If(modString.LenB(JISYD6SHD) < 10,
                                                 JISYD6SHD & New String(" ", 10 - modString.LenB(JISYD6SHD)),
                                                 JISYD6SHD)

                        ' 基本賃金総額の額　額
                        JISYFDW(125, OUTCNT) = If(JISYD6SD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD6SD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD6SD)).ToString("000000000000"))
                        ' 各種手当の額　額
                        JISYFDW(126, OUTCNT) = If(JISYD6CD >= 0,
                                                         "0" & Math.Abs(Decimal.Parse(
                           JISYD6CD)).ToString("000000000000"),
                                                         "-" & Math.Abs(Decimal.Parse(
                           JISYD6CD)).ToString("000000000000"))
                        ' 標準賃金月額の　額
                        JISYFDW(127, OUTCNT) = If(JISYD6SSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD6SSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD6SSD)).ToString("000000000000"))
                        ' 保険料額の合計（２）　額
                        JISYFDW(128, OUTCNT) = If(JISYD6SCD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD6SCD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD6SCD)).ToString("000000000000"))
                        ' 保険料額（被保険者分）　額
                        JISYFDW(129, OUTCNT) = If(JISYD6ZD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD6ZD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD6ZD)).ToString("000000000000"))
                        ' 標準賃金月額の対象被保険者数　額
                        JISYFDW(130, OUTCNT) = If(JISYD6ISD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD6ISD * 100000)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD6ISD * 100000)).ToString("000000000000"))
                        ' 標準報酬決定時の額の合計（４）　額
                        JISYFDW(131, OUTCNT) = If(JISYD6ICD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD6ICD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD6ICD)).ToString("000000000000"))
                        ' 標準報酬決定時の額（４）　額
                        JISYFDW(132, OUTCNT) = If(JISYD6ISSD >= 0,
                                                 "0" & Math.Abs(Decimal.Parse(
                           JISYD6ISSD)).ToString("000000000000"),
                                                 "-" & Math.Abs(Decimal.Parse(
                           JISYD6ISSD)).ToString("000000000000"))

                    Loop
                End If
            End With

        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException, so the
            ' failing query or field can still be traced.
            Throw New Exception("DJOY07035F05 " & ex.Message, ex)
        Finally
            ' Releases the breakdown reader of the last or failing pass. After a failure partway
            ' through a record, OUTCNT is already raised and that column is only partly filled.
            If odReader2 IsNot Nothing Then odReader2.Dispose()
            ' The readers are released here.
            If odReader IsNot Nothing Then
                ' Runs on both the success path and the rethrow path, so the totals reader is
                ' closed even when a record fails midway.
                odReader.Dispose()
            End If
        End Try

        ' Reached only when every totals row was read and written without an exception.
        DJOY07035F05 = True

    End Function

    ''' <summary>
    ''' Turns a numeric code into a bare integer literal for SQL concatenation. Surrounding
    ''' whitespace and a sign are accepted and leading zeros are dropped, so " 05 " becomes "5".
    ''' Empty or non-integer text, including anything beyond Long's range, raises ArgumentException.
    ''' </summary>
    Private Shared Function ToSqlIntegerLiteral2(ByVal value As String) As String
        ' Receives the parsed code. Its value is used only when TryParse succeeds.
        Dim n As Long
        ' NumberStyles.Integer accepts only surrounding white space and a leading sign, so
        ' "1,000", "1.0" and "" all fail. Example: "-07" parses to -7 and is returned as "-7".
        If Not Long.TryParse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, n) Then
            ' Null and empty input both end here, with nothing after the colon in the message.
            Throw New ArgumentException("Invalid numeric code: " & value)
        End If
        ' The invariant culture keeps the digits plain, without group separators or a
        ' culture-specific minus sign.
        Return n.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class

' Builds fixed-layout output records from JISY09F31. One query picks the DIV 28 rows for a
' prefecture, a fiscal-year range and an optional insurer. For each of those rows a second query
' fetches the six rows of DIV 29 to 34 with the same year, prefecture and insurer, and their
' columns are staged in a string array of slots. The staged values are then formatted into one new
' column of the shared two-dimensional JISYFDW array, indexed by the shared counter OUTCNT, which
' must be raised before JISYFDW is resized for that column. Fields 0 to 6 hold key, date and
' filler values, 47 to 53 hold padded J0001 text, and 77 to 132 hold signed 13-character amounts
' in blocks of eight. Both readers are released in the Finally, and a failure leaves the records
' already appended in place and is rethrown with the method name attached.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one record to JISYFDW for each qualifying insurer-year of the given prefecture
    ''' between the start and end fiscal years. An empty insurer number selects all insurers, and a
    ''' non-empty one restricts the run to that insurer.
    ''' </summary>
    Function DJOY08031F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' RS1 stays open for the whole outer loop and supplies the DIV 28 row that drives each
        ' output record. It starts as Nothing so the Finally can tell whether the first query ever
        ' produced a reader.
        Dim RS1 As Odbc.OdbcDataReader = Nothing 'SELECT用レコードセットオブジェクト
        ' RS2 is replaced once per RS1 row, and only the newest one is still open when the loop
        ' ends, which is the one the Finally releases. Starting at Nothing lets the first pass
        ' skip the dispose before the first assignment.
        Dim RS2 As Odbc.OdbcDataReader = Nothing 'SELECT用レコードセットオブジェクト
        ' W_SELSQL holds the outer query and is built once, before the Try, so any error while
        ' building it is not wrapped by the Catch below.
        Dim W_SELSQL As String = ""          'SQL文字列格納
        ' W_SELSQL2 holds the six-row query and is rebuilt from empty on every pass of the loop,
        ' using values from the current RS1 row.
        Dim W_SELSQL2 As String = ""          'SQL文字列格納

        ' Each column is given a tb1_ alias, and the loop reads RS1 only by these alias names. A
        ' renamed alias must therefore be renamed in every RS1(...) lookup as well, or the lookup
        ' fails inside the Try and surfaces as the wrapped exception.
        W_SELSQL = "Select "
        W_SELSQL = W_SELSQL & " tb1.NENDO As tb1_NENDO"
        W_SELSQL = W_SELSQL & ", tb1.TCD As tb1_TCD"
        W_SELSQL = W_SELSQL & ", tb1.HCD As tb1_HCD"
        ' J0001 is the text column of the row. It is padded into text field 47, while the other
        ' selected J columns are turned into signed numeric fields.
        W_SELSQL = W_SELSQL & ", tb1.J0001 As tb1_J0001"
        W_SELSQL = W_SELSQL & ", tb1.J0011 As tb1_J0011"
        W_SELSQL = W_SELSQL & ", tb1.J0012 As tb1_J0012"
        W_SELSQL = W_SELSQL & ", tb1.J0013 As tb1_J0013"
        W_SELSQL = W_SELSQL & ", tb1.J0014 As tb1_J0014"
        W_SELSQL = W_SELSQL & ", tb1.J0015 As tb1_J0015"
        ' J0016 is not selected here, so the RS1 row feeds eight amount columns: J0011 to J0015
        ' and J0017 to J0019. That set of eight is why every amount block in the output, for the
        ' RS1 row and for t1 to t6 alike, is eight fields wide.
        W_SELSQL = W_SELSQL & ", tb1.J0017 As tb1_J0017"
        W_SELSQL = W_SELSQL & ", tb1.J0018 As tb1_J0018"
        W_SELSQL = W_SELSQL & ", tb1.J0019 As tb1_J0019"
        W_SELSQL = W_SELSQL & ", tb1.NENDO  As tb1_NENDO "
        W_SELSQL = W_SELSQL & ", tb1.TCD  As tb1_TCD "
        W_SELSQL = W_SELSQL & ", tb1.HCD  As tb1_HCD "
        ' The FROM clause ends the part of the query shared by both cases. The WHERE clause is
        ' appended by one of the two branches below, and each branch starts its text with " where
        ' " so the words stay separated.
        W_SELSQL = W_SELSQL & " from JISY09F31 As tb1 "

        ' The two branches differ only in the tb1.HCD condition; an empty insurer number takes
        ' every insurer in the prefecture. Both keep only DIV 28 rows whose insurer exists in
        ' 保険者マスタ for the same prefecture, whose 報告マスタ row has J_FPD = 1, and whose HCD is not one
        ' of '901' through '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds are doubled so each bound stays inside its SQL literal,
            ' and BETWEEN includes both ends. The prefecture goes through Val, so only its leading
            ' numeric part reaches the SQL: "13" gives 13, and a value with no leading digits
            ' gives 0.
            W_SELSQL = W_SELSQL & " where " &
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                   "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                   "  and " & "  tb1.DIV=28" & " " &
                   "and " &
                   "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                   " tb1.HCD and TCD=tb1.TCD) " &
                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                   "  and " &
                   "  HCD=tb1.HCD)=1 " &
                   "and " &
                   " (tb1.HCD<>'901' and " &
                   "tb1.HCD<>'902' and " &
                   "tb1.HCD<>'903' and " &
                   "tb1.HCD<>'904' and " &
                   "tb1.HCD<>'905' and " &
                   "tb1.HCD<>'906' and " &
                   "tb1.HCD<>'907' and " &
                   "tb1.HCD<>'908' and " &
                   "tb1.HCD<>'909' and " &
                   "tb1.HCD<>'910' and " &
                   "tb1.HCD<>'911' and " &
                   "tb1.HCD<>'912' and " &
                   "tb1.HCD<>'913' and " &
                   "tb1.HCD<>'914')"
        Else
            ' Val also drops leading zeros from the insurer number, so "007" is compared against
            ' HCD as 7.
            W_SELSQL = W_SELSQL & " where " &
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                   "  and " &
                   "  tb1.TCD=" &
                   Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & "  and " &
                   "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & "  and " &
                   "  tb1.DIV=28" & " " &
                   "and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                   " tb1.HCD and TCD=tb1.TCD) " &
                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                   "  and " &
                   "  HCD=tb1.HCD)=1 " &
                   "and " &
                   " (tb1.HCD<>'901' and " &
                   "tb1.HCD<>'902' and " &
                   "tb1.HCD<>'903' and " &
                   "tb1.HCD<>'904' and " &
                   "tb1.HCD<>'905' and " &
                   "tb1.HCD<>'906' and " &
                   "tb1.HCD<>'907' and " &
                   "tb1.HCD<>'908' and " &
                   "tb1.HCD<>'909' and " &
                   "tb1.HCD<>'910' and " &
                   "tb1.HCD<>'911' and " &
                   "tb1.HCD<>'912' and " &
                   "tb1.HCD<>'913' and " &
                   "tb1.HCD<>'914') "
        End If

        ' The result is True whenever the method returns; every failure surfaces as the exception
        ' thrown in the Catch, never as False.
        DJOY08031F07 = False

        ' Both queries, every conversion and the Refer2 lookup run inside this Try. A failure in
        ' any of them therefore reaches the same wrapping Catch, and in every case the Finally
        ' disposes whichever readers were created.
        Try
            ' The result is held in an OdbcDataReader, which reads forward only. The loop below
            ' walks it once, row by row, and never goes back to an earlier row.
            RS1 = dbj.ExecuteSql2(W_SELSQL)
            ' When no row matches, nothing is appended and the method still returns True.
            If RS1.HasRows Then
                ' Each pass of this loop appends exactly one record. The number of records added
                ' therefore equals the number of rows RS1 returns, whether or not the six-row
                ' query finds anything for a given row.
                Do While RS1.Read
                    ' NENDO is read as a Date so it can be rewritten as yyyy/MM/dd for the literal
                    ' in the second query.
                    Dim WW_NENDO As Date = CType(RS1("tb1_NENDO"), Date)

                    ' The query text is rebuilt from empty for each RS1 row so nothing from the
                    ' previous row is carried over. In the NENDO literal built below, the "/" in
                    ' yyyy/MM/dd is the current culture's date separator, so the separators in the
                    ' SQL follow the machine's culture settings.
                    W_SELSQL2 = ""
                    ' Every column is named with its alias prefix, t1_ to t6_, and the copy block
                    ' below looks each one up by that name. J0016 is fetched and staged for every
                    ' alias, even though the RS1 query leaves it out.
                    W_SELSQL2 = W_SELSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases are listed in FROM with commas and no JOIN keyword. The
                    ' joins come only from the equality conditions in the WHERE clause that
                    ' follows, so dropping any of them would multiply the rows returned.
                    W_SELSQL2 = W_SELSQL2 & " FROM JISY09F31 As t1,JISY09F31 As t2,JISY09F31 As t3,JISY09F31 As t4,JISY09F31 As t5,JISY09F31 As t6"
                    ' The six aliases are the same table joined on fiscal year, prefecture and
                    ' insurer. A row comes back only when all six category rows exist for the
                    ' current RS1 row; if any one is missing, RS2 has no rows and every slot of
                    ' wRsCnt keeps its start value.
                    W_SELSQL2 = W_SELSQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " &
                                         " t1.NENDO='" & WW_NENDO.ToString("yyyy/MM/dd") & "' AND " & "t1.TCD=" & RS1("tb1_TCD") & " AND " & "t1.HCD=" & RS1("tb1_HCD")
                    ' The database evaluates 01+28 through 06+28, so t1 through t6 select DIV 29
                    ' through 34, while the row read by RS1 is DIV 28.
                    W_SELSQL2 = W_SELSQL2 & " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' The reader from the previous RS1 row is released before its variable is
                    ' overwritten. As a result, at most one six-row reader is open beside RS1 at
                    ' any time.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    ' The year, prefecture and insurer in this query come from the same RS1 row
                    ' that the record below is built from. RS1 TCD and HCD are inserted as bare
                    ' values without quotes.
                    RS2 = dbj.ExecuteSql2(W_SELSQL2)

                    ' Slots 0 to 59 are used, with slot = 10 × (alias number − 1) + column
                    ' position, where J0001 is position 0, J0011 is 1 and so on to J0019 at 9. For
                    ' example, t3.J0013 lands in slot 23. A NULL column leaves its slot at its
                    ' start value ("0" for the amounts).
                    Dim wRsCnt(60) As String
                    ' The listed indices are positions 1 to 5, 8 and 9 of each ten-slot block,
                    ' that is J0011 to J0015, J0018 and J0019. Positions 0, 6 and 7 (J0001, J0016
                    ' and J0017) are left as Nothing, and slot 60 is never touched.
                    For Each k As Integer In {1, 2, 3, 4, 5, 8, 9, 11, 12, 13, 14, 15, 18, 19, 21, 22, 23, 24, 25, 28, 29, 31, 32, 33, 34, 35, 38, 39, 41, 42, 43, 44, 45, 48, 49, 51, 52, 53, 54, 55, 58, 59}
                        ' Starting these slots at the string "0" lets the later CDbl and
                        ' Decimal.Parse calls succeed when a column was NULL or when no row came
                        ' back.
                        wRsCnt(k) = "0"
                    Next
                    ' Only the first row is read. If the table held more than one row for any of
                    ' DIV 29 to 34 with the same year, prefecture and insurer, the join would
                    ' return several rows and all but the first would be ignored.
                    If RS2.HasRows AndAlso RS2.Read() Then
                        ' Each column is copied only when it is not NULL, so a NULL keeps the
                        ' start value set above. CStr turns the value into text using the current
                        ' culture, and the later CDbl and Decimal.Parse calls read it back under
                        ' that same culture.
                        If Not IsDBNull(RS2("t1_J0001")) Then
                            wRsCnt(0) = CStr(RS2("t1_J0001"))
                        End If
                        If Not IsDBNull(RS2("t1_J0011")) Then
                            wRsCnt(1) = CStr(RS2("t1_J0011"))
                        End If
                        If Not IsDBNull(RS2("t1_J0012")) Then
                            wRsCnt(2) = CStr(RS2("t1_J0012"))
                        End If
                        If Not IsDBNull(RS2("t1_J0013")) Then
                            wRsCnt(3) = CStr(RS2("t1_J0013"))
                        End If
                        If Not IsDBNull(RS2("t1_J0014")) Then
                            wRsCnt(4) = CStr(RS2("t1_J0014"))
                        End If
                        If Not IsDBNull(RS2("t1_J0015")) Then
                            wRsCnt(5) = CStr(RS2("t1_J0015"))
                        End If
                        If Not IsDBNull(RS2("t1_J0016")) Then
                            wRsCnt(6) = CStr(RS2("t1_J0016"))
                        End If
                        If Not IsDBNull(RS2("t1_J0017")) Then
                            wRsCnt(7) = CStr(RS2("t1_J0017"))
                        End If
                        If Not IsDBNull(RS2("t1_J0018")) Then
                            wRsCnt(8) = CStr(RS2("t1_J0018"))
                        End If
                        If Not IsDBNull(RS2("t1_J0019")) Then
                            wRsCnt(9) = CStr(RS2("t1_J0019"))
                        End If
                        ' From here t2 fills slots 10 to 19. The position within each block is the
                        ' same for every alias, which is what lets the later named copies read
                        ' each alias at a fixed step of 10.
                        If Not IsDBNull(RS2("t2_J0001")) Then
                            wRsCnt(10) = CStr(RS2("t2_J0001"))
                        End If
                        If Not IsDBNull(RS2("t2_J0011")) Then
                            wRsCnt(11) = CStr(RS2("t2_J0011"))
                        End If
                        If Not IsDBNull(RS2("t2_J0012")) Then
                            wRsCnt(12) = CStr(RS2("t2_J0012"))
                        End If
                        If Not IsDBNull(RS2("t2_J0013")) Then
                            wRsCnt(13) = CStr(RS2("t2_J0013"))
                        End If
                        If Not IsDBNull(RS2("t2_J0014")) Then
                            wRsCnt(14) = CStr(RS2("t2_J0014"))
                        End If
                        If Not IsDBNull(RS2("t2_J0015")) Then
                            wRsCnt(15) = CStr(RS2("t2_J0015"))
                        End If
                        If Not IsDBNull(RS2("t2_J0016")) Then
                            wRsCnt(16) = CStr(RS2("t2_J0016"))
                        End If
                        If Not IsDBNull(RS2("t2_J0017")) Then
                            wRsCnt(17) = CStr(RS2("t2_J0017"))
                        End If
                        If Not IsDBNull(RS2("t2_J0018")) Then
                            wRsCnt(18) = CStr(RS2("t2_J0018"))
                        End If
                        If Not IsDBNull(RS2("t2_J0019")) Then
                            wRsCnt(19) = CStr(RS2("t2_J0019"))
                        End If
                        If Not IsDBNull(RS2("t3_J0001")) Then
                            wRsCnt(20) = CStr(RS2("t3_J0001"))
                        End If
                        If Not IsDBNull(RS2("t3_J0011")) Then
                            wRsCnt(21) = CStr(RS2("t3_J0011"))
                        End If
                        If Not IsDBNull(RS2("t3_J0012")) Then
                            wRsCnt(22) = CStr(RS2("t3_J0012"))
                        End If
                        If Not IsDBNull(RS2("t3_J0013")) Then
                            wRsCnt(23) = CStr(RS2("t3_J0013"))
                        End If
                        If Not IsDBNull(RS2("t3_J0014")) Then
                            wRsCnt(24) = CStr(RS2("t3_J0014"))
                        End If
                        If Not IsDBNull(RS2("t3_J0015")) Then
                            wRsCnt(25) = CStr(RS2("t3_J0015"))
                        End If
                        If Not IsDBNull(RS2("t3_J0016")) Then
                            wRsCnt(26) = CStr(RS2("t3_J0016"))
                        End If
                        If Not IsDBNull(RS2("t3_J0017")) Then
                            wRsCnt(27) = CStr(RS2("t3_J0017"))
                        End If
                        If Not IsDBNull(RS2("t3_J0018")) Then
                            wRsCnt(28) = CStr(RS2("t3_J0018"))
                        End If
                        If Not IsDBNull(RS2("t3_J0019")) Then
                            wRsCnt(29) = CStr(RS2("t3_J0019"))
                        End If
                        If Not IsDBNull(RS2("t4_J0001")) Then
                            wRsCnt(30) = CStr(RS2("t4_J0001"))
                        End If
                        If Not IsDBNull(RS2("t4_J0011")) Then
                            wRsCnt(31) = CStr(RS2("t4_J0011"))
                        End If
                        If Not IsDBNull(RS2("t4_J0012")) Then
                            wRsCnt(32) = CStr(RS2("t4_J0012"))
                        End If
                        If Not IsDBNull(RS2("t4_J0013")) Then
                            wRsCnt(33) = CStr(RS2("t4_J0013"))
                        End If
                        If Not IsDBNull(RS2("t4_J0014")) Then
                            wRsCnt(34) = CStr(RS2("t4_J0014"))
                        End If
                        If Not IsDBNull(RS2("t4_J0015")) Then
                            wRsCnt(35) = CStr(RS2("t4_J0015"))
                        End If
                        If Not IsDBNull(RS2("t4_J0016")) Then
                            wRsCnt(36) = CStr(RS2("t4_J0016"))
                        End If
                        If Not IsDBNull(RS2("t4_J0017")) Then
                            wRsCnt(37) = CStr(RS2("t4_J0017"))
                        End If
                        If Not IsDBNull(RS2("t4_J0018")) Then
                            wRsCnt(38) = CStr(RS2("t4_J0018"))
                        End If
                        If Not IsDBNull(RS2("t4_J0019")) Then
                            wRsCnt(39) = CStr(RS2("t4_J0019"))
                        End If
                        If Not IsDBNull(RS2("t5_J0001")) Then
                            wRsCnt(40) = CStr(RS2("t5_J0001"))
                        End If
                        If Not IsDBNull(RS2("t5_J0011")) Then
                            wRsCnt(41) = CStr(RS2("t5_J0011"))
                        End If
                        If Not IsDBNull(RS2("t5_J0012")) Then
                            wRsCnt(42) = CStr(RS2("t5_J0012"))
                        End If
                        If Not IsDBNull(RS2("t5_J0013")) Then
                            wRsCnt(43) = CStr(RS2("t5_J0013"))
                        End If
                        If Not IsDBNull(RS2("t5_J0014")) Then
                            wRsCnt(44) = CStr(RS2("t5_J0014"))
                        End If
                        If Not IsDBNull(RS2("t5_J0015")) Then
                            wRsCnt(45) = CStr(RS2("t5_J0015"))
                        End If
                        If Not IsDBNull(RS2("t5_J0016")) Then
                            wRsCnt(46) = CStr(RS2("t5_J0016"))
                        End If
                        If Not IsDBNull(RS2("t5_J0017")) Then
                            wRsCnt(47) = CStr(RS2("t5_J0017"))
                        End If
                        If Not IsDBNull(RS2("t5_J0018")) Then
                            wRsCnt(48) = CStr(RS2("t5_J0018"))
                        End If
                        If Not IsDBNull(RS2("t5_J0019")) Then
                            wRsCnt(49) = CStr(RS2("t5_J0019"))
                        End If
                        If Not IsDBNull(RS2("t6_J0001")) Then
                            wRsCnt(50) = CStr(RS2("t6_J0001"))
                        End If
                        If Not IsDBNull(RS2("t6_J0011")) Then
                            wRsCnt(51) = CStr(RS2("t6_J0011"))
                        End If
                        If Not IsDBNull(RS2("t6_J0012")) Then
                            wRsCnt(52) = CStr(RS2("t6_J0012"))
                        End If
                        If Not IsDBNull(RS2("t6_J0013")) Then
                            wRsCnt(53) = CStr(RS2("t6_J0013"))
                        End If
                        If Not IsDBNull(RS2("t6_J0014")) Then
                            wRsCnt(54) = CStr(RS2("t6_J0014"))
                        End If
                        If Not IsDBNull(RS2("t6_J0015")) Then
                            wRsCnt(55) = CStr(RS2("t6_J0015"))
                        End If
                        If Not IsDBNull(RS2("t6_J0016")) Then
                            wRsCnt(56) = CStr(RS2("t6_J0016"))
                        End If
                        If Not IsDBNull(RS2("t6_J0017")) Then
                            wRsCnt(57) = CStr(RS2("t6_J0017"))
                        End If
                        If Not IsDBNull(RS2("t6_J0018")) Then
                            wRsCnt(58) = CStr(RS2("t6_J0018"))
                        End If
                        If Not IsDBNull(RS2("t6_J0019")) Then
                            wRsCnt(59) = CStr(RS2("t6_J0019"))
                        End If
                    End If

                    ' The named copies split the slots back out by alias. A name with nothing
                    ' after its last underscore is t1, not the RS1 row, and the suffixes 2 to 6
                    ' are t2 to t6. For example, W_J0013_4 is slot 33, t4's J0013.
                    Dim W_J0001_ As String = wRsCnt(0)
                    Dim W_J0001_2 As String = wRsCnt(10)
                    Dim W_J0001_3 As String = wRsCnt(20)
                    Dim W_J0001_4 As String = wRsCnt(30)
                    Dim W_J0001_5 As String = wRsCnt(40)
                    Dim W_J0001_6 As String = wRsCnt(50)

                    ' The J0011 copies take position 1 of each block, that is slots 1, 11, 21, 31,
                    ' 41 and 51. Every group below follows the same step of 10 from its own
                    ' starting position.
                    Dim W_J0011_ As String = wRsCnt(1)
                    Dim W_J0011_2 As String = wRsCnt(11)
                    Dim W_J0011_3 As String = wRsCnt(21)
                    Dim W_J0011_4 As String = wRsCnt(31)
                    Dim W_J0011_5 As String = wRsCnt(41)
                    Dim W_J0011_6 As String = wRsCnt(51)

                    Dim W_J0012_ As String = wRsCnt(2)
                    Dim W_J0012_2 As String = wRsCnt(12)
                    Dim W_J0012_3 As String = wRsCnt(22)
                    Dim W_J0012_4 As String = wRsCnt(32)
                    Dim W_J0012_5 As String = wRsCnt(42)
                    Dim W_J0012_6 As String = wRsCnt(52)

                    Dim W_J0013_ As String = wRsCnt(3)
                    Dim W_J0013_2 As String = wRsCnt(13)
                    Dim W_J0013_3 As String = wRsCnt(23)
                    Dim W_J0013_4 As String = wRsCnt(33)
                    Dim W_J0013_5 As String = wRsCnt(43)
                    Dim W_J0013_6 As String = wRsCnt(53)

                    Dim W_J0014_ As String = wRsCnt(4)
                    Dim W_J0014_2 As String = wRsCnt(14)
                    Dim W_J0014_3 As String = wRsCnt(24)
                    Dim W_J0014_4 As String = wRsCnt(34)
                    Dim W_J0014_5 As String = wRsCnt(44)
                    Dim W_J0014_6 As String = wRsCnt(54)

                    Dim W_J0015_ As String = wRsCnt(5)
                    Dim W_J0015_2 As String = wRsCnt(15)
                    Dim W_J0015_3 As String = wRsCnt(25)
                    Dim W_J0015_4 As String = wRsCnt(35)
                    Dim W_J0015_5 As String = wRsCnt(45)
                    Dim W_J0015_6 As String = wRsCnt(55)

                    ' The J0016 group takes position 6 of each block, that is slots 6, 16, 26, 36,
                    ' 46 and 56.
                    Dim W_J0016_ As String = wRsCnt(6)
                    Dim W_J0016_2 As String = wRsCnt(16)
                    Dim W_J0016_3 As String = wRsCnt(26)
                    Dim W_J0016_4 As String = wRsCnt(36)
                    Dim W_J0016_5 As String = wRsCnt(46)
                    Dim W_J0016_6 As String = wRsCnt(56)

                    ' The J0017 group takes position 7 of each block. Like the RS1 J0017 value,
                    ' these are multiplied by 100000 before formatting, giving the same five
                    ' implied decimals.
                    Dim W_J0017_ As String = wRsCnt(7)
                    Dim W_J0017_2 As String = wRsCnt(17)
                    Dim W_J0017_3 As String = wRsCnt(27)
                    Dim W_J0017_4 As String = wRsCnt(37)
                    Dim W_J0017_5 As String = wRsCnt(47)
                    Dim W_J0017_6 As String = wRsCnt(57)

                    Dim W_J0018_ As String = wRsCnt(8)
                    Dim W_J0018_2 As String = wRsCnt(18)
                    Dim W_J0018_3 As String = wRsCnt(28)
                    Dim W_J0018_4 As String = wRsCnt(38)
                    Dim W_J0018_5 As String = wRsCnt(48)
                    Dim W_J0018_6 As String = wRsCnt(58)

                    Dim W_J0019_ As String = wRsCnt(9)
                    Dim W_J0019_2 As String = wRsCnt(19)
                    Dim W_J0019_3 As String = wRsCnt(29)
                    Dim W_J0019_4 As String = wRsCnt(39)
                    Dim W_J0019_5 As String = wRsCnt(49)
                    Dim W_J0019_6 As String = wRsCnt(59)

                    '医科外来・入院データ
                    OUTCNT = OUTCNT + 1

                    ' Preserve can grow only the last dimension, so the field index is the fixed
                    ' first dimension (0 to 200) and each record is one column. OUTCNT is raised
                    ' first so the new record's column exists. JISYFDW and OUTCNT are not local,
                    ' so earlier contents are kept and this method appends after them.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the last two digits of the fiscal year are kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(RS1("tb1_NENDO")).ToString("yy")
                    ' The prefecture is padded to 2 digits and the insurer to 3: TCD 1 becomes
                    ' "01" and HCD 7 becomes "007". Wider values are written in full.
                    JISYFDW(1, OUTCNT) = Val(RS1("tb1_TCD")).ToString("00")
                    ' Val accepts the reader value as it is. An HCD with no leading digits becomes
                    ' 0 and is written as "000", and the same raw HCD and TCD are also used as the
                    ' key of the Refer2 lookup below.
                    JISYFDW(2, OUTCNT) = Val(RS1("tb1_HCD")).ToString("000")
                    ' Every record built by this method carries "07" in field 3.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Field 4 is the run date rather than a value from the data, so runs on
                    ' different days produce different records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The "0" format writes the 保険者マスタ DIV as a whole number with at least one
                    ' digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1("tb1_HCD") & " and TCD=" & RS1("tb1_TCD"))).ToString("0")

                    ' Field 6 is a blank filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' The J0001 text fields (47 for the RS1 row, 48 to 53 for t1 to t6) get
                    ' trailing spaces until LenB reports 10. A longer value is kept whole and is
                    ' not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(RS1("tb1_J0001")) < 10, RS1("tb1_J0001") & Space(10 - LenB(RS1("tb1_J0001"))), RS1("tb1_J0001"))
                    ' Each amount becomes a 13-character field: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to 12
                    ' digits. So -1234 is written as "-000000001234" and 56 as "0000000000056".
                    ' The format never truncates, so a magnitude of 10^12 or more makes the field
                    ' longer than 13 characters.
                    JISYFDW(77, OUTCNT) = If(RS1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0011"))).ToString("000000000000"))
                    ' J0012 to J0015, J0018 and J0019 follow the same pattern as J0011 above, and
                    ' only the source column and the target field change. J0016 is skipped, so
                    ' field 81 (J0015) is followed by field 82 (J0017).
                    JISYFDW(78, OUTCNT) = If(RS1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so the field carries five
                    ' implied decimal places: 0.12345 becomes 12345 and is written as
                    ' "0000000012345". The sign test uses the unscaled value, which has the same
                    ' sign as the scaled one.
                    JISYFDW(82, OUTCNT) = If(RS1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' Every amount is written as a whole number, because the twelve-zero format
                    ' rounds off any fractional part. For example, 12.6 is written as
                    ' "0000000000013".
                    JISYFDW(83, OUTCNT) = If(RS1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0018"))).ToString("000000000000"))
                    ' The sign test compares the raw reader value with 0 through late binding,
                    ' while the digits come from Decimal.Parse of that same value. A value that
                    ' can't be read as a number therefore throws here and reaches the Catch.
                    JISYFDW(84, OUTCNT) = If(RS1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0019"))).ToString("000000000000"))

                    ' The row read by RS1 fills fields 77 to 84, and each of t1 to t6 takes the
                    ' next eight. Block k therefore starts at 85 + 8 × (k − 1): t3 starts at 101
                    ' and t6 ends at 132.
                    JISYFDW(48, OUTCNT) = If(LenB(W_J0001_) < 10, W_J0001_ & Space(10 - LenB(W_J0001_)), W_J0001_)
                    ' W_J0011_ and the other W_ values are "0" when their column was NULL or the
                    ' six-row query returned nothing, and are written as zero. The J0017 slots stay
                    ' Nothing, and multiplying by 100000 first turns Nothing into 0, which is then
                    ' written as a zero field.
                    JISYFDW(85, OUTCNT) = If(CDbl(W_J0011_) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0011_)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0011_)).ToString("000000000000"))
                    ' Unlike the RS1 fields above, the sign here is taken from CDbl of the staged
                    ' text. The digits still come from Decimal.Parse of that same text.
                    JISYFDW(86, OUTCNT) = If(CDbl(W_J0012_) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0012_)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0012_)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(W_J0013_) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0013_)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0013_)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(W_J0014_) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0014_)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0014_)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(W_J0015_) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0015_)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0015_)).ToString("000000000000"))
                    ' As with the RS1 J0017, the scaled value keeps only whole units. For example,
                    ' 0.123456 becomes 12345.6 and is written as "0000000012346".
                    JISYFDW(90, OUTCNT) = If(CDbl(W_J0017_) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0017_ * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0017_ * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(W_J0018_) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0018_)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0018_)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(W_J0019_) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0019_)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0019_)).ToString("000000000000"))

                    ' t2's staged values, slots 10 to 19, go to text field 49 and amount fields 93
                    ' to 100, in the same column order as the t1 block.
                    JISYFDW(49, OUTCNT) = If(LenB(W_J0001_2) < 10, W_J0001_2 & Space(10 - LenB(W_J0001_2)), W_J0001_2)
                    JISYFDW(93, OUTCNT) = If(CDbl(W_J0011_2) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0011_2)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(W_J0012_2) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0012_2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(W_J0013_2) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0013_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(W_J0014_2) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0014_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(W_J0015_2) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0015_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(W_J0017_2) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(W_J0018_2) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0018_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(W_J0019_2) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0019_2)).ToString("000000000000"))

                    ' t3's staged values, slots 20 to 29, go to text field 50 and amount fields
                    ' 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(W_J0001_3) < 10, W_J0001_3 & Space(10 - LenB(W_J0001_3)), W_J0001_3)
                    JISYFDW(101, OUTCNT) = If(CDbl(W_J0011_3) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0011_3)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(W_J0012_3) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0012_3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(W_J0013_3) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0013_3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(W_J0014_3) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0014_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(W_J0015_3) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0015_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(W_J0017_3) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(W_J0018_3) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0018_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(W_J0019_3) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0019_3)).ToString("000000000000"))

                    ' t4's staged values, slots 30 to 39, go to text field 51 and amount fields
                    ' 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(W_J0001_4) < 10, W_J0001_4 & Space(10 - LenB(W_J0001_4)), W_J0001_4)
                    JISYFDW(109, OUTCNT) = If(CDbl(W_J0011_4) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0011_4)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(W_J0012_4) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0012_4)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(W_J0013_4) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0013_4)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(W_J0014_4) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0014_4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(W_J0015_4) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0015_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(W_J0017_4) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0017_4 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(W_J0018_4) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0018_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(W_J0019_4) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0019_4)).ToString("000000000000"))

                    ' t5's staged values, slots 40 to 49, go to text field 52 and amount fields
                    ' 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(W_J0001_5) < 10, W_J0001_5 & Space(10 - LenB(W_J0001_5)), W_J0001_5)
                    JISYFDW(117, OUTCNT) = If(CDbl(W_J0011_5) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0011_5)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(W_J0012_5) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0012_5)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(W_J0013_5) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0013_5)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(W_J0014_5) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0014_5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(W_J0015_5) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0015_5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(W_J0017_5) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(W_J0018_5) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0018_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(W_J0019_5) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0019_5)).ToString("000000000000"))

                    ' t6's staged values, slots 50 to 59, go to text field 53 and amount fields
                    ' 125 to 132. Fields 7 to 46, 54 to 76 and 133 to 200 of the new column are
                    ' not assigned by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(W_J0001_6) < 10, W_J0001_6 & Space(10 - LenB(W_J0001_6)), W_J0001_6)
                    JISYFDW(125, OUTCNT) = If(CDbl(W_J0011_6) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0011_6)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(W_J0012_6) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0012_6)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(W_J0013_6) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0013_6)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(W_J0014_6) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0014_6)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(W_J0015_6) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0015_6)).ToString("000000000000"))
                    ' t6's J0017 is the last scaled field of the record. Like every J0017 field,
                    ' its twelve digits carry five implied decimal places.
                    JISYFDW(130, OUTCNT) = If(CDbl(W_J0017_6) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0017_6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(W_J0018_6) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0018_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(W_J0019_6) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0019_6)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The caught exception is kept as InnerException, and the method name is prefixed to
            ' its message. Records appended before the failing row stay in JISYFDW and remain
            ' counted in OUTCNT.
            Throw New Exception("DJOY08031F07 " & ex.Message, ex)
        Finally
            ' The Finally runs after a normal finish and also after the Catch rethrows, so both
            ' readers are released in either case. RS2 is closed first, while RS1 is still open.
            If RS2 IsNot Nothing Then RS2.Dispose()
            If RS1 IsNot Nothing Then
                RS1.Dispose()
            End If
        End Try

        ' Because the Catch always rethrows, this line is reached only when the loop has finished,
        ' and only after the Finally has released both readers.
        DJOY08031F07 = True
    End Function

End Class

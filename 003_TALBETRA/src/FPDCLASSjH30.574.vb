' Builds fixed-width report records for one prefecture over a range of years and appends them, one
' column per record, to the two-dimensional array JISYFDW that the rest of the class shares.
' DJOY07025F05 first queries the DIV 19 rows of JISY08F21A. For each row it runs a six-way
' self-join to fetch the DIV 20–25 rows of the same year, prefecture and insurer, then writes
' header fields, padded text and signed 13-character amounts into fixed slots of a new column.
' OUTCNT counts the columns written so far and must stay equal to the array's second bound.
' DigitCodeLiteral checks each TCD and HCD value before it is pasted into SQL text, so those parts
' of every query are plain digit strings.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Appends one fixed-width record column to JISYFDW for each DIV 19 row in the year range for
    ''' one prefecture. If the insurer number is empty, all insurers in the prefecture are included;
    ''' otherwise only that insurer is. Each record carries the outer row's fields plus those of the
    ''' matching DIV 20–25 rows.
    ''' </summary>
    Public Function DJOY07025F05(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader for the outer DIV 19 query. It is declared outside the Try so that the Finally
        ' block can dispose it whether the query, the loop or the formatting failed.
        Dim JISmeisaiReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Reader for the per-row six-way join. One variable serves every outer row: the previous
        ' reader is disposed before the next query is assigned, and the Finally block disposes the
        ' last one.
        Dim kyufuReader As System.Data.Odbc.OdbcDataReader = Nothing

        ' Text of the outer query, built once before the loop from the four arguments.
        Dim Sql As String = ""
        ' Text of the inner join query, rebuilt from empty for each outer row so that it holds
        ' only that row's year, prefecture and insurer.
        Dim s As String = ""

        ' Outer columns are aliased with a tb1_ prefix and read by those names in the loop, so
        ' renaming an alias here means changing every matching reader lookup below.
        Sql = "Select "
        ' NENDO is read in the loop by CDate and again by DateTime.Parse, so the value must come
        ' back in a form both of them accept as a date. Otherwise the row throws and the whole run
        ' ends.
        Sql = Sql & " tb1.NENDO As tb1_NENDO"
        ' TCD becomes header slot 1 through Val and the format "00", so "13" stays "13" and "5"
        ' becomes "05". The raw value also goes through DigitCodeLiteral into the inner query and
        ' into the Refer2 lookup.
        Sql = Sql & ", tb1.TCD As tb1_TCD"
        ' HCD becomes header slot 2 through Val and the format "000", so "7" becomes "007". A
        ' value with four or more digits keeps all of them and widens the field.
        Sql = Sql & ", tb1.HCD As tb1_HCD"
        ' J0001 is written as a text field padded to ten by LenB (slot 47 for this row). The
        ' remaining J columns are the eight amounts written as signed 13-character fields.
        Sql = Sql & ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0015 of the outer row go to slots 77 to 81, in this order, with no scaling.
        Sql = Sql & ", tb1.J0011 As tb1_J0011"
        Sql = Sql & ", tb1.J0012 As tb1_J0012"
        Sql = Sql & ", tb1.J0013 As tb1_J0013"
        Sql = Sql & ", tb1.J0014 As tb1_J0014"
        Sql = Sql & ", tb1.J0015 As tb1_J0015"
        ' J0017 is the one amount multiplied by 100000 before it is written (slot 82 for the outer
        ' row). It is skipped in the preset list that the inner values use.
        Sql = Sql & ", tb1.J0017 As tb1_J0017"
        ' J0018 and J0019 go to slots 83 and 84 unscaled. The outer query skips J0016 just as the
        ' inner one does.
        Sql = Sql & ", tb1.J0018 As tb1_J0018"
        Sql = Sql & ", tb1.J0019 As tb1_J0019"
        Sql = Sql & ", tb1.NENDO  As tb1_NENDO "
        Sql = Sql & ", tb1.TCD  As tb1_TCD "
        Sql = Sql & ", tb1.HCD  As tb1_HCD "

        ' The outer and inner queries read only this one table. The DIV column separates the row
        ' kinds: DIV 19 for the outer row and DIV 20 to 25 for the six joined copies.
        Sql = Sql & " from JISY08F21A As tb1 "

        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Both branches exclude insurer codes 901 to 914 and require DIV 19. They also require
            ' a row in 保険者マスタ for the same TCD and HCD, and J_FPD = 1 in 報告マスタ. The J_FPD subquery
            ' is scalar, so it must yield at most one row per TCD/HCD. When there is no row it
            ' gives NULL, and "NULL = 1" is not true, so the insurer is left out.
            Sql = Sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & DigitCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                "  and   tb1.DIV=19" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" &
                "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' A non-empty insurer number narrows the result to that one insurer. All other filters
            ' match the branch above.
            Sql = Sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & DigitCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                "   and   tb1.HCD=" & DigitCodeLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                "   and   tb1.DIV=19" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" &
                "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Replaced by Return True at the end. The method never hands back False; every failure
        ' leaves as an exception.
        DJOY07025F05 = False

        ' Everything that reads the database or formats output sits inside this Try, so any
        ' failure in the loop is rethrown with the method name and both readers are disposed.
        Try
            ' The outer reader stays open while each inner query is run and read, so two result
            ' sets are in use at the same time throughout the loop.
            JISmeisaiReader = dbj.ExecuteSql2(Sql)
            ' With no rows, JISYFDW and OUTCNT are left unchanged.
            If JISmeisaiReader.HasRows = True Then

                ' Each outer row yields exactly one new column. The inner query and the formatting
                ' below run once per row.
                While JISmeisaiReader.Read = True

                    ' CDate reads the value with the current culture. A value it cannot read
                    ' throws, which ends the whole run.
                    Dim N年度 As Date = CDate(JISmeisaiReader("tb1_NENDO"))
                    ' Cleared on each pass so that no filters from the previous row carry over.
                    s = ""
                    ' Self-join of six copies of the same table, tied together by identical NENDO,
                    ' TCD and HCD, so that the six DIV variants come back as one wide row.
                    s = s & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," &
                        "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," &
                        "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," &
                        "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," &
                        "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," &
                        "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' Six aliases of JISY08F21A, one per DIV 20–25 row. The join conditions are
                    ' written in the WHERE clause, so without the NENDO, TCD and HCD equalities
                    ' below the aliases would combine freely and multiply the rows.
                    s = s & " FROM JISY08F21A As t1,JISY08F21A As t2,JISY08F21A As t3,JISY08F21A As t4,JISY08F21A As t5,JISY08F21A As t6"

                    ' Only t1 is pinned to the outer row's year, prefecture and insurer, and t2 to
                    ' t6 follow through their equalities with t1. The year is sent back as
                    ' yyyy/MM/dd text, so a year read as 2019-04-01 becomes '2019/04/01'. If the
                    ' database does not match that text to NENDO, no row comes back and the inner
                    ' amounts are written as zero.
                    s = s & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                        " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                        " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                        " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                        " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                        " AND  t1.NENDO='" & N年度.ToString("yyyy/MM/dd") & "'" &
                        " AND t1.TCD=" & DigitCodeLiteral(JISmeisaiReader("tb1_TCD")) &
                        " AND t1.HCD=" & DigitCodeLiteral(JISmeisaiReader("tb1_HCD"))

                    ' The six copies are told apart only by DIV. 01+19 through 06+19 evaluate to
                    ' 20, 21, 22, 23, 24 and 25, while the outer row is DIV 19. If any one of
                    ' those six rows is absent for the year, prefecture and insurer, the join
                    ' returns no row at all.
                    s = s & " AND t1.DIV=01+19" &
                        " AND t2.DIV=02+19" &
                        " AND t3.DIV=03+19" &
                        " AND t4.DIV=04+19" &
                        " AND t5.DIV=05+19" &
                        " AND t6.DIV=06+19"

                    ' Closes the previous row's inner reader before the next query is run, so at
                    ' most one inner reader is open at once. On the first pass the variable is
                    ' still Nothing and nothing is closed.
                    If kyufuReader IsNot Nothing Then kyufuReader.Dispose()
                    ' Only the first row of this result is read below. If the join returns more
                    ' than one row, the rest are ignored.
                    kyufuReader = dbj.ExecuteSql2(s)

                    ' Slots 0–53 hold the six inner rows, nine fields each, in the order J0001,
                    ' J0011, J0012, J0013, J0014, J0015, J0017, J0018, J0019. Copy k (t1 = 1)
                    ' field f lands at (k-1)*9 + f. For example, t3_J0014 is 2*9 + 4 = 22. Slot 54
                    ' is never written.
                    Dim JISmeisaiData(54) As String
                    ' Presets to "0" the seven amount slots of each copy other than J0017, at
                    ' offsets 1–5, 7 and 8 from each base of 0, 9, 18, 27, 36 and 45, so that a
                    ' NULL amount is written as zero. The J0001 slots (0, 9, 18, 27, 36, 45) and
                    ' the J0017 slots (6, 15, 24, 33, 42, 51) are not in the list and stay Nothing
                    ' unless the inner row fills them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        JISmeisaiData(k) = "0"
                    Next

                    ' With no inner row, every slot keeps its start value and the amounts below are
                    ' written as zero.
                    If kyufuReader.HasRows = True AndAlso kyufuReader.Read() Then
                        ' Each column is copied only when it is not DBNull, so a NULL keeps the
                        ' preset "0", or Nothing for J0001 and J0017. Assigning to the String
                        ' array converts the database value to text, and the formatting below
                        ' parses that text back into a number.
                        If IsDBNull(kyufuReader("t1_J0001")) = False Then
                            ' t1 is the DIV 20 row, and its nine fields fill slots 0–8.
                            JISmeisaiData(0) = kyufuReader("t1_J0001")
                        End If
                        If IsDBNull(kyufuReader("t1_J0011")) = False Then
                            JISmeisaiData(1) = kyufuReader("t1_J0011")
                        End If
                        If IsDBNull(kyufuReader("t1_J0012")) = False Then
                            JISmeisaiData(2) = kyufuReader("t1_J0012")
                        End If
                        If IsDBNull(kyufuReader("t1_J0013")) = False Then
                            JISmeisaiData(3) = kyufuReader("t1_J0013")
                        End If
                        If IsDBNull(kyufuReader("t1_J0014")) = False Then
                            JISmeisaiData(4) = kyufuReader("t1_J0014")
                        End If
                        If IsDBNull(kyufuReader("t1_J0015")) = False Then
                            JISmeisaiData(5) = kyufuReader("t1_J0015")
                        End If
                        If IsDBNull(kyufuReader("t1_J0017")) = False Then
                            JISmeisaiData(6) = kyufuReader("t1_J0017")
                        End If
                        If IsDBNull(kyufuReader("t1_J0018")) = False Then
                            JISmeisaiData(7) = kyufuReader("t1_J0018")
                        End If
                        If IsDBNull(kyufuReader("t1_J0019")) = False Then
                            JISmeisaiData(8) = kyufuReader("t1_J0019")
                        End If

                        ' t2 is the DIV 21 row, and its nine fields fill slots 9–17 in the same
                        ' field order as t1.
                        If IsDBNull(kyufuReader("t2_J0001")) = False Then
                            JISmeisaiData(9) = kyufuReader("t2_J0001")
                        End If
                        If IsDBNull(kyufuReader("t2_J0011")) = False Then
                            JISmeisaiData(10) = kyufuReader("t2_J0011")
                        End If
                        If IsDBNull(kyufuReader("t2_J0012")) = False Then
                            JISmeisaiData(11) = kyufuReader("t2_J0012")
                        End If
                        If IsDBNull(kyufuReader("t2_J0013")) = False Then
                            JISmeisaiData(12) = kyufuReader("t2_J0013")
                        End If
                        If IsDBNull(kyufuReader("t2_J0014")) = False Then
                            JISmeisaiData(13) = kyufuReader("t2_J0014")
                        End If
                        If IsDBNull(kyufuReader("t2_J0015")) = False Then
                            JISmeisaiData(14) = kyufuReader("t2_J0015")
                        End If
                        If IsDBNull(kyufuReader("t2_J0017")) = False Then
                            JISmeisaiData(15) = kyufuReader("t2_J0017")
                        End If
                        If IsDBNull(kyufuReader("t2_J0018")) = False Then
                            JISmeisaiData(16) = kyufuReader("t2_J0018")
                        End If
                        If IsDBNull(kyufuReader("t2_J0019")) = False Then
                            JISmeisaiData(17) = kyufuReader("t2_J0019")
                        End If

                        ' t3 is the DIV 22 row, slots 18–26.
                        If IsDBNull(kyufuReader("t3_J0001")) = False Then
                            JISmeisaiData(18) = kyufuReader("t3_J0001")
                        End If
                        If IsDBNull(kyufuReader("t3_J0011")) = False Then
                            JISmeisaiData(19) = kyufuReader("t3_J0011")
                        End If
                        If IsDBNull(kyufuReader("t3_J0012")) = False Then
                            JISmeisaiData(20) = kyufuReader("t3_J0012")
                        End If
                        If IsDBNull(kyufuReader("t3_J0013")) = False Then
                            JISmeisaiData(21) = kyufuReader("t3_J0013")
                        End If
                        If IsDBNull(kyufuReader("t3_J0014")) = False Then
                            JISmeisaiData(22) = kyufuReader("t3_J0014")
                        End If
                        If IsDBNull(kyufuReader("t3_J0015")) = False Then
                            JISmeisaiData(23) = kyufuReader("t3_J0015")
                        End If
                        If IsDBNull(kyufuReader("t3_J0017")) = False Then
                            JISmeisaiData(24) = kyufuReader("t3_J0017")
                        End If
                        If IsDBNull(kyufuReader("t3_J0018")) = False Then
                            JISmeisaiData(25) = kyufuReader("t3_J0018")
                        End If
                        If IsDBNull(kyufuReader("t3_J0019")) = False Then
                            JISmeisaiData(26) = kyufuReader("t3_J0019")
                        End If

                        ' t4 is the DIV 23 row, slots 27–35.
                        If IsDBNull(kyufuReader("t4_J0001")) = False Then
                            JISmeisaiData(27) = kyufuReader("t4_J0001")
                        End If
                        If IsDBNull(kyufuReader("t4_J0011")) = False Then
                            JISmeisaiData(28) = kyufuReader("t4_J0011")
                        End If
                        If IsDBNull(kyufuReader("t4_J0012")) = False Then
                            JISmeisaiData(29) = kyufuReader("t4_J0012")
                        End If
                        If IsDBNull(kyufuReader("t4_J0013")) = False Then
                            JISmeisaiData(30) = kyufuReader("t4_J0013")
                        End If
                        If IsDBNull(kyufuReader("t4_J0014")) = False Then
                            JISmeisaiData(31) = kyufuReader("t4_J0014")
                        End If
                        If IsDBNull(kyufuReader("t4_J0015")) = False Then
                            JISmeisaiData(32) = kyufuReader("t4_J0015")
                        End If
                        If IsDBNull(kyufuReader("t4_J0017")) = False Then
                            JISmeisaiData(33) = kyufuReader("t4_J0017")
                        End If
                        If IsDBNull(kyufuReader("t4_J0018")) = False Then
                            JISmeisaiData(34) = kyufuReader("t4_J0018")
                        End If
                        If IsDBNull(kyufuReader("t4_J0019")) = False Then
                            JISmeisaiData(35) = kyufuReader("t4_J0019")
                        End If

                        ' t5 is the DIV 24 row, slots 36–44.
                        If IsDBNull(kyufuReader("t5_J0001")) = False Then
                            JISmeisaiData(36) = kyufuReader("t5_J0001")
                        End If
                        If IsDBNull(kyufuReader("t5_J0011")) = False Then
                            JISmeisaiData(37) = kyufuReader("t5_J0011")
                        End If
                        If IsDBNull(kyufuReader("t5_J0012")) = False Then
                            JISmeisaiData(38) = kyufuReader("t5_J0012")
                        End If
                        If IsDBNull(kyufuReader("t5_J0013")) = False Then
                            JISmeisaiData(39) = kyufuReader("t5_J0013")
                        End If
                        If IsDBNull(kyufuReader("t5_J0014")) = False Then
                            JISmeisaiData(40) = kyufuReader("t5_J0014")
                        End If
                        If IsDBNull(kyufuReader("t5_J0015")) = False Then
                            JISmeisaiData(41) = kyufuReader("t5_J0015")
                        End If
                        If IsDBNull(kyufuReader("t5_J0017")) = False Then
                            JISmeisaiData(42) = kyufuReader("t5_J0017")
                        End If
                        If IsDBNull(kyufuReader("t5_J0018")) = False Then
                            JISmeisaiData(43) = kyufuReader("t5_J0018")
                        End If
                        If IsDBNull(kyufuReader("t5_J0019")) = False Then
                            JISmeisaiData(44) = kyufuReader("t5_J0019")
                        End If

                        ' t6 is the DIV 25 row, slots 45–53. Together these six blocks fill each
                        ' slot from 0 to 53 at most once.
                        If IsDBNull(kyufuReader("t6_J0001")) = False Then
                            JISmeisaiData(45) = kyufuReader("t6_J0001")
                        End If
                        If IsDBNull(kyufuReader("t6_J0011")) = False Then
                            JISmeisaiData(46) = kyufuReader("t6_J0011")
                        End If
                        If IsDBNull(kyufuReader("t6_J0012")) = False Then
                            JISmeisaiData(47) = kyufuReader("t6_J0012")
                        End If
                        If IsDBNull(kyufuReader("t6_J0013")) = False Then
                            JISmeisaiData(48) = kyufuReader("t6_J0013")
                        End If
                        If IsDBNull(kyufuReader("t6_J0014")) = False Then
                            JISmeisaiData(49) = kyufuReader("t6_J0014")
                        End If
                        If IsDBNull(kyufuReader("t6_J0015")) = False Then
                            JISmeisaiData(50) = kyufuReader("t6_J0015")
                        End If
                        If IsDBNull(kyufuReader("t6_J0017")) = False Then
                            JISmeisaiData(51) = kyufuReader("t6_J0017")
                        End If
                        If IsDBNull(kyufuReader("t6_J0018")) = False Then
                            JISmeisaiData(52) = kyufuReader("t6_J0018")
                        End If
                        If IsDBNull(kyufuReader("t6_J0019")) = False Then
                            JISmeisaiData(53) = kyufuReader("t6_J0019")
                        End If

                    End If

                    ' Copies the slots into named locals so that the output section can name each
                    ' value by copy and field. Each group of six reads the same field of t1 to t6,
                    ' nine slots apart.
                    Dim t1_J0001 As String = JISmeisaiData(0)
                    Dim t2_J0001 As String = JISmeisaiData(9)
                    Dim t3_J0001 As String = JISmeisaiData(18)
                    Dim t4_J0001 As String = JISmeisaiData(27)
                    Dim t5_J0001 As String = JISmeisaiData(36)
                    Dim t6_J0001 As String = JISmeisaiData(45)

                    ' J0011 of the six copies, from slots 1, 10, 19, 28, 37 and 46.
                    Dim t1_J0011 As String = JISmeisaiData(1)
                    Dim t2_J0011 As String = JISmeisaiData(10)
                    Dim t3_J0011 As String = JISmeisaiData(19)
                    Dim t4_J0011 As String = JISmeisaiData(28)
                    Dim t5_J0011 As String = JISmeisaiData(37)
                    Dim t6_J0011 As String = JISmeisaiData(46)

                    ' J0012 comes from slots 2, 11, 20, 29, 38 and 47.
                    Dim t1_J0012 As String = JISmeisaiData(2)
                    Dim t2_J0012 As String = JISmeisaiData(11)
                    Dim t3_J0012 As String = JISmeisaiData(20)
                    Dim t4_J0012 As String = JISmeisaiData(29)
                    Dim t5_J0012 As String = JISmeisaiData(38)
                    Dim t6_J0012 As String = JISmeisaiData(47)

                    ' J0013 comes from slots 3, 12, 21, 30, 39 and 48.
                    Dim t1_J0013 As String = JISmeisaiData(3)
                    Dim t2_J0013 As String = JISmeisaiData(12)
                    Dim t3_J0013 As String = JISmeisaiData(21)
                    Dim t4_J0013 As String = JISmeisaiData(30)
                    Dim t5_J0013 As String = JISmeisaiData(39)
                    Dim t6_J0013 As String = JISmeisaiData(48)

                    ' J0014 comes from slots 4, 13, 22, 31, 40 and 49.
                    Dim t1_J0014 As String = JISmeisaiData(4)
                    Dim t2_J0014 As String = JISmeisaiData(13)
                    Dim t3_J0014 As String = JISmeisaiData(22)
                    Dim t4_J0014 As String = JISmeisaiData(31)
                    Dim t5_J0014 As String = JISmeisaiData(40)
                    Dim t6_J0014 As String = JISmeisaiData(49)

                    ' J0015 comes from slots 5, 14, 23, 32, 41 and 50.
                    Dim t1_J0015 As String = JISmeisaiData(5)
                    Dim t2_J0015 As String = JISmeisaiData(14)
                    Dim t3_J0015 As String = JISmeisaiData(23)
                    Dim t4_J0015 As String = JISmeisaiData(32)
                    Dim t5_J0015 As String = JISmeisaiData(41)
                    Dim t6_J0015 As String = JISmeisaiData(50)

                    ' J0017 comes from slots 6, 15, 24, 33, 42 and 51. These slots were not
                    ' preset, so they hold Nothing when no inner row was read or the column was
                    ' NULL.
                    Dim t1_J0017 As String = JISmeisaiData(6)
                    Dim t2_J0017 As String = JISmeisaiData(15)
                    Dim t3_J0017 As String = JISmeisaiData(24)
                    Dim t4_J0017 As String = JISmeisaiData(33)
                    Dim t5_J0017 As String = JISmeisaiData(42)
                    Dim t6_J0017 As String = JISmeisaiData(51)

                    ' J0018 comes from slots 7, 16, 25, 34, 43 and 52.
                    Dim t1_J0018 As String = JISmeisaiData(7)
                    Dim t2_J0018 As String = JISmeisaiData(16)
                    Dim t3_J0018 As String = JISmeisaiData(25)
                    Dim t4_J0018 As String = JISmeisaiData(34)
                    Dim t5_J0018 As String = JISmeisaiData(43)
                    Dim t6_J0018 As String = JISmeisaiData(52)

                    ' J0019 comes from slots 8, 17, 26, 35, 44 and 53.
                    Dim t1_J0019 As String = JISmeisaiData(8)
                    Dim t2_J0019 As String = JISmeisaiData(17)
                    Dim t3_J0019 As String = JISmeisaiData(26)
                    Dim t4_J0019 As String = JISmeisaiData(35)
                    Dim t5_J0019 As String = JISmeisaiData(44)
                    Dim t6_J0019 As String = JISmeisaiData(53)

                    ' OUTCNT and JISYFDW live outside this method, so each call appends columns
                    ' after those already present rather than starting over. OUTCNT is raised
                    ' before the ReDim, so a row is written at the new index; if OUTCNT starts at
                    ' 0, column 0 is never filled here.
                    OUTCNT += 1

                    ' ReDim Preserve may only change the last bound, which is why the row index is
                    ' the second dimension. The first bound must stay 200 once the array exists,
                    ' or the ReDim raises an error. Slots 0 to 200 exist, but this method fills
                    ' only 0–6 and 47–132.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'ヘッダーの準備　年度
                    JISYFDW(0, OUTCNT) = DateTime.Parse(JISmeisaiReader("tb1_NENDO")).ToString("yy")
                    'ヘッダーの準備　都道府県コード
                    JISYFDW(1, OUTCNT) = Val(JISmeisaiReader("tb1_TCD")).ToString("00")
                    'ヘッダーの準備　保険者番号
                    JISYFDW(2, OUTCNT) = Val(JISmeisaiReader("tb1_HCD")).ToString("000")
                    ' The same fixed code "05" is written to slot 3 of every record this method
                    ' produces.
                    JISYFDW(3, OUTCNT) = "05"
                    ' Creation date from the server clock in yyMMdd: six digits, year, month and
                    ' day.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The insurer type is looked up by HCD and TCD. If the looked-up
                    ' text has no leading digits, Val returns 0 and the field becomes "0". A value
                    ' of 10 or more prints as more than one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DigitCodeLiteral(JISmeisaiReader("tb1_HCD")) & " and TCD=" & DigitCodeLiteral(JISmeisaiReader("tb1_TCD")))).ToString("0") '保険者種類コード
                    ' 84 spaces of filler. The width is fixed by the record layout, so changing it
                    ' shifts every later field.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)  'フィラー

                    ' Right-pads with spaces until LenB reaches 10. A value already at 10 or more
                    ' is kept whole, not cut, so the field can be longer than 10.
                    JISYFDW(47, OUTCNT) = If(LenB(JISmeisaiReader("tb1_J0001")) < 10,
                                         JISmeisaiReader("tb1_J0001") & New String(" "c, 10 - LenB(JISmeisaiReader("tb1_J0001"))),
                                         JISmeisaiReader("tb1_J0001"))
                    ' Signed field of 13 characters: a leading "0" for zero or more, or "-" for
                    ' negative, then the absolute value in twelve zero-padded digits. For example,
                    ' 42 gives "0000000000042" and -42 gives "-000000000042". The format has no
                    ' decimals, so a fraction is rounded: 12.6 gives "0000000000013". Magnitudes
                    ' of 10^12 or more print extra digits and widen the field.
                    JISYFDW(77, OUTCNT) = If(JISmeisaiReader("tb1_J0011") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0011"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0011"))).ToString("000000000000"))
                    ' J0012 in slot 78 follows the same sign-and-twelve-digits rule as slot 77. So
                    ' do slots 79 to 81 for J0013 to J0015.
                    JISYFDW(78, OUTCNT) = If(JISmeisaiReader("tb1_J0012") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0012"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(JISmeisaiReader("tb1_J0013") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0013"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(JISmeisaiReader("tb1_J0014") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0014"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(JISmeisaiReader("tb1_J0015") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0015"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so five decimal places survive
                    ' as implied digits. For example, 1.23456 becomes 123456, written
                    ' "0000000123456". Digits past the fifth place are rounded away. The CStr /
                    ' Decimal.Parse round trip uses the current culture on both sides.
                    JISYFDW(82, OUTCNT) = If(JISmeisaiReader("tb1_J0017") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(JISmeisaiReader("tb1_J0017") * 100000))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(JISmeisaiReader("tb1_J0017") * 100000))).ToString("000000000000"))
                    ' J0018 and J0019 go to slots 83 and 84 without scaling. Only J0017 is
                    ' multiplied by 100000.
                    JISYFDW(83, OUTCNT) = If(JISmeisaiReader("tb1_J0018") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0018"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(JISmeisaiReader("tb1_J0019") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0019"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(JISmeisaiReader("tb1_J0019"))).ToString("000000000000"))

                    ' Output layout per copy: J0001 goes to 47+k and the eight numbers to 77+8k
                    ' through 84+8k, with k = 0 for the outer row. For example, t3 uses 50 and
                    ' 101–108, and t6 uses 53 and 125–132.
                    JISYFDW(48, OUTCNT) = If(LenB(t1_J0001) < 10,
                                         t1_J0001 & New String(" "c, 10 - LenB(t1_J0001)),
                                         t1_J0001)
                    ' Decimal.Parse throws on non-numeric text. A slot not filled because its column
                    ' was NULL is still "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(t1_J0011 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"))
                    ' The inner values are Strings. The >= 0 test converts the text to Double,
                    ' while the digits come from Decimal.Parse of the same text, so the sign test
                    ' and the magnitude use separate conversions of one value.
                    JISYFDW(86, OUTCNT) = If(t1_J0012 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(t1_J0013 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t1_J0014 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t1_J0015 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"))
                    ' Same scaling as slot 82, applied to t1. An inner J0017 of 0.5 gives 50000
                    ' and is written as "0000000050000".
                    JISYFDW(90, OUTCNT) = If(t1_J0017 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(t1_J0017 * 100000))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(t1_J0017 * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t1_J0018 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(t1_J0019 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"))

                    ' The t2 (DIV 21) values use 47+k and 77+8k with k = 2: text in slot 49 and
                    ' amounts in slots 93–100.
                    JISYFDW(49, OUTCNT) = If(LenB(t2_J0001) < 10,
                                         t2_J0001 & New String(" "c, 10 - LenB(t2_J0001)),
                                         t2_J0001)
                    ' t2_J0011 arrives here as the text read from the DIV 21 row, or as "0" when
                    ' that row was absent or the value was NULL.
                    JISYFDW(93, OUTCNT) = If(t2_J0011 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t2_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t2_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t2_J0012 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t2_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t2_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(t2_J0013 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t2_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t2_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t2_J0014 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t2_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t2_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t2_J0015 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t2_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t2_J0015)).ToString("000000000000"))
                    ' Scaled by 100000 like every J0017 slot. For example, 2.5 becomes 250000 and
                    ' is written as "0000000250000".
                    JISYFDW(98, OUTCNT) = If(t2_J0017 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(t2_J0017 * 100000))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(t2_J0017 * 100000))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t2_J0018 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t2_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t2_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(t2_J0019 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t2_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t2_J0019)).ToString("000000000000"))

                    ' The t3 (DIV 22) values use k = 3: text in slot 50 and amounts in slots
                    ' 101–108.
                    JISYFDW(50, OUTCNT) = If(LenB(t3_J0001) < 10,
                                         t3_J0001 & New String(" "c, 10 - LenB(t3_J0001)),
                                         t3_J0001)
                    JISYFDW(101, OUTCNT) = If(t3_J0011 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t3_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t3_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(t3_J0012 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t3_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t3_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(t3_J0013 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t3_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t3_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(t3_J0014 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t3_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t3_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(t3_J0015 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t3_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t3_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(t3_J0017 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(t3_J0017 * 100000))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(t3_J0017 * 100000))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(t3_J0018 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t3_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t3_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(t3_J0019 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t3_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t3_J0019)).ToString("000000000000"))

                    ' The t4 (DIV 23) values use k = 4: text in slot 51 and amounts in slots
                    ' 109–116.
                    JISYFDW(51, OUTCNT) = If(LenB(t4_J0001) < 10,
                                         t4_J0001 & New String(" "c, 10 - LenB(t4_J0001)),
                                         t4_J0001)
                    JISYFDW(109, OUTCNT) = If(t4_J0011 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t4_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t4_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(t4_J0012 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t4_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t4_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(t4_J0013 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t4_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t4_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(t4_J0014 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t4_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t4_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(t4_J0015 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t4_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t4_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(t4_J0017 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(t4_J0017 * 100000))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(t4_J0017 * 100000))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(t4_J0018 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t4_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t4_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(t4_J0019 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t4_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t4_J0019)).ToString("000000000000"))

                    ' The t5 (DIV 24) values use k = 5: text in slot 52 and amounts in slots
                    ' 117–124.
                    JISYFDW(52, OUTCNT) = If(LenB(t5_J0001) < 10,
                                         t5_J0001 & New String(" "c, 10 - LenB(t5_J0001)),
                                         t5_J0001)
                    JISYFDW(117, OUTCNT) = If(t5_J0011 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t5_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t5_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(t5_J0012 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t5_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t5_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(t5_J0013 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t5_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t5_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(t5_J0014 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t5_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t5_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(t5_J0015 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t5_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t5_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(t5_J0017 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(t5_J0017 * 100000))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(t5_J0017 * 100000))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(t5_J0018 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t5_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t5_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(t5_J0019 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t5_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t5_J0019)).ToString("000000000000"))

                    ' The t6 (DIV 25) values use k = 6: text in slot 53 and amounts in slots
                    ' 125–132. Slot 132 is the highest slot this method fills.
                    JISYFDW(53, OUTCNT) = If(LenB(t6_J0001) < 10,
                                         t6_J0001 & New String(" "c, 10 - LenB(t6_J0001)),
                                         t6_J0001)
                    JISYFDW(125, OUTCNT) = If(t6_J0011 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t6_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t6_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(t6_J0012 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t6_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t6_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(t6_J0013 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t6_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t6_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(t6_J0014 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t6_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t6_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(t6_J0015 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t6_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t6_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(t6_J0017 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CStr(t6_J0017 * 100000))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CStr(t6_J0017 * 100000))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(t6_J0018 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t6_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t6_J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(t6_J0019 >= 0,
                                             "0" & Math.Abs(Decimal.Parse(t6_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(t6_J0019)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The method name goes in front of the message, and the original stays as
            ' InnerException so the failing step can still be traced.
            Throw New Exception("DJOY07025F05 " & ex.Message, ex)
        Finally
            ' Disposes the inner reader of the last outer row processed. Readers from earlier rows
            ' were disposed inside the loop just before each new query.
            If kyufuReader IsNot Nothing Then kyufuReader.Dispose()
            ' Runs on success and on failure. An exception from the query means the reader may
            ' still be Nothing, hence the check.
            If JISmeisaiReader IsNot Nothing Then
                JISmeisaiReader.Dispose()
            End If
        End Try

        ' Also reached when the query finds no rows. In that case True comes back with nothing
        ' appended.
        Return True
    End Function

    ''' <summary>
    ''' Accepts only text that, once trimmed, is non-empty and consists of the characters 0–9.
    ''' Anything else, including a sign, a decimal point or an inner space, throws
    ''' ArgumentException. The result goes into SQL unquoted, so it cannot end a literal or add
    ''' clauses. Leading zeros are kept: " 013 " returns "013".
    ''' </summary>
    Private Shared Function DigitCodeLiteral(value As Object) As String
        ' Convert.ToString turns Nothing and DBNull into an empty string, which then fails the
        ' length check. A NULL code therefore throws here instead of producing an empty SQL
        ' operand. Trim removes leading and trailing white space only.
        Dim text As String = Convert.ToString(value).Trim()
        ' This check comes before the character loop, because an empty string would pass the loop
        ' untouched.
        If text.Length = 0 Then
            ' A bad prefecture or insurer argument throws here while the outer SQL is being built,
            ' before the Try in DJOY07025F05, so that exception reaches the caller as a plain
            ' ArgumentException. A bad code read inside the loop is wrapped with the method name
            ' instead.
            Throw New ArgumentException("コードが不正です: " & text)
        End If
        For Each c As Char In text
            ' The test compares character codes, so only the ASCII digits U+0030 to U+0039 pass.
            ' Full-width digits such as "０１３" lie above "9" and throw.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("コードが不正です: " & text)
            End If
        Next
        ' Returned without quotes, so the SQL sees a bare literal made only of digits. Its leading
        ' zeros are kept in the text.
        Return text
    End Function


End Class

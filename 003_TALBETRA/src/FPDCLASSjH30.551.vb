' Builds fixed-width export records from JISY08F21D, one for each matching DIV 1 row. The outer
' query selects the DIV 1 rows. For each one, a six-way self-join copies the DIV 2 to 7 rows that
' share its NENDO, TCD and HCD into the strDATA buffer, and a second query reads J0151 from
' JISY08F22D. The values are then formatted into one column of the class fields JISYFDW and
' OUTCNT. Each call resets both fields first, so callers must read them before calling again. A
' failure reaches the caller as a wrapped exception, not as False.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Builds one fixed-width record for each DIV=1 row of JISY08F21D in the given prefecture and
    ''' NENDO range, and for one insurer when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is not empty. Results go into
    ''' JISYFDW(field, record), and OUTCNT ends as the index of the last record, so the record count
    ''' is OUTCNT + 1.
    ''' </summary>
    Public Function DJOY07023F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV 1 rows. Because it starts as Nothing, the Finally block can
        ' test it even when the first query throws before it is assigned.
        Dim rsDB1 As Odbc.OdbcDataReader = Nothing
        ' One variable serves both inner queries on every pass. Each new query disposes the
        ' previous reader first, and the Finally block disposes the last one.
        Dim rsDB2 As Odbc.OdbcDataReader = Nothing
        ' Built once, before the Try, and run once.
        Dim SQLSTR As String = ""
        ' Rebuilt from empty twice for each outer row: first for the six-way join, then for the
        ' J0151 lookup.
        Dim SQLSTR2 As String = ""
        ' -1 means no records yet. A run that matches no rows leaves it at -1 and still returns
        ' True.
        OUTCNT = -1
        ' Records run along the second dimension because ReDim Preserve can only grow the last
        ' dimension. Fields are indexed 0 to 200. This also drops every record left from an
        ' earlier call.
        ReDim JISYFDW(200, 0)

        ' Every column gets a tb1_ alias, and the loop reads the row only by these names. An alias
        ' changed here must also change at each rsDB1("...") read below.
        SQLSTR = "Select "      'SQL文の作成
        ' NENDO, TCD and HCD form the key for both inner queries and for output fields 0 to 2.
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        ' TCD and HCD are later placed without quotes into the inner WHERE clauses, straight from
        ' this row.
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"

        SQLSTR += ", tb1.NENDO  As tb1_NENDO "
        SQLSTR += ", tb1.TCD  As tb1_TCD "
        ' J0001 is text. It is padded, not parsed, when it goes into field 47.
        SQLSTR += ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 are compared with 0 and parsed as decimals when they are written to
        ' fields 77 to 85, so each must read as a number.
        SQLSTR += ", tb1.J0011 As tb1_J0011"
        SQLSTR += ", tb1.J0012 As tb1_J0012"
        SQLSTR += ", tb1.J0013 As tb1_J0013"
        SQLSTR += ", tb1.J0014 As tb1_J0014"
        SQLSTR += ", tb1.J0015 As tb1_J0015"
        SQLSTR += ", tb1.J0016 As tb1_J0016"
        SQLSTR += ", tb1.J0017 As tb1_J0017"
        SQLSTR += ", tb1.J0018 As tb1_J0018"
        SQLSTR += ", tb1.J0019 As tb1_J0019"
        SQLSTR += ", tb1.HCD  As tb1_HCD "

        ' The inner query joins this same table six more times. The WHERE clause chosen below is
        ' appended directly after this FROM.
        SQLSTR += " from JISY08F21D As tb1 "

        ' An empty insurer number selects every insurer in the prefecture. Both branches must keep
        ' the same NENDO, DIV, master and HCD 901-914 conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds sit inside quoted literals, so quotes in them are doubled. Val keeps
            ' only the leading number of the prefecture code, so "013" becomes 13 and "" becomes
            ' 0. An insurer with no 報告マスタ row gives a NULL comparison and is left out, just as one
            ' with J_FPD other than 1 is.
            SQLSTR += " where " & _
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                        " and  " & _
                        " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                        " and  " & _
                        " tb1.DIV=1" & _
                        " and  " & _
                        " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and  " & _
                        " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                        " and  " & _
                        " HCD=tb1.HCD)=1" & _
                        " and " & _
                        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as above plus one insurer. Val turns the insurer number into a plain
            ' number, so leading zeros are dropped before it reaches the SQL.
            SQLSTR += " where " & _
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                        " and  " & _
                        " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & _
                        " and  " & _
                        " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " & _
                        " and  " & _
                        " tb1.DIV=1" & _
                        " and  " & _
                        " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and  " & _
                        " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                        " and  " & _
                        " HCD=tb1.HCD)=1" & _
                        " and " & _
                        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Catch always rethrows, so the caller either gets an exception or gets True from the
        ' line after the Try. This value is only the starting state.
        DJOY07023F01 = False
        ' Every database call and all record formatting sit inside the Try, so the Finally block
        ' closes both readers whatever step fails.
        Try

            ' ExecuteSql2 receives the whole SELECT as one string. Its result is cast to an ODBC
            ' reader, which the loop walks forward one row at a time.
            rsDB1 = CType(dbj.ExecuteSql2(SQLSTR), Odbc.OdbcDataReader)     'SQL実行
            ' With no rows the loop is skipped, so JISYFDW keeps one empty record column and
            ' OUTCNT stays -1.
            If rsDB1.HasRows Then
                ' Each pass handles one outer row from start to finish: two inner queries, then
                ' one new column in JISYFDW. The outer reader stays open while the inner queries
                ' run.
                While rsDB1.Read

                    ' The parsed date is reused to key the two inner queries to exactly this outer
                    ' row's NENDO.
                    Dim dtNENDO As Date = CDate(rsDB1("tb1_NENDO"))

                    ' Cleared because SQLSTR2 still holds the previous pass's J0151 query, and the
                    ' += below would otherwise append to it.
                    SQLSTR2 = ""
                    ' Aliases t1 to t6 carry DIV 2 to 7, which the DIV conditions further down
                    ' set. Each alias returns J0001 and then J0011 to J0019, ten columns in all.
                    ' The 60 columns therefore line up with strDATA slots 0 to 59 in select order.
                    SQLSTR2 += "SELECT t1.J0001 As t1_J0001" & _
                    ",t1.J0011 As t1_J0011" & _
                    ",t1.J0012 As t1_J0012" & _
                    ",t1.J0013 As t1_J0013" & _
                    ",t1.J0014 As t1_J0014" & _
                    ",t1.J0015 As t1_J0015" & _
                    ",t1.J0016 As t1_J0016" & _
                    ",t1.J0017 As t1_J0017" & _
                    ",t1.J0018 As t1_J0018" & _
                    ",t1.J0019 As t1_J0019" & _
                    ",t2.J0001 As t2_J0001" & _
                    ",t2.J0011 As t2_J0011" & _
                    ",t2.J0012 As t2_J0012" & _
                    ",t2.J0013 As t2_J0013" & _
                    ",t2.J0014 As t2_J0014" & _
                    ",t2.J0015 As t2_J0015" & _
                    ",t2.J0016 As t2_J0016" & _
                    ",t2.J0017 As t2_J0017" & _
                    ",t2.J0018 As t2_J0018" & _
                    ",t2.J0019 As t2_J0019" & _
                    ",t3.J0001 As t3_J0001" & _
                    ",t3.J0011 As t3_J0011" & _
                    ",t3.J0012 As t3_J0012" & _
                    ",t3.J0013 As t3_J0013" & _
                    ",t3.J0014 As t3_J0014" & _
                    ",t3.J0015 As t3_J0015" & _
                    ",t3.J0016 As t3_J0016" & _
                    ",t3.J0017 As t3_J0017" & _
                    ",t3.J0018 As t3_J0018" & _
                    ",t3.J0019 As t3_J0019" & _
                    ",t4.J0001 As t4_J0001" & _
                    ",t4.J0011 As t4_J0011" & _
                    ",t4.J0012 As t4_J0012" & _
                    ",t4.J0013 As t4_J0013" & _
                    ",t4.J0014 As t4_J0014" & _
                    ",t4.J0015 As t4_J0015" & _
                    ",t4.J0016 As t4_J0016" & _
                    ",t4.J0017 As t4_J0017" & _
                    ",t4.J0018 As t4_J0018" & _
                    ",t4.J0019 As t4_J0019" & _
                    ",t5.J0001 As t5_J0001" & _
                    ",t5.J0011 As t5_J0011" & _
                    ",t5.J0012 As t5_J0012" & _
                    ",t5.J0013 As t5_J0013" & _
                    ",t5.J0014 As t5_J0014" & _
                    ",t5.J0015 As t5_J0015" & _
                    ",t5.J0016 As t5_J0016" & _
                    ",t5.J0017 As t5_J0017" & _
                    ",t5.J0018 As t5_J0018" & _
                    ",t5.J0019 As t5_J0019" & _
                    ",t6.J0001 As t6_J0001" & _
                    ",t6.J0011 As t6_J0011" & _
                    ",t6.J0012 As t6_J0012" & _
                    ",t6.J0013 As t6_J0013" & _
                    ",t6.J0014 As t6_J0014" & _
                    ",t6.J0015 As t6_J0015" & _
                    ",t6.J0016 As t6_J0016" & _
                    ",t6.J0017 As t6_J0017" & _
                    ",t6.J0018 As t6_J0018" & _
                    ",t6.J0019 As t6_J0019"

                    ' Six copies of JISY08F21D are linked only through the WHERE conditions. If a
                    ' DIV had several rows for one key, the join could return more than one row,
                    ' but only the first row is read below.
                    SQLSTR2 += " FROM JISY08F21D As t1" & _
                    ",JISY08F21D As t2" & _
                    ",JISY08F21D As t3" & _
                    ",JISY08F21D As t4" & _
                    ",JISY08F21D As t5" & _
                    ",JISY08F21D As t6"


                    ' All six aliases are tied to the outer row's NENDO, TCD and HCD. Because this
                    ' is an inner join, a missing row for any one of DIV 2 to 7 makes the whole
                    ' query return no row.
                    SQLSTR2 = SQLSTR2 & " WHERE" & _
                    " t1.NENDO = t2.NENDO" & _
                    " AND t1.TCD   = t2.TCD" & _
                    " AND t1.HCD   = t2.HCD" & _
                    " AND t1.NENDO = t3.NENDO" & _
                    " AND t1.TCD   = t3.TCD" & _
                    " AND t1.HCD   = t3.HCD" & _
                    " AND t1.NENDO = t4.NENDO" & _
                    " AND t1.TCD   = t4.TCD" & _
                    " AND t1.HCD   = t4.HCD" & _
                    " AND t1.NENDO = t5.NENDO" & _
                    " AND t1.TCD   = t5.TCD" & _
                    " AND t1.HCD   = t5.HCD" & _
                    " AND t1.NENDO = t6.NENDO" & _
                    " AND t1.TCD   = t6.TCD" & _
                    " AND t1.HCD   = t6.HCD" & _
                    " AND " & _
                    " t1.NENDO='" & dtNENDO.ToString("yyyy/MM/dd") & "'" & _
                    " AND t1.TCD=" & rsDB1("tb1_TCD") & _
                    " AND t1.HCD=" & rsDB1("tb1_HCD")
                    ' The database evaluates these sums, so t1 to t6 read DIV 2 to 7 (01+1=2 ...
                    ' 06+1=7). The outer row is DIV 1.
                    SQLSTR2 += " AND t1.DIV=01+1" & _
                    " AND t2.DIV=02+1" & _
                    " AND t3.DIV=03+1" & _
                    " AND t4.DIV=04+1" & _
                    " AND t5.DIV=05+1" & _
                    " AND t6.DIV=06+1"

                    ' Releases the reader left by the previous pass's J0151 query before the
                    ' variable is reused. On the first pass it is still Nothing, so nothing is
                    ' disposed.
                    If rsDB2 IsNot Nothing Then rsDB2.Dispose()
                    ' Runs the join for the current outer row. The key values were written into
                    ' SQLSTR2 from rsDB1 above.
                    rsDB2 = CType(dbj.ExecuteSql2(SQLSTR2), Odbc.OdbcDataReader)     'SQL実行

                    ' 61 slots, of which 0 to 59 are used. Slot = 10*(DIV-2) + k, where k is 0 for
                    ' J0001 and n-10 for J00n. For example, DIV 5 J0015 is 30+5 = 35.
                    Dim strDATA(0 To 60) As String
                    ' Seeds the amount slots with "0". The list skips every slot ending in 0 or 7,
                    ' so the J0001 texts (0, 10, ... 50) and the J0017 amounts (7, 17, ... 57)
                    ' start as Nothing, as does the unused slot 60.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' The text "0" passes both the >= 0 test and Decimal.Parse later, which
                        ' gives an all-zero field.
                        strDATA(k) = "0"
                    Next

                    ' With no joined row every slot keeps its start value ("0" for the amounts). A
                    ' NULL column likewise leaves only its own slot at its start value.
                    If rsDB2.HasRows AndAlso rsDB2.Read() Then
                        ' Column values arrive as objects and become strings on assignment. Each
                        ' NULL check keeps the slot's seeded value, so a NULL t1_J0011 leaves slot
                        ' 1 at "0".
                        If Not IsDBNull(rsDB2("t1_J0001")) Then strDATA(0) = rsDB2("t1_J0001")
                        If Not IsDBNull(rsDB2("t1_J0011")) Then strDATA(1) = rsDB2("t1_J0011")
                        If Not IsDBNull(rsDB2("t1_J0012")) Then strDATA(2) = rsDB2("t1_J0012")
                        If Not IsDBNull(rsDB2("t1_J0013")) Then strDATA(3) = rsDB2("t1_J0013")
                        If Not IsDBNull(rsDB2("t1_J0014")) Then strDATA(4) = rsDB2("t1_J0014")
                        If Not IsDBNull(rsDB2("t1_J0015")) Then strDATA(5) = rsDB2("t1_J0015")
                        If Not IsDBNull(rsDB2("t1_J0016")) Then strDATA(6) = rsDB2("t1_J0016")
                        ' Slot 7 is not seeded, so a NULL t1_J0017 leaves it Nothing rather than
                        ' "0".
                        If Not IsDBNull(rsDB2("t1_J0017")) Then strDATA(7) = rsDB2("t1_J0017")
                        If Not IsDBNull(rsDB2("t1_J0018")) Then strDATA(8) = rsDB2("t1_J0018")
                        If Not IsDBNull(rsDB2("t1_J0019")) Then strDATA(9) = rsDB2("t1_J0019")

                        ' t2 is DIV 3. Its block starts at slot 10, so t2_J0015 goes to slot 15.
                        If Not IsDBNull(rsDB2("t2_J0001")) Then strDATA(10) = rsDB2("t2_J0001")
                        If Not IsDBNull(rsDB2("t2_J0011")) Then strDATA(11) = rsDB2("t2_J0011")
                        If Not IsDBNull(rsDB2("t2_J0012")) Then strDATA(12) = rsDB2("t2_J0012")
                        If Not IsDBNull(rsDB2("t2_J0013")) Then strDATA(13) = rsDB2("t2_J0013")
                        If Not IsDBNull(rsDB2("t2_J0014")) Then strDATA(14) = rsDB2("t2_J0014")
                        If Not IsDBNull(rsDB2("t2_J0015")) Then strDATA(15) = rsDB2("t2_J0015")
                        If Not IsDBNull(rsDB2("t2_J0016")) Then strDATA(16) = rsDB2("t2_J0016")
                        If Not IsDBNull(rsDB2("t2_J0017")) Then strDATA(17) = rsDB2("t2_J0017")
                        If Not IsDBNull(rsDB2("t2_J0018")) Then strDATA(18) = rsDB2("t2_J0018")
                        If Not IsDBNull(rsDB2("t2_J0019")) Then strDATA(19) = rsDB2("t2_J0019")

                        ' t3 is DIV 4, in slots 20 to 29. For example, t3_J0018 goes to slot 28.
                        If Not IsDBNull(rsDB2("t3_J0001")) Then strDATA(20) = rsDB2("t3_J0001")
                        If Not IsDBNull(rsDB2("t3_J0011")) Then strDATA(21) = rsDB2("t3_J0011")
                        If Not IsDBNull(rsDB2("t3_J0012")) Then strDATA(22) = rsDB2("t3_J0012")
                        If Not IsDBNull(rsDB2("t3_J0013")) Then strDATA(23) = rsDB2("t3_J0013")
                        If Not IsDBNull(rsDB2("t3_J0014")) Then strDATA(24) = rsDB2("t3_J0014")
                        If Not IsDBNull(rsDB2("t3_J0015")) Then strDATA(25) = rsDB2("t3_J0015")
                        If Not IsDBNull(rsDB2("t3_J0016")) Then strDATA(26) = rsDB2("t3_J0016")
                        If Not IsDBNull(rsDB2("t3_J0017")) Then strDATA(27) = rsDB2("t3_J0017")
                        If Not IsDBNull(rsDB2("t3_J0018")) Then strDATA(28) = rsDB2("t3_J0018")
                        If Not IsDBNull(rsDB2("t3_J0019")) Then strDATA(29) = rsDB2("t3_J0019")

                        ' t4 is DIV 5, in slots 30 to 39.
                        If Not IsDBNull(rsDB2("t4_J0001")) Then strDATA(30) = rsDB2("t4_J0001")
                        If Not IsDBNull(rsDB2("t4_J0011")) Then strDATA(31) = rsDB2("t4_J0011")
                        If Not IsDBNull(rsDB2("t4_J0012")) Then strDATA(32) = rsDB2("t4_J0012")
                        If Not IsDBNull(rsDB2("t4_J0013")) Then strDATA(33) = rsDB2("t4_J0013")
                        If Not IsDBNull(rsDB2("t4_J0014")) Then strDATA(34) = rsDB2("t4_J0014")
                        If Not IsDBNull(rsDB2("t4_J0015")) Then strDATA(35) = rsDB2("t4_J0015")
                        If Not IsDBNull(rsDB2("t4_J0016")) Then strDATA(36) = rsDB2("t4_J0016")
                        If Not IsDBNull(rsDB2("t4_J0017")) Then strDATA(37) = rsDB2("t4_J0017")
                        If Not IsDBNull(rsDB2("t4_J0018")) Then strDATA(38) = rsDB2("t4_J0018")
                        If Not IsDBNull(rsDB2("t4_J0019")) Then strDATA(39) = rsDB2("t4_J0019")

                        ' t5 is DIV 6, in slots 40 to 49.
                        If Not IsDBNull(rsDB2("t5_J0001")) Then strDATA(40) = rsDB2("t5_J0001")
                        If Not IsDBNull(rsDB2("t5_J0011")) Then strDATA(41) = rsDB2("t5_J0011")
                        If Not IsDBNull(rsDB2("t5_J0012")) Then strDATA(42) = rsDB2("t5_J0012")
                        If Not IsDBNull(rsDB2("t5_J0013")) Then strDATA(43) = rsDB2("t5_J0013")
                        If Not IsDBNull(rsDB2("t5_J0014")) Then strDATA(44) = rsDB2("t5_J0014")
                        If Not IsDBNull(rsDB2("t5_J0015")) Then strDATA(45) = rsDB2("t5_J0015")
                        If Not IsDBNull(rsDB2("t5_J0016")) Then strDATA(46) = rsDB2("t5_J0016")
                        If Not IsDBNull(rsDB2("t5_J0017")) Then strDATA(47) = rsDB2("t5_J0017")
                        If Not IsDBNull(rsDB2("t5_J0018")) Then strDATA(48) = rsDB2("t5_J0018")
                        If Not IsDBNull(rsDB2("t5_J0019")) Then strDATA(49) = rsDB2("t5_J0019")

                        ' t6 is DIV 7, in slots 50 to 59, the last slots the buffer uses.
                        If Not IsDBNull(rsDB2("t6_J0001")) Then strDATA(50) = rsDB2("t6_J0001")
                        If Not IsDBNull(rsDB2("t6_J0011")) Then strDATA(51) = rsDB2("t6_J0011")
                        If Not IsDBNull(rsDB2("t6_J0012")) Then strDATA(52) = rsDB2("t6_J0012")
                        If Not IsDBNull(rsDB2("t6_J0013")) Then strDATA(53) = rsDB2("t6_J0013")
                        If Not IsDBNull(rsDB2("t6_J0014")) Then strDATA(54) = rsDB2("t6_J0014")
                        If Not IsDBNull(rsDB2("t6_J0015")) Then strDATA(55) = rsDB2("t6_J0015")
                        If Not IsDBNull(rsDB2("t6_J0016")) Then strDATA(56) = rsDB2("t6_J0016")
                        If Not IsDBNull(rsDB2("t6_J0017")) Then strDATA(57) = rsDB2("t6_J0017")
                        If Not IsDBNull(rsDB2("t6_J0018")) Then strDATA(58) = rsDB2("t6_J0018")
                        If Not IsDBNull(rsDB2("t6_J0019")) Then strDATA(59) = rsDB2("t6_J0019")

                    End If

                    ' JISY08F22D supplies the single J0151 value for the same NENDO, TCD and HCD
                    ' key.
                    SQLSTR2 = ""
                    ' A single column, read as text into strJ0151(0) and formatted only into field
                    ' 140.
                    SQLSTR2 += "SELECT t1.J0151 As t1_J0151"
                    SQLSTR2 += " FROM JISY08F22D As t1"

                    ' Same key as the join: NENDO as a yyyy/MM/dd literal, with TCD and HCD
                    ' unquoted from the outer row. No DIV condition is added, so if several rows
                    ' share the key, only the first one read is used.
                    SQLSTR2 = SQLSTR2 & " WHERE " & _
                    " t1.NENDO='" & dtNENDO.ToString("yyyy/MM/dd") & "'" & _
                    " AND t1.TCD=" & rsDB1("tb1_TCD") & _
                    " AND t1.HCD=" & rsDB1("tb1_HCD")

                    ' Releases the join reader. Its values are already copied into strDATA, so
                    ' nothing below reads it again.
                    If rsDB2 IsNot Nothing Then rsDB2.Dispose()
                    ' This reader stays open until the next pass disposes it at the top of the
                    ' loop, or until the Finally block does.
                    rsDB2 = CType(dbj.ExecuteSql2(SQLSTR2), Odbc.OdbcDataReader)     'SQL実行


                    ' Only index 0 is used. It stays Nothing when there is no row or J0151 is
                    ' NULL.
                    Dim strJ0151(0 To 1) As String

                    ' HasRows guards Read. When the key has no JISY08F22D row, strJ0151(0) stays
                    ' Nothing.
                    If rsDB2.HasRows AndAlso rsDB2.Read() Then
                        If Not IsDBNull(rsDB2("t1_J0151")) Then strJ0151(0) = rsDB2("t1_J0151")
                    End If


                    '0203
                    Dim froy0203 As String
                    ' Field 140 reads J0151 only through this copy.
                    froy0203 = strJ0151(0)
                    ' Suffix _n names the block from alias tn, which is DIV n+1: _1 is DIV 2 and
                    ' _6 is DIV 7. DIV 1 values are never copied here, because they are read
                    ' straight from rsDB1.
                    Dim strJ0001_1 As String
                    Dim strJ0001_2 As String
                    Dim strJ0001_3 As String
                    Dim strJ0001_4 As String
                    Dim strJ0001_5 As String
                    Dim strJ0001_6 As String
                    ' The J0001 text of each DIV block sits at slot 10*(DIV-2). The J0011 to J0019
                    ' values follow at +1 to +9.
                    strJ0001_1 = strDATA(0)
                    strJ0001_2 = strDATA(10)
                    strJ0001_3 = strDATA(20)
                    strJ0001_4 = strDATA(30)
                    strJ0001_5 = strDATA(40)
                    strJ0001_6 = strDATA(50)

                    ' J0011 for DIV 2 to 7, taken from slot 10*(n-1)+1. For example, strJ0011_3 is
                    ' slot 21, which is DIV 4.
                    Dim strJ0011_1 As String
                    Dim strJ0011_2 As String
                    Dim strJ0011_3 As String
                    Dim strJ0011_4 As String
                    Dim strJ0011_5 As String
                    Dim strJ0011_6 As String
                    strJ0011_1 = strDATA(1)
                    strJ0011_2 = strDATA(11)
                    strJ0011_3 = strDATA(21)
                    strJ0011_4 = strDATA(31)
                    strJ0011_5 = strDATA(41)
                    strJ0011_6 = strDATA(51)

                    ' J0012 from slots 2, 12, ... 52, the slots that end in 2.
                    Dim strJ0012_1 As String
                    Dim strJ0012_2 As String
                    Dim strJ0012_3 As String
                    Dim strJ0012_4 As String
                    Dim strJ0012_5 As String
                    Dim strJ0012_6 As String
                    strJ0012_1 = strDATA(2)
                    strJ0012_2 = strDATA(12)
                    strJ0012_3 = strDATA(22)
                    strJ0012_4 = strDATA(32)
                    strJ0012_5 = strDATA(42)
                    strJ0012_6 = strDATA(52)

                    ' J0013 from the slots that end in 3.
                    Dim strJ0013_1 As String
                    Dim strJ0013_2 As String
                    Dim strJ0013_3 As String
                    Dim strJ0013_4 As String
                    Dim strJ0013_5 As String
                    Dim strJ0013_6 As String
                    strJ0013_1 = strDATA(3)
                    strJ0013_2 = strDATA(13)
                    strJ0013_3 = strDATA(23)
                    strJ0013_4 = strDATA(33)
                    strJ0013_5 = strDATA(43)
                    strJ0013_6 = strDATA(53)

                    ' J0014 from the slots that end in 4.
                    Dim strJ0014_1 As String
                    Dim strJ0014_2 As String
                    Dim strJ0014_3 As String
                    Dim strJ0014_4 As String
                    Dim strJ0014_5 As String
                    Dim strJ0014_6 As String
                    strJ0014_1 = strDATA(4)
                    strJ0014_2 = strDATA(14)
                    strJ0014_3 = strDATA(24)
                    strJ0014_4 = strDATA(34)
                    strJ0014_5 = strDATA(44)
                    strJ0014_6 = strDATA(54)

                    ' J0015 from the slots that end in 5. For example, strJ0015_4 is slot 35,
                    ' which is DIV 5.
                    Dim strJ0015_1 As String
                    Dim strJ0015_2 As String
                    Dim strJ0015_3 As String
                    Dim strJ0015_4 As String
                    Dim strJ0015_5 As String
                    Dim strJ0015_6 As String
                    strJ0015_1 = strDATA(5)
                    strJ0015_2 = strDATA(15)
                    strJ0015_3 = strDATA(25)
                    strJ0015_4 = strDATA(35)
                    strJ0015_5 = strDATA(45)
                    strJ0015_6 = strDATA(55)

                    ' J0016 from the slots that end in 6.
                    Dim strJ0016_1 As String
                    Dim strJ0016_2 As String
                    Dim strJ0016_3 As String
                    Dim strJ0016_4 As String
                    Dim strJ0016_5 As String
                    Dim strJ0016_6 As String
                    strJ0016_1 = strDATA(6)
                    strJ0016_2 = strDATA(16)
                    strJ0016_3 = strDATA(26)
                    strJ0016_4 = strDATA(36)
                    strJ0016_5 = strDATA(46)
                    strJ0016_6 = strDATA(56)

                    ' J0017 from slots 7 to 57. These slots are not seeded with "0", so a missing
                    ' joined row or a NULL leaves the string Nothing.
                    Dim strJ0017_1 As String
                    Dim strJ0017_2 As String
                    Dim strJ0017_3 As String
                    Dim strJ0017_4 As String
                    Dim strJ0017_5 As String
                    Dim strJ0017_6 As String
                    strJ0017_1 = strDATA(7)
                    strJ0017_2 = strDATA(17)
                    strJ0017_3 = strDATA(27)
                    strJ0017_4 = strDATA(37)
                    strJ0017_5 = strDATA(47)
                    strJ0017_6 = strDATA(57)

                    ' J0018 from the slots that end in 8.
                    Dim strJ0018_1 As String
                    Dim strJ0018_2 As String
                    Dim strJ0018_3 As String
                    Dim strJ0018_4 As String
                    Dim strJ0018_5 As String
                    Dim strJ0018_6 As String
                    strJ0018_1 = strDATA(8)
                    strJ0018_2 = strDATA(18)
                    strJ0018_3 = strDATA(28)
                    strJ0018_4 = strDATA(38)
                    strJ0018_5 = strDATA(48)
                    strJ0018_6 = strDATA(58)

                    ' J0019 from slots 9 to 59, the last column of each ten-slot block.
                    Dim strJ0019_1 As String
                    Dim strJ0019_2 As String
                    Dim strJ0019_3 As String
                    Dim strJ0019_4 As String
                    Dim strJ0019_5 As String
                    Dim strJ0019_6 As String
                    strJ0019_1 = strDATA(9)
                    strJ0019_2 = strDATA(19)
                    strJ0019_3 = strDATA(29)
                    strJ0019_4 = strDATA(39)
                    strJ0019_5 = strDATA(49)
                    strJ0019_6 = strDATA(59)

                    ' Every outer row produces exactly one record, even when the inner queries
                    ' found nothing. Text fields 47 to 53 hold J0001 for DIV 1 to 7, padded with
                    ' spaces up to a LenB of 10. A value with LenB of 10 or more is kept as is,
                    ' not cut. Fields this method never assigns stay Nothing in each record.
                    OUTCNT += 1
                    ' Preserve keeps the earlier records while adding one column for this one.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year, so a NENDO of 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(rsDB1("tb1_NENDO")).ToString("yy") '事業年度
                    ' For example, 1 becomes "01" and 7 becomes "007" on the next line. Wider
                    ' values are not cut.
                    JISYFDW(1, OUTCNT) = Val(rsDB1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rsDB1("tb1_HCD")).ToString("000")
                    ' Every record this method builds carries the fixed record number "01".
                    JISYFDW(3, OUTCNT) = "01" 'レコード番号 9～10
                    ' Today's date, not NENDO, so records built on different days differ here. For
                    ' example, 2019-03-05 gives "190305".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  '作成年月日11～16
                    ' Val turns a non-numeric lookup result into 0, and "0" gives one digit, so
                    ' only values 0 to 9 keep this field one character wide.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsDB1("tb1_HCD") & " and TCD=" & rsDB1("tb1_TCD"))).ToString("0") '17
                    ' 101 - 18 + 1 = 84 blank characters.
                    JISYFDW(6, OUTCNT) = Space(84) '空白部分 18-101
                    ' J0151 is scaled by 10^8 before formatting. For example, "0.125" gives
                    ' 12500000, which becomes "0" & "000012500000", and "-0.5" gives "-" &
                    ' "000050000000". The same 13-character shape is used for every amount below:
                    ' a sign character ("0" for zero or positive, "-" for negative), then 12
                    ' zero-padded digits of the magnitude. Any fraction left after scaling is
                    ' rounded away by the format, and a magnitude over 12 digits is not cut, so
                    ' the field grows.
                    JISYFDW(140, OUTCNT) = If(froy0203 >= 0, "0" & Math.Abs(Decimal.Parse(froy0203 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(froy0203 * 100000000)).ToString("000000000000"))

                    '30011
                    JISYFDW(47, OUTCNT) = If(LenB(rsDB1("tb1_J0001")) < 10, rsDB1("tb1_J0001") & Space(10 - LenB(rsDB1("tb1_J0001"))), rsDB1("tb1_J0001"))
                    ' DIV 1 amounts J0011 to J0019 fill fields 77 to 85. For example, -1234
                    ' becomes "-000000001234" and 0 becomes "0000000000000".
                    JISYFDW(77, OUTCNT) = If(rsDB1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0011"))).ToString("000000000000"))
                    ' For DIV 1 the field is 76 + (n-10) for J00n, so J0012 goes to 78 and J0019
                    ' to 85.
                    JISYFDW(78, OUTCNT) = If(rsDB1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rsDB1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rsDB1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rsDB1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rsDB1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is the only amount scaled, by 10^5, in every block. For example, 1.5
                    ' gives 150000, which becomes "0000000150000".
                    JISYFDW(83, OUTCNT) = If(rsDB1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' After the scaled J0017, J0018 and J0019 are written unscaled again, into
                    ' fields 84 and 85.
                    JISYFDW(84, OUTCNT) = If(rsDB1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rsDB1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsDB1("tb1_J0019"))).ToString("000000000000"))
                    '3002
                    JISYFDW(48, OUTCNT) = If(LenB(strJ0001_1) < 10, strJ0001_1 & Space(10 - LenB(strJ0001_1)), strJ0001_1)
                    ' DIV 2 amounts fill 86 to 94. In general an amount's field is 77 + 9*(DIV-1)
                    ' + (n-11) for J00n, so DIV 4 J0013 is 77+27+2 = 106. A NULL or missing amount
                    ' stays "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(strJ0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0011_1)).ToString("000000000000"))
                    ' strJ0012_1 holds DIV 2's J0012 from slot 12 and goes to field 87.
                    JISYFDW(87, OUTCNT) = If(strJ0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0012_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(strJ0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0013_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(strJ0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0014_1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(strJ0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0015_1)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(strJ0016_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0016_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0016_1)).ToString("000000000000"))
                    ' DIV 2's J0017 gets the same 10^5 scaling as DIV 1's in field 83. For
                    ' example, 0.25 gives 25000, which is written as "0000000025000".
                    JISYFDW(92, OUTCNT) = If(strJ0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0017_1 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(strJ0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0018_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(strJ0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0019_1)).ToString("000000000000"))
                    '30021
                    JISYFDW(49, OUTCNT) = If(LenB(strJ0001_2) < 10, strJ0001_2 & Space(10 - LenB(strJ0001_2)), strJ0001_2)
                    ' DIV 3 block: fields 95 to 103, with J0001 in field 49.
                    JISYFDW(95, OUTCNT) = If(strJ0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0011_2)).ToString("000000000000"))
                    ' Same order as the DIV 2 block: J0011 first, then J0012 to J0019 in the next
                    ' eight fields.
                    JISYFDW(96, OUTCNT) = If(strJ0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0012_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(strJ0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0013_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(strJ0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0014_2)).ToString("000000000000"))
                    ' By the field rule, DIV 3 J0015 is 77 + 18 + 4 = 99.
                    JISYFDW(99, OUTCNT) = If(strJ0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0015_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(strJ0016_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0016_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0016_2)).ToString("000000000000"))
                    ' J0017 is always the seventh field of its block, here 101, and is scaled by
                    ' 10^5.
                    JISYFDW(101, OUTCNT) = If(strJ0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(strJ0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0018_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(strJ0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0019_2)).ToString("000000000000"))
                    '30022
                    JISYFDW(50, OUTCNT) = If(LenB(strJ0001_3) < 10, strJ0001_3 & Space(10 - LenB(strJ0001_3)), strJ0001_3)
                    ' DIV 4 block: fields 104 to 112, with J0001 in field 50.
                    JISYFDW(104, OUTCNT) = If(strJ0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0011_3)).ToString("000000000000"))
                    ' strJ0012_3 is slot 22, DIV 4's J0012, placed at 77 + 27 + 1 = 105.
                    JISYFDW(105, OUTCNT) = If(strJ0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0012_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(strJ0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0013_3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(strJ0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0014_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(strJ0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0015_3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(strJ0016_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0016_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0016_3)).ToString("000000000000"))
                    ' DIV 4 J0017 is 77 + 27 + 6 = 110.
                    JISYFDW(110, OUTCNT) = If(strJ0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(strJ0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0018_3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(strJ0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0019_3)).ToString("000000000000"))
                    '30023
                    JISYFDW(51, OUTCNT) = If(LenB(strJ0001_4) < 10, strJ0001_4 & Space(10 - LenB(strJ0001_4)), strJ0001_4)
                    ' DIV 5 block: fields 113 to 121, with J0001 in field 51.
                    JISYFDW(113, OUTCNT) = If(strJ0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0011_4)).ToString("000000000000"))
                    ' strJ0012_4 is slot 32, DIV 5's J0012.
                    JISYFDW(114, OUTCNT) = If(strJ0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0012_4)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(strJ0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0013_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(strJ0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0014_4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(strJ0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0015_4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(strJ0016_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0016_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0016_4)).ToString("000000000000"))
                    ' DIV 5 J0017 is 77 + 36 + 6 = 119, scaled by 10^5 like the others.
                    JISYFDW(119, OUTCNT) = If(strJ0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0017_4 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(strJ0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0018_4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(strJ0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0019_4)).ToString("000000000000"))
                    '30024
                    JISYFDW(52, OUTCNT) = If(LenB(strJ0001_5) < 10, strJ0001_5 & Space(10 - LenB(strJ0001_5)), strJ0001_5)
                    ' DIV 6 block: fields 122 to 130, with J0001 in field 52.
                    JISYFDW(122, OUTCNT) = If(strJ0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0011_5)).ToString("000000000000"))
                    ' strJ0012_5 is slot 42, DIV 6's J0012, placed at 77 + 45 + 1 = 123.
                    JISYFDW(123, OUTCNT) = If(strJ0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0012_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(strJ0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0013_5)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(strJ0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0014_5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(strJ0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0015_5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(strJ0016_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0016_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0016_5)).ToString("000000000000"))
                    ' DIV 6 J0017 is 77 + 45 + 6 = 128.
                    JISYFDW(128, OUTCNT) = If(strJ0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(strJ0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0018_5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(strJ0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0019_5)).ToString("000000000000"))
                    '30025
                    JISYFDW(53, OUTCNT) = If(LenB(strJ0001_6) < 10, strJ0001_6 & Space(10 - LenB(strJ0001_6)), strJ0001_6)
                    ' DIV 7 block: fields 131 to 139, with J0001 in field 53. Field 140 holds
                    ' J0151, so amounts run without a gap from 77 to 140.
                    JISYFDW(131, OUTCNT) = If(strJ0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0011_6)).ToString("000000000000"))
                    ' strJ0012_6 is slot 52, DIV 7's J0012.
                    JISYFDW(132, OUTCNT) = If(strJ0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0012_6)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(strJ0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0013_6)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(strJ0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0014_6)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(strJ0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0015_6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(strJ0016_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0016_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0016_6)).ToString("000000000000"))
                    ' DIV 7 J0017 is 77 + 54 + 6 = 137.
                    JISYFDW(137, OUTCNT) = If(strJ0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0017_6 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(strJ0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0018_6)).ToString("000000000000"))
                    ' The last amount of the record: DIV 7 J0019 at 77 + 54 + 8 = 139. Nothing
                    ' more is written to this column before the next Read.
                    JISYFDW(139, OUTCNT) = If(strJ0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(strJ0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ0019_6)).ToString("000000000000"))

                End While

            End If
        Catch ex As Exception
            ' The method name is prefixed for the caller's log, and the original exception is kept
            ' as InnerException. Records built before the failure stay in JISYFDW and OUTCNT.
            Throw New Exception(String.Concat("DJOY07023F01 ", ex.Message), ex)
        Finally
            ' Disposes whichever inner reader is current: the last pass's J0151 reader on success,
            ' or the one open when an exception hit. This runs before the outer reader is closed.
            If rsDB2 IsNot Nothing Then rsDB2.Dispose()
            ' Runs on both success and failure, so the outer reader is released even when a record
            ' fails to format.
            If rsDB1 IsNot Nothing Then
                rsDB1.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped, with zero or more records built.
        DJOY07023F01 = True
    End Function
End Class

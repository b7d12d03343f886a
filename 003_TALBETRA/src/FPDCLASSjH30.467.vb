' Fills the shared two-dimensional string array JISYFDW with fixed-width field text, one record
' for each JISY08F11A row with DIV 1 in the requested year range and prefecture. For each such row
' the method runs two more queries. The first is a six-way self join of JISY08F11A that picks the
' DIV 2 to 7 rows with the same NENDO, TCD and HCD. The second looks up J0151 in JISY08F12A. Their
' values are copied into local string slots, then written into fixed field positions as
' sign-prefixed zero-padded numbers or space-padded text. OUTCNT is left holding the index of the
' last record written, so callers read JISYFDW only up to that index.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    '----------------------------------------------------------
    '　機能：FPDファイル実データ成形処理ＪⅠ－1総括
    '　引数：String型:開始年度
    '　　　：String型:終了年度
    '　　　：String型:都道府県
    '　　　：String型:保険者番号
    '　戻値：True=正常終了、False=異常終了
    '----------------------------------------------------------
    Public Function DJOY07015F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the outer DIV=1 rows. It stays open for the whole loop, because each row's
        ' NENDO, TCD and HCD are read again both to build the inner queries and to fill the output
        ' fields.
        Dim DJOY07015F01Rd1 As OdbcDataReader = Nothing
        ' One reader variable is reused for both inner queries of every outer row. It is disposed
        ' before each reassignment and once more in Finally, so at most one inner reader is open
        ' at a time.
        Dim DJOY07015F01Rd2 As OdbcDataReader = Nothing
        ' sql holds the outer query and is built once. data is rebuilt from empty for each inner
        ' query of each outer row.
        Dim sql As String = ""
        Dim data As String = ""

        ' OUTCNT is incremented before each record is written, so starting at -1 makes the first
        ' record index 0. If the outer query returns no rows it stays -1, which is how a caller
        ' can see that nothing was produced.
        OUTCNT = -1
        ' Reallocates the shared array without Preserve, discarding records from any earlier call.
        ' It starts with 201 field slots (indices 0 to 200) and one record column, so column 0
        ' exists even when no record is written.
        ReDim JISYFDW(200, 0)

        ' Every tb1 column read later is aliased with a tb1_ prefix, and the loop reads the reader
        ' by those alias names. Renaming an alias here means changing every matching reader lookup
        ' below.
        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.NENDO  As tb1_NENDO "
        sql += ", tb1.TCD  As tb1_TCD "
        sql += ", tb1.J0001 As tb1_J0001"
        sql += ", tb1.J0011 As tb1_J0011"
        sql += ", tb1.J0012 As tb1_J0012"
        sql += ", tb1.J0013 As tb1_J0013"
        sql += ", tb1.J0014 As tb1_J0014"
        sql += ", tb1.J0015 As tb1_J0015"
        sql += ", tb1.J0016 As tb1_J0016"
        sql += ", tb1.J0017 As tb1_J0017"
        sql += ", tb1.J0018 As tb1_J0018"
        sql += ", tb1.J0019 As tb1_J0019"
        sql += ", tb1.HCD  As tb1_HCD "
        ' JISY08F11A holds several rows per NENDO, TCD and HCD, distinguished by DIV. This outer
        ' query keeps only the DIV=1 row; the companion DIV 2 to 7 rows are fetched per record
        ' inside the loop.
        sql += " from JISY08F11A As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise the filter is
        ' narrowed to that single HCD. Both branches repeat the same remaining conditions, so a
        ' change to one filter has to be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted, with any single quote doubled so it cannot end the literal;
            ' TCD is inserted without quotes. A row is kept only if its insurer exists in 保険者マスタ
            ' for the same prefecture and its 報告マスタ row has J_FPD=1; no matching row yields NULL,
            ' which fails that comparison. HCD must also not be one of the quoted codes 901 to
            ' 914.
            sql += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & " and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & _
                "  tb1.DIV=1" & " and " &
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " &
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1" &
                " and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same conditions as the branch above, plus tb1.HCD equal to the given insurer number,
            ' inserted unquoted. For example, insurer number 5 leaves only HCD 5 rows of that
            ' prefecture and year range, while 912 would leave none, since 912 is also excluded by
            ' the last condition.
            sql += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & " and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & " and " & _
                "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " & " and " & _
                "  tb1.DIV=1" & " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1" &
                " and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' False is set first, but the Catch always rethrows, so a completed call returns True at
        ' the end and a failing one raises instead of returning.
        DJOY07015F01 = False

        ' Any failure in the queries, conversions or parsing below ends the whole run. Records
        ' already written into JISYFDW stay there, and OUTCNT keeps the index of the last record
        ' started.
        Try
            'SQL発行           
            DJOY07015F01Rd1 = dbj.ExecuteSql2(sql)
            'Objectにより処理分岐
            If DJOY07015F01Rd1.HasRows = True Then
                ' One output record is produced per outer row, in the order the reader returns
                ' them. The outer query has no ORDER BY, so record order is whatever order the
                ' database yields.
                While DJOY07015F01Rd1.Read = True

                    ' NENDO is read into a Date so it can be rewritten as yyyy/MM/dd in both inner
                    ' queries. The '/' in that .NET format is the current culture's date
                    ' separator. A NULL or non-date NENDO makes this conversion throw, which ends
                    ' the run through the Catch.
                    Dim KOJINx01 As Date = DJOY07015F01Rd1("tb1_NENDO")
                    ' Cleared for each outer row, because the inner query text is rebuilt with
                    ' this row's key.
                    data = ""
                    ' Six aliases of the same table are each read for J0001 and J0011 to J0019.
                    ' The t1_ to t6_ prefixes on the aliases keep the ten columns of each alias
                    ' apart in the reader.
                    data += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    data += " FROM JISY08F11A As t1,JISY08F11A As t2,JISY08F11A As t3,JISY08F11A As t4,JISY08F11A As t5,JISY08F11A As t6"
                    ' All six aliases must agree on NENDO, TCD and HCD, so the join yields one
                    ' combined row per key. The t1 alias is then pinned to the current outer row's
                    ' date, prefecture and insurer.
                    data &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD " &
                              "AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD " &
                              "AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD " &
                              "AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD " &
                              "AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD " &
                              "AND " & " t1.NENDO='" & KOJINx01.ToString("yyyy/MM/dd") & "' AND " & "t1.TCD=" & DJOY07015F01Rd1("tb1_TCD") & _
                                    " AND " & "t1.HCD=" & DJOY07015F01Rd1("tb1_HCD")
                    ' The sums evaluate to DIV 2 for t1 up to DIV 7 for t6; for example 03+1 gives
                    ' t3.DIV=4. Because this is an inner join, a key missing any one of the DIV 2
                    ' to 7 rows returns no row at all, and every slot keeps its default.
                    data += " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"
                    ' Releases the reader from the previous outer row's J0151 query before the
                    ' variable is reused.
                    If DJOY07015F01Rd2 IsNot Nothing Then DJOY07015F01Rd2.Dispose()
                    DJOY07015F01Rd2 = dbj.ExecuteSql2(data)
                    ' Holds the six fetched rows flattened. Block b (0 to 5) starts at index 10*b
                    ' and comes from t(b+1), which is DIV b+2. Offset 0 is J0001 and offsets 1 to
                    ' 9 are J0011 to J0019. For example, J0015 of the DIV 5 row lands at 10*3+5 =
                    ' 35. Index 60 is never filled.
                    Dim JISY07_J0(60) As String
                    ' Sets the numeric slots to "0" so the formatting below has a value when the
                    ' join returns nothing or a column is NULL. Offsets 0 and 7 of each block
                    ' (J0001 and J0017) are not in the list and stay Nothing in those cases.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        JISY07_J0(k) = "0"
                    Next
                    ' Only the first row of the join is read; any further rows with the same key
                    ' are ignored.
                    If DJOY07015F01Rd2.HasRows = True AndAlso DJOY07015F01Rd2.Read() Then

                        ' Each assignment below copies one column only when it is not NULL;
                        ' otherwise the slot keeps its default, "0" or Nothing. The target index
                        ' follows the block and offset rule of the array, starting here with block
                        ' 0 from t1 (DIV 2).
                        If IsDBNull(DJOY07015F01Rd2("t1_J0001")) = False Then
                            JISY07_J0(0) = CType(DJOY07015F01Rd2("t1_J0001"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0011")) = False Then
                            JISY07_J0(1) = CType(DJOY07015F01Rd2("t1_J0011"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0012")) = False Then
                            JISY07_J0(2) = CType(DJOY07015F01Rd2("t1_J0012"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0013")) = False Then
                            JISY07_J0(3) = CType(DJOY07015F01Rd2("t1_J0013"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0014")) = False Then
                            JISY07_J0(4) = CType(DJOY07015F01Rd2("t1_J0014"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0015")) = False Then
                            JISY07_J0(5) = CType(DJOY07015F01Rd2("t1_J0015"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0016")) = False Then
                            JISY07_J0(6) = CType(DJOY07015F01Rd2("t1_J0016"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0017")) = False Then
                            JISY07_J0(7) = CType(DJOY07015F01Rd2("t1_J0017"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0018")) = False Then
                            JISY07_J0(8) = CType(DJOY07015F01Rd2("t1_J0018"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t1_J0019")) = False Then
                            JISY07_J0(9) = CType(DJOY07015F01Rd2("t1_J0019"), String)
                        End If
                        ' Block 1, indices 10 to 19, from t2 (DIV 3).
                        If IsDBNull(DJOY07015F01Rd2("t2_J0001")) = False Then
                            JISY07_J0(10) = CType(DJOY07015F01Rd2("t2_J0001"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0011")) = False Then
                            JISY07_J0(11) = CType(DJOY07015F01Rd2("t2_J0011"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0012")) = False Then
                            JISY07_J0(12) = CType(DJOY07015F01Rd2("t2_J0012"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0013")) = False Then
                            JISY07_J0(13) = CType(DJOY07015F01Rd2("t2_J0013"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0014")) = False Then
                            JISY07_J0(14) = CType(DJOY07015F01Rd2("t2_J0014"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0015")) = False Then
                            JISY07_J0(15) = CType(DJOY07015F01Rd2("t2_J0015"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0016")) = False Then
                            JISY07_J0(16) = CType(DJOY07015F01Rd2("t2_J0016"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0017")) = False Then
                            JISY07_J0(17) = CType(DJOY07015F01Rd2("t2_J0017"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0018")) = False Then
                            JISY07_J0(18) = CType(DJOY07015F01Rd2("t2_J0018"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t2_J0019")) = False Then
                            JISY07_J0(19) = CType(DJOY07015F01Rd2("t2_J0019"), String)
                        End If
                        ' Block 2, indices 20 to 29, from t3 (DIV 4).
                        If IsDBNull(DJOY07015F01Rd2("t3_J0001")) = False Then
                            JISY07_J0(20) = CType(DJOY07015F01Rd2("t3_J0001"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0011")) = False Then
                            JISY07_J0(21) = CType(DJOY07015F01Rd2("t3_J0011"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0012")) = False Then
                            JISY07_J0(22) = CType(DJOY07015F01Rd2("t3_J0012"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0013")) = False Then
                            JISY07_J0(23) = CType(DJOY07015F01Rd2("t3_J0013"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0014")) = False Then
                            JISY07_J0(24) = CType(DJOY07015F01Rd2("t3_J0014"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0015")) = False Then
                            JISY07_J0(25) = CType(DJOY07015F01Rd2("t3_J0015"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0016")) = False Then
                            JISY07_J0(26) = CType(DJOY07015F01Rd2("t3_J0016"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0017")) = False Then
                            JISY07_J0(27) = CType(DJOY07015F01Rd2("t3_J0017"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0018")) = False Then
                            JISY07_J0(28) = CType(DJOY07015F01Rd2("t3_J0018"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t3_J0019")) = False Then
                            JISY07_J0(29) = CType(DJOY07015F01Rd2("t3_J0019"), String)
                        End If
                        ' Block 3, indices 30 to 39, from t4 (DIV 5).
                        If IsDBNull(DJOY07015F01Rd2("t4_J0001")) = False Then
                            JISY07_J0(30) = CType(DJOY07015F01Rd2("t4_J0001"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0011")) = False Then
                            JISY07_J0(31) = CType(DJOY07015F01Rd2("t4_J0011"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0012")) = False Then
                            JISY07_J0(32) = CType(DJOY07015F01Rd2("t4_J0012"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0013")) = False Then
                            JISY07_J0(33) = CType(DJOY07015F01Rd2("t4_J0013"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0014")) = False Then
                            JISY07_J0(34) = CType(DJOY07015F01Rd2("t4_J0014"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0015")) = False Then
                            JISY07_J0(35) = CType(DJOY07015F01Rd2("t4_J0015"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0016")) = False Then
                            JISY07_J0(36) = CType(DJOY07015F01Rd2("t4_J0016"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0017")) = False Then
                            JISY07_J0(37) = CType(DJOY07015F01Rd2("t4_J0017"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0018")) = False Then
                            JISY07_J0(38) = CType(DJOY07015F01Rd2("t4_J0018"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t4_J0019")) = False Then
                            JISY07_J0(39) = CType(DJOY07015F01Rd2("t4_J0019"), String)
                        End If
                        ' Block 4, indices 40 to 49, from t5 (DIV 6).
                        If IsDBNull(DJOY07015F01Rd2("t5_J0001")) = False Then
                            JISY07_J0(40) = CType(DJOY07015F01Rd2("t5_J0001"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0011")) = False Then
                            JISY07_J0(41) = CType(DJOY07015F01Rd2("t5_J0011"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0012")) = False Then
                            JISY07_J0(42) = CType(DJOY07015F01Rd2("t5_J0012"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0013")) = False Then
                            JISY07_J0(43) = CType(DJOY07015F01Rd2("t5_J0013"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0014")) = False Then
                            JISY07_J0(44) = CType(DJOY07015F01Rd2("t5_J0014"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0015")) = False Then
                            JISY07_J0(45) = CType(DJOY07015F01Rd2("t5_J0015"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0016")) = False Then
                            JISY07_J0(46) = CType(DJOY07015F01Rd2("t5_J0016"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0017")) = False Then
                            JISY07_J0(47) = CType(DJOY07015F01Rd2("t5_J0017"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0018")) = False Then
                            JISY07_J0(48) = CType(DJOY07015F01Rd2("t5_J0018"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t5_J0019")) = False Then
                            JISY07_J0(49) = CType(DJOY07015F01Rd2("t5_J0019"), String)
                        End If
                        ' Block 5, indices 50 to 59, from t6 (DIV 7).
                        If IsDBNull(DJOY07015F01Rd2("t6_J0001")) = False Then
                            JISY07_J0(50) = CType(DJOY07015F01Rd2("t6_J0001"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0011")) = False Then
                            JISY07_J0(51) = CType(DJOY07015F01Rd2("t6_J0011"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0012")) = False Then
                            JISY07_J0(52) = CType(DJOY07015F01Rd2("t6_J0012"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0013")) = False Then
                            JISY07_J0(53) = CType(DJOY07015F01Rd2("t6_J0013"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0014")) = False Then
                            JISY07_J0(54) = CType(DJOY07015F01Rd2("t6_J0014"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0015")) = False Then
                            JISY07_J0(55) = CType(DJOY07015F01Rd2("t6_J0015"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0016")) = False Then
                            JISY07_J0(56) = CType(DJOY07015F01Rd2("t6_J0016"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0017")) = False Then
                            JISY07_J0(57) = CType(DJOY07015F01Rd2("t6_J0017"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0018")) = False Then
                            JISY07_J0(58) = CType(DJOY07015F01Rd2("t6_J0018"), String)
                        End If
                        If IsDBNull(DJOY07015F01Rd2("t6_J0019")) = False Then
                            JISY07_J0(59) = CType(DJOY07015F01Rd2("t6_J0019"), String)
                        End If

                    End If
                    ' Second inner query reads J0151 of JISY08F12A for the same date, prefecture
                    ' and insurer as the current outer row.
                    data = ""
                    data += "SELECT t1.J0151 As t1_J0151"
                    data += " FROM JISY08F12A As t1"
                    data &= " WHERE  " &
                              " t1.NENDO='" & KOJINx01.ToString("yyyy/MM/dd") & "' AND " & "t1.TCD=" & DJOY07015F01Rd1("tb1_TCD") & _
                                    " AND " & "t1.HCD=" & DJOY07015F01Rd1("tb1_HCD")

                    ' Disposes the join reader now that its values have been copied into the array
                    ' slots.
                    If DJOY07015F01Rd2 IsNot Nothing Then DJOY07015F01Rd2.Dispose()
                    DJOY07015F01Rd2 = dbj.ExecuteSql2(data)
                    ' Has two slots, but only index 0 is used. No default is set here, so it stays
                    ' Nothing when JISY08F12A has no matching row or J0151 is NULL.
                    Dim JISY08f12_J0(1) As String
                    ' Only the first matching JISY08F12A row is read.
                    If DJOY07015F01Rd2.HasRows = True AndAlso DJOY07015F01Rd2.Read() Then
                        If IsDBNull(DJOY07015F01Rd2("t1_J0151")) = False Then
                            JISY08f12_J0(0) = CType(DJOY07015F01Rd2("t1_J0151"), String)
                        End If
                    End If
                    ' UKETS feeds field 140. It is multiplied by 100000000, then written as a sign
                    ' character followed by at least 12 digits; for example 2.5 becomes 250000000
                    ' and is written "0000250000000".
                    Dim UKETS As String = JISY08f12_J0(0)
                    ' The names below only regroup the flat array. Each HT, HUH, KEN, KOH, ROU,
                    ' SON, KOU, SAI, SAK and HEN group takes the same offset (0 to 9) from every
                    ' block. The suffixes S10, T10, F10, S20, T20 and F20 select blocks 0 to 5,
                    ' which are DIV 2 to 7. For example, KOHF20 is offset 3 of block 5, index 53.
                    Dim HTS10 As String = JISY07_J0(0)
                    Dim HTT10 As String = JISY07_J0(10)
                    Dim HTF10 As String = JISY07_J0(20)
                    Dim HTS20 As String = JISY07_J0(30)
                    Dim HTT20 As String = JISY07_J0(40)
                    Dim HTF20 As String = JISY07_J0(50)
                    Dim HUHS10 As String = JISY07_J0(1)
                    Dim HUHT10 As String = JISY07_J0(11)
                    Dim HUHF10 As String = JISY07_J0(21)
                    Dim HUHS20 As String = JISY07_J0(31)
                    Dim HUHT20 As String = JISY07_J0(41)
                    Dim HUHF20 As String = JISY07_J0(51)
                    Dim KENS10 As String = JISY07_J0(2)
                    Dim KENT10 As String = JISY07_J0(12)
                    Dim KENF10 As String = JISY07_J0(22)
                    Dim KENS20 As String = JISY07_J0(32)
                    Dim KENT20 As String = JISY07_J0(42)
                    Dim KENF20 As String = JISY07_J0(52)
                    Dim KOHS10 As String = JISY07_J0(3)
                    Dim KOHT10 As String = JISY07_J0(13)
                    Dim KOHF10 As String = JISY07_J0(23)
                    Dim KOHS20 As String = JISY07_J0(33)
                    Dim KOHT20 As String = JISY07_J0(43)
                    Dim KOHF20 As String = JISY07_J0(53)
                    Dim ROUS10 As String = JISY07_J0(4)
                    Dim ROUT10 As String = JISY07_J0(14)
                    Dim ROUF10 As String = JISY07_J0(24)
                    Dim ROUS20 As String = JISY07_J0(34)
                    Dim ROUT20 As String = JISY07_J0(44)
                    Dim ROUF20 As String = JISY07_J0(54)
                    Dim SONS10 As String = JISY07_J0(5)
                    Dim SONT10 As String = JISY07_J0(15)
                    Dim SONF10 As String = JISY07_J0(25)
                    Dim SONS20 As String = JISY07_J0(35)
                    Dim SONT20 As String = JISY07_J0(45)
                    Dim SONF20 As String = JISY07_J0(55)
                    Dim KOUS10 As String = JISY07_J0(6)
                    Dim KOUT10 As String = JISY07_J0(16)
                    Dim KOUF10 As String = JISY07_J0(26)
                    Dim KOUS20 As String = JISY07_J0(36)
                    Dim KOUT20 As String = JISY07_J0(46)
                    Dim KOUF20 As String = JISY07_J0(56)
                    Dim SAIS10 As String = JISY07_J0(7)
                    Dim SAIT10 As String = JISY07_J0(17)
                    Dim SAIF10 As String = JISY07_J0(27)
                    Dim SAIS20 As String = JISY07_J0(37)
                    Dim SAIT20 As String = JISY07_J0(47)
                    Dim SAIF20 As String = JISY07_J0(57)
                    Dim SAKS10 As String = JISY07_J0(8)
                    Dim SAKT10 As String = JISY07_J0(18)
                    Dim SAKF10 As String = JISY07_J0(28)
                    Dim SAKS20 As String = JISY07_J0(38)
                    Dim SAKT20 As String = JISY07_J0(48)
                    Dim SAKF20 As String = JISY07_J0(58)
                    Dim HENS10 As String = JISY07_J0(9)
                    Dim HENT10 As String = JISY07_J0(19)
                    Dim HENF10 As String = JISY07_J0(29)
                    Dim HENS20 As String = JISY07_J0(39)
                    Dim HENT20 As String = JISY07_J0(49)
                    Dim HENF20 As String = JISY07_J0(59)

                    ' Advances the record index before writing, so every field of this outer row
                    ' goes into the same column OUTCNT.
                    OUTCNT += 1 ' レコードINDEX                    
                    '==金額項目前データ設定==
                    ReDim Preserve JISYFDW(200, OUTCNT) '列を増やす

                    ' Field 0 is the two-digit year of NENDO; for example, a date in 2019 gives
                    ' "19".
                    JISYFDW(0, OUTCNT) = (Date.Parse(DJOY07015F01Rd1("tb1_NENDO"))).ToString("yy")
                    ' Fields 1 and 2 are the prefecture and insurer codes, zero-padded to 2 and 3
                    ' digits: TCD 7 gives "07" and HCD 12 gives "012". Val reads only a leading
                    ' number, so a code with no leading digits becomes 0 and is written as zeros.
                    JISYFDW(1, OUTCNT) = Val(DJOY07015F01Rd1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(DJOY07015F01Rd1("tb1_HCD")).ToString("000")
                    ' Field 3 is always the literal "01". Field 4 is the run date as yyMMdd, so
                    ' output produced on different days differs in this field even for identical
                    ' data.
                    JISYFDW(3, OUTCNT) = "01"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Field 5 is the DIV value that Refer2 returns for this HCD and TCD from
                    ' 保険者マスタ. It passes through Val and is written with no padding, so 3 is
                    ' written "3" while 12 would take two characters.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DJOY07015F01Rd1("tb1_HCD") & " and TCD=" & DJOY07015F01Rd1("tb1_TCD"))).ToString("0")
                    ' Field 6 is a fixed block of 84 spaces. Fields 7 to 46, 54 to 76 and 141 to
                    ' 200 are never assigned in this method and stay Nothing for each record.
                    JISYFDW(6, OUTCNT) = New String(CType(" ", Char), 84)

                    ' レセプト件数
                    JISYFDW(140, OUTCNT) = If(CDbl(UKETS) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(UKETS) * 100000000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(UKETS) * 100000000))).ToString("000000000000"))

                    '予備①
                    JISYFDW(47, OUTCNT) = If(ModString.LenB(DJOY07015F01Rd1("tb1_J0001")) < 10, DJOY07015F01Rd1("tb1_J0001") & New String(CType(" ", Char), 10 - ModString.LenB(DJOY07015F01Rd1("tb1_J0001"))), DJOY07015F01Rd1("tb1_J0001"))
                    '点数(10)
                    JISYFDW(77, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0011"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0011"), String))).ToString("000000000000"))
                    ' Fields 77 to 85 take J0011 to J0019 of the outer DIV=1 row. Each is written
                    ' as "0" for zero or positive or "-" for negative, then the absolute value as
                    ' at least 12 digits, so -123 becomes "-000000000123" and 45 becomes
                    ' "0000000000045". Field 47 pads J0001 with spaces to a LenB width of 10 and
                    ' leaves longer text uncut.
                    JISYFDW(78, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0012"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0012"), String))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0013"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0013"), String))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0014"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0014"), String))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0015"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0015"), String))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0016"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0016"), String))).ToString("000000000000"))
                    ' J0017 alone is scaled by 100000 before formatting, so its first five
                    ' decimals become whole digits: 1.23456 becomes 123456, written
                    ' "0000000123456". The same scaling is applied to J0017 of every DIV 2 to 7
                    ' block below.
                    JISYFDW(83, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0017") * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0017") * 100000, String))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0018"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0018"), String))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(DJOY07015F01Rd1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0019"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(DJOY07015F01Rd1("tb1_J0019"), String))).ToString("000000000000"))

                    '*** 予備②～④設定処理 ****
                    'JISY前回予備②設定
                    JISYFDW(48, OUTCNT) = If(ModString.LenB(HTS10) < 10, HTS10 & New String(CType(" ", Char), 10 - ModString.LenB(HTS10)), HTS10)
                    'JISY前回点数②(10)
                    JISYFDW(86, OUTCNT) = If(CDbl(HUHS10) >= 0, "0" & Math.Abs(Decimal.Parse(HUHS10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HUHS10)).ToString("000000000000"))
                    ' Fields 48 and 86 to 94 repeat the layout of fields 47 and 77 to 85 for the
                    ' DIV 2 row (block 0). Here each slot's text goes through CDbl for the sign
                    ' test and Decimal.Parse for the digits, so every slot must hold text those
                    ' conversions accept; the "0" defaults do.
                    JISYFDW(87, OUTCNT) = If(CDbl(KENS10) >= 0, "0" & Math.Abs(Decimal.Parse(KENS10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KENS10)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(KOHS10) >= 0, "0" & Math.Abs(Decimal.Parse(KOHS10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOHS10)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(ROUS10) >= 0, "0" & Math.Abs(Decimal.Parse(ROUS10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ROUS10)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(SONS10) >= 0, "0" & Math.Abs(Decimal.Parse(SONS10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SONS10)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(KOUS10) >= 0, "0" & Math.Abs(Decimal.Parse(KOUS10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOUS10)).ToString("000000000000"))
                    ' SAIS10 is offset 7 (J0017) of block 0, so it gets the 100000 scaling: 0.5
                    ' becomes 50000, written "0000000050000".
                    JISYFDW(92, OUTCNT) = If(CDbl(SAIS10) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(SAIS10) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(SAIS10) * 100000))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(SAKS10) >= 0, "0" & Math.Abs(Decimal.Parse(SAKS10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SAKS10)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(HENS10) >= 0, "0" & Math.Abs(Decimal.Parse(HENS10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HENS10)).ToString("000000000000"))
                    'JISY前回予備③設定
                    JISYFDW(49, OUTCNT) = If(ModString.LenB(HTT10) < 10, HTT10 & New String(CType(" ", Char), 10 - ModString.LenB(HTT10)), HTT10)
                    'JISY前回点数③(10)
                    JISYFDW(95, OUTCNT) = If(CDbl(HUHT10) >= 0, "0" & Math.Abs(Decimal.Parse(HUHT10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HUHT10)).ToString("000000000000"))
                    ' Fields 49 and 95 to 103 use block 1, the DIV 3 row, with the same per-offset
                    ' formatting.
                    JISYFDW(96, OUTCNT) = If(CDbl(KENT10) >= 0, "0" & Math.Abs(Decimal.Parse(KENT10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KENT10)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(KOHT10) >= 0, "0" & Math.Abs(Decimal.Parse(KOHT10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOHT10)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(ROUT10) >= 0, "0" & Math.Abs(Decimal.Parse(ROUT10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ROUT10)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(SONT10) >= 0, "0" & Math.Abs(Decimal.Parse(SONT10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SONT10)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(KOUT10) >= 0, "0" & Math.Abs(Decimal.Parse(KOUT10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOUT10)).ToString("000000000000"))
                    ' Offset 7 of block 1, scaled by 100000 like every J0017 field.
                    JISYFDW(101, OUTCNT) = If(CDbl(SAIT10) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(SAIT10) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(SAIT10) * 100000))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(SAKT10) >= 0, "0" & Math.Abs(Decimal.Parse(SAKT10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SAKT10)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(HENT10) >= 0, "0" & Math.Abs(Decimal.Parse(HENT10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HENT10)).ToString("000000000000"))
                    'JISY前回予備④設定
                    JISYFDW(50, OUTCNT) = If(ModString.LenB(HTF10) < 10, HTF10 & New String(CType(" ", Char), 10 - ModString.LenB(HTF10)), HTF10)
                    'JISY前回点数④(10)
                    JISYFDW(104, OUTCNT) = If(CDbl(HUHF10) >= 0, "0" & Math.Abs(Decimal.Parse(HUHF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HUHF10)).ToString("000000000000"))
                    ' Fields 50 and 104 to 112 use block 2, the DIV 4 row.
                    JISYFDW(105, OUTCNT) = If(CDbl(KENF10) >= 0, "0" & Math.Abs(Decimal.Parse(KENF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KENF10)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(KOHF10) >= 0, "0" & Math.Abs(Decimal.Parse(KOHF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOHF10)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(ROUF10) >= 0, "0" & Math.Abs(Decimal.Parse(ROUF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ROUF10)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(SONF10) >= 0, "0" & Math.Abs(Decimal.Parse(SONF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SONF10)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(KOUF10) >= 0, "0" & Math.Abs(Decimal.Parse(KOUF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOUF10)).ToString("000000000000"))
                    ' J0017 of the DIV 4 row, scaled by 100000.
                    JISYFDW(110, OUTCNT) = If(CDbl(SAIF10) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(SAIF10) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(SAIF10) * 100000))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(SAKF10) >= 0, "0" & Math.Abs(Decimal.Parse(SAKF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SAKF10)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(HENF10) >= 0, "0" & Math.Abs(Decimal.Parse(HENF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HENF10)).ToString("000000000000"))
                    'JISY今回予備②設定
                    JISYFDW(51, OUTCNT) = If(ModString.LenB(HTS20) < 10, HTS20 & New String(CType(" ", Char), 10 - ModString.LenB(HTS20)), HTS20)
                    'JISY今回年度点数②(10)
                    JISYFDW(113, OUTCNT) = If(CDbl(HUHS20) >= 0, "0" & Math.Abs(Decimal.Parse(HUHS20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HUHS20)).ToString("000000000000"))
                    ' Fields 51 and 113 to 121 use block 3, the DIV 5 row. The S20, T20 and F20
                    ' groups continue the field positions right after the S10, T10 and F10 groups,
                    ' with nine numeric fields each.
                    JISYFDW(114, OUTCNT) = If(CDbl(KENS20) >= 0, "0" & Math.Abs(Decimal.Parse(KENS20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KENS20)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(KOHS20) >= 0, "0" & Math.Abs(Decimal.Parse(KOHS20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOHS20)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(ROUS20) >= 0, "0" & Math.Abs(Decimal.Parse(ROUS20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ROUS20)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(SONS20) >= 0, "0" & Math.Abs(Decimal.Parse(SONS20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SONS20)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(KOUS20) >= 0, "0" & Math.Abs(Decimal.Parse(KOUS20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOUS20)).ToString("000000000000"))
                    ' J0017 of the DIV 5 row, scaled by 100000.
                    JISYFDW(119, OUTCNT) = If(CDbl(SAIS20) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(SAIS20) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(SAIS20) * 100000))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(SAKS20) >= 0, "0" & Math.Abs(Decimal.Parse(SAKS20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SAKS20)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(HENS20) >= 0, "0" & Math.Abs(Decimal.Parse(HENS20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HENS20)).ToString("000000000000"))
                    'JISY今回予備③設定
                    JISYFDW(52, OUTCNT) = If(ModString.LenB(HTT20) < 10, HTT20 & New String(CType(" ", Char), 10 - ModString.LenB(HTT20)), HTT20)
                    'JISY今回年度点数③(10)
                    JISYFDW(122, OUTCNT) = If(CDbl(HUHT20) >= 0, "0" & Math.Abs(Decimal.Parse(HUHT20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HUHT20)).ToString("000000000000"))
                    ' Fields 52 and 122 to 130 use block 4, the DIV 6 row.
                    JISYFDW(123, OUTCNT) = If(CDbl(KENT20) >= 0, "0" & Math.Abs(Decimal.Parse(KENT20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KENT20)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(KOHT20) >= 0, "0" & Math.Abs(Decimal.Parse(KOHT20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOHT20)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(ROUT20) >= 0, "0" & Math.Abs(Decimal.Parse(ROUT20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ROUT20)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(SONT20) >= 0, "0" & Math.Abs(Decimal.Parse(SONT20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SONT20)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(KOUT20) >= 0, "0" & Math.Abs(Decimal.Parse(KOUT20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOUT20)).ToString("000000000000"))
                    ' J0017 of the DIV 6 row, scaled by 100000.
                    JISYFDW(128, OUTCNT) = If(CDbl(SAIT20) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(SAIT20) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(SAIT20) * 100000))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(SAKT20) >= 0, "0" & Math.Abs(Decimal.Parse(SAKT20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SAKT20)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(HENT20) >= 0, "0" & Math.Abs(Decimal.Parse(HENT20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HENT20)).ToString("000000000000"))
                    'JISY今回予備④設定
                    JISYFDW(53, OUTCNT) = If(ModString.LenB(HTF20) < 10, HTF20 & New String(CType(" ", Char), 10 - ModString.LenB(HTF20)), HTF20)
                    'JISY今回年度点数④(10)
                    JISYFDW(131, OUTCNT) = If(CDbl(HUHF20) >= 0, "0" & Math.Abs(Decimal.Parse(HUHF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HUHF20)).ToString("000000000000"))
                    ' Fields 53 and 131 to 139 use block 5, the DIV 7 row, ending just before
                    ' field 140, which comes from UKETS.
                    JISYFDW(132, OUTCNT) = If(CDbl(KENF20) >= 0, "0" & Math.Abs(Decimal.Parse(KENF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KENF20)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(KOHF20) >= 0, "0" & Math.Abs(Decimal.Parse(KOHF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOHF20)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(ROUF20) >= 0, "0" & Math.Abs(Decimal.Parse(ROUF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ROUF20)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(SONF20) >= 0, "0" & Math.Abs(Decimal.Parse(SONF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SONF20)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(KOUF20) >= 0, "0" & Math.Abs(Decimal.Parse(KOUF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KOUF20)).ToString("000000000000"))
                    ' J0017 of the DIV 7 row, scaled by 100000; for example -0.00002 becomes -2,
                    ' written "-000000000002".
                    JISYFDW(137, OUTCNT) = If(CDbl(SAIF20) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(SAIF20) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(SAIF20) * 100000))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(SAKF20) >= 0, "0" & Math.Abs(Decimal.Parse(SAKF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SAKF20)).ToString("000000000000"))
                    ' Last field written for this record. The loop then moves to the next outer
                    ' row, and the inner reader stays open until the next iteration or Finally
                    ' disposes it.
                    JISYFDW(139, OUTCNT) = If(CDbl(HENF20) >= 0, "0" & Math.Abs(Decimal.Parse(HENF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HENF20)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Wraps any failure with the method name in front of the message and keeps the
            ' original as the inner exception, so the caller can see which builder failed and
            ' still reach the cause.
            Throw New Exception("DJOY07015F01 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike: the inner reader is closed first, then the outer
            ' reader whose loop it served.
            If DJOY07015F01Rd2 IsNot Nothing Then DJOY07015F01Rd2.Dispose()
            If DJOY07015F01Rd1 IsNot Nothing Then
                DJOY07015F01Rd1.Dispose()
            End If
        End Try
        '**********************************************************************************************

        DJOY07015F01 = True

    End Function


End Class

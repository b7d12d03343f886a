' Reads the DIV 10 rows of JISY08F21E for one prefecture code, and optionally one insurer code,
' within a range of NENDO values. For each row it appends one output row to the shared
' two-dimensional array JISYFDW and advances the shared counter OUTCNT. For each matched row, a
' second query self-joins the DIV 11 to 16 rows with the same NENDO, TCD and HCD. Their values
' pass through the WH buffer into further fields of the same output row. Each numeric value
' becomes a 13-character text made of a sign character plus 12 zero-padded digits, and each name
' is space-padded to 10 as measured by LenB. Earlier rows in JISYFDW are kept, since a call only
' grows the array.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been appended; any failure is rethrown with the
    ''' method name prefixed, so callers see an exception rather than False. The year bounds are
    ''' quoted, with single quotes doubled. The prefecture and insurer codes go into the SQL
    ''' unquoted, so they must be numeric text. An empty insurer code selects every insurer of the
    ''' prefecture.
    ''' </summary>
    Public Function DJOY07024F03(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the DIV 10 rows chosen by strSQL; it stays open while the inner query
        ' runs for each of its rows.
        Dim fani       As System.Data.Odbc.OdbcDataReader = Nothing
        ' Inner reader for the six-way self-join; it is replaced on every outer row and disposed
        ' before each replacement and again in Finally.
        Dim fani1      As System.Data.Odbc.OdbcDataReader = Nothing

        ' Holds the outer query, built once before any reading starts.
        Dim strSQL     As String = ""
        ' Holds the inner query; it is rebuilt from scratch for every outer row because the key
        ' values differ per row.
        Dim strSQL1    As String = ""

        ' Holds the outer row's NENDO as a Date so it can be written back into the inner query in
        ' yyyy/MM/dd form to match t1.NENDO.
        Dim dt1NENDO   As Date

        ' Each selected column gets a tb1_ alias, and the loop reads values by these alias names,
        ' so renaming an alias also requires changing the matching fani! lookups below.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO" '--年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD" '--都道府県 
        strSQL = strSQL & ", tb1.HCD As tb1_HCD" '--保険者
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001" '都道府県名
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011" '受診者
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012" '非該当
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013" '情報提供
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014" '動機付け支援(積極的支援)
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015" '動機付け支援(自己選択)
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016" '動機付け支援(下記以外)
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017" '積極的支援該当者率
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018" '積極的支援実施者数
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019" '積極的支援実施率


        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        ' Only DIV 10 rows are read here; the DIV 11 to 16 rows for the same key are fetched row
        ' by row by the inner query.
        strSQL = strSQL & " from JISY08F21E As tb1 "
        ' Both branches share the same filters. NENDO must fall between the bounds, inclusive at
        ' both ends. TCD must match, DIV must be 10, the insurer must exist in 保険者マスタ for the same
        ' TCD, and J_FPD in 報告マスタ must equal 1. The second branch adds an exact HCD match. If no
        ' 報告マスタ row exists, the scalar subquery yields NULL and the row is left out.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '2018/02/15--合計レコード(901～)を除外の条件を含む
            strSQL = strSQL & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                            & " and   tb1.DIV=10" _
                            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            '2018/02/15--合計レコード(901～)を除外の条件を含む
            strSQL = strSQL & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                            & "  and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                            & "  and   tb1.DIV=10" _
                            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If


        ' Starts as False, but every path that does not throw ends at the assignment of True
        ' below.
        DJOY07024F03 = False

        Try
            ' ExecuteSql2 on dbj returns the reader; HasRows is checked before the first Read.
            fani = dbj.ExecuteSql2(strSQL)
            ' With no matching rows the loop is skipped, nothing is appended to JISYFDW, OUTCNT is
            ' unchanged, and the function still returns True.
            If fani.HasRows = True Then

                ' One output row is appended per outer row, in the order the reader returns them;
                ' the query has no ORDER BY, so that order is left to the database.
                Do Until fani.Read = False

                    ' Implicit conversion of the reader value to Date; a NENDO that cannot convert
                    ' throws here and ends the whole call through the Catch.
                    dt1NENDO = fani!tb1_NENDO
                    ' Cleared so no text from the previous outer row's inner query carries over.
                    strSQL1 = ""

                    ' Selects J0001 and J0011 to J0019 from each of the six aliases, with a tN_
                    ' prefix, so the same column names coming from different rows stay distinct in
                    ' the reader.
                    strSQL1 = strSQL1 & "SELECT " _
                                       & "t1.J0001 As t1_J0001," _
                                       & "t1.J0011 As t1_J0011," _
                                       & "t1.J0012 As t1_J0012," _
                                       & "t1.J0013 As t1_J0013," _
                                       & "t1.J0014 As t1_J0014," _
                                       & "t1.J0015 As t1_J0015," _
                                       & "t1.J0016 As t1_J0016," _
                                       & "t1.J0017 As t1_J0017," _
                                       & "t1.J0018 As t1_J0018," _
                                       & "t1.J0019 As t1_J0019," _
                                       & "t2.J0001 As t2_J0001," _
                                       & "t2.J0011 As t2_J0011," _
                                       & "t2.J0012 As t2_J0012," _
                                       & "t2.J0013 As t2_J0013," _
                                       & "t2.J0014 As t2_J0014," _
                                       & "t2.J0015 As t2_J0015," _
                                       & "t2.J0016 As t2_J0016," _
                                       & "t2.J0017 As t2_J0017," _
                                       & "t2.J0018 As t2_J0018," _
                                       & "t2.J0019 As t2_J0019," _
                                       & "t3.J0001 As t3_J0001," _
                                       & "t3.J0011 As t3_J0011," _
                                       & "t3.J0012 As t3_J0012," _
                                       & "t3.J0013 As t3_J0013," _
                                       & "t3.J0014 As t3_J0014," _
                                       & "t3.J0015 As t3_J0015," _
                                       & "t3.J0016 As t3_J0016," _
                                       & "t3.J0017 As t3_J0017," _
                                       & "t3.J0018 As t3_J0018," _
                                       & "t3.J0019 As t3_J0019," _
                                       & "t4.J0001 As t4_J0001," _
                                       & "t4.J0011 As t4_J0011," _
                                       & "t4.J0012 As t4_J0012," _
                                       & "t4.J0013 As t4_J0013," _
                                       & "t4.J0014 As t4_J0014," _
                                       & "t4.J0015 As t4_J0015," _
                                       & "t4.J0016 As t4_J0016," _
                                       & "t4.J0017 As t4_J0017," _
                                       & "t4.J0018 As t4_J0018," _
                                       & "t4.J0019 As t4_J0019," _
                                       & "t5.J0001 As t5_J0001," _
                                       & "t5.J0011 As t5_J0011," _
                                       & "t5.J0012 As t5_J0012," _
                                       & "t5.J0013 As t5_J0013," _
                                       & "t5.J0014 As t5_J0014," _
                                       & "t5.J0015 As t5_J0015," _
                                       & "t5.J0016 As t5_J0016," _
                                       & "t5.J0017 As t5_J0017," _
                                       & "t5.J0018 As t5_J0018," _
                                       & "t5.J0019 As t5_J0019," _
                                       & "t6.J0001 As t6_J0001," _
                                       & "t6.J0011 As t6_J0011," _
                                       & "t6.J0012 As t6_J0012," _
                                       & "t6.J0013 As t6_J0013," _
                                       & "t6.J0014 As t6_J0014," _
                                       & "t6.J0015 As t6_J0015," _
                                       & "t6.J0016 As t6_J0016," _
                                       & "t6.J0017 As t6_J0017," _
                                       & "t6.J0018 As t6_J0018," _
                                       & "t6.J0019 As t6_J0019"

                    ' The same table is joined to itself six times, with each alias standing for
                    ' one DIV row of the same key.
                    strSQL1 = strSQL1 & " FROM " _
                                       & "JISY08F21E As t1," _
                                       & "JISY08F21E As t2," _
                                       & "JISY08F21E As t3," _
                                       & "JISY08F21E As t4," _
                                       & "JISY08F21E As t5," _
                                       & "JISY08F21E As t6"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' outer row's key. These are inner joins, so if any one of the six DIV rows is
                    ' absent for that key, the query returns no row at all. The TCD and HCD values
                    ' are spliced in unquoted, as in the outer query.
                    strSQL1 = strSQL1 & " WHERE " _
                                       & "t1.NENDO = t2.NENDO AND " _
                                       & "t1.TCD   = t2.TCD AND " _
                                       & "t1.HCD   = t2.HCD AND " _
                                       & "t1.NENDO = t3.NENDO AND " _
                                       & "t1.TCD   = t3.TCD AND " _
                                       & "t1.HCD   = t3.HCD AND " _
                                       & "t1.NENDO = t4.NENDO AND " _
                                       & "t1.TCD   = t4.TCD AND " _
                                       & "t1.HCD   = t4.HCD AND " _
                                       & "t1.NENDO = t5.NENDO AND " _
                                       & "t1.TCD   = t5.TCD AND " _
                                       & "t1.HCD   = t5.HCD AND " _
                                       & "t1.NENDO = t6.NENDO AND " _
                                       & "t1.TCD   = t6.TCD AND " _
                                       & "t1.HCD   = t6.HCD AND " _
                                       & " t1.NENDO='" & dt1NENDO.ToString("yyyy/MM/dd") & "' AND " _
                                       & "t1.TCD=" & fani!tb1_TCD _
                                       & " AND t1.HCD=" & fani!tb1_HCD

                    ' The database evaluates 01+10 and the others, which gives DIV 11 for t1 up to
                    ' DIV 16 for t6.
                    strSQL1 = strSQL1 & " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    ' Disposing the previous inner reader before reassigning keeps at most one
                    ' inner reader open at a time.
                    If fani1 IsNot Nothing Then fani1.Dispose()
                    ' Runs once per outer row, so N outer rows cost N further queries.
                    fani1 = dbj.ExecuteSql2(strSQL1)

                    ' WH(60) has indices 0 to 60. Block tN occupies WH((N-1)*10) to
                    ' WH((N-1)*10+9), with J0001 at offset 0 and J0011 to J0019 at offsets 1 to 9;
                    ' for example, t3_J0014 lands in WH(24). Index 60 is never written.
                    Dim WH(60) As String
                    ' Pre-fills "0" only at offsets 1 to 6, 8 and 9 of each block, so a missing
                    ' joined row or a NULL column yields zero for those fields. Offset 0 (J0001)
                    ' and offset 7 (J0017) get no default and stay Nothing unless the row supplies
                    ' them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        WH(k) = "0"
                    Next

                    ' Without a joined row, WH keeps only the defaults set above, and every
                    ' block's output comes from those defaults.
                    If fani1.HasRows = True Then

                        ' Only the first row is read; any further rows from the join are ignored.
                        fani1.Read()

                        ' Each copy skips DBNull so that the "0" default survives a NULL column;
                        ' non-NULL values become Strings on assignment to WH.
                        If IsDBNull(fani1!t1_J0001) = False Then WH(0) = fani1!t1_J0001
                        If IsDBNull(fani1!t1_J0011) = False Then WH(1) = fani1!t1_J0011
                        If IsDBNull(fani1!t1_J0012) = False Then WH(2) = fani1!t1_J0012
                        If IsDBNull(fani1!t1_J0013) = False Then WH(3) = fani1!t1_J0013
                        If IsDBNull(fani1!t1_J0014) = False Then WH(4) = fani1!t1_J0014
                        If IsDBNull(fani1!t1_J0015) = False Then WH(5) = fani1!t1_J0015
                        If IsDBNull(fani1!t1_J0016) = False Then WH(6) = fani1!t1_J0016
                        If IsDBNull(fani1!t1_J0017) = False Then WH(7) = fani1!t1_J0017
                        If IsDBNull(fani1!t1_J0018) = False Then WH(8) = fani1!t1_J0018
                        If IsDBNull(fani1!t1_J0019) = False Then WH(9) = fani1!t1_J0019

                        ' The t2 values fill WH(10) to WH(19), following the ten-per-block layout.
                        If IsDBNull(fani1!t2_J0001) = False Then WH(10) = fani1!t2_J0001
                        If IsDBNull(fani1!t2_J0011) = False Then WH(11) = fani1!t2_J0011
                        If IsDBNull(fani1!t2_J0012) = False Then WH(12) = fani1!t2_J0012
                        If IsDBNull(fani1!t2_J0013) = False Then WH(13) = fani1!t2_J0013
                        If IsDBNull(fani1!t2_J0014) = False Then WH(14) = fani1!t2_J0014
                        If IsDBNull(fani1!t2_J0015) = False Then WH(15) = fani1!t2_J0015
                        If IsDBNull(fani1!t2_J0016) = False Then WH(16) = fani1!t2_J0016
                        If IsDBNull(fani1!t2_J0017) = False Then WH(17) = fani1!t2_J0017
                        If IsDBNull(fani1!t2_J0018) = False Then WH(18) = fani1!t2_J0018
                        If IsDBNull(fani1!t2_J0019) = False Then WH(19) = fani1!t2_J0019

                        ' The t3 values fill WH(20) to WH(29).
                        If IsDBNull(fani1!t3_J0001) = False Then WH(20) = fani1!t3_J0001
                        If IsDBNull(fani1!t3_J0011) = False Then WH(21) = fani1!t3_J0011
                        If IsDBNull(fani1!t3_J0012) = False Then WH(22) = fani1!t3_J0012
                        If IsDBNull(fani1!t3_J0013) = False Then WH(23) = fani1!t3_J0013
                        If IsDBNull(fani1!t3_J0014) = False Then WH(24) = fani1!t3_J0014
                        If IsDBNull(fani1!t3_J0015) = False Then WH(25) = fani1!t3_J0015
                        If IsDBNull(fani1!t3_J0016) = False Then WH(26) = fani1!t3_J0016
                        If IsDBNull(fani1!t3_J0017) = False Then WH(27) = fani1!t3_J0017
                        If IsDBNull(fani1!t3_J0018) = False Then WH(28) = fani1!t3_J0018
                        If IsDBNull(fani1!t3_J0019) = False Then WH(29) = fani1!t3_J0019

                        ' The t4 values fill WH(30) to WH(39).
                        If IsDBNull(fani1!t4_J0001) = False Then WH(30) = fani1!t4_J0001
                        If IsDBNull(fani1!t4_J0011) = False Then WH(31) = fani1!t4_J0011
                        If IsDBNull(fani1!t4_J0012) = False Then WH(32) = fani1!t4_J0012
                        If IsDBNull(fani1!t4_J0013) = False Then WH(33) = fani1!t4_J0013
                        If IsDBNull(fani1!t4_J0014) = False Then WH(34) = fani1!t4_J0014
                        If IsDBNull(fani1!t4_J0015) = False Then WH(35) = fani1!t4_J0015
                        If IsDBNull(fani1!t4_J0016) = False Then WH(36) = fani1!t4_J0016
                        If IsDBNull(fani1!t4_J0017) = False Then WH(37) = fani1!t4_J0017
                        If IsDBNull(fani1!t4_J0018) = False Then WH(38) = fani1!t4_J0018
                        If IsDBNull(fani1!t4_J0019) = False Then WH(39) = fani1!t4_J0019

                        ' The t5 values fill WH(40) to WH(49).
                        If IsDBNull(fani1!t5_J0001) = False Then WH(40) = fani1!t5_J0001
                        If IsDBNull(fani1!t5_J0011) = False Then WH(41) = fani1!t5_J0011
                        If IsDBNull(fani1!t5_J0012) = False Then WH(42) = fani1!t5_J0012
                        If IsDBNull(fani1!t5_J0013) = False Then WH(43) = fani1!t5_J0013
                        If IsDBNull(fani1!t5_J0014) = False Then WH(44) = fani1!t5_J0014
                        If IsDBNull(fani1!t5_J0015) = False Then WH(45) = fani1!t5_J0015
                        If IsDBNull(fani1!t5_J0016) = False Then WH(46) = fani1!t5_J0016
                        If IsDBNull(fani1!t5_J0017) = False Then WH(47) = fani1!t5_J0017
                        If IsDBNull(fani1!t5_J0018) = False Then WH(48) = fani1!t5_J0018
                        If IsDBNull(fani1!t5_J0019) = False Then WH(49) = fani1!t5_J0019

                        ' The t6 values fill WH(50) to WH(59), the last slots written.
                        If IsDBNull(fani1!t6_J0001) = False Then WH(50) = fani1!t6_J0001
                        If IsDBNull(fani1!t6_J0011) = False Then WH(51) = fani1!t6_J0011
                        If IsDBNull(fani1!t6_J0012) = False Then WH(52) = fani1!t6_J0012
                        If IsDBNull(fani1!t6_J0013) = False Then WH(53) = fani1!t6_J0013
                        If IsDBNull(fani1!t6_J0014) = False Then WH(54) = fani1!t6_J0014
                        If IsDBNull(fani1!t6_J0015) = False Then WH(55) = fani1!t6_J0015
                        If IsDBNull(fani1!t6_J0016) = False Then WH(56) = fani1!t6_J0016
                        If IsDBNull(fani1!t6_J0017) = False Then WH(57) = fani1!t6_J0017
                        If IsDBNull(fani1!t6_J0018) = False Then WH(58) = fani1!t6_J0018
                        If IsDBNull(fani1!t6_J0019) = False Then WH(59) = fani1!t6_J0019
                    End If

                    ' Named copies of WH, one per block and column; each tN group below feeds its
                    ' own run of output fields.
                    Dim t1J0001 As String = WH(0)
                    Dim t2J0001 As String = WH(10)
                    Dim t3J0001 As String = WH(20)
                    Dim t4J0001 As String = WH(30)
                    Dim t5J0001 As String = WH(40)
                    Dim t6J0001 As String = WH(50)

                    Dim t1J0011 As String = WH(1)
                    Dim t2J0011 As String = WH(11)
                    Dim t3J0011 As String = WH(21)
                    Dim t4J0011 As String = WH(31)
                    Dim t5J0011 As String = WH(41)
                    Dim t6J0011 As String = WH(51)

                    Dim t1J0012 As String = WH(2)
                    Dim t2J0012 As String = WH(12)
                    Dim t3J0012 As String = WH(22)
                    Dim t4J0012 As String = WH(32)
                    Dim t5J0012 As String = WH(42)
                    Dim t6J0012 As String = WH(52)

                    Dim t1J0013 As String = WH(3)
                    Dim t2J0013 As String = WH(13)
                    Dim t3J0013 As String = WH(23)
                    Dim t4J0013 As String = WH(33)
                    Dim t5J0013 As String = WH(43)
                    Dim t6J0013 As String = WH(53)

                    Dim t1J0014 As String = WH(4)
                    Dim t2J0014 As String = WH(14)
                    Dim t3J0014 As String = WH(24)
                    Dim t4J0014 As String = WH(34)
                    Dim t5J0014 As String = WH(44)
                    Dim t6J0014 As String = WH(54)

                    Dim t1J0015 As String = WH(5)
                    Dim t2J0015 As String = WH(15)
                    Dim t3J0015 As String = WH(25)
                    Dim t4J0015 As String = WH(35)
                    Dim t5J0015 As String = WH(45)
                    Dim t6J0015 As String = WH(55)

                    Dim t1J0016 As String = WH(6)
                    Dim t2J0016 As String = WH(16)
                    Dim t3J0016 As String = WH(26)
                    Dim t4J0016 As String = WH(36)
                    Dim t5J0016 As String = WH(46)
                    Dim t6J0016 As String = WH(56)

                    ' The J0017 copies are the only numeric ones without a "0" default, and they
                    ' are multiplied by 100000 before formatting.
                    Dim t1J0017 As String = WH(7)
                    Dim t2J0017 As String = WH(17)
                    Dim t3J0017 As String = WH(27)
                    Dim t4J0017 As String = WH(37)
                    Dim t5J0017 As String = WH(47)
                    Dim t6J0017 As String = WH(57)

                    Dim t1J0018 As String = WH(8)
                    Dim t2J0018 As String = WH(18)
                    Dim t3J0018 As String = WH(28)
                    Dim t4J0018 As String = WH(38)
                    Dim t5J0018 As String = WH(48)
                    Dim t6J0018 As String = WH(58)

                    Dim t1J0019 As String = WH(9)
                    Dim t2J0019 As String = WH(19)
                    Dim t3J0019 As String = WH(29)
                    Dim t4J0019 As String = WH(39)
                    Dim t5J0019 As String = WH(49)
                    Dim t6J0019 As String = WH(59)

                    ' OUTCNT is shared state outside this method; incrementing it before the ReDim
                    ' places the new row at the new highest index, while ReDim Preserve keeps the
                    ' rows already stored.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension, so fields run along the
                    ' first index (fixed at 0 to 200) and rows along the second. Fields this
                    ' method does not set stay Nothing in the new row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The two-digit year of NENDO, taken by parsing the reader value as a date.
                    JISYFDW(0, OUTCNT) = Date.Parse(fani!tb1_NENDO).ToString("yy")                                      '--年度
                    ' Val reads the leading numeric part, and "00" pads to two digits; for
                    ' example, TCD 7 gives "07". A value of 100 or more prints all its digits,
                    ' which widens the field.
                    JISYFDW(1, OUTCNT) = Val(fani!tb1_TCD).ToString("00")                                               '--都道府県 
                    ' "000" pads to three digits; for example, HCD 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(fani!tb1_HCD).ToString("000")                                              '--保険者


                    ' The same table number is written for every row this method appends.
                    JISYFDW(3, OUTCNT) = "03"                                                '--表№

                    ' Today's date on the running machine, not NENDO, is written as yyMMdd.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                       '--データ変換日時

                    ' Refer2 is called with 保険者マスタ, DIV and a condition on this row's HCD and TCD.
                    ' Val turns the result into a number, with non-numeric text giving 0, and "0"
                    ' prints it without padding; for example, 3 gives "3".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & fani!tb1_HCD & " and TCD=" & fani!tb1_TCD)).ToString("0")   '--DIV

                    ' A fixed 84-space filler.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                 '--予備

                    ' A name shorter than 10 by LenB gets spaces appended up to 10; for example,
                    ' LenB 6 gets 4 spaces. A name of 10 or more is kept as is, not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(fani!tb1_J0001) < 10, fani!tb1_J0001 & New String(" ", 10 - LenB(fani!tb1_J0001)), fani!tb1_J0001)           '--都道府県名

                    ' Layout shared by the numeric fields: "0" for zero or positive values, "-"
                    ' for negative ones, then the absolute value as 12 zero-padded digits, 13
                    ' characters in all. For example, 1234 gives "0000000001234" and -5 gives
                    ' "-000000000005". An absolute value of 13 or more digits makes the field
                    ' longer.
                    JISYFDW(77, OUTCNT) = If(fani!tb1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(fani!tb1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(fani!tb1_J0011)).ToString("000000000000"))    '--受診者
                    JISYFDW(78, OUTCNT) = If(fani!tb1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(fani!tb1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(fani!tb1_J0012)).ToString("000000000000"))      '--非該当
                    JISYFDW(79, OUTCNT) = If(fani!tb1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(fani!tb1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(fani!tb1_J0013)).ToString("000000000000"))      '--情報提供
                    JISYFDW(80, OUTCNT) = If(fani!tb1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(fani!tb1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(fani!tb1_J0014)).ToString("000000000000"))      '--動機付け支援(積極的支援)
                    JISYFDW(81, OUTCNT) = If(fani!tb1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(fani!tb1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(fani!tb1_J0015)).ToString("000000000000"))     '--動機付け支援(自己選択)
                    JISYFDW(82, OUTCNT) = If(fani!tb1_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(fani!tb1_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(fani!tb1_J0016)).ToString("000000000000"))     '--動機付け支援(下記以外)
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become whole digits; for example, 0.12345 becomes 12345 and then
                    ' "0000000012345". Any fraction left after scaling is rounded by the
                    ' integer-only format.
                    JISYFDW(83, OUTCNT) = If(fani!tb1_J0017 >= 0, "0" &
                                                                       Math.Abs(Decimal.Parse(fani!tb1_J0017 * 100000)).ToString("000000000000"), "-" &
                                                                       Math.Abs(Decimal.Parse(fani!tb1_J0017 * 100000)).ToString("000000000000"))     '--積極的支援該当者率

                    ' Uses the plain layout without the 100000 scaling applied to J0017.
                    JISYFDW(84, OUTCNT) = If(fani!tb1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(fani!tb1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(fani!tb1_J0018)).ToString("000000000000"))     '--積極的支援実施者数
                    ' J0019 is also formatted unscaled, so any fractional part is rounded by the
                    ' integer format.
                    JISYFDW(85, OUTCNT) = If(fani!tb1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(fani!tb1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(fani!tb1_J0019)).ToString("000000000000"))     '--積極的支援実施率


                    ' From here, the six DIV 11 to 16 blocks repeat the tb1 layout. Names go to
                    ' fields 48 to 53, and nine numeric fields per block start at 86 + 9*(N-1), so
                    ' t1 fills 86 to 94 and t6 fills 131 to 139.
                    JISYFDW(48, OUTCNT) = If(LenB(t1J0001) < 10, t1J0001 & New String(" ", 10 - LenB(t1J0001)), t1J0001)         '--都道府県名

                    ' t1J0011 is a String compared with a number, so the text is converted
                    ' numerically; a "0" default comes out as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(t1J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0011)).ToString("000000000000"))      '--受診者
                    JISYFDW(87, OUTCNT) = If(t1J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0012)).ToString("000000000000"))      '--非該当
                    JISYFDW(88, OUTCNT) = If(t1J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0013)).ToString("000000000000"))      '--情報提供
                    JISYFDW(89, OUTCNT) = If(t1J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0014)).ToString("000000000000"))      '--動機付け支援(積極的支援)
                    JISYFDW(90, OUTCNT) = If(t1J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0015)).ToString("000000000000"))      '--動機付け支援(自己選択)
                    JISYFDW(91, OUTCNT) = If(t1J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0016)).ToString("000000000000"))     '--動機付け支援(下記以外)
                    ' The same 100000 scaling as field 83, applied to the t1 block's J0017.
                    JISYFDW(92, OUTCNT) = If(t1J0017 >= 0, "0" &
                                                                       Math.Abs(Decimal.Parse(t1J0017 * 100000)).ToString("000000000000"), "-" &
                                                                       Math.Abs(Decimal.Parse(t1J0017 * 100000)).ToString("000000000000"))     '--積極的支援該当者率

                    JISYFDW(93, OUTCNT) = If(t1J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0018)).ToString("000000000000"))     '--積極的支援実施者数
                    JISYFDW(94, OUTCNT) = If(t1J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0019)).ToString("000000000000"))     '--積極的支援実施率


                    ' The t2 block: name in field 49, numbers in fields 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(t2J0001) < 10, t2J0001 & New String(" ", 10 - LenB(t2J0001)), t2J0001)         '--都道府県名

                    JISYFDW(95, OUTCNT) = If(t2J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0011)).ToString("000000000000"))       '--受診者
                    JISYFDW(96, OUTCNT) = If(t2J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0012)).ToString("000000000000"))       '--非該当
                    JISYFDW(97, OUTCNT) = If(t2J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0013)).ToString("000000000000"))       '--情報提供
                    JISYFDW(98, OUTCNT) = If(t2J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0014)).ToString("000000000000"))       '--動機付け支援(積極的支援)
                    JISYFDW(99, OUTCNT) = If(t2J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0015)).ToString("000000000000"))       '--動機付け支援(自己選択)
                    JISYFDW(100, OUTCNT) = If(t2J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0016)).ToString("000000000000"))      '--動機付け支援(下記以外)
                    ' The t2 J0017 value is scaled by 100000 like the other J0017 fields.
                    JISYFDW(101, OUTCNT) = If(t2J0017 >= 0, "0" &
                                                                       Math.Abs(Decimal.Parse(t2J0017 * 100000)).ToString("000000000000"), "-" &
                                                                       Math.Abs(Decimal.Parse(t2J0017 * 100000)).ToString("000000000000"))     '--積極的支援該当者率

                    JISYFDW(102, OUTCNT) = If(t2J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0018)).ToString("000000000000"))    '--積極的支援実施者数
                    JISYFDW(103, OUTCNT) = If(t2J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0019)).ToString("000000000000"))    '--積極的支援実施率


                    ' The t3 block: name in field 50, numbers in fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(t3J0001) < 10, t3J0001 & New String(" ", 10 - LenB(t3J0001)), t3J0001)                                            '--都道府県名

                    JISYFDW(104, OUTCNT) = If(t3J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0011)).ToString("000000000000"))    '--受診者
                    JISYFDW(105, OUTCNT) = If(t3J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0012)).ToString("000000000000"))    '--非該当
                    JISYFDW(106, OUTCNT) = If(t3J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0013)).ToString("000000000000"))    '--情報提供
                    JISYFDW(107, OUTCNT) = If(t3J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0014)).ToString("000000000000"))    '--動機付け支援(積極的支援)
                    JISYFDW(108, OUTCNT) = If(t3J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0015)).ToString("000000000000"))    '--動機付け支援(自己選択)
                    JISYFDW(109, OUTCNT) = If(t3J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0016)).ToString("000000000000"))    '--動機付け支援(下記以外)
                    ' The t3 J0017 value is scaled by 100000 before formatting.
                    JISYFDW(110, OUTCNT) = If(t3J0017 >= 0, "0" &
                                                                       Math.Abs(Decimal.Parse(t3J0017 * 100000)).ToString("000000000000"), "-" &
                                                                       Math.Abs(Decimal.Parse(t3J0017 * 100000)).ToString("000000000000"))     '--積極的支援該当者率

                    JISYFDW(111, OUTCNT) = If(t3J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0018)).ToString("000000000000"))   '--積極的支援実施者数
                    JISYFDW(112, OUTCNT) = If(t3J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0019)).ToString("000000000000"))   '--積極的支援実施率


                    ' The t4 block: name in field 51, numbers in fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(t4J0001) < 10, t4J0001 & New String(" ", 10 - LenB(t4J0001)), t4J0001)                  '--都道府県名

                    JISYFDW(113, OUTCNT) = If(t4J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0011)).ToString("000000000000"))   '--受診者
                    JISYFDW(114, OUTCNT) = If(t4J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0012)).ToString("000000000000"))   '--非該当
                    JISYFDW(115, OUTCNT) = If(t4J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0013)).ToString("000000000000"))   '--情報提供
                    JISYFDW(116, OUTCNT) = If(t4J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0014)).ToString("000000000000"))   '--動機付け支援(積極的支援)
                    JISYFDW(117, OUTCNT) = If(t4J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0015)).ToString("000000000000"))   '--動機付け支援(自己選択)
                    JISYFDW(118, OUTCNT) = If(t4J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0016)).ToString("000000000000"))   '--動機付け支援(下記以外)
                    ' The t4 J0017 value is scaled by 100000 before formatting.
                    JISYFDW(119, OUTCNT) = If(t4J0017 >= 0, "0" &
                                                                        Math.Abs(Decimal.Parse(t4J0017 * 100000)).ToString("000000000000"), "-" &
                                                                        Math.Abs(Decimal.Parse(t4J0017 * 100000)).ToString("000000000000"))     '--積極的支援該当者率

                    JISYFDW(120, OUTCNT) = If(t4J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0018)).ToString("000000000000"))  '--積極的支援実施者数
                    JISYFDW(121, OUTCNT) = If(t4J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0019)).ToString("000000000000"))  '--積極的支援実施率


                    ' The t5 block: name in field 52, numbers in fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(t5J0001) < 10, t5J0001 & New String(" ", 10 - LenB(t5J0001)), t5J0001)                  '--都道府県名

                    JISYFDW(122, OUTCNT) = If(t5J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0011)).ToString("000000000000"))  '--受診者
                    JISYFDW(123, OUTCNT) = If(t5J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0012)).ToString("000000000000"))  '--非該当
                    JISYFDW(124, OUTCNT) = If(t5J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0013)).ToString("000000000000"))  '--情報提供
                    JISYFDW(125, OUTCNT) = If(t5J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0014)).ToString("000000000000"))  '--動機付け支援(積極的支援)
                    JISYFDW(126, OUTCNT) = If(t5J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0015)).ToString("000000000000"))  '--動機付け支援(自己選択)
                    JISYFDW(127, OUTCNT) = If(t5J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0016)).ToString("000000000000"))  '--動機付け支援(下記以外)
                    ' The t5 J0017 value is scaled by 100000 before formatting.
                    JISYFDW(128, OUTCNT) = If(t5J0017 >= 0, "0" &
                                                                        Math.Abs(Decimal.Parse(t5J0017 * 100000)).ToString("000000000000"), "-" &
                                                                        Math.Abs(Decimal.Parse(t5J0017 * 100000)).ToString("000000000000"))     '--積極的支援該当者率

                    JISYFDW(129, OUTCNT) = If(t5J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0018)).ToString("000000000000"))  '--積極的支援実施者数
                    JISYFDW(130, OUTCNT) = If(t5J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0019)).ToString("000000000000"))  '--積極的支援実施率


                    ' The t6 block: name in field 53, numbers in fields 131 to 139.
                    JISYFDW(53, OUTCNT) = If(LenB(t6J0001) < 10, t6J0001 & New String(" ", 10 - LenB(t6J0001)), t6J0001)                    '--都道府県名

                    JISYFDW(131, OUTCNT) = If(t6J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0011)).ToString("000000000000"))   '--受診者
                    JISYFDW(132, OUTCNT) = If(t6J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0012)).ToString("000000000000"))   '--非該当
                    JISYFDW(133, OUTCNT) = If(t6J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0013)).ToString("000000000000"))   '--情報提供
                    JISYFDW(134, OUTCNT) = If(t6J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0014)).ToString("000000000000"))   '--動機付け支援(積極的支援)
                    JISYFDW(135, OUTCNT) = If(t6J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0015)).ToString("000000000000"))   '--動機付け支援(自己選択)
                    JISYFDW(136, OUTCNT) = If(t6J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0016)).ToString("000000000000"))   '--動機付け支援(下記以外)
                    ' The t6 J0017 value is scaled by 100000 before formatting.
                    JISYFDW(137, OUTCNT) = If(t6J0017 >= 0, "0" &
                                                                       Math.Abs(Decimal.Parse(t6J0017 * 100000)).ToString("000000000000"), "-" &
                                                                       Math.Abs(Decimal.Parse(t6J0017 * 100000)).ToString("000000000000"))     '--積極的支援該当者率

                    JISYFDW(138, OUTCNT) = If(t6J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0018)).ToString("000000000000"))   '--積極的支援実施者数
                    ' The highest field index written here; indices above 139 in the row remain
                    ' Nothing.
                    JISYFDW(139, OUTCNT) = If(t6J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0019)).ToString("000000000000"))   '--積極的支援実施率


                Loop

            End If

        Catch ex As Exception
            ' Wraps any failure with the method name ahead of the original message and keeps the
            ' original as InnerException. Rows appended before the failure stay in JISYFDW and
            ' remain counted in OUTCNT.
            Throw New Exception("DJOY07024F03 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, disposing the inner reader before the outer one.
            If fani1 IsNot Nothing Then fani1.Dispose()
            If fani IsNot Nothing Then fani.Dispose()
        End Try
        ' Reached only when no exception has escaped the Try block.
        DJOY07024F03 = True

    End Function

End Class

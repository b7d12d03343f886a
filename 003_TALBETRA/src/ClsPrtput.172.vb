' Copies per-division values from JISY08KF711 into matching numbered columns of JISYFINP1 for one
' year (gﾈﾝﾄﾞ) and one TCD value (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ). A single join query returns each JISYFINP1 row
' paired with its JISY08KF711 rows whose DIV is 1 to 15 and whose KBN equals the argument, sorted
' by DIV. For each pair, the method builds an UPDATE and runs it at once. The UPDATE writes J0010
' into J1010nn and J0011 through J0019 into J1011nn through J1019nn, where nn is the two-digit
' DIV. The year, the TCD value and the db object are shared members, so they must be set before
' this method is called.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrtput

    ''' <summary>
    ''' 地方交付税該当有無用紙作成要求ファイルの地方交付税該当有無、減額有無を更新します
    ''' </summary>
    Public Function J070112FS5(g区分 As String) As Boolean
        ' RS holds the joined rows for the whole loop. It starts as Nothing so the Finally block
        ' can tell whether ExecuteSql2 ever returned a reader that needs disposing.
        Dim RS As OdbcDataReader = Nothing
        ' Stays False until every joined row has been processed. Because the Catch block rethrows,
        ' a caller that gets a value back always gets True, including when the query matched no
        ' rows at all.
        Dim RtnFlg As Boolean = False

        ' The query reads JISYFINP1's key columns NENDO, TCD and HCD with its J1010nn to J1019nn
        ' columns (nn from 01 to 15), plus JISY08KF711's DIV and J0010 to J0019. Every column gets
        ' an alias prefixed tb1_ or tb2_, and the loop reads values only through these aliases, so
        ' renaming an alias here requires changing the matching RS(...) lookup too.
        Dim sql As String = "select "
        ' NENDO, TCD and HCD from this side feed the WHERE clause of each UPDATE, so each update
        ' targets the same JISYFINP1 row the joined row came from.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        ' Target column names follow one pattern: J10, then the last two digits of the source
        ' field (10 to 19), then the two-digit DIV. For example, J0015 for DIV 7 lands in J101507.
        sql += ",tb1.J101001 as tb1_J101001"
        sql += ",tb1.J101002 as tb1_J101002"
        sql += ",tb1.J101003 as tb1_J101003"
        sql += ",tb1.J101004 as tb1_J101004"
        sql += ",tb1.J101005 as tb1_J101005"
        sql += ",tb1.J101006 as tb1_J101006"
        sql += ",tb1.J101007 as tb1_J101007"
        sql += ",tb1.J101008 as tb1_J101008"
        sql += ",tb1.J101009 as tb1_J101009"
        sql += ",tb1.J101010 as tb1_J101010"
        sql += ",tb1.J101011 as tb1_J101011"
        sql += ",tb1.J101012 as tb1_J101012"
        sql += ",tb1.J101013 as tb1_J101013"
        sql += ",tb1.J101014 as tb1_J101014"
        sql += ",tb1.J101015 as tb1_J101015"
        sql += ",tb1.J101101 as tb1_J101101"
        sql += ",tb1.J101102 as tb1_J101102"
        sql += ",tb1.J101103 as tb1_J101103"
        sql += ",tb1.J101104 as tb1_J101104"
        sql += ",tb1.J101105 as tb1_J101105"
        sql += ",tb1.J101106 as tb1_J101106"
        sql += ",tb1.J101107 as tb1_J101107"
        sql += ",tb1.J101108 as tb1_J101108"
        sql += ",tb1.J101109 as tb1_J101109"
        sql += ",tb1.J101110 as tb1_J101110"
        sql += ",tb1.J101111 as tb1_J101111"
        sql += ",tb1.J101112 as tb1_J101112"
        sql += ",tb1.J101113 as tb1_J101113"
        sql += ",tb1.J101114 as tb1_J101114"
        sql += ",tb1.J101115 as tb1_J101115"
        sql += ",tb1.J101201 as tb1_J101201"
        sql += ",tb1.J101202 as tb1_J101202"
        sql += ",tb1.J101203 as tb1_J101203"
        sql += ",tb1.J101204 as tb1_J101204"
        sql += ",tb1.J101205 as tb1_J101205"
        sql += ",tb1.J101206 as tb1_J101206"
        sql += ",tb1.J101207 as tb1_J101207"
        sql += ",tb1.J101208 as tb1_J101208"
        sql += ",tb1.J101209 as tb1_J101209"
        sql += ",tb1.J101210 as tb1_J101210"
        sql += ",tb1.J101211 as tb1_J101211"
        sql += ",tb1.J101212 as tb1_J101212"
        sql += ",tb1.J101213 as tb1_J101213"
        sql += ",tb1.J101214 as tb1_J101214"
        sql += ",tb1.J101215 as tb1_J101215"
        sql += ",tb1.J101301 as tb1_J101301"
        sql += ",tb1.J101302 as tb1_J101302"
        sql += ",tb1.J101303 as tb1_J101303"
        sql += ",tb1.J101304 as tb1_J101304"
        sql += ",tb1.J101305 as tb1_J101305"
        sql += ",tb1.J101306 as tb1_J101306"
        sql += ",tb1.J101307 as tb1_J101307"
        sql += ",tb1.J101308 as tb1_J101308"
        sql += ",tb1.J101309 as tb1_J101309"
        sql += ",tb1.J101310 as tb1_J101310"
        sql += ",tb1.J101311 as tb1_J101311"
        sql += ",tb1.J101312 as tb1_J101312"
        sql += ",tb1.J101313 as tb1_J101313"
        sql += ",tb1.J101314 as tb1_J101314"
        sql += ",tb1.J101315 as tb1_J101315"
        sql += ",tb1.J101401 as tb1_J101401"
        sql += ",tb1.J101402 as tb1_J101402"
        sql += ",tb1.J101403 as tb1_J101403"
        sql += ",tb1.J101404 as tb1_J101404"
        sql += ",tb1.J101405 as tb1_J101405"
        sql += ",tb1.J101406 as tb1_J101406"
        sql += ",tb1.J101407 as tb1_J101407"
        sql += ",tb1.J101408 as tb1_J101408"
        sql += ",tb1.J101409 as tb1_J101409"
        sql += ",tb1.J101410 as tb1_J101410"
        sql += ",tb1.J101411 as tb1_J101411"
        sql += ",tb1.J101412 as tb1_J101412"
        sql += ",tb1.J101413 as tb1_J101413"
        sql += ",tb1.J101414 as tb1_J101414"
        sql += ",tb1.J101415 as tb1_J101415"
        sql += ",tb1.J101501 as tb1_J101501"
        sql += ",tb1.J101502 as tb1_J101502"
        sql += ",tb1.J101503 as tb1_J101503"
        sql += ",tb1.J101504 as tb1_J101504"
        sql += ",tb1.J101505 as tb1_J101505"
        sql += ",tb1.J101506 as tb1_J101506"
        sql += ",tb1.J101507 as tb1_J101507"
        sql += ",tb1.J101508 as tb1_J101508"
        sql += ",tb1.J101509 as tb1_J101509"
        sql += ",tb1.J101510 as tb1_J101510"
        sql += ",tb1.J101511 as tb1_J101511"
        sql += ",tb1.J101512 as tb1_J101512"
        sql += ",tb1.J101513 as tb1_J101513"
        sql += ",tb1.J101514 as tb1_J101514"
        sql += ",tb1.J101515 as tb1_J101515"
        sql += ",tb1.J101601 as tb1_J101601"
        sql += ",tb1.J101602 as tb1_J101602"
        sql += ",tb1.J101603 as tb1_J101603"
        sql += ",tb1.J101604 as tb1_J101604"
        sql += ",tb1.J101605 as tb1_J101605"
        sql += ",tb1.J101606 as tb1_J101606"
        sql += ",tb1.J101607 as tb1_J101607"
        sql += ",tb1.J101608 as tb1_J101608"
        sql += ",tb1.J101609 as tb1_J101609"
        sql += ",tb1.J101610 as tb1_J101610"
        sql += ",tb1.J101611 as tb1_J101611"
        sql += ",tb1.J101612 as tb1_J101612"
        sql += ",tb1.J101613 as tb1_J101613"
        sql += ",tb1.J101614 as tb1_J101614"
        sql += ",tb1.J101615 as tb1_J101615"
        sql += ",tb1.J101701 as tb1_J101701"
        sql += ",tb1.J101702 as tb1_J101702"
        sql += ",tb1.J101703 as tb1_J101703"
        sql += ",tb1.J101704 as tb1_J101704"
        sql += ",tb1.J101705 as tb1_J101705"
        sql += ",tb1.J101706 as tb1_J101706"
        sql += ",tb1.J101707 as tb1_J101707"
        sql += ",tb1.J101708 as tb1_J101708"
        sql += ",tb1.J101709 as tb1_J101709"
        sql += ",tb1.J101710 as tb1_J101710"
        sql += ",tb1.J101711 as tb1_J101711"
        sql += ",tb1.J101712 as tb1_J101712"
        sql += ",tb1.J101713 as tb1_J101713"
        sql += ",tb1.J101714 as tb1_J101714"
        sql += ",tb1.J101715 as tb1_J101715"
        sql += ",tb1.J101801 as tb1_J101801"
        sql += ",tb1.J101802 as tb1_J101802"
        sql += ",tb1.J101803 as tb1_J101803"
        sql += ",tb1.J101804 as tb1_J101804"
        sql += ",tb1.J101805 as tb1_J101805"
        sql += ",tb1.J101806 as tb1_J101806"
        sql += ",tb1.J101807 as tb1_J101807"
        sql += ",tb1.J101808 as tb1_J101808"
        sql += ",tb1.J101809 as tb1_J101809"
        sql += ",tb1.J101810 as tb1_J101810"
        sql += ",tb1.J101811 as tb1_J101811"
        sql += ",tb1.J101812 as tb1_J101812"
        sql += ",tb1.J101813 as tb1_J101813"
        sql += ",tb1.J101814 as tb1_J101814"
        sql += ",tb1.J101815 as tb1_J101815"
        sql += ",tb1.J101901 as tb1_J101901"
        sql += ",tb1.J101902 as tb1_J101902"
        sql += ",tb1.J101903 as tb1_J101903"
        sql += ",tb1.J101904 as tb1_J101904"
        sql += ",tb1.J101905 as tb1_J101905"
        sql += ",tb1.J101906 as tb1_J101906"
        sql += ",tb1.J101907 as tb1_J101907"
        sql += ",tb1.J101908 as tb1_J101908"
        sql += ",tb1.J101909 as tb1_J101909"
        sql += ",tb1.J101910 as tb1_J101910"
        sql += ",tb1.J101911 as tb1_J101911"
        sql += ",tb1.J101912 as tb1_J101912"
        sql += ",tb1.J101913 as tb1_J101913"
        sql += ",tb1.J101914 as tb1_J101914"
        sql += ",tb1.J101915 as tb1_J101915"
        ' DIV selects which set of numbered columns the row writes into, and J0010 to J0019 are
        ' the ten values copied for that division.
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0010 as tb2_J0010"
        sql += ",tb2.J0011 as tb2_J0011"
        sql += ",tb2.J0012 as tb2_J0012"
        sql += ",tb2.J0013 as tb2_J0013"
        sql += ",tb2.J0014 as tb2_J0014"
        sql += ",tb2.J0015 as tb2_J0015"
        sql += ",tb2.J0016 as tb2_J0016"
        sql += ",tb2.J0017 as tb2_J0017"
        sql += ",tb2.J0018 as tb2_J0018"
        sql += ",tb2.J0019 as tb2_J0019"
        ' JISYFINP1 is both the table read here and the table updated inside the loop, keyed by
        ' the same NENDO, TCD and HCD.
        sql += " from JISYFINP1 as tb1"
        ' With an inner join on the three key columns, JISYFINP1 rows that have no matching
        ' JISY08KF711 row are not returned and so are left unchanged. A JISYFINP1 row is returned
        ' once per matching JISY08KF711 row, and each of those produces its own UPDATE.
        sql += " inner join JISY08KF711 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The DIV range keeps the rows within the fifteen values the If ladders below handle. g区分
        ' is wrapped in single quotes with any embedded quote doubled, so an apostrophe in it
        ' stays inside the literal instead of ending it.
        sql += " where tb2.DIV between 1 and 15 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' gﾈﾝﾄﾞ is quoted the same way as g区分. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written bare through ToString, so
        ' TCD is compared as a number. Ordering by DIV makes the updates run division by division
        ' in ascending order.
        sql += " and tb1.NENDO = '" & Replace(gﾈﾝﾄﾞ, "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"


        Try
            ' ExecuteSql2 returns the reader that the While loop steps through. The UPDATEs built
            ' inside the loop are sent through db.ExecuteSql while this reader is still open.
            RS = db.ExecuteSql2(sql, -1)
            ' When no row matches, the loop is skipped, nothing is written, and the method still
            ' reaches RtnFlg = True.
            If (RS.HasRows) Then
                ' Each Read advances to one JISYFINP1/JISY08KF711 pair, and the UPDATE for that
                ' pair is built and executed before the next Read.
                While RS.Read()
                    ' upSql is started afresh for every joined row, so assignments built for one
                    ' DIV never carry over into the statement for the next DIV or the next HCD.
                    Dim upSql As String = "UPDATE JISYFINP1 SET "
                    ' Assigning NENDO its own value gives the SET list a fixed first entry. Every
                    ' later assignment can then begin with a comma, whichever DIV branches match
                    ' and even if none do.
                    upSql += " NENDO =  " & "'" + Replace(RS("tb1_NENDO"), "'", "''") + "'"
                    ' The fifteen tests choose the target column from DIV: DIV 1 writes J101001
                    ' and DIV 15 writes J101015. J0010 is the only copied value put in quotes
                    ' (with quotes doubled), so it is written as a string literal.
                    If RS("tb2_DIV") = 1 Then
                        upSql += ",J101001 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101002 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101003 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101004 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101005 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101006 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101007 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101008 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101009 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101010 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101011 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101012 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101013 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101014 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101015 =  " & "'" + Replace(RS("tb2_J0010"), "'", "''") + "'"
                    End If

                    ' nullPos records the length of the statement right after the quoted J0010
                    ' assignment. The NULL substitution after the ladders only rewrites text past
                    ' this point, so a J0010 value that happened to contain the same characters is
                    ' left as it is.
                    Dim nullPos As Integer = upSql.Length
                    ' J0011 to J0019 are inserted through ToString without quotes, so their text
                    ' must be a valid SQL number. A null value turns into an empty string, and
                    ' that assignment is given NULL before the WHERE clause is added.
                    If RS("tb2_DIV") = 1 Then
                        ' For DIV 3, this ladder appends ",J101103 =  " plus the J0011 text. The
                        ' RS("tb2_DIV") = n tests compare the reader's Object value against each
                        ' Integer literal, so for an integer DIV from 1 to 15 exactly one branch
                        ' in each ladder fires.
                        upSql += ",J101101 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101102 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101103 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101104 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101105 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101106 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101107 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101108 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101109 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101110 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101111 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101112 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101113 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101114 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101115 =  " & RS("tb2_J0011").ToString
                    End If

                    If RS("tb2_DIV") = 1 Then
                        ' J0012 goes to J1012nn with the same DIV suffix. For example, DIV 12 with
                        ' a J0012 of 340 appends ",J101212 =  340" to the SET list.
                        upSql += ",J101201 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101202 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101203 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101204 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101205 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101206 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101207 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101208 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101209 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101210 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101211 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101212 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101213 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101214 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101215 =  " & RS("tb2_J0012").ToString
                    End If

                    If RS("tb2_DIV") = 1 Then
                        ' J0013 goes to J1013nn. If J0013 is null and DIV is 5, this appends
                        ' ",J101305 =  " with nothing after the spaces; the substitution before
                        ' the WHERE clause relies on exactly that two-space "=  " form followed by
                        ' a comma.
                        upSql += ",J101301 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101302 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101303 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101304 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101305 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101306 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101307 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101308 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101309 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101310 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101311 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101312 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101313 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101314 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101315 =  " & RS("tb2_J0013").ToString
                    End If

                    If RS("tb2_DIV") = 1 Then
                        ' J0014 goes to J1014nn. Every ladder writes "=  " with the same two
                        ' spaces because the NULL substitution searches for that exact text.
                        ' Changing the spacing in any one assignment would stop its empty value
                        ' from being replaced.
                        upSql += ",J101401 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101402 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101403 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101404 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101405 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101406 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101407 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101408 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101409 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101410 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101411 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101412 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101413 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101414 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101415 =  " & RS("tb2_J0014").ToString
                    End If

                    If RS("tb2_DIV") = 1 Then
                        ' J0015 goes to J1015nn. The order of the ladders matches the order of the
                        ' tb2 columns in the SELECT. Adding another copied field means adding both
                        ' a select column with a tb2_ alias and a matching fifteen-branch ladder
                        ' here.
                        upSql += ",J101501 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101502 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101503 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101504 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101505 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101506 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101507 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101508 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101509 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101510 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101511 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101512 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101513 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101514 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101515 =  " & RS("tb2_J0015").ToString
                    End If

                    If RS("tb2_DIV") = 1 Then
                        ' J0016 goes to J1016nn. The value is inserted exactly as its ToString
                        ' text, so the database must accept that text as a literal for the J1016nn
                        ' column type.
                        upSql += ",J101601 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101602 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101603 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101604 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101605 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101606 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101607 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101608 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101609 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101610 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101611 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101612 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101613 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101614 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101615 =  " & RS("tb2_J0016").ToString
                    End If

                    If RS("tb2_DIV") = 1 Then
                        ' J0017 goes to J1017nn. For DIV 10 with J0017 of 25, this appends
                        ' ",J101710 =  25", while all other J1017nn columns of the row are left
                        ' untouched by this statement.
                        upSql += ",J101701 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101702 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101703 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101704 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101705 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101706 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101707 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101708 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101709 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101710 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101711 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101712 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101713 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101714 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101715 =  " & RS("tb2_J0017").ToString
                    End If

                    If RS("tb2_DIV") = 1 Then
                        ' J0018 goes to J1018nn. Only the columns for the current DIV are written,
                        ' so a row with JISY08KF711 data for DIV 1 and 4 gets two separate
                        ' UPDATEs, touching the nn=01 and nn=04 column groups respectively.
                        upSql += ",J101801 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101802 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101803 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101804 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101805 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101806 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101807 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101808 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101809 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101810 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101811 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101812 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101813 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101814 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101815 =  " & RS("tb2_J0018").ToString
                    End If

                    If RS("tb2_DIV") = 1 Then
                        ' J0019 goes to J1019nn. After this last ladder, the SET list holds NENDO,
                        ' the quoted J0010 assignment and nine numeric assignments for the current
                        ' DIV. That text is what the NULL substitution rewrites next.
                        upSql += ",J101901 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 2 Then
                        upSql += ",J101902 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 3 Then
                        upSql += ",J101903 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 4 Then
                        upSql += ",J101904 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 5 Then
                        upSql += ",J101905 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 6 Then
                        upSql += ",J101906 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 7 Then
                        upSql += ",J101907 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 8 Then
                        upSql += ",J101908 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 9 Then
                        upSql += ",J101909 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 10 Then
                        upSql += ",J101910 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        upSql += ",J101911 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        upSql += ",J101912 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        upSql += ",J101913 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        upSql += ",J101914 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        upSql += ",J101915 =  " & RS("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    upSql = upSql.Substring(0, nullPos) & (upSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' By this point empty values have become NULL. For example, DIV 2 with J0011
                    ' null and J0012 of 7 goes from ",J101102 =  ,J101202 =  7" to ",J101102 =
                    ' NULL,J101202 =  7", and the trailing comma added for the search is trimmed
                    ' off. The WHERE reuses the joined row's keys, with NENDO quoted and TCD and
                    ' HCD inserted unquoted as numbers.
                    upSql += " where NENDO = '" & Replace(RS("tb1_NENDO"), "'", "''") & "'" & " and TCD = " & RS("tb1_TCD") & " and HCD = " & RS("tb1_HCD") & ";"
                    ' Each UPDATE runs as soon as it is built. Updates executed for earlier rows
                    ' are not undone by this method if a later row's statement fails.
                    db.ExecuteSql(upSql, -1)
                End While
            End If
            ' Reached only when the loop ends without an exception, whether it processed many rows
            ' or none.
            RtnFlg = True
        Catch ex As Exception
            ' Any failure (query, conversion or update) is rethrown with the method name in front
            ' of the message and the original exception kept as InnerException, so the caller can
            ' tell which routine failed.
            Throw New Exception("J070112FS5 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure. The Nothing check covers a failure inside
            ' ExecuteSql2 before RS was assigned.
            If RS IsNot Nothing Then
                RS.Dispose()    ''//メモリを解放
            End If
        End Try

        ' Since the Catch block always rethrows, control reaches this return only after RtnFlg has
        ' been set to True.
        Return RtnFlg

    End Function

End Class

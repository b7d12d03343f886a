' Copies values from JISY08F41A into numbered slot columns of JISYFINP1 for the NENDO and TCD held
' in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07045FS5 reads the join of the two tables on NENDO, TCD and HCD.
' For each joined row it builds one UPDATE, and the row's DIV (1 to 9) picks which slot in each of
' ten column families receives J0010 to J0019. Both statements are assembled as text: NENDO and
' J0010 go through QuoteSqlText, and the other values go in as raw literals. The SQL runs through
' the shared db object, and any failure is rethrown with the method name prefixed.
Imports System.Web

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Runs one select and then one UPDATE per joined row. The updates are issued inside the read
    ''' loop, so the reader stays open until the Finally block.
    ''' </summary>
    Function J07045FS5() As Boolean

        ' Declared outside the Try and set to Nothing so the Finally block can tell whether
        ' ExecuteSql2 ever returned a reader.
        Dim objDr As System.Data.Odbc.OdbcDataReader = Nothing

        ' Starts as False, but the Catch always rethrows, so a caller gets either True or an
        ' exception.
        J07045FS5 = False

        ' Every column is aliased with its table prefix (tb1_, tb2_) because both tables carry
        ' NENDO, TCD and HCD. The reader is indexed by these aliases inside the loop.
        Dim sSql As String = "select "
        sSql &= " tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.J101001 as tb1_J101001"
        sSql &= ",tb1.J101002 as tb1_J101002"
        sSql &= ",tb1.J101003 as tb1_J101003"
        sSql &= ",tb1.J101004 as tb1_J101004"
        sSql &= ",tb1.J101005 as tb1_J101005"
        sSql &= ",tb1.J101006 as tb1_J101006"
        sSql &= ",tb1.J101007 as tb1_J101007"
        sSql &= ",tb1.J101008 as tb1_J101008"
        sSql &= ",tb1.J101009 as tb1_J101009"
        sSql &= ",tb1.J101010 as tb1_J101010"
        sSql &= ",tb1.J101011 as tb1_J101011"
        sSql &= ",tb1.J101012 as tb1_J101012"
        sSql &= ",tb1.J101013 as tb1_J101013"
        sSql &= ",tb1.J101014 as tb1_J101014"
        sSql &= ",tb1.J101015 as tb1_J101015"
        sSql &= ",tb1.J101101 as tb1_J101101"
        sSql &= ",tb1.J101102 as tb1_J101102"
        sSql &= ",tb1.J101103 as tb1_J101103"
        sSql &= ",tb1.J101104 as tb1_J101104"
        sSql &= ",tb1.J101105 as tb1_J101105"
        sSql &= ",tb1.J101106 as tb1_J101106"
        sSql &= ",tb1.J101107 as tb1_J101107"
        sSql &= ",tb1.J101108 as tb1_J101108"
        sSql &= ",tb1.J101109 as tb1_J101109"
        sSql &= ",tb1.J101110 as tb1_J101110"
        sSql &= ",tb1.J101111 as tb1_J101111"
        sSql &= ",tb1.J101112 as tb1_J101112"
        sSql &= ",tb1.J101113 as tb1_J101113"
        sSql &= ",tb1.J101114 as tb1_J101114"
        sSql &= ",tb1.J101115 as tb1_J101115"
        sSql &= ",tb1.J101201 as tb1_J101201"
        sSql &= ",tb1.J101202 as tb1_J101202"
        sSql &= ",tb1.J101203 as tb1_J101203"
        sSql &= ",tb1.J101204 as tb1_J101204"
        sSql &= ",tb1.J101205 as tb1_J101205"
        sSql &= ",tb1.J101206 as tb1_J101206"
        sSql &= ",tb1.J101207 as tb1_J101207"
        sSql &= ",tb1.J101208 as tb1_J101208"
        sSql &= ",tb1.J101209 as tb1_J101209"
        sSql &= ",tb1.J101210 as tb1_J101210"
        sSql &= ",tb1.J101211 as tb1_J101211"
        sSql &= ",tb1.J101212 as tb1_J101212"
        sSql &= ",tb1.J101213 as tb1_J101213"
        sSql &= ",tb1.J101214 as tb1_J101214"
        sSql &= ",tb1.J101215 as tb1_J101215"
        sSql &= ",tb1.J101301 as tb1_J101301"
        sSql &= ",tb1.J101302 as tb1_J101302"
        sSql &= ",tb1.J101303 as tb1_J101303"
        sSql &= ",tb1.J101304 as tb1_J101304"
        sSql &= ",tb1.J101305 as tb1_J101305"
        sSql &= ",tb1.J101306 as tb1_J101306"
        sSql &= ",tb1.J101307 as tb1_J101307"
        sSql &= ",tb1.J101308 as tb1_J101308"
        sSql &= ",tb1.J101309 as tb1_J101309"
        sSql &= ",tb1.J101310 as tb1_J101310"
        sSql &= ",tb1.J101311 as tb1_J101311"
        sSql &= ",tb1.J101312 as tb1_J101312"
        sSql &= ",tb1.J101313 as tb1_J101313"
        sSql &= ",tb1.J101314 as tb1_J101314"
        sSql &= ",tb1.J101315 as tb1_J101315"
        sSql &= ",tb1.J101401 as tb1_J101401"
        sSql &= ",tb1.J101402 as tb1_J101402"
        sSql &= ",tb1.J101403 as tb1_J101403"
        sSql &= ",tb1.J101404 as tb1_J101404"
        sSql &= ",tb1.J101405 as tb1_J101405"
        sSql &= ",tb1.J101406 as tb1_J101406"
        sSql &= ",tb1.J101407 as tb1_J101407"
        sSql &= ",tb1.J101408 as tb1_J101408"
        sSql &= ",tb1.J101409 as tb1_J101409"
        sSql &= ",tb1.J101410 as tb1_J101410"
        sSql &= ",tb1.J101411 as tb1_J101411"
        sSql &= ",tb1.J101412 as tb1_J101412"
        sSql &= ",tb1.J101413 as tb1_J101413"
        sSql &= ",tb1.J101414 as tb1_J101414"
        sSql &= ",tb1.J101415 as tb1_J101415"
        sSql &= ",tb1.J101501 as tb1_J101501"
        sSql &= ",tb1.J101502 as tb1_J101502"
        sSql &= ",tb1.J101503 as tb1_J101503"
        sSql &= ",tb1.J101504 as tb1_J101504"
        sSql &= ",tb1.J101505 as tb1_J101505"
        sSql &= ",tb1.J101506 as tb1_J101506"
        sSql &= ",tb1.J101507 as tb1_J101507"
        sSql &= ",tb1.J101508 as tb1_J101508"
        sSql &= ",tb1.J101509 as tb1_J101509"
        sSql &= ",tb1.J101510 as tb1_J101510"
        sSql &= ",tb1.J101511 as tb1_J101511"
        sSql &= ",tb1.J101512 as tb1_J101512"
        sSql &= ",tb1.J101513 as tb1_J101513"
        sSql &= ",tb1.J101514 as tb1_J101514"
        sSql &= ",tb1.J101515 as tb1_J101515"
        sSql &= ",tb1.J101601 as tb1_J101601"
        sSql &= ",tb1.J101602 as tb1_J101602"
        sSql &= ",tb1.J101603 as tb1_J101603"
        sSql &= ",tb1.J101604 as tb1_J101604"
        sSql &= ",tb1.J101605 as tb1_J101605"
        sSql &= ",tb1.J101606 as tb1_J101606"
        sSql &= ",tb1.J101607 as tb1_J101607"
        sSql &= ",tb1.J101608 as tb1_J101608"
        sSql &= ",tb1.J101609 as tb1_J101609"
        sSql &= ",tb1.J101610 as tb1_J101610"
        sSql &= ",tb1.J101611 as tb1_J101611"
        sSql &= ",tb1.J101612 as tb1_J101612"
        sSql &= ",tb1.J101613 as tb1_J101613"
        sSql &= ",tb1.J101614 as tb1_J101614"
        sSql &= ",tb1.J101615 as tb1_J101615"
        sSql &= ",tb1.J101701 as tb1_J101701"
        sSql &= ",tb1.J101702 as tb1_J101702"
        sSql &= ",tb1.J101703 as tb1_J101703"
        sSql &= ",tb1.J101704 as tb1_J101704"
        sSql &= ",tb1.J101705 as tb1_J101705"
        sSql &= ",tb1.J101706 as tb1_J101706"
        sSql &= ",tb1.J101707 as tb1_J101707"
        sSql &= ",tb1.J101708 as tb1_J101708"
        sSql &= ",tb1.J101709 as tb1_J101709"
        sSql &= ",tb1.J101710 as tb1_J101710"
        sSql &= ",tb1.J101711 as tb1_J101711"
        sSql &= ",tb1.J101712 as tb1_J101712"
        sSql &= ",tb1.J101713 as tb1_J101713"
        sSql &= ",tb1.J101714 as tb1_J101714"
        sSql &= ",tb1.J101715 as tb1_J101715"
        sSql &= ",tb1.J101801 as tb1_J101801"
        sSql &= ",tb1.J101802 as tb1_J101802"
        sSql &= ",tb1.J101803 as tb1_J101803"
        sSql &= ",tb1.J101804 as tb1_J101804"
        sSql &= ",tb1.J101805 as tb1_J101805"
        sSql &= ",tb1.J101806 as tb1_J101806"
        sSql &= ",tb1.J101807 as tb1_J101807"
        sSql &= ",tb1.J101808 as tb1_J101808"
        sSql &= ",tb1.J101809 as tb1_J101809"
        sSql &= ",tb1.J101810 as tb1_J101810"
        sSql &= ",tb1.J101811 as tb1_J101811"
        sSql &= ",tb1.J101812 as tb1_J101812"
        sSql &= ",tb1.J101813 as tb1_J101813"
        sSql &= ",tb1.J101814 as tb1_J101814"
        sSql &= ",tb1.J101815 as tb1_J101815"
        sSql &= ",tb1.J101901 as tb1_J101901"
        sSql &= ",tb1.J101902 as tb1_J101902"
        sSql &= ",tb1.J101903 as tb1_J101903"
        sSql &= ",tb1.J101904 as tb1_J101904"
        sSql &= ",tb1.J101905 as tb1_J101905"
        sSql &= ",tb1.J101906 as tb1_J101906"
        sSql &= ",tb1.J101907 as tb1_J101907"
        sSql &= ",tb1.J101908 as tb1_J101908"
        sSql &= ",tb1.J101909 as tb1_J101909"
        sSql &= ",tb1.J101910 as tb1_J101910"
        sSql &= ",tb1.J101911 as tb1_J101911"
        sSql &= ",tb1.J101912 as tb1_J101912"
        sSql &= ",tb1.J101913 as tb1_J101913"
        sSql &= ",tb1.J101914 as tb1_J101914"
        sSql &= ",tb1.J101915 as tb1_J101915"
        ' DIV decides which of the nine numbered slots a tb2 row fills. J0010 to J0019 are the ten
        ' values copied into that slot.
        sSql &= ",tb2.DIV as tb2_DIV"
        sSql &= ",tb2.J0010 as tb2_J0010"
        sSql &= ",tb2.J0011 as tb2_J0011"
        sSql &= ",tb2.J0012 as tb2_J0012"
        sSql &= ",tb2.J0013 as tb2_J0013"
        sSql &= ",tb2.J0014 as tb2_J0014"
        sSql &= ",tb2.J0015 as tb2_J0015"
        sSql &= ",tb2.J0016 as tb2_J0016"
        sSql &= ",tb2.J0017 as tb2_J0017"
        sSql &= ",tb2.J0018 as tb2_J0018"
        sSql &= ",tb2.J0019 as tb2_J0019"
        ' The inner join means a JISYFINP1 row with no matching JISY08F41A row is never returned
        ' and never updated. A row matched by several tb2 rows with different DIVs gets one UPDATE
        ' per tb2 row, each filling a different slot.
        sSql &= " from JISYFINP1 as tb1"
        sSql &= " inner join JISY08F41A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN 1 and 9 keeps only the DIV values that the nine If tests in the loop can match.
        ' Rows whose DIV is NULL fail the comparison and are dropped too.
        sSql &= " where tb2.DIV between 1 and 9"
        ' gﾈﾝﾄﾞ is quoted as text, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is appended through ToString with no
        ' quotes, so it must render as a numeric literal. Ordering by DIV runs slot 1 first. When
        ' two tb2 rows share a key and a DIV, the one read later overwrites the earlier one.
        sSql &= " and tb1.NENDO = " & QuoteSqlText(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' ExecuteSql2 hands back an OdbcDataReader that this method owns and disposes in
            ' Finally.
            objDr = db.ExecuteSql2(sSql, -1)

            ' With no matching rows nothing is updated and the method still reports success.
            If objDr.HasRows Then
                ' Each pass uses only the values of the current joined row; nothing carries
                ' between rows.
                While objDr.Read
                    Dim usql As String

                    ' The statement is rebuilt from scratch for each row, so no assignment from
                    ' the previous row leaks into this one.
                    usql = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to its own value only to give the SET list a first item. This
                    ' lets every following assignment begin with a comma.
                    usql += " NENDO =  " & QuoteSqlText(objDr("tb1_NENDO"))

                    ' Each group of nine tests writes one source column into the family named by
                    ' the digit after J101, with DIV as the last two digits. J0010 goes to
                    ' J10100n, J0011 to J10110n, and so on up to J0019 to J10190n. For example,
                    ' DIV 4 puts J0016 into J101604. A whole-number DIV from 1 to 9 matches
                    ' exactly one test per group, so each UPDATE carries NENDO plus ten
                    ' assignments.
                    If objDr("tb2_DIV") = 1 Then
                        ' J0010 is the only slot value passed through QuoteSqlText, so it enters
                        ' the statement as quoted text.
                        usql += ",J101001 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101002 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101003 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101004 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101005 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101006 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101007 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101008 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101009 =  " & QuoteSqlText(objDr("tb2_J0010"))
                    End If

                    ' Marks where the unquoted assignments begin. The NULL rewrite works only on
                    ' text after this position, so the quoted NENDO and J0010 assignments are
                    ' never altered by it.
                    Dim nullPos As Integer = usql.Length
                    ' J0011 to J0019 are put into the statement unquoted, so each must render as a
                    ' numeric literal. A null renders as an empty string, and that assignment is
                    ' given NULL before the WHERE clause is added.
                    If objDr("tb2_DIV") = 1 Then
                        ' The two spaces after = are part of the pattern the NULL rewrite searches
                        ' for. Changing this spacing in any group would leave an empty value in
                        ' the statement instead of NULL.
                        usql += ",J101101 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101102 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101103 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101104 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101105 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101106 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101107 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101108 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101109 =  " & objDr("tb2_J0011").ToString
                    End If

                    ' Same shape as the J0011 group, with only the family digit changed. DIV 7,
                    ' for instance, writes J0012 into J101207.
                    If objDr("tb2_DIV") = 1 Then
                        usql += ",J101201 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101202 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101203 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101204 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101205 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101206 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101207 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101208 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101209 =  " & objDr("tb2_J0012").ToString
                    End If

                    If objDr("tb2_DIV") = 1 Then
                        usql += ",J101301 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101302 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101303 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101304 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101305 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101306 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101307 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101308 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101309 =  " & objDr("tb2_J0013").ToString
                    End If

                    ' The groups for J0014 through J0019 follow the same pattern. Adding or
                    ' removing a DIV value means changing every group and the BETWEEN filter in
                    ' the select together.
                    If objDr("tb2_DIV") = 1 Then
                        usql += ",J101401 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101402 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101403 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101404 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101405 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101406 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101407 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101408 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101409 =  " & objDr("tb2_J0014").ToString
                    End If

                    If objDr("tb2_DIV") = 1 Then
                        usql += ",J101501 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101502 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101503 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101504 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101505 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101506 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101507 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101508 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101509 =  " & objDr("tb2_J0015").ToString
                    End If

                    If objDr("tb2_DIV") = 1 Then
                        usql += ",J101601 =  " & objDr("tb2_J0016").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101602 =  " & objDr("tb2_J0016").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101603 =  " & objDr("tb2_J0016").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101604 =  " & objDr("tb2_J0016").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101605 =  " & objDr("tb2_J0016").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101606 =  " & objDr("tb2_J0016").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101607 =  " & objDr("tb2_J0016").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101608 =  " & objDr("tb2_J0016").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101609 =  " & objDr("tb2_J0016").ToString
                    End If

                    If objDr("tb2_DIV") = 1 Then
                        usql += ",J101701 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101702 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101703 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101704 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101705 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101706 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101707 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101708 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101709 =  " & objDr("tb2_J0017").ToString
                    End If

                    If objDr("tb2_DIV") = 1 Then
                        usql += ",J101801 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101802 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101803 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101804 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101805 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101806 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101807 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101808 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101809 =  " & objDr("tb2_J0018").ToString
                    End If

                    ' This is the last assignment in the list, so a null J0019 leaves the
                    ' statement ending in "=  " with no comma after it. The rewrite appends a
                    ' comma first so this case matches "=  ," too, then trims it. Example: DIV 2
                    ' with J0018 = 5 and J0019 null gives ",J101802 =  5,J101902 =  ". That
                    ' becomes ",J101802 =  5,J101902 =  NULL".
                    If objDr("tb2_DIV") = 1 Then
                        usql += ",J101901 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 2 Then
                        usql += ",J101902 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 3 Then
                        usql += ",J101903 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 4 Then
                        usql += ",J101904 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 5 Then
                        usql += ",J101905 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 6 Then
                        usql += ",J101906 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 7 Then
                        usql += ",J101907 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 8 Then
                        usql += ",J101908 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 9 Then
                        usql += ",J101909 =  " & objDr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    usql = usql.Substring(0, nullPos) & (usql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause is added only after the rewrite, so its text never passes
                    ' through Replace or TrimEnd. It targets the tb1 row by its three key columns.
                    ' NENDO is quoted, while TCD and HCD are appended as read, so they must render
                    ' as numeric literals.
                    usql += " where NENDO = " & QuoteSqlText(objDr("tb1_NENDO")) _
                                 & " and TCD = " & objDr("tb1_TCD") _
                                 & " and HCD = " & objDr("tb1_HCD") & ";"

                    ' Each statement runs as soon as it is built. If a later row fails, updates
                    ' already run for earlier rows stay applied, since nothing in this method
                    ' rolls them back.
                    db.ExecuteSql(usql, -1)
                End While
            End If

            ' Reached only after every joined row has been read and its UPDATE has run.
            J07045FS5 = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException, so
            ' the caller sees both where the failure happened and the underlying error.
            Throw New Exception("J07045FS5 " & ex.Message, ex)

        Finally
            ' The null check covers a failure inside ExecuteSql2, where no reader was assigned.
            ' Otherwise the reader is disposed on both success and failure.
            If objDr IsNot Nothing Then
                objDr.Dispose()
            End If
        End Try

    End Function

End Class

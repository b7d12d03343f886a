' Copies per-division values from JISY08F31 into the matching JISYFINP1 rows for the NENDO held in
' gﾈﾝﾄﾞ and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07031FS5 joins the two tables on NENDO, TCD and HCD
' and reads the joined rows in DIV order. For each row it builds one UPDATE that writes tb2's
' J0010 to J0019 into the tb1 columns whose last digit equals DIV. The SQL text is assembled by
' string concatenation: the NENDO and J0010 values are quoted with apostrophes doubled, the other
' values go in as bare literals, and empty renderings of NULL become the NULL keyword. The query
' and every UPDATE are passed to db, and the method either returns True or throws.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
    ''' <summary>
    ''' Runs once per call with no arguments. Its inputs are gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be
    ''' set before the call because they are read only when the WHERE clause is built.
    ''' </summary>
    Public Function J07031FS5() As Boolean
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the read loop finishes without an exception. Because the Catch
        ' block rethrows, False is never actually returned.
        Dim blnDataFind As Boolean = False
        ' Every column is aliased with its table prefix (tb1_ or tb2_). The reader below looks
        ' values up by these aliases, so renaming an alias means changing each dr(...) lookup that
        ' uses it.
        Dim sql As String = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.J101001 as tb1_J101001"
        sql &= ",tb1.J101002 as tb1_J101002"
        sql &= ",tb1.J101003 as tb1_J101003"
        sql &= ",tb1.J101004 as tb1_J101004"
        sql &= ",tb1.J101005 as tb1_J101005"
        sql &= ",tb1.J101006 as tb1_J101006"
        sql &= ",tb1.J101007 as tb1_J101007"
        sql &= ",tb1.J101008 as tb1_J101008"
        sql &= ",tb1.J101009 as tb1_J101009"
        sql &= ",tb1.J101010 as tb1_J101010"
        sql &= ",tb1.J101011 as tb1_J101011"
        sql &= ",tb1.J101012 as tb1_J101012"
        sql &= ",tb1.J101013 as tb1_J101013"
        sql &= ",tb1.J101014 as tb1_J101014"
        sql &= ",tb1.J101015 as tb1_J101015"
        sql &= ",tb1.J101101 as tb1_J101101"
        sql &= ",tb1.J101102 as tb1_J101102"
        sql &= ",tb1.J101103 as tb1_J101103"
        sql &= ",tb1.J101104 as tb1_J101104"
        sql &= ",tb1.J101105 as tb1_J101105"
        sql &= ",tb1.J101106 as tb1_J101106"
        sql &= ",tb1.J101107 as tb1_J101107"
        sql &= ",tb1.J101108 as tb1_J101108"
        sql &= ",tb1.J101109 as tb1_J101109"
        sql &= ",tb1.J101110 as tb1_J101110"
        sql &= ",tb1.J101111 as tb1_J101111"
        sql &= ",tb1.J101112 as tb1_J101112"
        sql &= ",tb1.J101113 as tb1_J101113"
        sql &= ",tb1.J101114 as tb1_J101114"
        sql &= ",tb1.J101115 as tb1_J101115"
        sql &= ",tb1.J101201 as tb1_J101201"
        sql &= ",tb1.J101202 as tb1_J101202"
        sql &= ",tb1.J101203 as tb1_J101203"
        sql &= ",tb1.J101204 as tb1_J101204"
        sql &= ",tb1.J101205 as tb1_J101205"
        sql &= ",tb1.J101206 as tb1_J101206"
        sql &= ",tb1.J101207 as tb1_J101207"
        sql &= ",tb1.J101208 as tb1_J101208"
        sql &= ",tb1.J101209 as tb1_J101209"
        sql &= ",tb1.J101210 as tb1_J101210"
        sql &= ",tb1.J101211 as tb1_J101211"
        sql &= ",tb1.J101212 as tb1_J101212"
        sql &= ",tb1.J101213 as tb1_J101213"
        sql &= ",tb1.J101214 as tb1_J101214"
        sql &= ",tb1.J101215 as tb1_J101215"
        sql &= ",tb1.J101301 as tb1_J101301"
        sql &= ",tb1.J101302 as tb1_J101302"
        sql &= ",tb1.J101303 as tb1_J101303"
        sql &= ",tb1.J101304 as tb1_J101304"
        sql &= ",tb1.J101305 as tb1_J101305"
        sql &= ",tb1.J101306 as tb1_J101306"
        sql &= ",tb1.J101307 as tb1_J101307"
        sql &= ",tb1.J101308 as tb1_J101308"
        sql &= ",tb1.J101309 as tb1_J101309"
        sql &= ",tb1.J101310 as tb1_J101310"
        sql &= ",tb1.J101311 as tb1_J101311"
        sql &= ",tb1.J101312 as tb1_J101312"
        sql &= ",tb1.J101313 as tb1_J101313"
        sql &= ",tb1.J101314 as tb1_J101314"
        sql &= ",tb1.J101315 as tb1_J101315"
        sql &= ",tb1.J101401 as tb1_J101401"
        sql &= ",tb1.J101402 as tb1_J101402"
        sql &= ",tb1.J101403 as tb1_J101403"
        sql &= ",tb1.J101404 as tb1_J101404"
        sql &= ",tb1.J101405 as tb1_J101405"
        sql &= ",tb1.J101406 as tb1_J101406"
        sql &= ",tb1.J101407 as tb1_J101407"
        sql &= ",tb1.J101408 as tb1_J101408"
        sql &= ",tb1.J101409 as tb1_J101409"
        sql &= ",tb1.J101410 as tb1_J101410"
        sql &= ",tb1.J101411 as tb1_J101411"
        sql &= ",tb1.J101412 as tb1_J101412"
        sql &= ",tb1.J101413 as tb1_J101413"
        sql &= ",tb1.J101414 as tb1_J101414"
        sql &= ",tb1.J101415 as tb1_J101415"
        sql &= ",tb1.J101501 as tb1_J101501"
        sql &= ",tb1.J101502 as tb1_J101502"
        sql &= ",tb1.J101503 as tb1_J101503"
        sql &= ",tb1.J101504 as tb1_J101504"
        sql &= ",tb1.J101505 as tb1_J101505"
        sql &= ",tb1.J101506 as tb1_J101506"
        sql &= ",tb1.J101507 as tb1_J101507"
        sql &= ",tb1.J101508 as tb1_J101508"
        sql &= ",tb1.J101509 as tb1_J101509"
        sql &= ",tb1.J101510 as tb1_J101510"
        sql &= ",tb1.J101511 as tb1_J101511"
        sql &= ",tb1.J101512 as tb1_J101512"
        sql &= ",tb1.J101513 as tb1_J101513"
        sql &= ",tb1.J101514 as tb1_J101514"
        sql &= ",tb1.J101515 as tb1_J101515"
        sql &= ",tb1.J101601 as tb1_J101601"
        sql &= ",tb1.J101602 as tb1_J101602"
        sql &= ",tb1.J101603 as tb1_J101603"
        sql &= ",tb1.J101604 as tb1_J101604"
        sql &= ",tb1.J101605 as tb1_J101605"
        sql &= ",tb1.J101606 as tb1_J101606"
        sql &= ",tb1.J101607 as tb1_J101607"
        sql &= ",tb1.J101608 as tb1_J101608"
        sql &= ",tb1.J101609 as tb1_J101609"
        sql &= ",tb1.J101610 as tb1_J101610"
        sql &= ",tb1.J101611 as tb1_J101611"
        sql &= ",tb1.J101612 as tb1_J101612"
        sql &= ",tb1.J101613 as tb1_J101613"
        sql &= ",tb1.J101614 as tb1_J101614"
        sql &= ",tb1.J101615 as tb1_J101615"
        sql &= ",tb1.J101701 as tb1_J101701"
        sql &= ",tb1.J101702 as tb1_J101702"
        sql &= ",tb1.J101703 as tb1_J101703"
        sql &= ",tb1.J101704 as tb1_J101704"
        sql &= ",tb1.J101705 as tb1_J101705"
        sql &= ",tb1.J101706 as tb1_J101706"
        sql &= ",tb1.J101707 as tb1_J101707"
        sql &= ",tb1.J101708 as tb1_J101708"
        sql &= ",tb1.J101709 as tb1_J101709"
        sql &= ",tb1.J101710 as tb1_J101710"
        sql &= ",tb1.J101711 as tb1_J101711"
        sql &= ",tb1.J101712 as tb1_J101712"
        sql &= ",tb1.J101713 as tb1_J101713"
        sql &= ",tb1.J101714 as tb1_J101714"
        sql &= ",tb1.J101715 as tb1_J101715"
        sql &= ",tb1.J101801 as tb1_J101801"
        sql &= ",tb1.J101802 as tb1_J101802"
        sql &= ",tb1.J101803 as tb1_J101803"
        sql &= ",tb1.J101804 as tb1_J101804"
        sql &= ",tb1.J101805 as tb1_J101805"
        sql &= ",tb1.J101806 as tb1_J101806"
        sql &= ",tb1.J101807 as tb1_J101807"
        sql &= ",tb1.J101808 as tb1_J101808"
        sql &= ",tb1.J101809 as tb1_J101809"
        sql &= ",tb1.J101810 as tb1_J101810"
        sql &= ",tb1.J101811 as tb1_J101811"
        sql &= ",tb1.J101812 as tb1_J101812"
        sql &= ",tb1.J101813 as tb1_J101813"
        sql &= ",tb1.J101814 as tb1_J101814"
        sql &= ",tb1.J101815 as tb1_J101815"
        sql &= ",tb1.J101901 as tb1_J101901"
        sql &= ",tb1.J101902 as tb1_J101902"
        sql &= ",tb1.J101903 as tb1_J101903"
        sql &= ",tb1.J101904 as tb1_J101904"
        sql &= ",tb1.J101905 as tb1_J101905"
        sql &= ",tb1.J101906 as tb1_J101906"
        sql &= ",tb1.J101907 as tb1_J101907"
        sql &= ",tb1.J101908 as tb1_J101908"
        sql &= ",tb1.J101909 as tb1_J101909"
        sql &= ",tb1.J101910 as tb1_J101910"
        sql &= ",tb1.J101911 as tb1_J101911"
        sql &= ",tb1.J101912 as tb1_J101912"
        sql &= ",tb1.J101913 as tb1_J101913"
        sql &= ",tb1.J101914 as tb1_J101914"
        sql &= ",tb1.J101915 as tb1_J101915"
        ' The tb2 columns are the source side. DIV chooses which tb1 columns a row writes, and
        ' J0010 to J0019 supply the ten values written.
        sql &= ",tb2.DIV as tb2_DIV"
        sql &= ",tb2.J0010 as tb2_J0010"
        sql &= ",tb2.J0011 as tb2_J0011"
        sql &= ",tb2.J0012 as tb2_J0012"
        sql &= ",tb2.J0013 as tb2_J0013"
        sql &= ",tb2.J0014 as tb2_J0014"
        sql &= ",tb2.J0015 as tb2_J0015"
        sql &= ",tb2.J0016 as tb2_J0016"
        sql &= ",tb2.J0017 as tb2_J0017"
        sql &= ",tb2.J0018 as tb2_J0018"
        sql &= ",tb2.J0019 as tb2_J0019"
        sql &= " from JISYFINP1 as tb1"
        ' These three keys tie each tb2 row to exactly one tb1 row. The UPDATE's WHERE clause
        ' reuses the same three keys from tb1, so each statement targets the row it was joined
        ' with.
        sql &= " inner join JISY08F31 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The DIV range 1 to 9 matches the nine If branches in each group below. A row with any
        ' other DIV value would get no assignment except NENDO, so it is filtered out here.
        sql &= " where tb2.DIV between 1 and 9"

        ' NENDO is compared as a quoted string with embedded apostrophes doubled. TCD is appended
        ' unquoted, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a numeric literal. ORDER BY DIV makes the
        ' UPDATEs run in ascending DIV order. The trailing semicolon is part of the text sent to
        ' db.ExecuteSql2.
        sql &= " and tb1.NENDO = '" & CStr(gﾈﾝﾄﾞ).Replace("'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' dr is assigned only if this call returns. If it throws, dr stays Nothing and the
            ' Finally block skips disposal.
            dr = db.ExecuteSql2(sql, -1)
            ' With no joined rows the loop is skipped entirely. blnDataFind still becomes True, so
            ' an empty result looks the same to the caller as a successful update.
            If dr.HasRows Then
                ' Each joined row yields its own UPDATE. A tb1 row joined to several tb2 rows is
                ' therefore updated several times, once per DIV.
                While dr.Read
                    ' The statement is rebuilt from scratch for each row. Nothing carries over
                    ' between iterations except the reader position.
                    Dim Upd_cmd As String = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to the value it already has, since the WHERE clause below
                    ' matches that same value. This gives the SET list a fixed first item, so
                    ' every later assignment can safely begin with a comma.
                    Upd_cmd += " NENDO =  " & "'" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' J0010 is the only source value written quoted. It goes to J10100 plus the
                    ' DIV digit, so DIV 3 with J0010 = 12 appends ",J101003 =  '12'". A NULL J0010
                    ' becomes the empty string '' rather than NULL, because this section lies
                    ' before nullPos.
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101001 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101002 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101003 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101004 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101005 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101006 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101007 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101008 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101009 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    ' Records where the unquoted assignments begin. The NULL substitution before
                    ' the WHERE clause only rewrites text from this offset on, so the quoted
                    ' section above is never touched.
                    Dim nullPos As Integer = Upd_cmd.Length
                    ' From here on the values are inserted unquoted, so each must render as a
                    ' numeric literal. A DBNull renders as an empty string and leaves that
                    ' assignment without a value, which is given NULL before the WHERE clause is added.
                    If dr("tb2_DIV") = 1 Then
                        ' From here on the target column is J101, then the source's last digit,
                        ' then 0, then the DIV digit. For DIV 1, J0011 goes to J101101. The three
                        ' leading If blocks of each later group follow the same pattern.
                        Upd_cmd += ",J101101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101109 =  " & dr("tb2_J0011").ToString
                    End If
                    ' J0012 group. For DIV 6 the value lands in J101206, and a value of 40 appends
                    ' ",J101206 =  40".
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101209 =  " & dr("tb2_J0012").ToString
                    End If
                    ' J0013 group. For DIV 4 the target is J101304.
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101309 =  " & dr("tb2_J0013").ToString
                    End If
                    ' J0014 group. The DIV digit again selects the last character of the column
                    ' name, so DIV 9 writes J101409.
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101409 =  " & dr("tb2_J0014").ToString
                    End If
                    ' J0015 group. Each group is independent, so for a given DIV exactly one
                    ' branch per group fires when DIV is a whole number from 1 to 9.
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101509 =  " & dr("tb2_J0015").ToString
                    End If
                    ' J0016 group, targets J101601 to J101609.
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101601 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101602 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101603 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101604 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101605 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101606 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101607 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101608 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101609 =  " & dr("tb2_J0016").ToString
                    End If
                    ' J0017 group, targets J101701 to J101709.
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101709 =  " & dr("tb2_J0017").ToString
                    End If
                    ' J0018 group, targets J101801 to J101809.
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101809 =  " & dr("tb2_J0018").ToString
                    End If
                    ' J0019 group, the last one. After it the tail holds nine unquoted
                    ' assignments, all for the same DIV digit.
                    If dr("tb2_DIV") = 1 Then
                        Upd_cmd += ",J101901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 2 Then
                        Upd_cmd += ",J101902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 3 Then
                        Upd_cmd += ",J101903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 4 Then
                        Upd_cmd += ",J101904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 5 Then
                        Upd_cmd += ",J101905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 6 Then
                        Upd_cmd += ",J101906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 7 Then
                        Upd_cmd += ",J101907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 8 Then
                        Upd_cmd += ",J101908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 9 Then
                        Upd_cmd += ",J101909 =  " & dr("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    Upd_cmd = Upd_cmd.Substring(0, nullPos) & (Upd_cmd.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The keys come from tb1 in the current reader row. TCD and HCD are
                    ' concatenated unquoted, so they must render as numeric literals, just as TCD
                    ' does in the select. The join guarantees neither key is NULL here.
                    Upd_cmd += " where NENDO = '" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    ' Runs while dr is still open on the joined result. For one tb1 row, UPDATEs
                    ' from different DIV values write disjoint columns and do not overwrite each
                    ' other. Two tb2 rows with the same key and DIV would leave whichever was read
                    ' last.
                    db.ExecuteSql(Upd_cmd, -1)
                End While
            End If
            ' Set only after every row's UPDATE has run without throwing. An exception partway
            ' through leaves the earlier rows already updated and skips this line.
            blnDataFind = True
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException. Callers therefore see failures as exceptions, never as a False
            ' return.
            Throw New Exception("J07031FS5 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, releasing the reader whenever the query call
            ' returned one.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Reached only on the success path, where the value is always True.
        Return blnDataFind
    End Function
End Class

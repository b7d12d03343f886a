' Turns a joined read of JISYFINP1 and JISY08F221 into a series of single-record UPDATE
' statements, and adds one Function to the partial class ClsPrtput. The SELECT is first built as
' text, using gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as the filter, and is handed to db.ExecuteSql2. Each row of
' the returned reader then drives a run of DIV tests that build one SET list. That list is
' rewritten so empty numeric values become NULL, is closed with the row's own NENDO, TCD and HCD
' key, and is passed to db.ExecuteSql before the next Read. The reader is the only state carried
' from one pass to the next. The order is fixed: build the query, execute it, loop, then dispose
' the reader.
Option Explicit On

Imports TALBETRA.ClsComVb
Imports It = iTextSharp.text
Imports Itp = iTextSharp.text.pdf

Partial Public Class ClsPrtput

    ''' <summary>
    ''' For the gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ selection, this copies each JISY08F221 row's values J0010
    ''' to J0019 into the JISYFINP1 columns set aside for that row's DIV. It returns True when
    ''' finished, and any failure is rethrown with the method name.
    ''' </summary>
    Public Function J07021FS5() As Boolean
        ' Holds the SELECT text, which grows one fragment at a time by concatenation. The finished
        ' string goes to ExecuteSql2 in one piece, so each fragment has to carry its own leading
        ' space or comma. Otherwise a keyword or column name would run into the one before it.
        Dim strSql As String
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader. If that call throws, the variable is still Nothing and Dispose is skipped.
        Dim OdbcDR As System.Data.Odbc.OdbcDataReader = Nothing

        ' The caller only ever sees True. Every failure leaves through the Throw in the Catch, so
        ' this False is never returned.
        J07021FS5 = False

        'データ取得
        strSql = "select "

        ' Every selected column gets an alias with a tb1_ or tb2_ prefix. Both tables carry NENDO,
        ' TCD and HCD, so the prefix keeps the result names unique. The loop reads values only
        ' through these alias strings, such as tb1_NENDO or tb2_DIV. An alias renamed here without
        ' the matching reader lookup being renamed would fail when the first row is read.
        strSql = strSql & " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD from tb1 are read again in the loop, together with NENDO, to build the WHERE
        ' key of each UPDATE.
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        ' J101001 to J101015 are the fifteen columns the loop fills from J0010, one per DIV value.
        ' The last two digits equal the DIV, so DIV 1 pairs with J101001 and DIV 15 with J101015.
        strSql = strSql & ",tb1.J101001 as tb1_J101001"
        strSql = strSql & ",tb1.J101002 as tb1_J101002"
        strSql = strSql & ",tb1.J101003 as tb1_J101003"
        strSql = strSql & ",tb1.J101004 as tb1_J101004"
        strSql = strSql & ",tb1.J101005 as tb1_J101005"
        strSql = strSql & ",tb1.J101006 as tb1_J101006"
        strSql = strSql & ",tb1.J101007 as tb1_J101007"
        strSql = strSql & ",tb1.J101008 as tb1_J101008"
        strSql = strSql & ",tb1.J101009 as tb1_J101009"
        strSql = strSql & ",tb1.J101010 as tb1_J101010"
        strSql = strSql & ",tb1.J101011 as tb1_J101011"
        strSql = strSql & ",tb1.J101012 as tb1_J101012"
        strSql = strSql & ",tb1.J101013 as tb1_J101013"
        strSql = strSql & ",tb1.J101014 as tb1_J101014"
        strSql = strSql & ",tb1.J101015 as tb1_J101015"
        ' The J1011 group, J101101 to J101115, is where J0011 is written. Each later group of
        ' fifteen has the same layout, with the fifth digit one higher: J1012 takes J0012, and so
        ' on up to J1019 for J0019. That gives ten groups and 150 columns.
        strSql = strSql & ",tb1.J101101 as tb1_J101101"
        strSql = strSql & ",tb1.J101102 as tb1_J101102"
        strSql = strSql & ",tb1.J101103 as tb1_J101103"
        strSql = strSql & ",tb1.J101104 as tb1_J101104"
        strSql = strSql & ",tb1.J101105 as tb1_J101105"
        strSql = strSql & ",tb1.J101106 as tb1_J101106"
        strSql = strSql & ",tb1.J101107 as tb1_J101107"
        strSql = strSql & ",tb1.J101108 as tb1_J101108"
        strSql = strSql & ",tb1.J101109 as tb1_J101109"
        strSql = strSql & ",tb1.J101110 as tb1_J101110"
        strSql = strSql & ",tb1.J101111 as tb1_J101111"
        strSql = strSql & ",tb1.J101112 as tb1_J101112"
        strSql = strSql & ",tb1.J101113 as tb1_J101113"
        strSql = strSql & ",tb1.J101114 as tb1_J101114"
        strSql = strSql & ",tb1.J101115 as tb1_J101115"
        ' J101201 to J101215 receive J0012. A row with DIV 4, for instance, has its J0012 written
        ' into J101204.
        strSql = strSql & ",tb1.J101201 as tb1_J101201"
        strSql = strSql & ",tb1.J101202 as tb1_J101202"
        strSql = strSql & ",tb1.J101203 as tb1_J101203"
        strSql = strSql & ",tb1.J101204 as tb1_J101204"
        strSql = strSql & ",tb1.J101205 as tb1_J101205"
        strSql = strSql & ",tb1.J101206 as tb1_J101206"
        strSql = strSql & ",tb1.J101207 as tb1_J101207"
        strSql = strSql & ",tb1.J101208 as tb1_J101208"
        strSql = strSql & ",tb1.J101209 as tb1_J101209"
        strSql = strSql & ",tb1.J101210 as tb1_J101210"
        strSql = strSql & ",tb1.J101211 as tb1_J101211"
        strSql = strSql & ",tb1.J101212 as tb1_J101212"
        strSql = strSql & ",tb1.J101213 as tb1_J101213"
        strSql = strSql & ",tb1.J101214 as tb1_J101214"
        strSql = strSql & ",tb1.J101215 as tb1_J101215"
        ' J101301 to J101315 receive J0013. With DIV 9 the loop writes into J101309.
        strSql = strSql & ",tb1.J101301 as tb1_J101301"
        strSql = strSql & ",tb1.J101302 as tb1_J101302"
        strSql = strSql & ",tb1.J101303 as tb1_J101303"
        strSql = strSql & ",tb1.J101304 as tb1_J101304"
        strSql = strSql & ",tb1.J101305 as tb1_J101305"
        strSql = strSql & ",tb1.J101306 as tb1_J101306"
        strSql = strSql & ",tb1.J101307 as tb1_J101307"
        strSql = strSql & ",tb1.J101308 as tb1_J101308"
        strSql = strSql & ",tb1.J101309 as tb1_J101309"
        strSql = strSql & ",tb1.J101310 as tb1_J101310"
        strSql = strSql & ",tb1.J101311 as tb1_J101311"
        strSql = strSql & ",tb1.J101312 as tb1_J101312"
        strSql = strSql & ",tb1.J101313 as tb1_J101313"
        strSql = strSql & ",tb1.J101314 as tb1_J101314"
        strSql = strSql & ",tb1.J101315 as tb1_J101315"
        ' J101401 to J101415 receive J0014. DIV 15, the highest DIV the filter allows, maps to
        ' J101415.
        strSql = strSql & ",tb1.J101401 as tb1_J101401"
        strSql = strSql & ",tb1.J101402 as tb1_J101402"
        strSql = strSql & ",tb1.J101403 as tb1_J101403"
        strSql = strSql & ",tb1.J101404 as tb1_J101404"
        strSql = strSql & ",tb1.J101405 as tb1_J101405"
        strSql = strSql & ",tb1.J101406 as tb1_J101406"
        strSql = strSql & ",tb1.J101407 as tb1_J101407"
        strSql = strSql & ",tb1.J101408 as tb1_J101408"
        strSql = strSql & ",tb1.J101409 as tb1_J101409"
        strSql = strSql & ",tb1.J101410 as tb1_J101410"
        strSql = strSql & ",tb1.J101411 as tb1_J101411"
        strSql = strSql & ",tb1.J101412 as tb1_J101412"
        strSql = strSql & ",tb1.J101413 as tb1_J101413"
        strSql = strSql & ",tb1.J101414 as tb1_J101414"
        strSql = strSql & ",tb1.J101415 as tb1_J101415"
        ' J101501 to J101515 receive J0015, with the two trailing digits again equal to the row's
        ' DIV.
        strSql = strSql & ",tb1.J101501 as tb1_J101501"
        strSql = strSql & ",tb1.J101502 as tb1_J101502"
        strSql = strSql & ",tb1.J101503 as tb1_J101503"
        strSql = strSql & ",tb1.J101504 as tb1_J101504"
        strSql = strSql & ",tb1.J101505 as tb1_J101505"
        strSql = strSql & ",tb1.J101506 as tb1_J101506"
        strSql = strSql & ",tb1.J101507 as tb1_J101507"
        strSql = strSql & ",tb1.J101508 as tb1_J101508"
        strSql = strSql & ",tb1.J101509 as tb1_J101509"
        strSql = strSql & ",tb1.J101510 as tb1_J101510"
        strSql = strSql & ",tb1.J101511 as tb1_J101511"
        strSql = strSql & ",tb1.J101512 as tb1_J101512"
        strSql = strSql & ",tb1.J101513 as tb1_J101513"
        strSql = strSql & ",tb1.J101514 as tb1_J101514"
        strSql = strSql & ",tb1.J101515 as tb1_J101515"
        ' J101601 to J101615 receive J0016. DIV 5 maps to J101605.
        strSql = strSql & ",tb1.J101601 as tb1_J101601"
        strSql = strSql & ",tb1.J101602 as tb1_J101602"
        strSql = strSql & ",tb1.J101603 as tb1_J101603"
        strSql = strSql & ",tb1.J101604 as tb1_J101604"
        strSql = strSql & ",tb1.J101605 as tb1_J101605"
        strSql = strSql & ",tb1.J101606 as tb1_J101606"
        strSql = strSql & ",tb1.J101607 as tb1_J101607"
        strSql = strSql & ",tb1.J101608 as tb1_J101608"
        strSql = strSql & ",tb1.J101609 as tb1_J101609"
        strSql = strSql & ",tb1.J101610 as tb1_J101610"
        strSql = strSql & ",tb1.J101611 as tb1_J101611"
        strSql = strSql & ",tb1.J101612 as tb1_J101612"
        strSql = strSql & ",tb1.J101613 as tb1_J101613"
        strSql = strSql & ",tb1.J101614 as tb1_J101614"
        strSql = strSql & ",tb1.J101615 as tb1_J101615"
        ' J101701 to J101715 receive J0017. DIV 13 maps to J101713.
        strSql = strSql & ",tb1.J101701 as tb1_J101701"
        strSql = strSql & ",tb1.J101702 as tb1_J101702"
        strSql = strSql & ",tb1.J101703 as tb1_J101703"
        strSql = strSql & ",tb1.J101704 as tb1_J101704"
        strSql = strSql & ",tb1.J101705 as tb1_J101705"
        strSql = strSql & ",tb1.J101706 as tb1_J101706"
        strSql = strSql & ",tb1.J101707 as tb1_J101707"
        strSql = strSql & ",tb1.J101708 as tb1_J101708"
        strSql = strSql & ",tb1.J101709 as tb1_J101709"
        strSql = strSql & ",tb1.J101710 as tb1_J101710"
        strSql = strSql & ",tb1.J101711 as tb1_J101711"
        strSql = strSql & ",tb1.J101712 as tb1_J101712"
        strSql = strSql & ",tb1.J101713 as tb1_J101713"
        strSql = strSql & ",tb1.J101714 as tb1_J101714"
        strSql = strSql & ",tb1.J101715 as tb1_J101715"
        ' J101801 to J101815 receive J0018. DIV 2 maps to J101802.
        strSql = strSql & ",tb1.J101801 as tb1_J101801"
        strSql = strSql & ",tb1.J101802 as tb1_J101802"
        strSql = strSql & ",tb1.J101803 as tb1_J101803"
        strSql = strSql & ",tb1.J101804 as tb1_J101804"
        strSql = strSql & ",tb1.J101805 as tb1_J101805"
        strSql = strSql & ",tb1.J101806 as tb1_J101806"
        strSql = strSql & ",tb1.J101807 as tb1_J101807"
        strSql = strSql & ",tb1.J101808 as tb1_J101808"
        strSql = strSql & ",tb1.J101809 as tb1_J101809"
        strSql = strSql & ",tb1.J101810 as tb1_J101810"
        strSql = strSql & ",tb1.J101811 as tb1_J101811"
        strSql = strSql & ",tb1.J101812 as tb1_J101812"
        strSql = strSql & ",tb1.J101813 as tb1_J101813"
        strSql = strSql & ",tb1.J101814 as tb1_J101814"
        strSql = strSql & ",tb1.J101815 as tb1_J101815"
        ' J101901 to J101915 are the last group and receive J0019. Their assignments come last in
        ' every SET list the loop builds.
        strSql = strSql & ",tb1.J101901 as tb1_J101901"
        strSql = strSql & ",tb1.J101902 as tb1_J101902"
        strSql = strSql & ",tb1.J101903 as tb1_J101903"
        strSql = strSql & ",tb1.J101904 as tb1_J101904"
        strSql = strSql & ",tb1.J101905 as tb1_J101905"
        strSql = strSql & ",tb1.J101906 as tb1_J101906"
        strSql = strSql & ",tb1.J101907 as tb1_J101907"
        strSql = strSql & ",tb1.J101908 as tb1_J101908"
        strSql = strSql & ",tb1.J101909 as tb1_J101909"
        strSql = strSql & ",tb1.J101910 as tb1_J101910"
        strSql = strSql & ",tb1.J101911 as tb1_J101911"
        strSql = strSql & ",tb1.J101912 as tb1_J101912"
        strSql = strSql & ",tb1.J101913 as tb1_J101913"
        strSql = strSql & ",tb1.J101914 as tb1_J101914"
        ' J101915 is the last tb1 column. The tb2 fragments that follow each begin with a comma,
        ' so the select list stays one comma-separated run.
        strSql = strSql & ",tb1.J101915 as tb1_J101915"
        ' tb2_DIV chooses the target columns, and tb2_J0010 to tb2_J0019 are the ten values copied
        ' into them.
        strSql = strSql & ",tb2.DIV as tb2_DIV"
        strSql = strSql & ",tb2.J0010 as tb2_J0010"
        strSql = strSql & ",tb2.J0011 as tb2_J0011"
        strSql = strSql & ",tb2.J0012 as tb2_J0012"
        strSql = strSql & ",tb2.J0013 as tb2_J0013"
        strSql = strSql & ",tb2.J0014 as tb2_J0014"
        strSql = strSql & ",tb2.J0015 as tb2_J0015"
        strSql = strSql & ",tb2.J0016 as tb2_J0016"
        strSql = strSql & ",tb2.J0017 as tb2_J0017"
        strSql = strSql & ",tb2.J0018 as tb2_J0018"
        ' J0019 ends the select list. The next fragment starts with a space so that FROM does not
        ' run into this alias.
        strSql = strSql & ",tb2.J0019 as tb2_J0019"
        ' The aliases tb1 and tb2 named here are used in the column list, the join condition and
        ' the WHERE clause. Renaming either one means changing every fragment that uses it.
        strSql = strSql & " from JISYFINP1 as tb1"
        ' This is an inner join on all three key columns. A JISYFINP1 record with no JISY08F221
        ' row is left as it is, and a JISY08F221 row with no JISYFINP1 record is skipped.
        strSql = strSql & " inner join JISY08F221 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV outside 1 to 15 has no target column in the If blocks below, so those rows are kept
        ' out here.
        strSql = strSql & " where tb2.DIV between 1 and 15"
        ' gﾈﾝﾄﾞ is written as a quoted string with apostrophes doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is appended
        ' bare, so it has to format as a number. HCD is not filtered, so every HCD under this
        ' NENDO and TCD is processed.
        strSql = strSql & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' Only the execution, the loop and the result sit inside the Try. The query text is built
        ' before it, so an exception raised while building that text leaves the method without the
        ' J07021FS5 prefix. It also bypasses the Finally block.
        Try

            ' The reader returned here feeds every loop pass. If ExecuteSql2 throws, OdbcDR is
            ' still Nothing, control moves to the Catch, and no UPDATE has been sent.
            OdbcDR = db.ExecuteSql2(strSql, -1)

            ' With no matching rows nothing is updated, and the method still returns True.
            If OdbcDR.HasRows = True Then
                'データあり

                'モトクロコピー
                Do While (OdbcDR.Read())

                    '更新対象一覧データ作成
                    Dim strSql2 As String = "UPDATE JISYFINP1 SET "
                    ' Setting NENDO to the value it already holds changes nothing. It gives the
                    ' SET list a fixed first item, so every assignment after it can start with a
                    ' comma whatever the DIV is.
                    strSql2 += " NENDO =  " & "'" + OdbcDR("tb1_NENDO").ToString.Replace("'", "''") + "'"

                    ' Each block has fifteen If tests, one per DIV, and the WHERE keeps DIV
                    ' between 1 and 15. So every row adds exactly one assignment per block, ten in
                    ' all. The target column is J10, then the source's last digit, then DIV as two
                    ' digits. For DIV 7, J0010 goes to J101007 and J0013 goes to J101307.
                    If OdbcDR("tb2_DIV") = 1 Then
                        ' J0010 is wrapped in single quotes with each apostrophe doubled, so a
                        ' value ab'c is written as 'ab''c'. A NULL J0010 renders as an empty
                        ' string and becomes the quoted empty text ''. It does not become NULL,
                        ' because this assignment comes before nullPos and the rewrite never looks
                        ' at it.
                        strSql2 += "," & "J101001 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' The fifteen tests are separate If blocks rather than ElseIf branches, so
                    ' every one of them runs for every row. A given DIV still satisfies exactly
                    ' one of them. Each test reads tb2_DIV from the reader by name again.
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 += "," & "J101002 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 += "," & "J101003 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 += "," & "J101004 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 += "," & "J101005 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 += "," & "J101006 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        ' For a row with DIV 7 this is the only test in the block that passes. The
                        ' SET text becomes the NENDO assignment followed by ,J101007 = and the
                        ' quoted J0010 value.
                        strSql2 += "," & "J101007 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 += "," & "J101008 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 += "," & "J101009 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' DIV 10 and above already have two digits, so DIV 10 maps to J101010 with no
                    ' padding. The single-digit DIVs above are written with a leading zero, as in
                    ' J101009.
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 += "," & "J101010 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 += "," & "J101011 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 += "," & "J101012 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 += "," & "J101013 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 += "," & "J101014 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        ' DIV 15 is the highest value the WHERE clause lets through, so this is
                        ' the last case in the J0010 block.
                        strSql2 += "," & "J101015 =  " & "'" + OdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos records the length of the SET text once the NENDO and J0010
                    ' assignments are in place. The NULL rewrite after the last block scans only
                    ' the text past this point. So the quoted J0010 value is never changed by it,
                    ' whatever characters it holds, and only the nine bare assignments are
                    ' affected.
                    Dim nullPos As Integer = strSql2.Length
                    ' From here on the values go in without quotes or apostrophe doubling, so they
                    ' are placed as numeric literals. Only J0010 above is written as a quoted
                    ' string. For example, DIV 12 sends J0011 to J101112.
                    If OdbcDR("tb2_DIV") = 1 Then
                        ' For DIV 1 and a J0011 value of 25 this adds ,J101101 =  25. If J0011 is
                        ' NULL it adds ,J101101 = with nothing after it, and the rewrite below
                        ' turns that into NULL.
                        strSql2 = strSql2 & "," & "J101101 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        ' Every assignment keeps exactly two spaces after the equals sign. The
                        ' rewrite searches for that exact spacing followed by a comma, so an
                        ' assignment written with other spacing and an empty value would not be
                        ' turned into NULL. The UPDATE text would then be invalid.
                        strSql2 = strSql2 & "," & "J101102 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101103 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101104 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101105 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101106 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101107 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101108 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101109 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 = strSql2 & "," & "J101110 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101111 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101112 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101113 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101114 =  " & OdbcDR("tb2_J0011").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101115 =  " & OdbcDR("tb2_J0011").ToString
                    End If

                    If OdbcDR("tb2_DIV") = 1 Then
                        ' J0012 is written into J1012 followed by the row's DIV. For DIV 1 the SET
                        ' text gains ,J101201 = and the value as rendered by ToString.
                        strSql2 = strSql2 & "," & "J101201 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 = strSql2 & "," & "J101202 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101203 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101204 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101205 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101206 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101207 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    ' A row with DIV 8 and a J0012 of 0 gives ,J101208 =  0. Zero renders as the
                    ' character 0, not as empty text, so the rewrite leaves it as 0 rather than
                    ' NULL.
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101208 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101209 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 = strSql2 & "," & "J101210 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101211 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101212 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101213 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101214 =  " & OdbcDR("tb2_J0012").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101215 =  " & OdbcDR("tb2_J0012").ToString
                    End If

                    If OdbcDR("tb2_DIV") = 1 Then
                        ' J0013 is written into J1013 followed by the DIV. With DIV 3 the column
                        ' is J101303.
                        strSql2 = strSql2 & "," & "J101301 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 = strSql2 & "," & "J101302 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101303 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101304 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101305 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101306 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101307 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101308 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101309 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        ' Any source value whose text form is empty is written as NULL by the
                        ' rewrite, not only a database NULL. The rewrite sees only the rendered
                        ' text and cannot tell the two apart.
                        strSql2 = strSql2 & "," & "J101310 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101311 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101312 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101313 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101314 =  " & OdbcDR("tb2_J0013").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101315 =  " & OdbcDR("tb2_J0013").ToString
                    End If

                    If OdbcDR("tb2_DIV") = 1 Then
                        ' J0014 is written into J1014 followed by the DIV. DIV 10 therefore writes
                        ' J101410.
                        strSql2 = strSql2 & "," & "J101401 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 = strSql2 & "," & "J101402 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101403 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101404 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101405 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101406 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101407 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101408 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101409 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 = strSql2 & "," & "J101410 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101411 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101412 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101413 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101414 =  " & OdbcDR("tb2_J0014").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101415 =  " & OdbcDR("tb2_J0014").ToString
                    End If

                    If OdbcDR("tb2_DIV") = 1 Then
                        ' J0015 is written into J1015 followed by the DIV. DIV 11 writes J101511.
                        strSql2 = strSql2 & "," & "J101501 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 = strSql2 & "," & "J101502 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101503 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101504 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101505 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101506 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101507 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101508 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101509 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 = strSql2 & "," & "J101510 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101511 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101512 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101513 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101514 =  " & OdbcDR("tb2_J0015").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101515 =  " & OdbcDR("tb2_J0015").ToString
                    End If

                    If OdbcDR("tb2_DIV") = 1 Then
                        ' J0016 is written into J1016 followed by the DIV. DIV 5 writes J101605.
                        strSql2 = strSql2 & "," & "J101601 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 = strSql2 & "," & "J101602 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101603 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101604 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101605 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101606 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101607 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101608 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101609 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 = strSql2 & "," & "J101610 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101611 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101612 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101613 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101614 =  " & OdbcDR("tb2_J0016").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101615 =  " & OdbcDR("tb2_J0016").ToString
                    End If

                    If OdbcDR("tb2_DIV") = 1 Then
                        ' J0017 is written into J1017 followed by the DIV. DIV 13 writes J101713.
                        strSql2 = strSql2 & "," & "J101701 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 = strSql2 & "," & "J101702 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101703 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101704 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101705 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101706 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101707 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101708 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101709 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 = strSql2 & "," & "J101710 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101711 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101712 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101713 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101714 =  " & OdbcDR("tb2_J0017").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101715 =  " & OdbcDR("tb2_J0017").ToString
                    End If

                    If OdbcDR("tb2_DIV") = 1 Then
                        ' J0018 is written into J1018 followed by the DIV. DIV 2 writes J101802.
                        strSql2 = strSql2 & "," & "J101801 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 = strSql2 & "," & "J101802 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101803 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101804 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101805 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101806 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101807 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101808 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101809 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 = strSql2 & "," & "J101810 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101811 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101812 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101813 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101814 =  " & OdbcDR("tb2_J0018").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101815 =  " & OdbcDR("tb2_J0018").ToString
                    End If

                    If OdbcDR("tb2_DIV") = 1 Then
                        ' This last block completes the SET list, and the NULL rewrite follows it.
                        ' The rewrite splits the text at nullPos and adds one comma to the numeric
                        ' part, so the final assignment also ends in a comma. It then replaces
                        ' each "=  ," with "=  NULL," and trims the added comma. Example:
                        ' ",J101107 =  ,J101907 = " becomes ",J101107 =  NULL,J101907 =  NULL".
                        strSql2 = strSql2 & "," & "J101901 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 2 Then
                        strSql2 = strSql2 & "," & "J101902 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 3 Then
                        strSql2 = strSql2 & "," & "J101903 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 4 Then
                        strSql2 = strSql2 & "," & "J101904 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 5 Then
                        strSql2 = strSql2 & "," & "J101905 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 6 Then
                        strSql2 = strSql2 & "," & "J101906 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 7 Then
                        strSql2 = strSql2 & "," & "J101907 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 8 Then
                        strSql2 = strSql2 & "," & "J101908 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 9 Then
                        strSql2 = strSql2 & "," & "J101909 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 10 Then
                        strSql2 = strSql2 & "," & "J101910 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 11 Then
                        strSql2 = strSql2 & "," & "J101911 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 12 Then
                        strSql2 = strSql2 & "," & "J101912 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 13 Then
                        strSql2 = strSql2 & "," & "J101913 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 14 Then
                        strSql2 = strSql2 & "," & "J101914 =  " & OdbcDR("tb2_J0019").ToString
                    End If
                    If OdbcDR("tb2_DIV") = 15 Then
                        strSql2 = strSql2 & "," & "J101915 =  " & OdbcDR("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSql2 = strSql2.Substring(0, nullPos) & (strSql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key comes from the row just read, so the update lands on the same
                    ' JISYFINP1 record the join matched. NENDO is quoted and escaped as text,
                    ' while TCD and HCD are placed bare as numbers.
                    strSql2 += " where NENDO = " & "'" & OdbcDR("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & OdbcDR("tb1_TCD") & " and HCD = " & OdbcDR("tb1_HCD") & ";"
                    ' This runs one UPDATE per joined row. A JISYFINP1 record matched by several
                    ' DIV rows is updated once for each of them, and each update touches only that
                    ' DIV's ten columns, so the divisions do not overwrite each other. If two rows
                    ' share the same key and DIV, the last one read wins.
                    db.ExecuteSql(strSql2, -1)

                Loop
            End If

            ' Reached only after an UPDATE has been sent for every row read, or straight away when
            ' the query returned no rows. Any earlier exception skips this assignment and goes to
            ' the Catch.
            J07021FS5 = True

        Catch ex As Exception
            ' The method name is added as a prefix and the original exception is kept as the inner
            ' one. Nothing here undoes the updates already executed before the failure.
            Throw New Exception("J07021FS5 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure alike. The reader stays open across every UPDATE
            ' in the loop and is released only here.
            If OdbcDR IsNot Nothing Then
                ' Dispose closes the reader, so no Read call on OdbcDR can follow this block. The
                ' Nothing test matters when ExecuteSql2 threw before a reader was assigned.
                OdbcDR.Dispose()
            End If
        End Try

    End Function

End Class

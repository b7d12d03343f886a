' Reads, for one year and one TCD, every JISYFINP1 row joined to same-key JISY08KF721 rows of a
' given KBN with DIV between 1 and 9, and writes ten values from each joined row back into
' JISYFINP1 with an UPDATE of its own. The year and TCD come from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which
' must hold the wanted values before the call. All database work goes through db: ExecuteSql2
' yields the reader and ExecuteSql runs each UPDATE. Updates are issued while that reader is still
' open, so the connection behind db must accept a statement during an open read, or the first
' UPDATE throws and the error reaches the caller.
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Copies the J0010 to J0019 values of each JISY08KF721 row of category g区分 into JISYFINP1 for
    ''' year gﾈﾝﾄﾞ and TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, running one UPDATE per joined row. The row's DIV picks
    ''' the targets: source J001n (n = 0 to 9) goes to J101n followed by DIV as two digits. For DIV
    ''' 3 that is J0010 to J101003, J0011 to J101103, up to J0019 to J101903. It returns True when
    ''' the query and every update complete, including when nothing matches. Any failure is
    ''' rethrown, so False is never returned.
    ''' </summary>
    Public Function J070221FS5(g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader;
        ' if the query itself throws, H is still Nothing and Dispose is skipped.
        Dim H As System.Data.Odbc.OdbcDataReader = Nothing
        ' Built up piece by piece; every appended fragment begins with a space or a comma, so the
        ' pieces join into one statement without doubled or missing separators.
        Dim strSQLJ07Fin As String
        Dim rtn As Boolean = False

        '決算修正の委員会訂正、初表、連結分をコピーする。
        strSQLJ07Fin = "select "
        ' Both tables carry NENDO, TCD and HCD, so every selected column gets a tb1_ or tb2_ alias
        ' that keeps the names apart in the reader; tb1_NENDO, tb1_TCD and tb1_HCD later form the
        ' key of each UPDATE.
        strSQLJ07Fin = strSQLJ07Fin & " tb1.NENDO as tb1_NENDO"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.TCD as tb1_TCD"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.HCD as tb1_HCD"
        ' The tb1 list covers J101 followed by a group digit from 0 to 9 and a slot from 01 to 15,
        ' ten groups of fifteen, 150 columns from J101001 to J101915; the loop fills group n from
        ' J001n, at the slot whose number equals DIV.
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101001 as tb1_J101001"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101002 as tb1_J101002"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101003 as tb1_J101003"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101004 as tb1_J101004"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101005 as tb1_J101005"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101006 as tb1_J101006"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101007 as tb1_J101007"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101008 as tb1_J101008"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101009 as tb1_J101009"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101010 as tb1_J101010"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101011 as tb1_J101011"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101012 as tb1_J101012"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101013 as tb1_J101013"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101014 as tb1_J101014"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101015 as tb1_J101015"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101101 as tb1_J101101"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101102 as tb1_J101102"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101103 as tb1_J101103"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101104 as tb1_J101104"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101105 as tb1_J101105"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101106 as tb1_J101106"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101107 as tb1_J101107"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101108 as tb1_J101108"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101109 as tb1_J101109"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101110 as tb1_J101110"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101111 as tb1_J101111"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101112 as tb1_J101112"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101113 as tb1_J101113"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101114 as tb1_J101114"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101115 as tb1_J101115"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101201 as tb1_J101201"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101202 as tb1_J101202"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101203 as tb1_J101203"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101204 as tb1_J101204"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101205 as tb1_J101205"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101206 as tb1_J101206"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101207 as tb1_J101207"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101208 as tb1_J101208"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101209 as tb1_J101209"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101210 as tb1_J101210"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101211 as tb1_J101211"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101212 as tb1_J101212"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101213 as tb1_J101213"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101214 as tb1_J101214"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101215 as tb1_J101215"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101301 as tb1_J101301"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101302 as tb1_J101302"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101303 as tb1_J101303"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101304 as tb1_J101304"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101305 as tb1_J101305"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101306 as tb1_J101306"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101307 as tb1_J101307"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101308 as tb1_J101308"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101309 as tb1_J101309"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101310 as tb1_J101310"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101311 as tb1_J101311"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101312 as tb1_J101312"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101313 as tb1_J101313"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101314 as tb1_J101314"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101315 as tb1_J101315"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101401 as tb1_J101401"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101402 as tb1_J101402"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101403 as tb1_J101403"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101404 as tb1_J101404"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101405 as tb1_J101405"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101406 as tb1_J101406"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101407 as tb1_J101407"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101408 as tb1_J101408"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101409 as tb1_J101409"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101410 as tb1_J101410"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101411 as tb1_J101411"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101412 as tb1_J101412"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101413 as tb1_J101413"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101414 as tb1_J101414"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101415 as tb1_J101415"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101501 as tb1_J101501"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101502 as tb1_J101502"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101503 as tb1_J101503"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101504 as tb1_J101504"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101505 as tb1_J101505"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101506 as tb1_J101506"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101507 as tb1_J101507"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101508 as tb1_J101508"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101509 as tb1_J101509"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101510 as tb1_J101510"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101511 as tb1_J101511"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101512 as tb1_J101512"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101513 as tb1_J101513"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101514 as tb1_J101514"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101515 as tb1_J101515"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101601 as tb1_J101601"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101602 as tb1_J101602"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101603 as tb1_J101603"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101604 as tb1_J101604"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101605 as tb1_J101605"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101606 as tb1_J101606"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101607 as tb1_J101607"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101608 as tb1_J101608"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101609 as tb1_J101609"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101610 as tb1_J101610"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101611 as tb1_J101611"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101612 as tb1_J101612"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101613 as tb1_J101613"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101614 as tb1_J101614"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101615 as tb1_J101615"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101701 as tb1_J101701"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101702 as tb1_J101702"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101703 as tb1_J101703"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101704 as tb1_J101704"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101705 as tb1_J101705"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101706 as tb1_J101706"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101707 as tb1_J101707"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101708 as tb1_J101708"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101709 as tb1_J101709"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101710 as tb1_J101710"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101711 as tb1_J101711"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101712 as tb1_J101712"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101713 as tb1_J101713"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101714 as tb1_J101714"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101715 as tb1_J101715"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101801 as tb1_J101801"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101802 as tb1_J101802"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101803 as tb1_J101803"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101804 as tb1_J101804"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101805 as tb1_J101805"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101806 as tb1_J101806"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101807 as tb1_J101807"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101808 as tb1_J101808"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101809 as tb1_J101809"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101810 as tb1_J101810"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101811 as tb1_J101811"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101812 as tb1_J101812"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101813 as tb1_J101813"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101814 as tb1_J101814"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101815 as tb1_J101815"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101901 as tb1_J101901"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101902 as tb1_J101902"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101903 as tb1_J101903"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101904 as tb1_J101904"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101905 as tb1_J101905"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101906 as tb1_J101906"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101907 as tb1_J101907"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101908 as tb1_J101908"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101909 as tb1_J101909"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101910 as tb1_J101910"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101911 as tb1_J101911"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101912 as tb1_J101912"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101913 as tb1_J101913"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101914 as tb1_J101914"
        strSQLJ07Fin = strSQLJ07Fin & ",tb1.J101915 as tb1_J101915"

        ' DIV selects which column of each J101 group is written. J0010 to J0019 are the values
        ' copied.
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.DIV as tb2_DIV"
        ' The loop looks these values up by their tb2_ alias, so each alias here must match the
        ' string passed to H.Item below; a mismatch shows up only at run time, when the reader's
        ' name lookup throws and the method rethrows.
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0010 as tb2_J0010"
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0011 as tb2_J0011"
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0012 as tb2_J0012"
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0013 as tb2_J0013"
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0014 as tb2_J0014"
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0015 as tb2_J0015"
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0016 as tb2_J0016"
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0017 as tb2_J0017"
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0018 as tb2_J0018"
        ' The select list is now complete: three tb1 keys, 150 tb1 value columns, DIV and ten tb2
        ' values, 164 columns in all.
        strSQLJ07Fin = strSQLJ07Fin & ",tb2.J0019 as tb2_J0019"

        ' JISYFINP1 is both read here and written by every UPDATE in the loop, each UPDATE keyed
        ' by the same NENDO, TCD and HCD this join returns.
        strSQLJ07Fin = strSQLJ07Fin & " from JISYFINP1 as tb1"
        ' Each JISYFINP1 row is paired with the JISY08KF721 rows of the same NENDO, TCD and HCD. A
        ' JISYFINP1 row with no matching row of this category is not updated at all.
        strSQLJ07Fin = strSQLJ07Fin & " inner join JISY08KF721 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The DIV range keeps DIV non-null and limited to the nine values the branches below test,
        ' so column suffixes 10 to 15 in each J101 group are never written by this method. g区分 has
        ' its single quotes doubled so it stays inside the string literal.
        strSQLJ07Fin = strSQLJ07Fin & " where tb2.DIV between 1 and 9 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' TCD is concatenated without quotes, so it must be numeric. The order by DIV makes the
        ' updates run in division order. A JISYFINP1 row joined to several DIV values gets one
        ' UPDATE per DIV, and each UPDATE touches only that DIV's columns, so they do not
        ' overwrite each other. If two tb2 rows share NENDO, TCD, HCD, KBN and DIV, both write the
        ' same columns and the one read later wins; the query does not fix their order.
        strSQLJ07Fin = strSQLJ07Fin & " and tb1.NENDO = '" & Replace(gﾈﾝﾄﾞ.ToString, "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV" & ";"

        ' For a g区分 of A'B, a gﾈﾝﾄﾞ whose text is N1 and a gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ of 13, the statement
        ' ends with: where tb2.DIV between 1 and 9 and tb2.KBN = 'A''B' and tb1.NENDO = 'N1' and
        ' tb1.TCD = 13 order by tb2.DIV;. The Try covers both this query and the update loop, so a
        ' failure in either is wrapped in the same way.
        Try
            ' ExecuteSql2 hands back the reader that drives the loop; H is assigned only if the
            ' call returns, which is what the check in Finally relies on.
            H = db.ExecuteSql2(strSQLJ07Fin, -1)
            ' With no matching rows the loop is skipped and the method still returns True.
            If H.HasRows Then
                ' Read moves to the next joined row and returns False after the last one; since
                ' rows arrive ordered by DIV, all DIV 1 pairings are written before any DIV 2
                ' pairing, and so on up to 9.
                Do While H.Read
                    ' Declared inside the loop, so each joined row starts from a new UPDATE text
                    ' and no fragment from the previous row carries over.
                    Dim sSQL As String = "UPDATE JISYFINP1 SET "
                    ' Assigning NENDO its own value gives the SET list a first item, so every
                    ' column fragment below can start with a comma whatever the DIV is. It is the
                    ' same key value used in the WHERE clause, so the row's NENDO is left as it
                    ' was.
                    sSQL += " NENDO =  " & "'" + Replace(H.Item("tb1_NENDO").ToString, "'", "''") + "'"
                    ' J0010 is the only source value written as a quoted, escaped string literal,
                    ' so the target column must accept a string literal. In each group of nine
                    ' tests below, the tests compare DIV with distinct values, so at most one of
                    ' them adds a column.
                    If H.Item("tb2_DIV") = 1 Then
                        ' For DIV 1 and a J0010 value of O'K this appends ,J101001 =  'O''K'. A
                        ' null J0010 becomes the empty quoted literal '' here, not NULL, because
                        ' this fragment lies before the position the later NULL substitution
                        ' starts from.
                        sSQL += ",J101001 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Each test reads tb2_DIV from the reader again and compares it with one whole
                    ' number; a DIV value equal to none of 1 to 9 would add nothing to this group
                    ' or any later one.
                    If H.Item("tb2_DIV") = 2 Then
                        ' The + operators in this group join only String operands; if a ToString
                        ' call were dropped, + with an Object operand could be taken as numeric
                        ' addition under late binding and throw, whereas & always concatenates.
                        sSQL += ",J101002 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL += ",J101003 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL += ",J101004 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL += ",J101005 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL += ",J101006 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL += ",J101007 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL += ",J101008 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL += ",J101009 =  " & "'" + Replace(H.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos records the length of the text before the unquoted fragments, so the
                    ' NULL substitution after the last group rewrites only the J0011 to J0019
                    ' assignments. Example for DIV 2 with J0011 null, J0012 = 7 and J0019 = 3: the
                    ' tail is ,J101102 =  ,J101202 =  7 and so on up to ,J101902 =  3; a comma is
                    ' appended, =  , becomes =  NULL, and that comma is trimmed again, leaving
                    ' ,J101102 =  NULL,J101202 =  7 and so on.
                    Dim nullPos As Integer = sSQL.Length
                    ' From here J0011 to J0019 are spliced in without quotes or escaping, so each
                    ' value's text form must be one the database reads as a number. A null value
                    ' gives an empty string, and that assignment is given NULL before the WHERE
                    ' clause is added.
                    If H.Item("tb2_DIV") = 1 Then
                        ' Every unquoted fragment uses = followed by exactly two spaces; the NULL
                        ' substitution searches for that exact text before a comma, so a fragment
                        ' written with other spacing would keep its empty value and leave a bare
                        ' assignment in the SQL. With DIV 1 and a J0011 of 250 this appends
                        ' ,J101101 =  250.
                        sSQL = sSQL & ",J101101 =  " & H.Item("tb2_J0011").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101102 =  " & H.Item("tb2_J0011").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101103 =  " & H.Item("tb2_J0011").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101104 =  " & H.Item("tb2_J0011").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101105 =  " & H.Item("tb2_J0011").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101106 =  " & H.Item("tb2_J0011").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101107 =  " & H.Item("tb2_J0011").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101108 =  " & H.Item("tb2_J0011").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL = sSQL & ",J101109 =  " & H.Item("tb2_J0011").ToString
                    End If

                    ' J0012 feeds the J1012 group, so with DIV 7 only J101207 receives it. The
                    ' text comes from ToString under the current culture, so a fractional value is
                    ' written with that culture's decimal separator, which is what the database
                    ' has to parse.
                    If H.Item("tb2_DIV") = 1 Then
                        sSQL = sSQL & ",J101201 =  " & H.Item("tb2_J0012").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101202 =  " & H.Item("tb2_J0012").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101203 =  " & H.Item("tb2_J0012").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101204 =  " & H.Item("tb2_J0012").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101205 =  " & H.Item("tb2_J0012").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101206 =  " & H.Item("tb2_J0012").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101207 =  " & H.Item("tb2_J0012").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101208 =  " & H.Item("tb2_J0012").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL = sSQL & ",J101209 =  " & H.Item("tb2_J0012").ToString
                    End If

                    ' J0013 feeds the J1013 group; for DIV 9 the target is J101309.
                    If H.Item("tb2_DIV") = 1 Then
                        sSQL = sSQL & ",J101301 =  " & H.Item("tb2_J0013").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101302 =  " & H.Item("tb2_J0013").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101303 =  " & H.Item("tb2_J0013").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101304 =  " & H.Item("tb2_J0013").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101305 =  " & H.Item("tb2_J0013").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101306 =  " & H.Item("tb2_J0013").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101307 =  " & H.Item("tb2_J0013").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101308 =  " & H.Item("tb2_J0013").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL = sSQL & ",J101309 =  " & H.Item("tb2_J0013").ToString
                    End If

                    ' J0014 goes to group J1014 at slot DIV, so DIV 3 writes J101403. The groups
                    ' are appended in the set order J1010 through J1019, which is also the order
                    ' of the assignments in the SET list.
                    If H.Item("tb2_DIV") = 1 Then
                        sSQL = sSQL & ",J101401 =  " & H.Item("tb2_J0014").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101402 =  " & H.Item("tb2_J0014").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101403 =  " & H.Item("tb2_J0014").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101404 =  " & H.Item("tb2_J0014").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101405 =  " & H.Item("tb2_J0014").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101406 =  " & H.Item("tb2_J0014").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101407 =  " & H.Item("tb2_J0014").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101408 =  " & H.Item("tb2_J0014").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL = sSQL & ",J101409 =  " & H.Item("tb2_J0014").ToString
                    End If

                    ' J0015 feeds J1015 at slot DIV. Across all ten groups one DIV yields ten
                    ' assignments, for example DIV 5 gives J101005, J101105, J101205 and so on
                    ' through J101905.
                    If H.Item("tb2_DIV") = 1 Then
                        sSQL = sSQL & ",J101501 =  " & H.Item("tb2_J0015").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101502 =  " & H.Item("tb2_J0015").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101503 =  " & H.Item("tb2_J0015").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101504 =  " & H.Item("tb2_J0015").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101505 =  " & H.Item("tb2_J0015").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101506 =  " & H.Item("tb2_J0015").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101507 =  " & H.Item("tb2_J0015").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101508 =  " & H.Item("tb2_J0015").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL = sSQL & ",J101509 =  " & H.Item("tb2_J0015").ToString
                    End If

                    ' J0016 is the seventh of the nine unquoted sources; DIV 6 sends it to
                    ' J101606.
                    If H.Item("tb2_DIV") = 1 Then
                        sSQL = sSQL & ",J101601 =  " & H.Item("tb2_J0016").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101602 =  " & H.Item("tb2_J0016").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101603 =  " & H.Item("tb2_J0016").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101604 =  " & H.Item("tb2_J0016").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101605 =  " & H.Item("tb2_J0016").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101606 =  " & H.Item("tb2_J0016").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101607 =  " & H.Item("tb2_J0016").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101608 =  " & H.Item("tb2_J0016").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL = sSQL & ",J101609 =  " & H.Item("tb2_J0016").ToString
                    End If

                    ' J0017 feeds group J1017; DIV 8 sends it to J101708.
                    If H.Item("tb2_DIV") = 1 Then
                        sSQL = sSQL & ",J101701 =  " & H.Item("tb2_J0017").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101702 =  " & H.Item("tb2_J0017").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101703 =  " & H.Item("tb2_J0017").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101704 =  " & H.Item("tb2_J0017").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101705 =  " & H.Item("tb2_J0017").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101706 =  " & H.Item("tb2_J0017").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101707 =  " & H.Item("tb2_J0017").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101708 =  " & H.Item("tb2_J0017").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL = sSQL & ",J101709 =  " & H.Item("tb2_J0017").ToString
                    End If

                    ' J0018 feeds group J1018; DIV 4 sends it to J101804.
                    If H.Item("tb2_DIV") = 1 Then
                        sSQL = sSQL & ",J101801 =  " & H.Item("tb2_J0018").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101802 =  " & H.Item("tb2_J0018").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101803 =  " & H.Item("tb2_J0018").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101804 =  " & H.Item("tb2_J0018").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101805 =  " & H.Item("tb2_J0018").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101806 =  " & H.Item("tb2_J0018").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101807 =  " & H.Item("tb2_J0018").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101808 =  " & H.Item("tb2_J0018").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        sSQL = sSQL & ",J101809 =  " & H.Item("tb2_J0018").ToString
                    End If

                    ' Last group, J0019 into J1019 at slot DIV. Whatever is appended here ends the
                    ' SET list with no comma after it, which is why the NULL substitution appends
                    ' one before searching; without it a null J0019 would end in =  with nothing
                    ' to match.
                    If H.Item("tb2_DIV") = 1 Then
                        sSQL = sSQL & ",J101901 =  " & H.Item("tb2_J0019").ToString
                    End If
                    If H.Item("tb2_DIV") = 2 Then
                        sSQL = sSQL & ",J101902 =  " & H.Item("tb2_J0019").ToString
                    End If
                    If H.Item("tb2_DIV") = 3 Then
                        sSQL = sSQL & ",J101903 =  " & H.Item("tb2_J0019").ToString
                    End If
                    If H.Item("tb2_DIV") = 4 Then
                        sSQL = sSQL & ",J101904 =  " & H.Item("tb2_J0019").ToString
                    End If
                    If H.Item("tb2_DIV") = 5 Then
                        sSQL = sSQL & ",J101905 =  " & H.Item("tb2_J0019").ToString
                    End If
                    If H.Item("tb2_DIV") = 6 Then
                        sSQL = sSQL & ",J101906 =  " & H.Item("tb2_J0019").ToString
                    End If
                    If H.Item("tb2_DIV") = 7 Then
                        sSQL = sSQL & ",J101907 =  " & H.Item("tb2_J0019").ToString
                    End If
                    If H.Item("tb2_DIV") = 8 Then
                        sSQL = sSQL & ",J101908 =  " & H.Item("tb2_J0019").ToString
                    End If
                    If H.Item("tb2_DIV") = 9 Then
                        ' With DIV 9, after this fragment the SET list holds NENDO, one quoted
                        ' J0010 assignment and nine unquoted ones, J101909 being the last.
                        sSQL = sSQL & ",J101909 =  " & H.Item("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sSQL = sSQL.Substring(0, nullPos) & (sSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the full NENDO, TCD, HCD key of the joined row, so
                    ' each statement targets only the row the join paired. TCD and HCD go in
                    ' unquoted and must be numeric.
                    sSQL += " where NENDO = '" & Replace(H.Item("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & H.Item("tb1_TCD") & " and HCD = " & H.Item("tb1_HCD") & ";"
                    ' Each UPDATE runs immediately while the reader is still open. This method
                    ' opens no transaction of its own, so rows already updated before a later
                    ' failure are not rolled back here.
                    db.ExecuteSql(sSQL, -1)
                Loop
            End If

            ' This is reached only when every UPDATE in the loop ran without throwing.
            rtn = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. The caller gets this exception rather than a False result.
            Throw New Exception("J070221FS5 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure, so the reader is released even when an UPDATE
            ' throws partway through the loop.
            If H IsNot Nothing Then H.Dispose()
        End Try

        ' Reached only after the Try block completed normally, with Finally having already
        ' released the reader; any exception leaves the method through the Catch instead.
        Return rtn

    End Function

End Class

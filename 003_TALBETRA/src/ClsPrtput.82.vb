' Applies per-category corrections to JISYFINP1 records in one pass. A single join query returns
' each target record together with its JISY08F31C correction rows, and the read loop turns every
' joined row into its own UPDATE and sends it straight away. The filter relies on the class
' members gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and both the query and every update go through the class
' member db, so all three must be set before J07033FS5 is called. The query's reader stays open
' for the whole loop and is disposed in Finally however the method ends. A failure is rethrown
' with the routine name in front, and any updates sent before it stay applied.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

#Region "訂正"

    ''' <summary>
    ''' Copies correction values from JISY08F31C into JISYFINP1 for the year in gﾈﾝﾄﾞ and the code
    ''' in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each correction row's DIV picks the column suffix and its ten values
    ''' J0010 to J0019 pick the column group. Returns True once every matching row has been written,
    ''' and also when there is nothing to write.
    ''' </summary>
    Public Function J07033FS5() As Boolean
        ' Declared outside the Try and set to Nothing so that the Finally block can reach it and
        ' can tell whether the query ever returned a reader.
        Dim dr_J07033FS5 As OdbcDataReader = Nothing
        ' False is only the starting value. Every path either reaches the True assignment after
        ' the loop or leaves through the rethrow in the Catch, so a caller never receives False.
        J07033FS5 = False
        ' The statement is built by plain concatenation into one string. Each fragment carries its
        ' own spacing: this one ends with a space, and the clauses at the end start with one, so
        ' the pieces join without running together.
        Dim strSQL_J07033FS5 As String = "select "
        ' This is the only select fragment without a leading comma. Every later fragment starts
        ' with ',' so a column can be added or removed anywhere after this line without touching
        ' separators, but this fragment must stay first.
        strSQL_J07033FS5 &= " tb1.NENDO as tb1_NENDO"
        ' Every output column is aliased with a tb1_ or tb2_ prefix because both tables have
        ' NENDO, TCD and HCD. The loop finds values only by these alias names through GetOrdinal,
        ' so renaming an alias here means renaming the matching lookup string as well.
        strSQL_J07033FS5 &= ",tb1.TCD as tb1_TCD"
        ' HCD is the third key. It is part of the join and of each update's where clause, but the
        ' outer filter fixes only NENDO and TCD, so one call can reach records with many different
        ' HCD values.
        strSQL_J07033FS5 &= ",tb1.HCD as tb1_HCD"
        ' Each tb1 group J101k01 to J101k15 has fifteen columns, but DIV 1 to 9 only reaches
        ' suffixes 01 to 09.
        strSQL_J07033FS5 &= ",tb1.J101001 as tb1_J101001"
        ' Column names follow J101, then the group digit, then a two-digit suffix. J101002 is
        ' group 0 with suffix 02, the cell that a DIV 2 row fills from J0010.
        strSQL_J07033FS5 &= ",tb1.J101002 as tb1_J101002"
        strSQL_J07033FS5 &= ",tb1.J101003 as tb1_J101003"
        strSQL_J07033FS5 &= ",tb1.J101004 as tb1_J101004"
        strSQL_J07033FS5 &= ",tb1.J101005 as tb1_J101005"
        strSQL_J07033FS5 &= ",tb1.J101006 as tb1_J101006"
        strSQL_J07033FS5 &= ",tb1.J101007 as tb1_J101007"
        strSQL_J07033FS5 &= ",tb1.J101008 as tb1_J101008"
        strSQL_J07033FS5 &= ",tb1.J101009 as tb1_J101009"
        strSQL_J07033FS5 &= ",tb1.J101010 as tb1_J101010"
        strSQL_J07033FS5 &= ",tb1.J101011 as tb1_J101011"
        strSQL_J07033FS5 &= ",tb1.J101012 as tb1_J101012"
        strSQL_J07033FS5 &= ",tb1.J101013 as tb1_J101013"
        strSQL_J07033FS5 &= ",tb1.J101014 as tb1_J101014"
        strSQL_J07033FS5 &= ",tb1.J101015 as tb1_J101015"
        ' Group 1 begins here. Each alias is the column name with tb1_ in front, so J101101 is
        ' read back as tb1_J101101.
        strSQL_J07033FS5 &= ",tb1.J101101 as tb1_J101101"
        strSQL_J07033FS5 &= ",tb1.J101102 as tb1_J101102"
        strSQL_J07033FS5 &= ",tb1.J101103 as tb1_J101103"
        strSQL_J07033FS5 &= ",tb1.J101104 as tb1_J101104"
        strSQL_J07033FS5 &= ",tb1.J101105 as tb1_J101105"
        strSQL_J07033FS5 &= ",tb1.J101106 as tb1_J101106"
        strSQL_J07033FS5 &= ",tb1.J101107 as tb1_J101107"
        strSQL_J07033FS5 &= ",tb1.J101108 as tb1_J101108"
        strSQL_J07033FS5 &= ",tb1.J101109 as tb1_J101109"
        strSQL_J07033FS5 &= ",tb1.J101110 as tb1_J101110"
        strSQL_J07033FS5 &= ",tb1.J101111 as tb1_J101111"
        strSQL_J07033FS5 &= ",tb1.J101112 as tb1_J101112"
        strSQL_J07033FS5 &= ",tb1.J101113 as tb1_J101113"
        strSQL_J07033FS5 &= ",tb1.J101114 as tb1_J101114"
        strSQL_J07033FS5 &= ",tb1.J101115 as tb1_J101115"
        strSQL_J07033FS5 &= ",tb1.J101201 as tb1_J101201"
        strSQL_J07033FS5 &= ",tb1.J101202 as tb1_J101202"
        strSQL_J07033FS5 &= ",tb1.J101203 as tb1_J101203"
        strSQL_J07033FS5 &= ",tb1.J101204 as tb1_J101204"
        strSQL_J07033FS5 &= ",tb1.J101205 as tb1_J101205"
        strSQL_J07033FS5 &= ",tb1.J101206 as tb1_J101206"
        strSQL_J07033FS5 &= ",tb1.J101207 as tb1_J101207"
        strSQL_J07033FS5 &= ",tb1.J101208 as tb1_J101208"
        strSQL_J07033FS5 &= ",tb1.J101209 as tb1_J101209"
        strSQL_J07033FS5 &= ",tb1.J101210 as tb1_J101210"
        strSQL_J07033FS5 &= ",tb1.J101211 as tb1_J101211"
        strSQL_J07033FS5 &= ",tb1.J101212 as tb1_J101212"
        strSQL_J07033FS5 &= ",tb1.J101213 as tb1_J101213"
        strSQL_J07033FS5 &= ",tb1.J101214 as tb1_J101214"
        strSQL_J07033FS5 &= ",tb1.J101215 as tb1_J101215"
        strSQL_J07033FS5 &= ",tb1.J101301 as tb1_J101301"
        strSQL_J07033FS5 &= ",tb1.J101302 as tb1_J101302"
        strSQL_J07033FS5 &= ",tb1.J101303 as tb1_J101303"
        strSQL_J07033FS5 &= ",tb1.J101304 as tb1_J101304"
        strSQL_J07033FS5 &= ",tb1.J101305 as tb1_J101305"
        strSQL_J07033FS5 &= ",tb1.J101306 as tb1_J101306"
        strSQL_J07033FS5 &= ",tb1.J101307 as tb1_J101307"
        strSQL_J07033FS5 &= ",tb1.J101308 as tb1_J101308"
        strSQL_J07033FS5 &= ",tb1.J101309 as tb1_J101309"
        strSQL_J07033FS5 &= ",tb1.J101310 as tb1_J101310"
        strSQL_J07033FS5 &= ",tb1.J101311 as tb1_J101311"
        strSQL_J07033FS5 &= ",tb1.J101312 as tb1_J101312"
        strSQL_J07033FS5 &= ",tb1.J101313 as tb1_J101313"
        strSQL_J07033FS5 &= ",tb1.J101314 as tb1_J101314"
        strSQL_J07033FS5 &= ",tb1.J101315 as tb1_J101315"
        strSQL_J07033FS5 &= ",tb1.J101401 as tb1_J101401"
        strSQL_J07033FS5 &= ",tb1.J101402 as tb1_J101402"
        strSQL_J07033FS5 &= ",tb1.J101403 as tb1_J101403"
        strSQL_J07033FS5 &= ",tb1.J101404 as tb1_J101404"
        strSQL_J07033FS5 &= ",tb1.J101405 as tb1_J101405"
        strSQL_J07033FS5 &= ",tb1.J101406 as tb1_J101406"
        strSQL_J07033FS5 &= ",tb1.J101407 as tb1_J101407"
        strSQL_J07033FS5 &= ",tb1.J101408 as tb1_J101408"
        strSQL_J07033FS5 &= ",tb1.J101409 as tb1_J101409"
        strSQL_J07033FS5 &= ",tb1.J101410 as tb1_J101410"
        strSQL_J07033FS5 &= ",tb1.J101411 as tb1_J101411"
        strSQL_J07033FS5 &= ",tb1.J101412 as tb1_J101412"
        strSQL_J07033FS5 &= ",tb1.J101413 as tb1_J101413"
        strSQL_J07033FS5 &= ",tb1.J101414 as tb1_J101414"
        strSQL_J07033FS5 &= ",tb1.J101415 as tb1_J101415"
        strSQL_J07033FS5 &= ",tb1.J101501 as tb1_J101501"
        strSQL_J07033FS5 &= ",tb1.J101502 as tb1_J101502"
        strSQL_J07033FS5 &= ",tb1.J101503 as tb1_J101503"
        strSQL_J07033FS5 &= ",tb1.J101504 as tb1_J101504"
        strSQL_J07033FS5 &= ",tb1.J101505 as tb1_J101505"
        strSQL_J07033FS5 &= ",tb1.J101506 as tb1_J101506"
        strSQL_J07033FS5 &= ",tb1.J101507 as tb1_J101507"
        strSQL_J07033FS5 &= ",tb1.J101508 as tb1_J101508"
        strSQL_J07033FS5 &= ",tb1.J101509 as tb1_J101509"
        strSQL_J07033FS5 &= ",tb1.J101510 as tb1_J101510"
        strSQL_J07033FS5 &= ",tb1.J101511 as tb1_J101511"
        strSQL_J07033FS5 &= ",tb1.J101512 as tb1_J101512"
        strSQL_J07033FS5 &= ",tb1.J101513 as tb1_J101513"
        strSQL_J07033FS5 &= ",tb1.J101514 as tb1_J101514"
        strSQL_J07033FS5 &= ",tb1.J101515 as tb1_J101515"
        ' Group 6 begins here. In the loop its suffixes 01 to 09 receive J0016, one suffix per DIV
        ' value.
        strSQL_J07033FS5 &= ",tb1.J101601 as tb1_J101601"
        strSQL_J07033FS5 &= ",tb1.J101602 as tb1_J101602"
        strSQL_J07033FS5 &= ",tb1.J101603 as tb1_J101603"
        strSQL_J07033FS5 &= ",tb1.J101604 as tb1_J101604"
        strSQL_J07033FS5 &= ",tb1.J101605 as tb1_J101605"
        strSQL_J07033FS5 &= ",tb1.J101606 as tb1_J101606"
        strSQL_J07033FS5 &= ",tb1.J101607 as tb1_J101607"
        strSQL_J07033FS5 &= ",tb1.J101608 as tb1_J101608"
        strSQL_J07033FS5 &= ",tb1.J101609 as tb1_J101609"
        strSQL_J07033FS5 &= ",tb1.J101610 as tb1_J101610"
        strSQL_J07033FS5 &= ",tb1.J101611 as tb1_J101611"
        strSQL_J07033FS5 &= ",tb1.J101612 as tb1_J101612"
        strSQL_J07033FS5 &= ",tb1.J101613 as tb1_J101613"
        strSQL_J07033FS5 &= ",tb1.J101614 as tb1_J101614"
        strSQL_J07033FS5 &= ",tb1.J101615 as tb1_J101615"
        strSQL_J07033FS5 &= ",tb1.J101701 as tb1_J101701"
        strSQL_J07033FS5 &= ",tb1.J101702 as tb1_J101702"
        strSQL_J07033FS5 &= ",tb1.J101703 as tb1_J101703"
        strSQL_J07033FS5 &= ",tb1.J101704 as tb1_J101704"
        strSQL_J07033FS5 &= ",tb1.J101705 as tb1_J101705"
        strSQL_J07033FS5 &= ",tb1.J101706 as tb1_J101706"
        strSQL_J07033FS5 &= ",tb1.J101707 as tb1_J101707"
        strSQL_J07033FS5 &= ",tb1.J101708 as tb1_J101708"
        strSQL_J07033FS5 &= ",tb1.J101709 as tb1_J101709"
        strSQL_J07033FS5 &= ",tb1.J101710 as tb1_J101710"
        strSQL_J07033FS5 &= ",tb1.J101711 as tb1_J101711"
        strSQL_J07033FS5 &= ",tb1.J101712 as tb1_J101712"
        strSQL_J07033FS5 &= ",tb1.J101713 as tb1_J101713"
        strSQL_J07033FS5 &= ",tb1.J101714 as tb1_J101714"
        strSQL_J07033FS5 &= ",tb1.J101715 as tb1_J101715"
        strSQL_J07033FS5 &= ",tb1.J101801 as tb1_J101801"
        strSQL_J07033FS5 &= ",tb1.J101802 as tb1_J101802"
        strSQL_J07033FS5 &= ",tb1.J101803 as tb1_J101803"
        strSQL_J07033FS5 &= ",tb1.J101804 as tb1_J101804"
        strSQL_J07033FS5 &= ",tb1.J101805 as tb1_J101805"
        strSQL_J07033FS5 &= ",tb1.J101806 as tb1_J101806"
        strSQL_J07033FS5 &= ",tb1.J101807 as tb1_J101807"
        strSQL_J07033FS5 &= ",tb1.J101808 as tb1_J101808"
        strSQL_J07033FS5 &= ",tb1.J101809 as tb1_J101809"
        strSQL_J07033FS5 &= ",tb1.J101810 as tb1_J101810"
        strSQL_J07033FS5 &= ",tb1.J101811 as tb1_J101811"
        strSQL_J07033FS5 &= ",tb1.J101812 as tb1_J101812"
        strSQL_J07033FS5 &= ",tb1.J101813 as tb1_J101813"
        strSQL_J07033FS5 &= ",tb1.J101814 as tb1_J101814"
        strSQL_J07033FS5 &= ",tb1.J101815 as tb1_J101815"
        strSQL_J07033FS5 &= ",tb1.J101901 as tb1_J101901"
        strSQL_J07033FS5 &= ",tb1.J101902 as tb1_J101902"
        strSQL_J07033FS5 &= ",tb1.J101903 as tb1_J101903"
        strSQL_J07033FS5 &= ",tb1.J101904 as tb1_J101904"
        strSQL_J07033FS5 &= ",tb1.J101905 as tb1_J101905"
        strSQL_J07033FS5 &= ",tb1.J101906 as tb1_J101906"
        strSQL_J07033FS5 &= ",tb1.J101907 as tb1_J101907"
        strSQL_J07033FS5 &= ",tb1.J101908 as tb1_J101908"
        strSQL_J07033FS5 &= ",tb1.J101909 as tb1_J101909"
        strSQL_J07033FS5 &= ",tb1.J101910 as tb1_J101910"
        strSQL_J07033FS5 &= ",tb1.J101911 as tb1_J101911"
        strSQL_J07033FS5 &= ",tb1.J101912 as tb1_J101912"
        strSQL_J07033FS5 &= ",tb1.J101913 as tb1_J101913"
        strSQL_J07033FS5 &= ",tb1.J101914 as tb1_J101914"
        ' J101915 ends the tb1 list. The tb2 list that follows keeps the same leading-comma style,
        ' so the select list stays one comma-separated sequence across both tables.
        strSQL_J07033FS5 &= ",tb1.J101915 as tb1_J101915"

        ' J001k feeds column group J101k, and DIV supplies the last two digits. For example, J0014
        ' on a row with DIV 3 lands in J101403, and J0010 on a row with DIV 9 lands in J101009.
        strSQL_J07033FS5 &= ",tb2.DIV as tb2_DIV"
        ' The tb2 side holds DIV and ten values, one for each target group. Together with the
        ' three keys taken from tb1, a joined row carries everything one UPDATE needs.
        strSQL_J07033FS5 &= ",tb2.J0010 as tb2_J0010"
        strSQL_J07033FS5 &= ",tb2.J0011 as tb2_J0011"
        strSQL_J07033FS5 &= ",tb2.J0012 as tb2_J0012"
        strSQL_J07033FS5 &= ",tb2.J0013 as tb2_J0013"
        strSQL_J07033FS5 &= ",tb2.J0014 as tb2_J0014"
        strSQL_J07033FS5 &= ",tb2.J0015 as tb2_J0015"
        strSQL_J07033FS5 &= ",tb2.J0016 as tb2_J0016"
        strSQL_J07033FS5 &= ",tb2.J0017 as tb2_J0017"
        strSQL_J07033FS5 &= ",tb2.J0018 as tb2_J0018"
        ' J0019 ends the select list. The from fragment below starts with a space, which keeps the
        ' alias tb2_J0019 and the word from apart in the joined text.
        strSQL_J07033FS5 &= ",tb2.J0019 as tb2_J0019"

        ' The alias tb1 exists only inside this query. The UPDATE statements built in the loop
        ' name JISYFINP1 directly and use bare column names.
        strSQL_J07033FS5 &= " from JISYFINP1 as tb1"

        ' The inner join is on all three keys, so only tb1 records that have a correction row
        ' appear, once per correction row. Equality never matches null, so NENDO, TCD and HCD are
        ' always present in the result, and the update's where clause relies on that.
        strSQL_J07033FS5 &= " inner join JISY08F31C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV values outside 1 to 9 are dropped here. Every row read below therefore matches
        ' exactly one branch in each of the ten blocks, and the SET list always gets ten
        ' assignments after NENDO.
        strSQL_J07033FS5 &= " where tb2.DIV between 1 and 9"
        ' The year goes in as quoted text with single quotes doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is appended
        ' unquoted, so its ToString must be a numeric literal. Order by DIV only orders rows
        ' across categories; rows with the same DIV come back in no set order.
        strSQL_J07033FS5 &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"

        ' The Try covers both the query and every update. A failure at either stage goes through
        ' the same rethrow and the same reader cleanup.
        Try
            ' The reader returned here stays open for the whole loop while the updates go through
            ' db.ExecuteSql. Those updates never change TCD or HCD, and they set NENDO to its
            ' current value, so the join keys of rows not yet read stay the same while the loop
            ' runs.
            dr_J07033FS5 = db.ExecuteSql2(strSQL_J07033FS5, -1)

            ' With no matching rows nothing is updated, and the method still returns True.
            If dr_J07033FS5.HasRows Then

                ' Each pass handles one joined row. For a row with DIV 3 the finished text has the
                ' form UPDATE JISYFINP1 SET  NENDO =  'y',J101003 =  'a',J101103 =  1, and so on
                ' up to J101903 =  9 where NENDO = 'y' and TCD = t and HCD = h; in which y, a, t
                ' and h are the row's year, J0010, TCD and HCD.
                While (dr_J07033FS5.Read())
                    ' One statement is built per joined row, not per record. A record with
                    ' corrections for DIV 2 and DIV 5 gets two statements, and each writes only
                    ' its own category's ten columns, so they do not overwrite each other. If the
                    ' same key and DIV occur twice, the statement read later wins.
                    Dim uSQL2 = "UPDATE JISYFINP1 SET "
                    ' Setting NENDO to its own value changes nothing in the record. It gives the
                    ' SET list a first item so every assignment that follows can start with a
                    ' comma. Without it the statement would read "SET ,J..." and would not parse.
                    uSQL2 += " NENDO =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb1_NENDO")).ToString().Replace("'", "''") + "'"
                    ' Only the branch whose number equals DIV adds to the statement. For DIV 3,
                    ' this block adds J101003, and the blocks below add J101103 through J101903,
                    ' ten columns in all.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        ' J0010 is the only value written in quotes, with single quotes doubled,
                        ' so it reaches the column as a text literal.
                        uSQL2 += ",J101001 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If
                    ' Each test compares the Object from GetValue with an Integer. That comparison
                    ' compiles only with Option Strict Off and is resolved at run time. A DIV 2
                    ' row takes this branch and sends J0010 to J101002.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101002 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If
                    ' A DIV 3 row takes this branch. A J0010 of 15 is written as the quoted
                    ' literal '15' in J101003.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101003 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101004 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101005 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If
                    ' DIV 6 sends J0010 to J101006. A null J0010 renders as empty text, so the
                    ' quotes give '' here rather than NULL, because the NULL substitution starts
                    ' only after this block.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101006 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101007 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101008 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        ' The nine tests are separate Ifs rather than ElseIf, and each one fetches
                        ' DIV again by name. Supporting another DIV value means changing the where
                        ' clause of the query and adding a branch to each of the ten blocks, not
                        ' only to this one.
                        uSQL2 += ",J101009 =  " & "'" + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0010")).ToString().Replace("'", "''") + "'"
                    End If

                    ' nullPos records the length reached after the quoted J1010xx assignment. The
                    ' NULL substitution before the where clause scans only the text from this
                    ' point on, so the quoted NENDO and J0010 values, which could hold '=  ,' as
                    ' data, stay as written.
                    Dim nullPos As Integer = uSQL2.Length
                    ' From here on, J0011 to J0019 are appended unquoted through ToString, so each
                    ' must render as a numeric literal. A null value renders as empty text, and
                    ' that assignment is given NULL before the WHERE clause is added.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        ' J0011 feeds group J1011. With DIV 1 and a J0011 of 12 this adds
                        ' ',J101101 =  12'. With J0011 null it adds ',J101101 =  ', which the
                        ' later substitution turns into ',J101101 =  NULL'. That substitution
                        ' looks for '=  ,' with two spaces, so every assignment from here on must
                        ' keep exactly that spacing.
                        uSQL2 += ",J101101 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101102 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101103 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101104 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101105 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101106 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101107 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101108 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        ' DIV 9 is the last case for J0011. The same nine-way split repeats for
                        ' J0012 through J0019, and each block differs only in the group digit of
                        ' the target and in the source column.
                        uSQL2 += ",J101109 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0011")).ToString
                    End If

                    ' J0012 goes to group J1012. A DIV 7 row with a J0012 of 40 adds ',J101207 =
                    ' 40' here.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        uSQL2 += ",J101201 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101202 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101203 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101204 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101205 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101206 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101207 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101208 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        uSQL2 += ",J101209 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0012")).ToString
                    End If

                    ' J0013 goes to group J1013. A DIV 4 row writes it to J101304, after the
                    ' J101204 added by the block above.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        uSQL2 += ",J101301 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101302 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101303 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101304 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101305 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101306 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101307 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101308 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        uSQL2 += ",J101309 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0013")).ToString
                    End If

                    ' J0014 goes to group J1014. ToString is called without a format, so the text
                    ' that reaches the SQL follows the current culture's number format, and for
                    ' fractional values that includes the decimal separator.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        uSQL2 += ",J101401 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101402 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101403 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101404 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101405 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101406 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101407 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101408 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        uSQL2 += ",J101409 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0014")).ToString
                    End If

                    ' J0015 goes to group J1015. For DIV 5 the target is J101505, and by this
                    ' point the statement already holds J101005 through J101405 for the same row.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        uSQL2 += ",J101501 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101502 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101503 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101504 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101505 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101506 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101507 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101508 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        uSQL2 += ",J101509 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0015")).ToString
                    End If

                    ' J0016 goes to group J1016. A DIV 8 row whose J0016 is 0 adds ',J101608 =
                    ' 0', which stays the number zero, because only empty text is turned into
                    ' NULL.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        uSQL2 += ",J101601 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101602 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101603 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101604 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101605 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101606 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101607 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101608 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        uSQL2 += ",J101609 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0016")).ToString
                    End If

                    ' J0017 goes to group J1017, so a DIV 6 row writes it to J101706.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        uSQL2 += ",J101701 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101702 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101703 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101704 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101705 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101706 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101707 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101708 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        uSQL2 += ",J101709 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0017")).ToString
                    End If

                    ' J0018 goes to group J1018. A DIV 2 row writes J101802 here. Columns with any
                    ' other suffix are not named in the statement, so the record's other
                    ' categories keep their values.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        uSQL2 += ",J101801 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101802 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101803 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101804 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101805 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101806 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101807 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101808 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        uSQL2 += ",J101809 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0018")).ToString
                    End If

                    ' J0019 goes to group J1019 and is always the last assignment, so an empty
                    ' J0019 has no comma after it. The substitution covers that case by appending
                    ' one comma first and trimming it off afterwards.
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 1 Then
                        uSQL2 += ",J101901 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 2 Then
                        uSQL2 += ",J101902 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 3 Then
                        uSQL2 += ",J101903 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 4 Then
                        uSQL2 += ",J101904 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 5 Then
                        uSQL2 += ",J101905 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 6 Then
                        uSQL2 += ",J101906 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 7 Then
                        uSQL2 += ",J101907 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 8 Then
                        uSQL2 += ",J101908 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    If dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_DIV")) = 9 Then
                        ' With the tail ',J101801 =  3,J101901 =  ' the appended comma gives
                        ' ',J101801 =  3,J101901 =  ,', the Replace turns that into ',J101801 =
                        ' 3,J101901 =  NULL,', and TrimEnd removes the final comma. At this point
                        ' the SET list holds NENDO and ten assignments, all with the same suffix.
                        uSQL2 += ",J101909 =  " + dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb2_J0019")).ToString
                    End If
                    ' The where clause uses the same three keys as the join, so it reaches the
                    ' record the row came from. If JISYFINP1 holds several rows with one key, all
                    ' of them are updated. TCD and HCD are appended unquoted, as read.
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    uSQL2 = uSQL2.Substring(0, nullPos) & (uSQL2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The where clause is appended only after the NULL substitution, so its text
                    ' is never scanned. NENDO is quoted with single quotes doubled, the same way
                    ' as in the SET list, and the & operator renders the TCD and HCD Objects as
                    ' text. The closing ';' ends this statement, which is sent on its own by the
                    ' next line.
                    uSQL2 += " where NENDO = " & "'" & dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb1_NENDO")).ToString().Replace("'", "''") & "'" & " and TCD = " & dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb1_TCD")) & " and HCD = " & dr_J07033FS5.GetValue(dr_J07033FS5.GetOrdinal("tb1_HCD")) & ";"
                    ' Each statement is sent as soon as it is built. An error here stops the loop,
                    ' and this method does not undo the statements already sent.
                    db.ExecuteSql(uSQL2, -1)

                End While

            End If
            ' Reached only after every row has been read and its update sent.
            J07033FS5 = True

        Catch ex As Exception
            ' Prefixes the routine name to the message and keeps the caught exception as
            ' InnerException, so the cause and its stack stay available to the caller.
            Throw New Exception("J07033FS5 " & ex.Message, ex)
        Finally
            ' The reader is still Nothing if ExecuteSql2 threw, hence the check. Otherwise it is
            ' disposed whether the loop finished or failed.
            If dr_J07033FS5 IsNot Nothing Then
                ' Dispose closes the reader and frees the query results. On failure it runs after
                ' the Catch has built the new exception and before that exception leaves the
                ' method.
                dr_J07033FS5.Dispose()
            End If
        End Try
    End Function

#End Region


End Class

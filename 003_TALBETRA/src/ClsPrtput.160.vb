' Copies figures from JISY09F41 into the matching JISYFINP1 rows for one year and TCD. Each source
' row's DIV value, from 1 to 7, chooses which slot receives the data in each of ten target column
' groups. One joined query, sorted by DIV, fetches every matching pair. For each pair the method
' builds one UPDATE keyed on that row's NENDO, TCD and HCD, and runs it through the shared db
' object while the reader is still open. The year and TCD come from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so
' both must be set before the call.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written back, including when the query finds
    ''' nothing. Any failure is rethrown instead, so the False initial value never reaches the
    ''' caller.
    ''' </summary>
    Public Function J0804FS5() As Boolean
        ' Declared outside the Try so the Finally block can dispose it, even when the query call
        ' throws before a reader is assigned.
        Dim reader As OdbcDataReader = Nothing
        Dim retValue As Boolean = False

        ' Every selected column gets an alias with its table prefix, tb1_ or tb2_. NENDO, TCD and
        ' HCD exist in both tables, so the reader lookups below need the prefix to pick the right
        ' copy.
        Dim sqlst As String = "select "
        sqlst &= " tb1.NENDO as tb1_NENDO"
        sqlst &= ",tb1.TCD as tb1_TCD"
        sqlst &= ",tb1.HCD as tb1_HCD"

        ' Target column names follow one pattern: the fifth character, 0 to 9, picks one of ten
        ' groups and the last two digits, 01 to 15, pick a slot inside it. The update below writes
        ' slots 01 to 07 only, one per DIV value.
        sqlst &= ",tb1.J101001 as tb1_J101001"
        sqlst &= ",tb1.J101002 as tb1_J101002"
        sqlst &= ",tb1.J101003 as tb1_J101003"
        sqlst &= ",tb1.J101004 as tb1_J101004"
        sqlst &= ",tb1.J101005 as tb1_J101005"
        sqlst &= ",tb1.J101006 as tb1_J101006"
        sqlst &= ",tb1.J101007 as tb1_J101007"
        sqlst &= ",tb1.J101008 as tb1_J101008"
        sqlst &= ",tb1.J101009 as tb1_J101009"
        sqlst &= ",tb1.J101010 as tb1_J101010"
        sqlst &= ",tb1.J101011 as tb1_J101011"
        sqlst &= ",tb1.J101012 as tb1_J101012"
        sqlst &= ",tb1.J101013 as tb1_J101013"
        sqlst &= ",tb1.J101014 as tb1_J101014"
        sqlst &= ",tb1.J101015 as tb1_J101015"
        sqlst &= ",tb1.J101101 as tb1_J101101"
        sqlst &= ",tb1.J101102 as tb1_J101102"
        sqlst &= ",tb1.J101103 as tb1_J101103"
        sqlst &= ",tb1.J101104 as tb1_J101104"
        sqlst &= ",tb1.J101105 as tb1_J101105"
        sqlst &= ",tb1.J101106 as tb1_J101106"
        sqlst &= ",tb1.J101107 as tb1_J101107"
        sqlst &= ",tb1.J101108 as tb1_J101108"
        sqlst &= ",tb1.J101109 as tb1_J101109"
        sqlst &= ",tb1.J101110 as tb1_J101110"
        sqlst &= ",tb1.J101111 as tb1_J101111"
        sqlst &= ",tb1.J101112 as tb1_J101112"
        sqlst &= ",tb1.J101113 as tb1_J101113"
        sqlst &= ",tb1.J101114 as tb1_J101114"
        sqlst &= ",tb1.J101115 as tb1_J101115"
        sqlst &= ",tb1.J101201 as tb1_J101201"
        sqlst &= ",tb1.J101202 as tb1_J101202"
        sqlst &= ",tb1.J101203 as tb1_J101203"
        sqlst &= ",tb1.J101204 as tb1_J101204"
        sqlst &= ",tb1.J101205 as tb1_J101205"
        sqlst &= ",tb1.J101206 as tb1_J101206"
        sqlst &= ",tb1.J101207 as tb1_J101207"
        sqlst &= ",tb1.J101208 as tb1_J101208"
        sqlst &= ",tb1.J101209 as tb1_J101209"
        sqlst &= ",tb1.J101210 as tb1_J101210"
        sqlst &= ",tb1.J101211 as tb1_J101211"
        sqlst &= ",tb1.J101212 as tb1_J101212"
        sqlst &= ",tb1.J101213 as tb1_J101213"
        sqlst &= ",tb1.J101214 as tb1_J101214"
        sqlst &= ",tb1.J101215 as tb1_J101215"
        sqlst &= ",tb1.J101301 as tb1_J101301"
        sqlst &= ",tb1.J101302 as tb1_J101302"
        sqlst &= ",tb1.J101303 as tb1_J101303"
        sqlst &= ",tb1.J101304 as tb1_J101304"
        sqlst &= ",tb1.J101305 as tb1_J101305"
        sqlst &= ",tb1.J101306 as tb1_J101306"
        sqlst &= ",tb1.J101307 as tb1_J101307"
        sqlst &= ",tb1.J101308 as tb1_J101308"
        sqlst &= ",tb1.J101309 as tb1_J101309"
        sqlst &= ",tb1.J101310 as tb1_J101310"
        sqlst &= ",tb1.J101311 as tb1_J101311"
        sqlst &= ",tb1.J101312 as tb1_J101312"
        sqlst &= ",tb1.J101313 as tb1_J101313"
        sqlst &= ",tb1.J101314 as tb1_J101314"
        sqlst &= ",tb1.J101315 as tb1_J101315"
        sqlst &= ",tb1.J101401 as tb1_J101401"
        sqlst &= ",tb1.J101402 as tb1_J101402"
        sqlst &= ",tb1.J101403 as tb1_J101403"
        sqlst &= ",tb1.J101404 as tb1_J101404"
        sqlst &= ",tb1.J101405 as tb1_J101405"
        sqlst &= ",tb1.J101406 as tb1_J101406"
        sqlst &= ",tb1.J101407 as tb1_J101407"
        sqlst &= ",tb1.J101408 as tb1_J101408"
        sqlst &= ",tb1.J101409 as tb1_J101409"
        sqlst &= ",tb1.J101410 as tb1_J101410"
        sqlst &= ",tb1.J101411 as tb1_J101411"
        sqlst &= ",tb1.J101412 as tb1_J101412"
        sqlst &= ",tb1.J101413 as tb1_J101413"
        sqlst &= ",tb1.J101414 as tb1_J101414"
        sqlst &= ",tb1.J101415 as tb1_J101415"
        sqlst &= ",tb1.J101501 as tb1_J101501"
        sqlst &= ",tb1.J101502 as tb1_J101502"
        sqlst &= ",tb1.J101503 as tb1_J101503"
        sqlst &= ",tb1.J101504 as tb1_J101504"
        sqlst &= ",tb1.J101505 as tb1_J101505"
        sqlst &= ",tb1.J101506 as tb1_J101506"
        sqlst &= ",tb1.J101507 as tb1_J101507"
        sqlst &= ",tb1.J101508 as tb1_J101508"
        sqlst &= ",tb1.J101509 as tb1_J101509"
        sqlst &= ",tb1.J101510 as tb1_J101510"
        sqlst &= ",tb1.J101511 as tb1_J101511"
        sqlst &= ",tb1.J101512 as tb1_J101512"
        sqlst &= ",tb1.J101513 as tb1_J101513"
        sqlst &= ",tb1.J101514 as tb1_J101514"
        sqlst &= ",tb1.J101515 as tb1_J101515"
        sqlst &= ",tb1.J101601 as tb1_J101601"
        sqlst &= ",tb1.J101602 as tb1_J101602"
        sqlst &= ",tb1.J101603 as tb1_J101603"
        sqlst &= ",tb1.J101604 as tb1_J101604"
        sqlst &= ",tb1.J101605 as tb1_J101605"
        sqlst &= ",tb1.J101606 as tb1_J101606"
        sqlst &= ",tb1.J101607 as tb1_J101607"
        sqlst &= ",tb1.J101608 as tb1_J101608"
        sqlst &= ",tb1.J101609 as tb1_J101609"
        sqlst &= ",tb1.J101610 as tb1_J101610"
        sqlst &= ",tb1.J101611 as tb1_J101611"
        sqlst &= ",tb1.J101612 as tb1_J101612"
        sqlst &= ",tb1.J101613 as tb1_J101613"
        sqlst &= ",tb1.J101614 as tb1_J101614"
        sqlst &= ",tb1.J101615 as tb1_J101615"
        sqlst &= ",tb1.J101701 as tb1_J101701"
        sqlst &= ",tb1.J101702 as tb1_J101702"
        sqlst &= ",tb1.J101703 as tb1_J101703"
        sqlst &= ",tb1.J101704 as tb1_J101704"
        sqlst &= ",tb1.J101705 as tb1_J101705"
        sqlst &= ",tb1.J101706 as tb1_J101706"
        sqlst &= ",tb1.J101707 as tb1_J101707"
        sqlst &= ",tb1.J101708 as tb1_J101708"
        sqlst &= ",tb1.J101709 as tb1_J101709"
        sqlst &= ",tb1.J101710 as tb1_J101710"
        sqlst &= ",tb1.J101711 as tb1_J101711"
        sqlst &= ",tb1.J101712 as tb1_J101712"
        sqlst &= ",tb1.J101713 as tb1_J101713"
        sqlst &= ",tb1.J101714 as tb1_J101714"
        sqlst &= ",tb1.J101715 as tb1_J101715"
        sqlst &= ",tb1.J101801 as tb1_J101801"
        sqlst &= ",tb1.J101802 as tb1_J101802"
        sqlst &= ",tb1.J101803 as tb1_J101803"
        sqlst &= ",tb1.J101804 as tb1_J101804"
        sqlst &= ",tb1.J101805 as tb1_J101805"
        sqlst &= ",tb1.J101806 as tb1_J101806"
        sqlst &= ",tb1.J101807 as tb1_J101807"
        sqlst &= ",tb1.J101808 as tb1_J101808"
        sqlst &= ",tb1.J101809 as tb1_J101809"
        sqlst &= ",tb1.J101810 as tb1_J101810"
        sqlst &= ",tb1.J101811 as tb1_J101811"
        sqlst &= ",tb1.J101812 as tb1_J101812"
        sqlst &= ",tb1.J101813 as tb1_J101813"
        sqlst &= ",tb1.J101814 as tb1_J101814"
        sqlst &= ",tb1.J101815 as tb1_J101815"
        sqlst &= ",tb1.J101901 as tb1_J101901"
        sqlst &= ",tb1.J101902 as tb1_J101902"
        sqlst &= ",tb1.J101903 as tb1_J101903"
        sqlst &= ",tb1.J101904 as tb1_J101904"
        sqlst &= ",tb1.J101905 as tb1_J101905"
        sqlst &= ",tb1.J101906 as tb1_J101906"
        sqlst &= ",tb1.J101907 as tb1_J101907"
        sqlst &= ",tb1.J101908 as tb1_J101908"
        sqlst &= ",tb1.J101909 as tb1_J101909"
        sqlst &= ",tb1.J101910 as tb1_J101910"
        sqlst &= ",tb1.J101911 as tb1_J101911"
        sqlst &= ",tb1.J101912 as tb1_J101912"
        sqlst &= ",tb1.J101913 as tb1_J101913"
        sqlst &= ",tb1.J101914 as tb1_J101914"
        sqlst &= ",tb1.J101915 as tb1_J101915"

        ' The ten source values map in order onto the ten target groups: J0010 feeds J1010ss,
        ' J0011 feeds J1011ss, and so on, up to J0019 feeding J1019ss. The slot ss comes from DIV.
        sqlst &= ",tb2.DIV as tb2_DIV"
        sqlst &= ",tb2.J0010 as tb2_J0010"
        sqlst &= ",tb2.J0011 as tb2_J0011"
        sqlst &= ",tb2.J0012 as tb2_J0012"
        sqlst &= ",tb2.J0013 as tb2_J0013"
        sqlst &= ",tb2.J0014 as tb2_J0014"
        sqlst &= ",tb2.J0015 as tb2_J0015"
        sqlst &= ",tb2.J0016 as tb2_J0016"
        sqlst &= ",tb2.J0017 as tb2_J0017"
        sqlst &= ",tb2.J0018 as tb2_J0018"
        sqlst &= ",tb2.J0019 as tb2_J0019"

        ' Each target row is paired with every source row that shares all three of NENDO, TCD and
        ' HCD. Target rows without a source row are left untouched. A target row with several DIV
        ' values gets one separate UPDATE per DIV.
        sqlst &= " from JISYFINP1 as tb1"
        ' F41用のJOINに書き換え
        sqlst &= " inner join JISY09F41 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Limiting DIV to 1 through 7 means exactly one branch fires in each of the ten If groups
        ' below. Every UPDATE therefore sets exactly eleven columns: NENDO plus one per group.
        ' Rows with a NULL DIV are also dropped by this test.
        sqlst &= " where tb2.DIV between 1 and 7"

        ' NENDO is compared as a quoted string, while TCD is appended without quotes as a bare
        ' literal. Ordering by DIV fixes the order only across DIV values. If two source rows
        ' share a key and a DIV, the database decides their order, and the one read last supplies
        ' the final values.
        sqlst &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"


        Try
            ' The select runs once. Each UPDATE is built from the current reader row and sent
            ' before the next row is read.
            reader = db.ExecuteSql2(sqlst, -1)
            ' With no matching rows the loop is skipped and the method still reports success.
            If reader.HasRows Then
                While reader.Read()
                    ' NENDO is set to its own value first so the SET list always starts with a
                    ' column. That lets every later assignment begin with a comma, whichever DIV
                    ' branch fires.
                    Dim up_sqlst As String = "UPDATE JISYFINP1 SET "

                    ' Single quotes inside the value are doubled before it is wrapped in quotes,
                    ' so an embedded ' reaches the SQL as ''.
                    up_sqlst &= " NENDO =  " & "'" & reader("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' The reader returns Object, so each = 1 test is resolved by late binding
                    ' against the numeric DIV. J0010 is the only value written as a quoted string.
                    ' With DIV = 3 this block appends ,J101003 =  'value'. A NULL J0010 becomes
                    ' the empty string '' rather than NULL, because the quotes surround empty
                    ' text.
                    If reader("tb2_DIV") = 1 Then
                        up_sqlst &= ",J101001 =  " & "'" & reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101002 =  " & "'" & reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101003 =  " & "'" & reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101004 =  " & "'" & reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101005 =  " & "'" & reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101006 =  " & "'" & reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101007 =  " & "'" & reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin. The NULL rewrite below
                    ' scans only from here on, so it cannot touch the quoted J0010 text even if
                    ' that text contains the matched sequence.
                    Dim nullPos As Integer = up_sqlst.Length
                    ' J0011 through J0019 go into the SQL without quotes, exactly as ToString
                    ' renders them. A NULL source leaves an assignment with nothing after the
                    ' equals sign until the rewrite below fills it in.
                    If reader("tb2_DIV") = 1 Then
                        up_sqlst &= ",J101101 =  " & reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101102 =  " & reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101103 =  " & reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101104 =  " & reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101105 =  " & reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101106 =  " & reader("tb2_J0011").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101107 =  " & reader("tb2_J0011").ToString
                    End If

                    ' Same DIV-to-slot rule for the third group: J0012 lands in J10120 followed by
                    ' the DIV digit, for example J101205 when DIV is 5.
                    If reader("tb2_DIV") = 1 Then
                        up_sqlst &= ",J101201 =  " & reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101202 =  " & reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101203 =  " & reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101204 =  " & reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101205 =  " & reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101206 =  " & reader("tb2_J0012").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101207 =  " & reader("tb2_J0012").ToString
                    End If

                    '-------------------------------------

                    If reader("tb2_DIV") = 1 Then
                        ' Fourth group: J0013 goes to J1013 plus the two-digit slot, so DIV = 1
                        ' writes J101301 and DIV = 7 writes J101307.
                        up_sqlst &= ",J101301 =  " & reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101302 =  " & reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101303 =  " & reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101304 =  " & reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101305 =  " & reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101306 =  " & reader("tb2_J0013").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101307 =  " & reader("tb2_J0013").ToString
                    End If

                    '-------------------------------------
                    If reader("tb2_DIV") = 1 Then
                        ' Fifth group: J0014 goes to the J1014 slot matching DIV. The other six
                        ' branches are skipped, so the remaining J1014 columns keep their stored
                        ' values.
                        up_sqlst &= ",J101401 =  " & reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101402 =  " & reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101403 =  " & reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101404 =  " & reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101405 =  " & reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101406 =  " & reader("tb2_J0014").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101407 =  " & reader("tb2_J0014").ToString
                    End If

                    '-------------------------------------
                    If reader("tb2_DIV") = 1 Then
                        ' Sixth group: J0015 fills the J1015 slot chosen by DIV, again written
                        ' without quotes.
                        up_sqlst &= ",J101501 =  " & reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101502 =  " & reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101503 =  " & reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101504 =  " & reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101505 =  " & reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101506 =  " & reader("tb2_J0015").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101507 =  " & reader("tb2_J0015").ToString
                    End If

                    '-------------------------------------
                    If reader("tb2_DIV") = 1 Then
                        ' Seventh group: J0016 fills the J1016 slot chosen by DIV.
                        up_sqlst &= ",J101601 =  " & reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101602 =  " & reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101603 =  " & reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101604 =  " & reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101605 =  " & reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101606 =  " & reader("tb2_J0016").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101607 =  " & reader("tb2_J0016").ToString
                    End If

                    '-------------------------------------
                    If reader("tb2_DIV") = 1 Then
                        ' Eighth group: J0017 fills the J1017 slot chosen by DIV.
                        up_sqlst &= ",J101701 =  " & reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101702 =  " & reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101703 =  " & reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101704 =  " & reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101705 =  " & reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101706 =  " & reader("tb2_J0017").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101707 =  " & reader("tb2_J0017").ToString
                    End If

                    '-------------------------------------
                    If reader("tb2_DIV") = 1 Then
                        ' Ninth group: J0018 fills the J1018 slot chosen by DIV.
                        up_sqlst &= ",J101801 =  " & reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101802 =  " & reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101803 =  " & reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101804 =  " & reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101805 =  " & reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101806 =  " & reader("tb2_J0018").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101807 =  " & reader("tb2_J0018").ToString
                    End If

                    '-------------------------------------
                    If reader("tb2_DIV") = 1 Then
                        ' Tenth and last group: J0019 fills the J1019 slot chosen by DIV. Its
                        ' assignment ends the SET list, which is why the rewrite below appends a
                        ' comma before matching.
                        up_sqlst &= ",J101901 =  " & reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 2 Then
                        up_sqlst &= ",J101902 =  " & reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 3 Then
                        up_sqlst &= ",J101903 =  " & reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 4 Then
                        up_sqlst &= ",J101904 =  " & reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 5 Then
                        up_sqlst &= ",J101905 =  " & reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 6 Then
                        up_sqlst &= ",J101906 =  " & reader("tb2_J0019").ToString
                    End If
                    If reader("tb2_DIV") = 7 Then
                        up_sqlst &= ",J101907 =  " & reader("tb2_J0019").ToString
                    End If




                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    up_sqlst = up_sqlst.Substring(0, nullPos) & (up_sqlst.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 key values of the current row. NENDO is quoted
                    ' and escaped, and TCD and HCD are appended bare. It targets the JISYFINP1
                    ' rows carrying the same three keys as the joined row.
                    up_sqlst &= " where NENDO = '" & reader("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & reader("tb1_TCD") & " and HCD = " & reader("tb1_HCD") & ";"

                    ' Each row's UPDATE is issued at once. If a later row fails, the rows already
                    ' processed keep whatever this call did with them, and this method does
                    ' nothing to reverse them.
                    db.ExecuteSql(up_sqlst, -1)
                End While
            End If
            ' Reached only after the loop, or the empty-result skip, finishes without an
            ' exception.
            retValue = True
        Catch ex As System.Exception
            ' Any failure is rethrown with the method name prefixed and the original kept as the
            ' inner exception. That covers the select, a column lookup, a value conversion or an
            ' update.
            Throw New Exception("J0804FS5 " & ex.Message, ex)
        Finally
            ' Disposal runs on both the success and the exception path. The Nothing check covers a
            ' throw from ExecuteSql2 before any reader was assigned.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        Return retValue
    End Function

End Class

' Copies per-division figures from JISY08F21A into the matching division-numbered columns of
' JISYFINP1, for the year in gﾈﾝﾄﾞ and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One SELECT joins the two
' tables on NENDO, TCD and HCD and returns one row for each matching pair whose DIV lies between 1
' and 9. For each row an UPDATE is built in which DIV gives the last digit of every target column,
' so source column J001k lands in J101k0 followed by the DIV digit. That UPDATE is executed
' through db before the next row is read. Empty numeric source values are turned into the SQL NULL
' literal before the statement is sent, and the reader is disposed whether the method returns or
' throws.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' 事務費内訳書出力ロジック
    ''' </summary>
    Public Function J07025FS5() As Boolean
        ' Reader over the joined rows. It is declared outside the Try so the Finally block can
        ' dispose it, and it stays Nothing if ExecuteSql2 throws before returning.
        Dim rs As OdbcDataReader = Nothing
        ' Result flag. It becomes True only after the whole loop finishes, and because the Catch
        ' always rethrows, the method returns True or throws and never returns False.
        Dim flg As Boolean = False

        ' The SELECT gives every column a tb1_ or tb2_ alias so the reader can fetch each value by
        ' a name that carries its table prefix, since both tables hold NENDO, TCD and HCD. Each
        ' JISYFINP1 group J1010 to J1019 has slots numbered 01 to 15.
        Dim sqlstr As String = "select "
        ' The key of each UPDATE comes from tb1_NENDO, tb1_TCD and tb1_HCD read back from this
        ' part of the result, so the statement targets the same JISYFINP1 row the joined record
        ' came from.
        sqlstr += " tb1.NENDO as tb1_NENDO"
        sqlstr += ",tb1.TCD as tb1_TCD"
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.J101001 as tb1_J101001"
        sqlstr += ",tb1.J101002 as tb1_J101002"
        sqlstr += ",tb1.J101003 as tb1_J101003"
        sqlstr += ",tb1.J101004 as tb1_J101004"
        sqlstr += ",tb1.J101005 as tb1_J101005"
        sqlstr += ",tb1.J101006 as tb1_J101006"
        sqlstr += ",tb1.J101007 as tb1_J101007"
        sqlstr += ",tb1.J101008 as tb1_J101008"
        sqlstr += ",tb1.J101009 as tb1_J101009"
        sqlstr += ",tb1.J101010 as tb1_J101010"
        sqlstr += ",tb1.J101011 as tb1_J101011"
        sqlstr += ",tb1.J101012 as tb1_J101012"
        sqlstr += ",tb1.J101013 as tb1_J101013"
        sqlstr += ",tb1.J101014 as tb1_J101014"
        sqlstr += ",tb1.J101015 as tb1_J101015"
        sqlstr += ",tb1.J101101 as tb1_J101101"
        sqlstr += ",tb1.J101102 as tb1_J101102"
        sqlstr += ",tb1.J101103 as tb1_J101103"
        sqlstr += ",tb1.J101104 as tb1_J101104"
        sqlstr += ",tb1.J101105 as tb1_J101105"
        sqlstr += ",tb1.J101106 as tb1_J101106"
        sqlstr += ",tb1.J101107 as tb1_J101107"
        sqlstr += ",tb1.J101108 as tb1_J101108"
        sqlstr += ",tb1.J101109 as tb1_J101109"
        sqlstr += ",tb1.J101110 as tb1_J101110"
        sqlstr += ",tb1.J101111 as tb1_J101111"
        sqlstr += ",tb1.J101112 as tb1_J101112"
        sqlstr += ",tb1.J101113 as tb1_J101113"
        sqlstr += ",tb1.J101114 as tb1_J101114"
        sqlstr += ",tb1.J101115 as tb1_J101115"
        sqlstr += ",tb1.J101201 as tb1_J101201"
        sqlstr += ",tb1.J101202 as tb1_J101202"
        sqlstr += ",tb1.J101203 as tb1_J101203"
        sqlstr += ",tb1.J101204 as tb1_J101204"
        sqlstr += ",tb1.J101205 as tb1_J101205"
        sqlstr += ",tb1.J101206 as tb1_J101206"
        sqlstr += ",tb1.J101207 as tb1_J101207"
        sqlstr += ",tb1.J101208 as tb1_J101208"
        sqlstr += ",tb1.J101209 as tb1_J101209"
        sqlstr += ",tb1.J101210 as tb1_J101210"
        sqlstr += ",tb1.J101211 as tb1_J101211"
        sqlstr += ",tb1.J101212 as tb1_J101212"
        sqlstr += ",tb1.J101213 as tb1_J101213"
        sqlstr += ",tb1.J101214 as tb1_J101214"
        sqlstr += ",tb1.J101215 as tb1_J101215"
        sqlstr += ",tb1.J101301 as tb1_J101301"
        sqlstr += ",tb1.J101302 as tb1_J101302"
        sqlstr += ",tb1.J101303 as tb1_J101303"
        sqlstr += ",tb1.J101304 as tb1_J101304"
        sqlstr += ",tb1.J101305 as tb1_J101305"
        sqlstr += ",tb1.J101306 as tb1_J101306"
        sqlstr += ",tb1.J101307 as tb1_J101307"
        sqlstr += ",tb1.J101308 as tb1_J101308"
        sqlstr += ",tb1.J101309 as tb1_J101309"
        sqlstr += ",tb1.J101310 as tb1_J101310"
        sqlstr += ",tb1.J101311 as tb1_J101311"
        sqlstr += ",tb1.J101312 as tb1_J101312"
        sqlstr += ",tb1.J101313 as tb1_J101313"
        sqlstr += ",tb1.J101314 as tb1_J101314"
        sqlstr += ",tb1.J101315 as tb1_J101315"
        sqlstr += ",tb1.J101401 as tb1_J101401"
        sqlstr += ",tb1.J101402 as tb1_J101402"
        sqlstr += ",tb1.J101403 as tb1_J101403"
        sqlstr += ",tb1.J101404 as tb1_J101404"
        sqlstr += ",tb1.J101405 as tb1_J101405"
        sqlstr += ",tb1.J101406 as tb1_J101406"
        sqlstr += ",tb1.J101407 as tb1_J101407"
        sqlstr += ",tb1.J101408 as tb1_J101408"
        sqlstr += ",tb1.J101409 as tb1_J101409"
        sqlstr += ",tb1.J101410 as tb1_J101410"
        sqlstr += ",tb1.J101411 as tb1_J101411"
        sqlstr += ",tb1.J101412 as tb1_J101412"
        sqlstr += ",tb1.J101413 as tb1_J101413"
        sqlstr += ",tb1.J101414 as tb1_J101414"
        sqlstr += ",tb1.J101415 as tb1_J101415"
        sqlstr += ",tb1.J101501 as tb1_J101501"
        sqlstr += ",tb1.J101502 as tb1_J101502"
        sqlstr += ",tb1.J101503 as tb1_J101503"
        sqlstr += ",tb1.J101504 as tb1_J101504"
        sqlstr += ",tb1.J101505 as tb1_J101505"
        sqlstr += ",tb1.J101506 as tb1_J101506"
        sqlstr += ",tb1.J101507 as tb1_J101507"
        sqlstr += ",tb1.J101508 as tb1_J101508"
        sqlstr += ",tb1.J101509 as tb1_J101509"
        sqlstr += ",tb1.J101510 as tb1_J101510"
        sqlstr += ",tb1.J101511 as tb1_J101511"
        sqlstr += ",tb1.J101512 as tb1_J101512"
        sqlstr += ",tb1.J101513 as tb1_J101513"
        sqlstr += ",tb1.J101514 as tb1_J101514"
        sqlstr += ",tb1.J101515 as tb1_J101515"
        sqlstr += ",tb1.J101601 as tb1_J101601"
        sqlstr += ",tb1.J101602 as tb1_J101602"
        sqlstr += ",tb1.J101603 as tb1_J101603"
        sqlstr += ",tb1.J101604 as tb1_J101604"
        sqlstr += ",tb1.J101605 as tb1_J101605"
        sqlstr += ",tb1.J101606 as tb1_J101606"
        sqlstr += ",tb1.J101607 as tb1_J101607"
        sqlstr += ",tb1.J101608 as tb1_J101608"
        sqlstr += ",tb1.J101609 as tb1_J101609"
        sqlstr += ",tb1.J101610 as tb1_J101610"
        sqlstr += ",tb1.J101611 as tb1_J101611"
        sqlstr += ",tb1.J101612 as tb1_J101612"
        sqlstr += ",tb1.J101613 as tb1_J101613"
        sqlstr += ",tb1.J101614 as tb1_J101614"
        sqlstr += ",tb1.J101615 as tb1_J101615"
        sqlstr += ",tb1.J101701 as tb1_J101701"
        sqlstr += ",tb1.J101702 as tb1_J101702"
        sqlstr += ",tb1.J101703 as tb1_J101703"
        sqlstr += ",tb1.J101704 as tb1_J101704"
        sqlstr += ",tb1.J101705 as tb1_J101705"
        sqlstr += ",tb1.J101706 as tb1_J101706"
        sqlstr += ",tb1.J101707 as tb1_J101707"
        sqlstr += ",tb1.J101708 as tb1_J101708"
        sqlstr += ",tb1.J101709 as tb1_J101709"
        sqlstr += ",tb1.J101710 as tb1_J101710"
        sqlstr += ",tb1.J101711 as tb1_J101711"
        sqlstr += ",tb1.J101712 as tb1_J101712"
        sqlstr += ",tb1.J101713 as tb1_J101713"
        sqlstr += ",tb1.J101714 as tb1_J101714"
        sqlstr += ",tb1.J101715 as tb1_J101715"
        sqlstr += ",tb1.J101801 as tb1_J101801"
        sqlstr += ",tb1.J101802 as tb1_J101802"
        sqlstr += ",tb1.J101803 as tb1_J101803"
        sqlstr += ",tb1.J101804 as tb1_J101804"
        sqlstr += ",tb1.J101805 as tb1_J101805"
        sqlstr += ",tb1.J101806 as tb1_J101806"
        sqlstr += ",tb1.J101807 as tb1_J101807"
        sqlstr += ",tb1.J101808 as tb1_J101808"
        sqlstr += ",tb1.J101809 as tb1_J101809"
        sqlstr += ",tb1.J101810 as tb1_J101810"
        sqlstr += ",tb1.J101811 as tb1_J101811"
        sqlstr += ",tb1.J101812 as tb1_J101812"
        sqlstr += ",tb1.J101813 as tb1_J101813"
        sqlstr += ",tb1.J101814 as tb1_J101814"
        sqlstr += ",tb1.J101815 as tb1_J101815"
        sqlstr += ",tb1.J101901 as tb1_J101901"
        sqlstr += ",tb1.J101902 as tb1_J101902"
        sqlstr += ",tb1.J101903 as tb1_J101903"
        sqlstr += ",tb1.J101904 as tb1_J101904"
        sqlstr += ",tb1.J101905 as tb1_J101905"
        sqlstr += ",tb1.J101906 as tb1_J101906"
        sqlstr += ",tb1.J101907 as tb1_J101907"
        sqlstr += ",tb1.J101908 as tb1_J101908"
        sqlstr += ",tb1.J101909 as tb1_J101909"
        sqlstr += ",tb1.J101910 as tb1_J101910"
        sqlstr += ",tb1.J101911 as tb1_J101911"
        sqlstr += ",tb1.J101912 as tb1_J101912"
        sqlstr += ",tb1.J101913 as tb1_J101913"
        sqlstr += ",tb1.J101914 as tb1_J101914"
        sqlstr += ",tb1.J101915 as tb1_J101915"

        ' DIV and the ten values J0010 to J0019 come from JISY08F21A. DIV picks which numbered
        ' slot in each JISYFINP1 group receives them, and the loop below only writes slots 1 to 9.
        sqlstr += ",tb2.DIV as tb2_DIV"
        sqlstr += ",tb2.J0010 as tb2_J0010"
        sqlstr += ",tb2.J0011 as tb2_J0011"
        sqlstr += ",tb2.J0012 as tb2_J0012"
        sqlstr += ",tb2.J0013 as tb2_J0013"
        sqlstr += ",tb2.J0014 as tb2_J0014"
        sqlstr += ",tb2.J0015 as tb2_J0015"
        sqlstr += ",tb2.J0016 as tb2_J0016"
        sqlstr += ",tb2.J0017 as tb2_J0017"
        sqlstr += ",tb2.J0018 as tb2_J0018"
        sqlstr += ",tb2.J0019 as tb2_J0019"

        ' JISYFINP1 is the table being filled; the same table is named again in the UPDATE built
        ' for each row.
        sqlstr += " from JISYFINP1 as tb1"
        ' The inner join uses the full key NENDO, TCD, HCD. A JISYFINP1 row with no JISY08F21A
        ' partner is never selected and so is left unchanged. A row with several partners, for
        ' example DIV 1, 2 and 3, comes back once per partner and is updated once per partner,
        ' each time in different columns.
        sqlstr += " inner join JISY08F21A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Limiting DIV to 1..9 means exactly one branch in each group of If blocks below matches.
        ' Each UPDATE therefore sets exactly one column for each of the ten source values J0010 to
        ' J0019.
        sqlstr += " where tb2.DIV between 1 and 9"
        ' The year is compared as a quoted string with single quotes doubled, while TCD is
        ' appended unquoted through ToString. Ordering by DIV runs the updates in division order.
        ' If two rows share both key and DIV, the later one overwrites the earlier, and the query
        ' does not fix which of them comes later.
        sqlstr += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'" _
                                      & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                      & " order by tb2.DIV" _
                                      & ";"

        Try
            ' The reader stays open while each UPDATE built from its rows is executed through db
            ' inside the loop.
            rs = db.ExecuteSql2(sqlstr, -1)

            ' With no matching rows nothing is updated. The method still reaches flg = True and
            ' returns True.
            If rs.HasRows Then
                ' Each Read moves to the next joined row. All values used by the UPDATE are taken
                ' from the current row before the statement is executed.
                While rs.Read

                    ' A fresh statement is built for every row, so nothing from an earlier DIV
                    ' carries over. Setting NENDO to its own value gives the SET list a real first
                    ' assignment, which lets every following assignment begin with a comma.
                    Dim sqlstrupdate As String = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to the value it already has, with single quotes doubled, so the
                    ' row's year is not changed.
                    sqlstrupdate += " NENDO =  " & "'" & Replace(rs("tb1_NENDO").ToString, "'", "''") & "'"

                    ' J0010 is written quoted into J10100 followed by the DIV digit; for example,
                    ' DIV 4 sets J101004. Because these assignments lie before nullPos, an empty
                    ' or NULL J0010 becomes the empty string '' and not NULL. The comparison
                    ' rs("tb2_DIV") = 1 compares the reader's object value with an integer.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101001 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101002 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101003 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101004 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101005 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101006 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101007 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101008 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101009 =  " & "'" & Replace(rs("tb2_J0010").ToString, "'", "''") & "'"
                    End If

                    ' nullPos marks where the unquoted numeric assignments begin, and the NULL
                    ' substitution after the last group only rewrites the text from here on.
                    ' Worked example with DIV 2, J0011 NULL and J0012 = 7: the tail ",J101102 =
                    ' ,J101202 =  7…" gets a trailing comma, the empty assignment is rewritten to
                    ' ",J101102 =  NULL,J101202 =  7…,", and TrimEnd removes the added comma. The
                    ' quoted J1010 assignment starts with a quote after "=  ", so it could never
                    ' match "=  ," anyway.
                    Dim nullPos As Integer = sqlstrupdate.Length
                    ' J0011 is written into J10110 followed by the DIV digit, appended as its
                    ' ToString text without quotes; for example, DIV 1 with value 1500 gives
                    ' ",J101101 =  1500". An empty text here is what the later NULL substitution
                    ' looks for.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101101 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101102 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101103 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101104 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101105 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101106 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101107 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101108 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101109 =  " & rs("tb2_J0011").ToString
                    End If

                    ' J0012 goes into J10120 followed by the DIV digit, unquoted; for example, DIV
                    ' 9 sets J101209.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101201 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101202 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101203 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101204 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101205 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101206 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101207 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101208 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101209 =  " & rs("tb2_J0012").ToString
                    End If

                    ' J0013 goes into J10130 followed by the DIV digit, unquoted; for example, DIV
                    ' 5 sets J101305.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101301 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101302 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101303 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101304 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101305 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101306 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101307 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101308 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101309 =  " & rs("tb2_J0013").ToString
                    End If

                    ' J0014 goes into J10140 followed by the DIV digit, unquoted; for example, DIV
                    ' 6 sets J101406.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101401 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101402 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101403 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101404 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101405 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101406 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101407 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101408 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101409 =  " & rs("tb2_J0014").ToString
                    End If

                    ' J0015 goes into J10150 followed by the DIV digit, unquoted; for example, DIV
                    ' 7 sets J101507.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101501 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101502 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101503 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101504 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101505 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101506 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101507 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101508 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101509 =  " & rs("tb2_J0015").ToString
                    End If

                    ' J0016 goes into J10160 followed by the DIV digit, unquoted; for example, DIV
                    ' 8 sets J101608.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101601 =  " & rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101602 =  " & rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101603 =  " & rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101604 =  " & rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101605 =  " & rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101606 =  " & rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101607 =  " & rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101608 =  " & rs("tb2_J0016").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101609 =  " & rs("tb2_J0016").ToString
                    End If

                    ' J0017 goes into J10170 followed by the DIV digit, unquoted; for example, DIV
                    ' 3 sets J101703.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101701 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101702 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101703 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101704 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101705 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101706 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101707 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101708 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101709 =  " & rs("tb2_J0017").ToString
                    End If

                    ' J0018 goes into J10180 followed by the DIV digit, unquoted; for example, DIV
                    ' 2 sets J101802.
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101801 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101802 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101803 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101804 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101805 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101806 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101807 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101808 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101809 =  " & rs("tb2_J0018").ToString
                    End If

                    ' J0019 is the last assignment. A NULL here leaves the string ending in "=  "
                    ' with no comma after it, which is why a comma is appended before the NULL
                    ' replacement and trimmed again afterwards. For example, ",J101909 =  "
                    ' becomes ",J101909 =  NULL".
                    If rs("tb2_DIV") = 1 Then
                        sqlstrupdate += ",J101901 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 2 Then
                        sqlstrupdate += ",J101902 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 3 Then
                        sqlstrupdate += ",J101903 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 4 Then
                        sqlstrupdate += ",J101904 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 5 Then
                        sqlstrupdate += ",J101905 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 6 Then
                        sqlstrupdate += ",J101906 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 7 Then
                        sqlstrupdate += ",J101907 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 8 Then
                        sqlstrupdate += ",J101908 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 9 Then
                        sqlstrupdate += ",J101909 =  " & rs("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlstrupdate = sqlstrupdate.Substring(0, nullPos) & (sqlstrupdate.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause names the source row by its key: NENDO quoted with doubled
                    ' quotes, and TCD and HCD appended unquoted as the reader returns them.
                    ' Because the SELECT fixed tb1.TCD to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, every update stays
                    ' within that TCD and year.
                    sqlstrupdate += " where NENDO = '" & Replace(rs("tb1_NENDO").ToString, "'", "''") & "'" _
                                  & " and TCD = " & rs("tb1_TCD") _
                                  & " and HCD = " & rs("tb1_HCD") _
                                  & ";"

                    ' Each UPDATE is executed as soon as it is built. If one throws, the loop
                    ' stops, and updates already executed for earlier rows are not undone by this
                    ' method.
                    db.ExecuteSql(sqlstrupdate, -1)

                End While
            End If

            ' This line is reached only after every row has been read and its UPDATE executed
            ' without an exception.
            flg = True

        Catch ex As Exception
            ' Any failure, whether in the query, the DIV comparison or an UPDATE, is rethrown with
            ' "J07025FS5 " in front of its message. The original exception is kept as the inner
            ' exception, so callers can see which routine failed and why.
            Throw New Exception("J07025FS5 " + ex.Message, ex)
        Finally
            ' This runs on success and on failure. The Nothing check covers the case where
            ' ExecuteSql2 threw before rs was assigned.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Always True when reached, since every error leaves through the Throw in the Catch block.
        Return flg
    End Function

End Class

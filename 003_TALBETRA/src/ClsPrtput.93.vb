' Copies values from JISY08F31A into JISYFINP1 for one NENDO and TCD, where the NENDO value comes
' from gﾈﾝﾄﾞ and the TCD value comes from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single SELECT joins the two tables on
' NENDO, TCD and HCD and keeps rows whose DIV is 1 to 9. Each joined row then produces one UPDATE
' statement, which goes to db.ExecuteSql while the reader is still being read. In that UPDATE, DIV
' picks the slot, J0010 to J0019 supply the values for groups 0 to 9, and empty numeric values are
' rewritten as NULL before the WHERE clause is added.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
    '全て10進フィンガーテーブルに10進フィンガーテーブル計画の値をコピーする
    Public Function J07035FS5() As Boolean
        ' Starts as Nothing so the Finally block can tell whether db.ExecuteSql2 ever returned a
        ' reader that must be disposed.
        Dim reader As OdbcDataReader = Nothing
        ' The result stays False until every joined row has been handled. Any exception is
        ' rethrown below, so a caller sees failure as an exception, not as a False return.
        J07035FS5 = False

        Dim SQL As String
        ' The SELECT is built by plain string appends. Every column gets a tb1_ or tb2_ alias,
        ' because both tables have NENDO, TCD and HCD, and the loop reads values back by these
        ' alias names.
        SQL = "select "
        ' The three key columns from tb1 are read back in the loop to build the WHERE clause of
        ' each UPDATE, so the update targets the same JISYFINP1 row that was joined.
        SQL = SQL + " tb1.NENDO as tb1_NENDO"
        SQL = SQL + ",tb1.TCD as tb1_TCD"
        SQL = SQL + ",tb1.HCD as tb1_HCD"
        ' The tb1 J101 columns follow the pattern J101, then a group digit 0 to 9, then a
        ' two-digit slot 01 to 15, giving 10 groups of 15 columns. The loop writes only slots 01
        ' to 09, chosen by DIV.
        SQL = SQL + ",tb1.J101001 as tb1_J101001"
        SQL = SQL + ",tb1.J101002 as tb1_J101002"
        SQL = SQL + ",tb1.J101003 as tb1_J101003"
        SQL = SQL + ",tb1.J101004 as tb1_J101004"
        SQL = SQL + ",tb1.J101005 as tb1_J101005"
        SQL = SQL + ",tb1.J101006 as tb1_J101006"
        SQL = SQL + ",tb1.J101007 as tb1_J101007"
        SQL = SQL + ",tb1.J101008 as tb1_J101008"
        SQL = SQL + ",tb1.J101009 as tb1_J101009"
        SQL = SQL + ",tb1.J101010 as tb1_J101010"
        SQL = SQL + ",tb1.J101011 as tb1_J101011"
        SQL = SQL + ",tb1.J101012 as tb1_J101012"
        SQL = SQL + ",tb1.J101013 as tb1_J101013"
        SQL = SQL + ",tb1.J101014 as tb1_J101014"
        SQL = SQL + ",tb1.J101015 as tb1_J101015"
        ' Group 1 begins here (J1011xx). This group receives tb2.J0011 in the loop, just as group
        ' 0 receives tb2.J0010.
        SQL = SQL + ",tb1.J101101 as tb1_J101101"
        SQL = SQL + ",tb1.J101102 as tb1_J101102"
        SQL = SQL + ",tb1.J101103 as tb1_J101103"
        SQL = SQL + ",tb1.J101104 as tb1_J101104"
        SQL = SQL + ",tb1.J101105 as tb1_J101105"
        SQL = SQL + ",tb1.J101106 as tb1_J101106"
        SQL = SQL + ",tb1.J101107 as tb1_J101107"
        SQL = SQL + ",tb1.J101108 as tb1_J101108"
        SQL = SQL + ",tb1.J101109 as tb1_J101109"
        SQL = SQL + ",tb1.J101110 as tb1_J101110"
        SQL = SQL + ",tb1.J101111 as tb1_J101111"
        SQL = SQL + ",tb1.J101112 as tb1_J101112"
        SQL = SQL + ",tb1.J101113 as tb1_J101113"
        SQL = SQL + ",tb1.J101114 as tb1_J101114"
        SQL = SQL + ",tb1.J101115 as tb1_J101115"
        SQL = SQL + ",tb1.J101201 as tb1_J101201"
        SQL = SQL + ",tb1.J101202 as tb1_J101202"
        SQL = SQL + ",tb1.J101203 as tb1_J101203"
        SQL = SQL + ",tb1.J101204 as tb1_J101204"
        SQL = SQL + ",tb1.J101205 as tb1_J101205"
        SQL = SQL + ",tb1.J101206 as tb1_J101206"
        SQL = SQL + ",tb1.J101207 as tb1_J101207"
        SQL = SQL + ",tb1.J101208 as tb1_J101208"
        SQL = SQL + ",tb1.J101209 as tb1_J101209"
        SQL = SQL + ",tb1.J101210 as tb1_J101210"
        SQL = SQL + ",tb1.J101211 as tb1_J101211"
        SQL = SQL + ",tb1.J101212 as tb1_J101212"
        SQL = SQL + ",tb1.J101213 as tb1_J101213"
        SQL = SQL + ",tb1.J101214 as tb1_J101214"
        SQL = SQL + ",tb1.J101215 as tb1_J101215"
        SQL = SQL + ",tb1.J101301 as tb1_J101301"
        SQL = SQL + ",tb1.J101302 as tb1_J101302"
        SQL = SQL + ",tb1.J101303 as tb1_J101303"
        SQL = SQL + ",tb1.J101304 as tb1_J101304"
        SQL = SQL + ",tb1.J101305 as tb1_J101305"
        SQL = SQL + ",tb1.J101306 as tb1_J101306"
        SQL = SQL + ",tb1.J101307 as tb1_J101307"
        SQL = SQL + ",tb1.J101308 as tb1_J101308"
        SQL = SQL + ",tb1.J101309 as tb1_J101309"
        SQL = SQL + ",tb1.J101310 as tb1_J101310"
        SQL = SQL + ",tb1.J101311 as tb1_J101311"
        SQL = SQL + ",tb1.J101312 as tb1_J101312"
        SQL = SQL + ",tb1.J101313 as tb1_J101313"
        SQL = SQL + ",tb1.J101314 as tb1_J101314"
        SQL = SQL + ",tb1.J101315 as tb1_J101315"
        SQL = SQL + ",tb1.J101401 as tb1_J101401"
        SQL = SQL + ",tb1.J101402 as tb1_J101402"
        SQL = SQL + ",tb1.J101403 as tb1_J101403"
        SQL = SQL + ",tb1.J101404 as tb1_J101404"
        SQL = SQL + ",tb1.J101405 as tb1_J101405"
        SQL = SQL + ",tb1.J101406 as tb1_J101406"
        SQL = SQL + ",tb1.J101407 as tb1_J101407"
        SQL = SQL + ",tb1.J101408 as tb1_J101408"
        SQL = SQL + ",tb1.J101409 as tb1_J101409"
        SQL = SQL + ",tb1.J101410 as tb1_J101410"
        SQL = SQL + ",tb1.J101411 as tb1_J101411"
        SQL = SQL + ",tb1.J101412 as tb1_J101412"
        SQL = SQL + ",tb1.J101413 as tb1_J101413"
        SQL = SQL + ",tb1.J101414 as tb1_J101414"
        SQL = SQL + ",tb1.J101415 as tb1_J101415"
        ' Group 5 (J1015xx) receives tb2.J0015. The group digit in a tb1 column name always equals
        ' the last digit of the tb2 source column.
        SQL = SQL + ",tb1.J101501 as tb1_J101501"
        SQL = SQL + ",tb1.J101502 as tb1_J101502"
        SQL = SQL + ",tb1.J101503 as tb1_J101503"
        SQL = SQL + ",tb1.J101504 as tb1_J101504"
        SQL = SQL + ",tb1.J101505 as tb1_J101505"
        SQL = SQL + ",tb1.J101506 as tb1_J101506"
        SQL = SQL + ",tb1.J101507 as tb1_J101507"
        SQL = SQL + ",tb1.J101508 as tb1_J101508"
        SQL = SQL + ",tb1.J101509 as tb1_J101509"
        SQL = SQL + ",tb1.J101510 as tb1_J101510"
        SQL = SQL + ",tb1.J101511 as tb1_J101511"
        SQL = SQL + ",tb1.J101512 as tb1_J101512"
        SQL = SQL + ",tb1.J101513 as tb1_J101513"
        SQL = SQL + ",tb1.J101514 as tb1_J101514"
        SQL = SQL + ",tb1.J101515 as tb1_J101515"
        SQL = SQL + ",tb1.J101601 as tb1_J101601"
        SQL = SQL + ",tb1.J101602 as tb1_J101602"
        SQL = SQL + ",tb1.J101603 as tb1_J101603"
        SQL = SQL + ",tb1.J101604 as tb1_J101604"
        SQL = SQL + ",tb1.J101605 as tb1_J101605"
        SQL = SQL + ",tb1.J101606 as tb1_J101606"
        SQL = SQL + ",tb1.J101607 as tb1_J101607"
        SQL = SQL + ",tb1.J101608 as tb1_J101608"
        SQL = SQL + ",tb1.J101609 as tb1_J101609"
        SQL = SQL + ",tb1.J101610 as tb1_J101610"
        SQL = SQL + ",tb1.J101611 as tb1_J101611"
        SQL = SQL + ",tb1.J101612 as tb1_J101612"
        SQL = SQL + ",tb1.J101613 as tb1_J101613"
        SQL = SQL + ",tb1.J101614 as tb1_J101614"
        SQL = SQL + ",tb1.J101615 as tb1_J101615"
        SQL = SQL + ",tb1.J101701 as tb1_J101701"
        SQL = SQL + ",tb1.J101702 as tb1_J101702"
        SQL = SQL + ",tb1.J101703 as tb1_J101703"
        SQL = SQL + ",tb1.J101704 as tb1_J101704"
        SQL = SQL + ",tb1.J101705 as tb1_J101705"
        SQL = SQL + ",tb1.J101706 as tb1_J101706"
        SQL = SQL + ",tb1.J101707 as tb1_J101707"
        SQL = SQL + ",tb1.J101708 as tb1_J101708"
        SQL = SQL + ",tb1.J101709 as tb1_J101709"
        SQL = SQL + ",tb1.J101710 as tb1_J101710"
        SQL = SQL + ",tb1.J101711 as tb1_J101711"
        SQL = SQL + ",tb1.J101712 as tb1_J101712"
        SQL = SQL + ",tb1.J101713 as tb1_J101713"
        SQL = SQL + ",tb1.J101714 as tb1_J101714"
        SQL = SQL + ",tb1.J101715 as tb1_J101715"
        SQL = SQL + ",tb1.J101801 as tb1_J101801"
        SQL = SQL + ",tb1.J101802 as tb1_J101802"
        SQL = SQL + ",tb1.J101803 as tb1_J101803"
        SQL = SQL + ",tb1.J101804 as tb1_J101804"
        SQL = SQL + ",tb1.J101805 as tb1_J101805"
        SQL = SQL + ",tb1.J101806 as tb1_J101806"
        SQL = SQL + ",tb1.J101807 as tb1_J101807"
        SQL = SQL + ",tb1.J101808 as tb1_J101808"
        SQL = SQL + ",tb1.J101809 as tb1_J101809"
        SQL = SQL + ",tb1.J101810 as tb1_J101810"
        SQL = SQL + ",tb1.J101811 as tb1_J101811"
        SQL = SQL + ",tb1.J101812 as tb1_J101812"
        SQL = SQL + ",tb1.J101813 as tb1_J101813"
        SQL = SQL + ",tb1.J101814 as tb1_J101814"
        SQL = SQL + ",tb1.J101815 as tb1_J101815"
        SQL = SQL + ",tb1.J101901 as tb1_J101901"
        SQL = SQL + ",tb1.J101902 as tb1_J101902"
        SQL = SQL + ",tb1.J101903 as tb1_J101903"
        SQL = SQL + ",tb1.J101904 as tb1_J101904"
        SQL = SQL + ",tb1.J101905 as tb1_J101905"
        SQL = SQL + ",tb1.J101906 as tb1_J101906"
        SQL = SQL + ",tb1.J101907 as tb1_J101907"
        SQL = SQL + ",tb1.J101908 as tb1_J101908"
        SQL = SQL + ",tb1.J101909 as tb1_J101909"
        SQL = SQL + ",tb1.J101910 as tb1_J101910"
        SQL = SQL + ",tb1.J101911 as tb1_J101911"
        SQL = SQL + ",tb1.J101912 as tb1_J101912"
        SQL = SQL + ",tb1.J101913 as tb1_J101913"
        SQL = SQL + ",tb1.J101914 as tb1_J101914"
        ' Group 9 ends here. A new tb1 column must be added both here and in the matching DIV
        ' block below, or it is never read or written.
        SQL = SQL + ",tb1.J101915 as tb1_J101915"

        ' DIV chooses the slot each row writes to. J0010 to J0019 are the source values, one per
        ' group, taken from the same joined row.
        SQL = SQL + ",tb2.DIV as tb2_DIV"
        SQL = SQL + ",tb2.J0010 as tb2_J0010"
        SQL = SQL + ",tb2.J0011 as tb2_J0011"
        SQL = SQL + ",tb2.J0012 as tb2_J0012"
        SQL = SQL + ",tb2.J0013 as tb2_J0013"
        SQL = SQL + ",tb2.J0014 as tb2_J0014"
        SQL = SQL + ",tb2.J0015 as tb2_J0015"
        SQL = SQL + ",tb2.J0016 as tb2_J0016"
        SQL = SQL + ",tb2.J0017 as tb2_J0017"
        SQL = SQL + ",tb2.J0018 as tb2_J0018"
        SQL = SQL + ",tb2.J0019 as tb2_J0019"

        ' tb1 is the table that the loop later updates. Its rows are selected here only to pair
        ' them with tb2 and to supply the keys.
        SQL = SQL + " from JISYFINP1 as tb1"

        ' The inner join needs all three keys to match. A JISYFINP1 row with no partner in
        ' JISY08F31A is never selected, so it is never updated.
        SQL = SQL + " inner join JISY08F31A as tb2 on "
        SQL = SQL + "tb1.NENDO =  tb2.NENDO and "
        SQL = SQL + "tb1.TCD =  tb2.TCD and "
        SQL = SQL + "tb1.HCD =  tb2.HCD"

        ' Limiting DIV to 1 to 9 matches the nine branches in each block below. These values are
        ' distinct, so at most one branch per block fires for a row.
        SQL = SQL + " where tb2.DIV between 1 and 9"
        ' The year value is converted to text and each single quote is doubled before it is
        ' wrapped in quotes. For example, a value O'K becomes the literal 'O''K'.
        SQL = SQL + " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' TCD is appended without quotes, so the SQL compares it as a numeric literal. Its
        ' ToString text must therefore read as a valid number in SQL.
        SQL = SQL + " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Ordering by DIV makes the updates run in DIV order. Rows that share a DIV value come
        ' back in an order the query does not fix.
        SQL = SQL + " order by tb2.DIV;"

        Try
            ' The reader stays open for the whole loop. Each UPDATE is handed to db.ExecuteSql
            ' before the next row is read.
            reader = db.ExecuteSql2(SQL, -1)
            ' When the join yields no rows, the loop is skipped and the method still returns True.
            If reader.HasRows = True Then

                ' Each joined row builds and sends exactly one UPDATE. A JISYFINP1 row paired with
                ' several tb2 rows of different DIV values is updated once per DIV, and each
                ' update touches a different set of slot columns.
                While reader.Read()

                    Dim sqlupdate As String
                    ' The statement is rebuilt from scratch for each row, so nothing carries over
                    ' between rows.
                    sqlupdate = "UPDATE JISYFINP1 SET "

                    ' Setting NENDO to its own value gives the SET list a first item. Because of
                    ' that, every later assignment can start with a comma. The value is escaped
                    ' the same way as in the SELECT.
                    sqlupdate = sqlupdate + (" NENDO =  " & "'" + Replace(reader.Item("tb1_NENDO").ToString, "'", "''") + "'")


                    ' J0010 goes to J1010 plus the DIV as a two-digit slot, written as quoted
                    ' text. For example, DIV 4 writes J101004. The reader item is compared as an
                    ' Object, so each test relies on late-bound comparison of the boxed DIV value
                    ' with an integer.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + (",J101001 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + (",J101002 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + (",J101003 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + (",J101004 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + (",J101005 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + (",J101006 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + (",J101007 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + (",J101008 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + (",J101009 =  " & "'" + Replace(reader.Item("tb2_J0010").ToString, "'", "''") + "'")
                    End If

                    ' nullPos marks where the unquoted numeric assignments begin. The NULL rewrite
                    ' below scans only from here on, so it can never alter the quoted J0010 text,
                    ' even if that text happens to contain "=  " followed by a comma.
                    Dim nullPos As Integer = sqlupdate.Length
                    ' The numeric groups are appended without quotes. When a source column is
                    ' DBNull, ToString gives no text and leaves "=  " with nothing after it. The
                    ' rewrite below turns that into NULL.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101101 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101102 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101103 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101104 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101105 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101106 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101107 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101108 =  " & reader.Item("tb2_J0011").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101109 =  " & reader.Item("tb2_J0011").ToString
                    End If

                    ' Group 2 follows the same rule: J0012 goes to J1012 plus the DIV slot. For
                    ' example, a row with DIV 7 sets J101207 to its J0012 value.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101201 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101202 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101203 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101204 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101205 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101206 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101207 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101208 =  " & reader.Item("tb2_J0012").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101209 =  " & reader.Item("tb2_J0012").ToString
                    End If

                    ' Group 3: J0013 goes to J1013xx. Each block adds exactly one assignment for a
                    ' DIV of 1 to 9, so a row ends with nine numeric assignments after the text
                    ' one.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101301 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101302 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101303 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101304 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101305 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101306 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101307 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101308 =  " & reader.Item("tb2_J0013").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101309 =  " & reader.Item("tb2_J0013").ToString
                    End If

                    ' Group 4: J0014 goes to J1014xx. The values are taken as ToString output, so
                    ' the text must read as a valid SQL number or be empty.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101401 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101402 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101403 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101404 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101405 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101406 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101407 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101408 =  " & reader.Item("tb2_J0014").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101409 =  " & reader.Item("tb2_J0014").ToString
                    End If

                    ' Group 5: J0015 goes to J1015xx. The column name is written literally in each
                    ' branch, so a slot is renamed by editing all nine branches of a block.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101501 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101502 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101503 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101504 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101505 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101506 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101507 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101508 =  " & reader.Item("tb2_J0015").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101509 =  " & reader.Item("tb2_J0015").ToString
                    End If

                    ' Group 6: J0016 goes to J1016xx. For example, DIV 1 sets J101601 and DIV 9
                    ' sets J101609.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101601 =  " & reader.Item("tb2_J0016").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101602 =  " & reader.Item("tb2_J0016").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101603 =  " & reader.Item("tb2_J0016").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101604 =  " & reader.Item("tb2_J0016").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101605 =  " & reader.Item("tb2_J0016").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101606 =  " & reader.Item("tb2_J0016").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101607 =  " & reader.Item("tb2_J0016").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101608 =  " & reader.Item("tb2_J0016").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101609 =  " & reader.Item("tb2_J0016").ToString
                    End If

                    ' Group 7: J0017 goes to J1017xx. The order of the blocks only sets the order
                    ' of the assignments in the SET list.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101701 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101702 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101703 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101704 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101705 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101706 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101707 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101708 =  " & reader.Item("tb2_J0017").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101709 =  " & reader.Item("tb2_J0017").ToString
                    End If

                    ' Group 8: J0018 goes to J1018xx. An assignment left empty here would be
                    ' followed by the group 9 comma, which the NULL pattern matches.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101801 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101802 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101803 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101804 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101805 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101806 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101807 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101808 =  " & reader.Item("tb2_J0018").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101809 =  " & reader.Item("tb2_J0018").ToString
                    End If

                    ' Group 9: J0019 goes to J1019xx. This is the last numeric assignment, so an
                    ' empty value here ends the string, and the pattern catches it through its
                    ' end-of-text alternative.
                    If reader.Item("tb2_DIV") = 1 Then
                        sqlupdate = sqlupdate + ",J101901 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 2 Then
                        sqlupdate = sqlupdate + ",J101902 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 3 Then
                        sqlupdate = sqlupdate + ",J101903 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 4 Then
                        sqlupdate = sqlupdate + ",J101904 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 5 Then
                        sqlupdate = sqlupdate + ",J101905 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 6 Then
                        sqlupdate = sqlupdate + ",J101906 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 7 Then
                        sqlupdate = sqlupdate + ",J101907 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 8 Then
                        sqlupdate = sqlupdate + ",J101908 =  " & reader.Item("tb2_J0019").ToString
                    End If
                    If reader.Item("tb2_DIV") = 9 Then
                        sqlupdate = sqlupdate + ",J101909 =  " & reader.Item("tb2_J0019").ToString
                    End If


                    ' A numeric assignment left with no value is written as NULL.
                    sqlupdate = sqlupdate.Substring(0, nullPos) & System.Text.RegularExpressions.Regex.Replace(sqlupdate.Substring(nullPos), "=  (?=,|$)", "=  NULL")
                    ' The WHERE clause uses the tb1 keys from the same row. NENDO is quoted and
                    ' escaped, while TCD and HCD are unquoted. For example, NENDO A, TCD 13, HCD
                    ' 5, DIV 2, J0010 x, a null J0011 and a J0012 of 7 give: UPDATE JISYFINP1 SET
                    ' NENDO = 'A',J101002 = 'x',J101102 = NULL,J101202 = 7,... where NENDO = 'A'
                    ' and TCD = 13 and HCD = 5;
                    sqlupdate = sqlupdate + (" where NENDO = '" & Replace(reader.Item("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & reader.Item("tb1_TCD") & " and HCD = " & reader.Item("tb1_HCD") & ";")

                    ' Each statement is sent inside the loop. If a later row fails, the updates
                    ' already sent for earlier rows are not undone by this method.
                    db.ExecuteSql(sqlupdate, -1)

                End While

            End If
            ' This line is reached both after the last row and when the join returned no rows.
            J07035FS5 = True
        Catch oExcept As Exception
            ' The new exception carries the method name as a prefix and keeps the original as its
            ' inner exception, so the cause survives the rethrow.
            Throw New Exception("J07035FS5 " & oExcept.Message, oExcept)
        Finally
            ' The reader is still Nothing if db.ExecuteSql2 threw before returning, so the null
            ' check keeps the Finally block from failing on top of the original error.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
    End Function



End Class

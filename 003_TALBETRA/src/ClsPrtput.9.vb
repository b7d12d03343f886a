' Copies, for the year in gﾈﾝﾄﾞ and the prefecture code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, the comment text and
' ten figures of each numbered slot from JISY08F121Z into the matching records of JISYFINP1.
' J07011FZS5 builds one joined SELECT and walks its rows through the reader that db.ExecuteSql2
' hands back. For each row it assembles one UPDATE string and passes it to db.ExecuteSql before
' the next row is read. The method takes no parameters and reads both globals and db directly, so
' they must be set up before it is called. Either every joined row is processed and True comes
' back, or an exception carrying the method name is thrown.
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsPrtput


    'Ver0.0.1 コメントのデータからマスタの正しいコメントに置き換える
    Public Function J07011FZS5() As Boolean
        ' The reader starts as Nothing so the Finally block can tell whether one was ever opened.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the outcome. It changes in exactly one place, after the read loop has finished.
        Dim jResult As Boolean = False
        ' The SELECT pairs each input record in JISYFINP1 with its master rows in JISY08F121Z.
        ' Columns are aliased with a tb1_ or tb2_ prefix because both tables share key names such
        ' as NENDO, TCD and HCD. The loop reads values through these aliases, so renaming an alias
        ' here means changing the matching dr.Item call.
        Dim sSql As String = "select "
        ' The column list is built one item per statement. The first item has no leading comma and
        ' every later item starts with one, so a column added after this line needs its own
        ' leading comma. Each alias must also stay unique, because the loop looks values up by
        ' alias name.
        sSql &= " tb1.NENDO as tb1_NENDO"

        ' Of the tb1 columns, the loop reads only NENDO, TCD and HCD, which build the WHERE clause
        ' of each UPDATE.
        sSql &= ",tb1.TCD as tb1_TCD"
        ' The three key columns are taken from tb1. With an inner join on equal keys both sides
        ' hold the same values, but the WHERE clause of every UPDATE is built from these tb1
        ' aliases.
        sSql &= ",tb1.HCD as tb1_HCD"

        ' The tb1 columns from here come in ten groups, J1010 through J1019, each with fifteen
        ' names ending in a two-digit slot number from 01 to 15, so 150 in all. The UPDATE built
        ' in the loop writes names of the same shape and picks the suffix from DIV. The slot
        ' numbers here and in the branches below therefore line up one to one.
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

        ' J1161 is an eleventh group of the same shape, with slots 01 to 15. It pairs with the
        ' master column J0161, as the last group of branches in the loop shows.
        sSql &= ",tb1.J116101 as tb1_J116101"
        sSql &= ",tb1.J116102 as tb1_J116102"
        sSql &= ",tb1.J116103 as tb1_J116103"
        sSql &= ",tb1.J116104 as tb1_J116104"
        sSql &= ",tb1.J116105 as tb1_J116105"
        sSql &= ",tb1.J116106 as tb1_J116106"
        sSql &= ",tb1.J116107 as tb1_J116107"
        sSql &= ",tb1.J116108 as tb1_J116108"
        sSql &= ",tb1.J116109 as tb1_J116109"
        sSql &= ",tb1.J116110 as tb1_J116110"
        sSql &= ",tb1.J116111 as tb1_J116111"
        sSql &= ",tb1.J116112 as tb1_J116112"
        sSql &= ",tb1.J116113 as tb1_J116113"
        sSql &= ",tb1.J116114 as tb1_J116114"
        sSql &= ",tb1.J116115 as tb1_J116115"

        ' From the master side, DIV selects the slot, J0010 holds the comment text, and J0011 to
        ' J0019 and J0161 hold the figures copied into the matching J1011 to J1019 and J1161
        ' groups.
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
        ' J0161 is the last item of the list, so it has no trailing comma, and the FROM clause
        ' appended next closes the column list.
        sSql &= ",tb2.J0161 as tb2_J0161"
        ' Every clause appended from here on begins with a space, so concatenation never glues a
        ' keyword onto the previous alias or value. Without the space this line would produce
        ' tb2_J0161from and the query would not parse.
        sSql &= " from JISYFINP1 as tb1"
        ' This is an inner join on all three keys. Input records with no master row are left
        ' unchanged, and master rows with no input record cause no update.
        sSql &= " inner join JISY08F121Z as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 1 to 15 are read. These are the fifteen item slots, and the branches inside the
        ' loop cover exactly this range.
        sSql &= " where tb2.DIV between 1 and 15"
        ' The year is compared as text and the prefecture code as a number, both taken from gﾈﾝﾄﾞ
        ' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Every HCD under that year and prefecture is included.
        sSql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "'"
        ' The prefecture value is appended through ToString with no quotes, so its text must read
        ' as a number to the database. The year on the previous line is wrapped in single quotes
        ' as it stands. For example, year text y and prefecture 13 end the filter with and
        ' tb1.NENDO = 'y' and tb1.TCD = 13.
        sSql &= " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sorting is by DIV only, so rows with the same DIV have no fixed order among themselves.
        ' If the master holds two rows with the same year, TCD, HCD and DIV, both updates run on
        ' the same record. The values written last stay, and which row that is is not fixed.
        sSql &= " order by tb2.DIV;"

        ' One Try block covers the query and every UPDATE. Any exception from either ends the loop
        ' and goes to Catch, including a failed conversion while a statement is being built.
        Try

            ' If ExecuteSql2 throws, dr is still Nothing and the Finally block skips Dispose. Once
            ' it returns, the reader is held until Finally, whatever happens inside the loop.
            dr = db.ExecuteSql2(sSql, -1)

            ' When nothing matches the year and prefecture, no UPDATE runs and the method still
            ' returns True.
            If dr.HasRows = True Then
                ' Read moves to the next joined row and returns False after the last one, which
                ' ends the loop. Because the SELECT sorts by DIV, every slot 1 row is handled
                ' before any slot 2 row, and so on. The UPDATE for a row is passed on before Read
                ' is called again, so the reader is still open at that moment.
                Do While dr.Read
                    ' A separate UPDATE statement is built and executed for every joined row,
                    ' while the reader stays positioned on that row.
                    Dim sSql2 As String = "UPDATE JISYFINP1 SET "
                    ' The year is escaped once here because the same text is used both in SET and
                    ' in the WHERE clause.
                    Dim sNendo As String = dr.Item("tb1_NENDO").ToString.Replace("'", "''")
                    ' Single quotes in the master comment are doubled so it stays one SQL string
                    ' literal. For example, it's becomes it''s. A null comment turns into an empty
                    ' string, so the target column is set to ''.
                    Dim sComment As String = dr.Item("tb2_J0010").ToString.Replace("'", "''")
                    ' NENDO is set to its own value so the SET list is never empty, and every
                    ' assignment after it can start with a comma. Without it the statement would
                    ' read "SET ,J101007 = ..." and not be valid SQL.
                    sSql2 += " NENDO =  " & "'" + sNendo + "'"
                    ' The query only returns DIV 1 to 15, so exactly one branch in each of the
                    ' eleven groups below matches. Each UPDATE therefore sets NENDO plus eleven
                    ' columns: one comment and ten figures. DIV picks the two-digit suffix of
                    ' every target column. For example, DIV 7 writes J101007 from J0010, then
                    ' J101107 through J101907 from J0011 through J0019, and J116107 from J0161.
                    ' Adding a DIV value means adding a branch to every group and widening the
                    ' range in the query. Otherwise rows with the new value would only rewrite
                    ' NENDO.
                    If dr.Item("tb2_DIV") = 1 Then
                        ' Each comment branch wraps the escaped text in single quotes, giving for
                        ' DIV 1 a fragment such as ,J101001 =  'text'. The If blocks are separate,
                        ' not an ElseIf chain, so all fifteen tests run for every row. At most one
                        ' of them matches, because a row carries a single DIV.
                        sSql2 += ",J101001 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101002 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101003 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101004 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101005 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101006 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        ' dr.Item returns Object, so a test such as this one depends on Visual
                        ' Basic's late-bound comparison to match the stored DIV against the
                        ' integer literal. The value is fetched from the reader again for every
                        ' test. Across the comment block and the ten figure blocks that comes to
                        ' 165 tests per joined row.
                        sSql2 += ",J101007 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101008 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101009 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        ' From DIV 10 on, the suffix has no leading zero. DIV 10 maps to J101010
                        ' and DIV 9 maps to J101009, so every suffix stays two digits, matching
                        ' the names selected in the query.
                        sSql2 += ",J101010 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101011 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101012 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101013 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101014 =  " & "'" + sComment + "'"
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        ' After this block, for DIV 15 and year y, the statement so far reads
                        ' UPDATE JISYFINP1 SET  NENDO =  'y',J101015 =  'text'. Everything
                        ' appended after this point is an unquoted figure.
                        sSql2 += ",J101015 =  " & "'" + sComment + "'"
                    End If
                    ' nullPos records where the figure assignments begin, which is the statement's
                    ' length at this moment. The NULL substitution further down works only on text
                    ' from this index onward. A comment that happens to contain equals, two spaces
                    ' and a comma is therefore never rewritten. For example, if the head is 48
                    ' characters long, characters 0 to 47 pass through untouched.
                    Dim nullPos As Integer = sSql2.Length
                    ' Figures go in unquoted, as their ToString text, so the master columns must
                    ' hold numbers. A null figure turns into an empty string here, and that empty
                    ' value is written as NULL before the where clause is added.
                    If dr.Item("tb2_DIV") = 1 Then
                        ' Each figure is appended as the text that ToString gives, after the fixed
                        ' text equals followed by two spaces. For example, a J0011 of 120 on a DIV
                        ' 1 row adds ,J101101 =  120. The two spaces matter because the later
                        ' substitution searches for exactly equals, two spaces, comma. An
                        ' assignment written with other spacing would not be found when its value
                        ' is empty.
                        sSql2 += ",J101101 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101102 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101103 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101104 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101105 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101106 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101107 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101108 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101109 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101110 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101111 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101112 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101113 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101114 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101115 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' The J1012 group takes J0012 for the slot chosen by DIV. Every target
                        ' name is spelled out in full in its own branch, not computed from DIV. A
                        ' change to one slot's column name must therefore be made in that branch
                        ' alone, and a mistyped name affects only rows with that DIV.
                        sSql2 += ",J101201 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101202 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101203 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101204 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101205 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101206 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101207 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101208 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101209 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101210 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101211 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101212 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101213 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101214 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101215 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' The order of the groups fixes the order of assignments in the SET list:
                        ' J1011 through J1019, then J1161. That order has no effect on what is
                        ' stored, because each column appears at most once in one statement.
                        sSql2 += ",J101301 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101302 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101303 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101304 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101305 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101306 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101307 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101308 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101309 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101310 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101311 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101312 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101313 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101314 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101315 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' With DIV between 1 and 15, each of the ten figure groups adds exactly
                        ' one assignment. The text after nullPos therefore holds ten comma-led
                        ' assignments, and any of them may end with no value.
                        sSql2 += ",J101401 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101402 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101403 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101404 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101405 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101406 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101407 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101408 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101409 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101410 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101411 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101412 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101413 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101414 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101415 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' Worked case of an empty figure. A DIV 5 row whose J0015 is null appends
                        ' ,J101505 =  with nothing after it. Left that way the statement would not
                        ' parse, so the substitution after the last group turns it into ,J101505 =
                        ' NULL.
                        sSql2 += ",J101501 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101502 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101503 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101504 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101505 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101506 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101507 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101508 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101509 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101510 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101511 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101512 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101513 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101514 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101515 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' The pairing of groups is positional: J1011 takes J0011, and so on up to
                        ' J1019 taking J0019. So the last digit of each target stem equals the
                        ' last digit of its source column. For example, J1016 takes J0016, and DIV
                        ' 12 writes J101612.
                        sSql2 += ",J101601 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101602 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101603 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101604 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101605 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101606 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101607 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101608 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101609 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101610 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101611 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101612 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101613 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101614 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101615 =  " & dr.Item("tb2_J0016").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' A DIV 1 row here writes J101701 and a DIV 15 row writes J101715. The
                        ' slots in between follow the same two-digit pattern, with a leading zero
                        ' below ten.
                        sSql2 += ",J101701 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101702 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101703 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101704 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101705 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101706 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101707 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101708 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101709 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101710 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101711 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101712 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101713 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101714 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101715 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' As in every group, a row whose DIV lies outside 1 to 15 would match none
                        ' of these tests. The query's WHERE clause rules such rows out, so the
                        ' branches have no default case.
                        sSql2 += ",J101801 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101802 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101803 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101804 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101805 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101806 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101807 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101808 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101809 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101810 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101811 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101812 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101813 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101814 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101815 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' J1019 is the last of the J101 groups. Counting the comment column J1010,
                        ' one statement writes ten J101 columns for its slot.
                        sSql2 += ",J101901 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J101902 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J101903 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J101904 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J101905 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J101906 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J101907 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J101908 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J101909 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J101910 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J101911 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J101912 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J101913 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J101914 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J101915 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 1 Then
                        ' The J1161 assignment is the last one in the tail, and no comma follows
                        ' it. The substitution step therefore first appends a comma to the tail,
                        ' so an empty value here is matched like any other, and then removes that
                        ' comma again.
                        sSql2 += ",J116101 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 2 Then
                        sSql2 += ",J116102 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 3 Then
                        sSql2 += ",J116103 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 4 Then
                        sSql2 += ",J116104 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 5 Then
                        sSql2 += ",J116105 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 6 Then
                        sSql2 += ",J116106 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 7 Then
                        sSql2 += ",J116107 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 8 Then
                        sSql2 += ",J116108 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 9 Then
                        sSql2 += ",J116109 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 10 Then
                        sSql2 += ",J116110 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 11 Then
                        sSql2 += ",J116111 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 12 Then
                        sSql2 += ",J116112 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 13 Then
                        sSql2 += ",J116113 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 14 Then
                        sSql2 += ",J116114 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    If dr.Item("tb2_DIV") = 15 Then
                        sSql2 += ",J116115 =  " & dr.Item("tb2_J0161").ToString
                    End If
                    ' The keys come from the tb1 side of the joined row, so each UPDATE touches
                    ' only the input record that produced it. TCD and HCD are placed unquoted, so
                    ' they must be numeric. An input record matched by several master rows with
                    ' different DIV values gets one UPDATE per row, and each one fills a different
                    ' slot. A full statement for DIV 2 looks like: UPDATE JISYFINP1 SET NENDO =
                    ' 'y',J101002 = 'text',J101102 = 5, ... ,J116102 = 0 where NENDO = 'y' and TCD
                    ' = t and HCD = h;
                    Dim sFigures As String = (sSql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,")
                    ' The head before nullPos is joined back unchanged to the rewritten tail,
                    ' minus the comma added for matching. Trace: the tail ,J101107 =  ,J101207 =
                    ' 3 gets a comma at its end. Replace turns it into ,J101107 =  NULL,J101207 =
                    ' 3, and the final Substring drops that last comma. The result is ,J101107 =
                    ' NULL,J101207 =  3.
                    sSql2 = sSql2.Substring(0, nullPos) & sFigures.Substring(0, sFigures.Length - 1)
                    ' The WHERE clause reuses the escaped year. The NENDO assignment in SET
                    ' therefore writes back the same value it matches on, which leaves the key
                    ' unchanged.
                    sSql2 += " where NENDO = '" & sNendo & "'"
                    ' Every joined row's TCD equals the prefecture value the query filtered on, so
                    ' all updates from one call stay within that prefecture. The value is
                    ' concatenated from the reader's Object as its text.
                    sSql2 += " and TCD = " & dr.Item("tb1_TCD")
                    ' HCD completes the three-part key. The closing semicolon ends the statement,
                    ' the same way the SELECT string ends.
                    sSql2 += " and HCD = " & dr.Item("tb1_HCD") & ";"
                    ' Each statement is passed to db.ExecuteSql as soon as it is built, one call
                    ' per joined row. If this call throws, the remaining rows are not processed,
                    ' control moves to Catch, and the reader stays open until Finally disposes it.
                    db.ExecuteSql(sSql2, -1)
                Loop
            End If
            ' This line is reached only after every joined row has been processed. Any failure
            ' throws instead, so whenever the method returns, it returns True.
            jResult = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Nothing in this method reverts the UPDATEs that ran before the
            ' failure.
            Throw New Exception("J07011FZS5 " & ex.Message, ex)
        Finally
            ' The reader is released on the success path and on the failure path alike.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Callers receive True or an exception. The initial False is never returned from any path
        ' shown.
        Return jResult
    End Function

End Class
